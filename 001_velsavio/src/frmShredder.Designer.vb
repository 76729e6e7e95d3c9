<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShredder
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShredder))
        Me._pnlStep1 = New System.Windows.Forms.Panel()
        Me._pnlDD = New System.Windows.Forms.Panel()
        Me._lbFiles = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me._pbDDImg = New System.Windows.Forms.PictureBox()
        Me._lblDDDescription = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._lblDDHeader = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._chkWipe = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me._lnkSettings = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me._pbTotal = New System.Windows.Forms.ProgressBar()
        Me._pbStatus = New System.Windows.Forms.ProgressBar()
        Me._pnlStep2 = New System.Windows.Forms.Panel()
        Me._pbGradient1 = New System.Windows.Forms.PictureBox()
        Me._pnlTop1 = New System.Windows.Forms.Panel()
        Me._pbIcon1 = New System.Windows.Forms.PictureBox()
        Me._lblHeader1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._lblDescription1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._lblCurrentItem = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._pnlBottomProcess = New System.Windows.Forms.Panel()
        Me._lnkWebsite = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me._lblAbout = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._btnCancelProcess = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._lblProgress = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._pnlTop = New System.Windows.Forms.Panel()
        Me._pbIcon = New System.Windows.Forms.PictureBox()
        Me._lblDescription = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._lblHeader = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._btnShred = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._btnCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._btnHelp = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._pnlBottom = New System.Windows.Forms.Panel()
        Me._lnkWebsite1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me._lblAbout1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._btnClearSelected = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._btnClearItems = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._cmdAbout = New ComponentFactory.Krypton.Toolkit.KryptonCommand()
        Me._bsaAbout = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me._pbGradient = New System.Windows.Forms.PictureBox()
        Me._pnlStep1.SuspendLayout()
        Me._pnlDD.SuspendLayout()
        CType(Me._pbDDImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pnlStep2.SuspendLayout()
        CType(Me._pbGradient1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pnlTop1.SuspendLayout()
        CType(Me._pbIcon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pnlBottomProcess.SuspendLayout()
        Me._pnlTop.SuspendLayout()
        CType(Me._pbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pnlBottom.SuspendLayout()
        CType(Me._pbGradient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_pnlStep1
        '
        Me._pnlStep1.BackColor = System.Drawing.Color.Transparent
        Me._pnlStep1.Controls.Add(Me._pnlDD)
        Me._pnlStep1.Controls.Add(Me._chkWipe)
        Me._pnlStep1.Controls.Add(Me._lnkSettings)
        Me._pnlStep1.Location = New System.Drawing.Point(17, 76)
        Me._pnlStep1.Name = "_pnlStep1"
        Me._pnlStep1.Padding = New System.Windows.Forms.Padding(9, 0, 9, 9)
        Me._pnlStep1.Size = New System.Drawing.Size(459, 266)
        Me._pnlStep1.TabIndex = 0
        '
        '_pnlDD
        '
        Me._pnlDD.AllowDrop = True
        Me._pnlDD.BackColor = System.Drawing.Color.White
        Me._pnlDD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pnlDD.Controls.Add(Me._lbFiles)
        Me._pnlDD.Controls.Add(Me._pbDDImg)
        Me._pnlDD.Controls.Add(Me._lblDDDescription)
        Me._pnlDD.Controls.Add(Me._lblDDHeader)
        Me._pnlDD.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlDD.Location = New System.Drawing.Point(3, 26)
        Me._pnlDD.Name = "_pnlDD"
        Me._pnlDD.Size = New System.Drawing.Size(453, 228)
        Me._pnlDD.TabIndex = 3
        '
        '_lbFiles
        '
        Me._lbFiles.AllowDrop = True
        Me._lbFiles.BorderStyle = CType(9, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me._lbFiles.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._lbFiles.Location = New System.Drawing.Point(0, 226)
        Me._lbFiles.Name = "_lbFiles"
        Me._lbFiles.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        Me._lbFiles.Size = New System.Drawing.Size(451, 0)
        Me._lbFiles.TabIndex = 0
        Me._lbFiles.TabStop = False
        '
        '_pbDDImg
        '
        Me._pbDDImg.Image = CType(resources.GetObject("_pbDDImg.Image"), System.Drawing.Image)
        Me._pbDDImg.Location = New System.Drawing.Point(20, 33)
        Me._pbDDImg.Name = "_pbDDImg"
        Me._pbDDImg.Size = New System.Drawing.Size(32, 32)
        Me._pbDDImg.TabIndex = 2
        Me._pbDDImg.TabStop = False
        '
        '_lblDDDescription
        '
        Me._lblDDDescription.AllowDrop = True
        Me._lblDDDescription.Location = New System.Drawing.Point(58, 47)
        Me._lblDDDescription.Name = "_lblDDDescription"
        Me._lblDDDescription.Size = New System.Drawing.Size(326, 36)
        Me._lblDDDescription.TabIndex = 1
        Me._lblDDDescription.TabStop = False
        Me._lblDDDescription.Values.Text = "Use windows explorer to navigate to the files/ folders that" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you would like to encrypt."
        '
        '_lblDDHeader
        '
        Me._lblDDHeader.AllowDrop = True
        Me._lblDDHeader.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldControl
        Me._lblDDHeader.Location = New System.Drawing.Point(58, 29)
        Me._lblDDHeader.Name = "_lblDDHeader"
        Me._lblDDHeader.Size = New System.Drawing.Size(249, 20)
        Me._lblDDHeader.TabIndex = 0
        Me._lblDDHeader.TabStop = False
        Me._lblDDHeader.Values.Text = "Double Click or Drag and Drop Files Here"
        '
        '_chkWipe
        '
        Me._chkWipe.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me._chkWipe.Location = New System.Drawing.Point(3, 3)
        Me._chkWipe.Name = "_chkWipe"
        Me._chkWipe.Size = New System.Drawing.Size(169, 20)
        Me._chkWipe.TabIndex = 0
        Me._chkWipe.Text = "Wipe Allocated Free Space"
        Me._chkWipe.Values.Text = "Wipe Allocated Free Space"
        '
        '_lnkSettings
        '
        Me._lnkSettings.Location = New System.Drawing.Point(335, 3)
        Me._lnkSettings.Name = "_lnkSettings"
        Me._lnkSettings.Size = New System.Drawing.Size(121, 20)
        Me._lnkSettings.TabIndex = 2
        Me._lnkSettings.Values.Image = CType(resources.GetObject("_lnkSettings.Values.Image"), System.Drawing.Image)
        Me._lnkSettings.Values.Text = "Deletion Settings"
        '
        '_pbTotal
        '
        Me._pbTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._pbTotal.Location = New System.Drawing.Point(13, 143)
        Me._pbTotal.Name = "_pbTotal"
        Me._pbTotal.Size = New System.Drawing.Size(422, 17)
        Me._pbTotal.TabIndex = 4
        '
        '_pbStatus
        '
        Me._pbStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._pbStatus.Location = New System.Drawing.Point(13, 118)
        Me._pbStatus.Name = "_pbStatus"
        Me._pbStatus.Size = New System.Drawing.Size(422, 17)
        Me._pbStatus.TabIndex = 0
        '
        '_pnlStep2
        '
        Me._pnlStep2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me._pnlStep2.Controls.Add(Me._pbGradient1)
        Me._pnlStep2.Controls.Add(Me._pnlTop1)
        Me._pnlStep2.Controls.Add(Me._lblCurrentItem)
        Me._pnlStep2.Controls.Add(Me._pnlBottomProcess)
        Me._pnlStep2.Controls.Add(Me._lblProgress)
        Me._pnlStep2.Controls.Add(Me._pbTotal)
        Me._pnlStep2.Controls.Add(Me._pbStatus)
        Me._pnlStep2.Location = New System.Drawing.Point(11, 402)
        Me._pnlStep2.Name = "_pnlStep2"
        Me._pnlStep2.Size = New System.Drawing.Size(449, 226)
        Me._pnlStep2.TabIndex = 43
        Me._pnlStep2.Visible = False
        '
        '_pbGradient1
        '
        Me._pbGradient1.BackgroundImage = CType(resources.GetObject("_pbGradient1.BackgroundImage"), System.Drawing.Image)
        Me._pbGradient1.Dock = System.Windows.Forms.DockStyle.Top
        Me._pbGradient1.Location = New System.Drawing.Point(0, 60)
        Me._pbGradient1.Name = "_pbGradient1"
        Me._pbGradient1.Size = New System.Drawing.Size(449, 10)
        Me._pbGradient1.TabIndex = 54
        Me._pbGradient1.TabStop = False
        '
        '_pnlTop1
        '
        Me._pnlTop1.BackColor = System.Drawing.SystemColors.Control
        Me._pnlTop1.BackgroundImage = CType(resources.GetObject("_pnlTop1.BackgroundImage"), System.Drawing.Image)
        Me._pnlTop1.Controls.Add(Me._pbIcon1)
        Me._pnlTop1.Controls.Add(Me._lblHeader1)
        Me._pnlTop1.Controls.Add(Me._lblDescription1)
        Me._pnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me._pnlTop1.Location = New System.Drawing.Point(0, 0)
        Me._pnlTop1.Name = "_pnlTop1"
        Me._pnlTop1.Size = New System.Drawing.Size(449, 60)
        Me._pnlTop1.TabIndex = 53
        '
        '_pbIcon1
        '
        Me._pbIcon1.BackColor = System.Drawing.Color.Transparent
        Me._pbIcon1.BackgroundImage = CType(resources.GetObject("_pbIcon1.BackgroundImage"), System.Drawing.Image)
        Me._pbIcon1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me._pbIcon1.Location = New System.Drawing.Point(5, 0)
        Me._pbIcon1.Name = "_pbIcon1"
        Me._pbIcon1.Size = New System.Drawing.Size(24, 24)
        Me._pbIcon1.TabIndex = 3
        Me._pbIcon1.TabStop = False
        '
        '_lblHeader1
        '
        Me._lblHeader1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me._lblHeader1.Location = New System.Drawing.Point(39, -5)
        Me._lblHeader1.Name = "_lblHeader1"
        Me._lblHeader1.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lblHeader1.Size = New System.Drawing.Size(158, 20)
        Me._lblHeader1.TabIndex = 1
        Me._lblHeader1.TabStop = False
        Me._lblHeader1.Values.Text = "Securely removing data..."
        '
        '_lblDescription1
        '
        Me._lblDescription1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me._lblDescription1.Location = New System.Drawing.Point(60, 11)
        Me._lblDescription1.Name = "_lblDescription1"
        Me._lblDescription1.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lblDescription1.Size = New System.Drawing.Size(391, 20)
        Me._lblDescription1.TabIndex = 1
        Me._lblDescription1.TabStop = False
        Me._lblDescription1.Values.Text = "The program may not respond for short periods during the operation."
        '
        '_lblCurrentItem
        '
        Me._lblCurrentItem.Location = New System.Drawing.Point(13, 76)
        Me._lblCurrentItem.Name = "_lblCurrentItem"
        Me._lblCurrentItem.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lblCurrentItem.Size = New System.Drawing.Size(82, 20)
        Me._lblCurrentItem.TabIndex = 51
        Me._lblCurrentItem.TabStop = False
        Me._lblCurrentItem.Values.Text = "Current Item:"
        '
        '_pnlBottomProcess
        '
        Me._pnlBottomProcess.BackColor = System.Drawing.SystemColors.Control
        Me._pnlBottomProcess.BackgroundImage = CType(resources.GetObject("_pnlBottomProcess.BackgroundImage"), System.Drawing.Image)
        Me._pnlBottomProcess.Controls.Add(Me._lnkWebsite)
        Me._pnlBottomProcess.Controls.Add(Me._lblAbout)
        Me._pnlBottomProcess.Controls.Add(Me._btnCancelProcess)
        Me._pnlBottomProcess.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._pnlBottomProcess.Location = New System.Drawing.Point(0, 179)
        Me._pnlBottomProcess.Name = "_pnlBottomProcess"
        Me._pnlBottomProcess.Size = New System.Drawing.Size(449, 47)
        Me._pnlBottomProcess.TabIndex = 33
        '
        '_lnkWebsite
        '
        Me._lnkWebsite.Location = New System.Drawing.Point(11, 26)
        Me._lnkWebsite.Name = "_lnkWebsite"
        Me._lnkWebsite.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lnkWebsite.Size = New System.Drawing.Size(125, 20)
        Me._lnkWebsite.TabIndex = 1
        Me._lnkWebsite.Values.Text = "http://www.valnofen.example/"
        '
        '_lblAbout
        '
        Me._lblAbout.Location = New System.Drawing.Point(11, 8)
        Me._lblAbout.Name = "_lblAbout"
        Me._lblAbout.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lblAbout.Size = New System.Drawing.Size(311, 20)
        Me._lblAbout.TabIndex = 0
        Me._lblAbout.TabStop = False
        Me._lblAbout.Values.Text = "Valnofen® Cryptography Suite @ Valnofen Data Security Inc."
        '
        '_btnCancelProcess
        '
        Me._btnCancelProcess.Location = New System.Drawing.Point(352, 12)
        Me._btnCancelProcess.Name = "_btnCancelProcess"
        Me._btnCancelProcess.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        Me._btnCancelProcess.Size = New System.Drawing.Size(83, 25)
        Me._btnCancelProcess.TabIndex = 2
        Me._btnCancelProcess.Values.Text = "Cancel"
        '
        '_lblProgress
        '
        Me._lblProgress.Location = New System.Drawing.Point(13, 92)
        Me._lblProgress.Name = "_lblProgress"
        Me._lblProgress.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lblProgress.Size = New System.Drawing.Size(60, 20)
        Me._lblProgress.TabIndex = 52
        Me._lblProgress.TabStop = False
        Me._lblProgress.Values.Text = "Progress:"
        '
        '_pnlTop
        '
        Me._pnlTop.BackColor = System.Drawing.SystemColors.Control
        Me._pnlTop.BackgroundImage = CType(resources.GetObject("_pnlTop.BackgroundImage"), System.Drawing.Image)
        Me._pnlTop.Controls.Add(Me._pbIcon)
        Me._pnlTop.Controls.Add(Me._lblDescription)
        Me._pnlTop.Controls.Add(Me._lblHeader)
        Me._pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me._pnlTop.Location = New System.Drawing.Point(0, 0)
        Me._pnlTop.Name = "_pnlTop"
        Me._pnlTop.Size = New System.Drawing.Size(626, 60)
        Me._pnlTop.TabIndex = 0
        '
        '_pbIcon
        '
        Me._pbIcon.BackColor = System.Drawing.Color.Transparent
        Me._pbIcon.BackgroundImage = CType(resources.GetObject("_pbIcon.BackgroundImage"), System.Drawing.Image)
        Me._pbIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me._pbIcon.Location = New System.Drawing.Point(5, 0)
        Me._pbIcon.Name = "_pbIcon"
        Me._pbIcon.Size = New System.Drawing.Size(24, 24)
        Me._pbIcon.TabIndex = 2
        Me._pbIcon.TabStop = False
        '
        '_lblDescription
        '
        Me._lblDescription.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me._lblDescription.Location = New System.Drawing.Point(60, 11)
        Me._lblDescription.Name = "_lblDescription"
        Me._lblDescription.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lblDescription.Size = New System.Drawing.Size(333, 20)
        Me._lblDescription.TabIndex = 1
        Me._lblDescription.TabStop = False
        Me._lblDescription.Values.Text = "Specify the location of each item you would like to encrypt."
        '
        '_lblHeader
        '
        Me._lblHeader.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me._lblHeader.Location = New System.Drawing.Point(39, -5)
        Me._lblHeader.Name = "_lblHeader"
        Me._lblHeader.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lblHeader.Size = New System.Drawing.Size(195, 20)
        Me._lblHeader.TabIndex = 0
        Me._lblHeader.TabStop = False
        Me._lblHeader.Values.Text = "Select files or folders to encrypt"
        '
        '_btnShred
        '
        Me._btnShred.Enabled = False
        Me._btnShred.Location = New System.Drawing.Point(482, 244)
        Me._btnShred.Name = "_btnShred"
        Me._btnShred.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        Me._btnShred.Size = New System.Drawing.Size(132, 25)
        Me._btnShred.TabIndex = 3
        Me._btnShred.Values.Text = "Shred File(s)"
        '
        '_btnCancel
        '
        Me._btnCancel.Location = New System.Drawing.Point(482, 275)
        Me._btnCancel.Name = "_btnCancel"
        Me._btnCancel.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        Me._btnCancel.Size = New System.Drawing.Size(132, 25)
        Me._btnCancel.TabIndex = 4
        Me._btnCancel.Values.Text = "Cancel"
        '
        '_btnHelp
        '
        Me._btnHelp.Location = New System.Drawing.Point(483, 305)
        Me._btnHelp.Name = "_btnHelp"
        Me._btnHelp.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        Me._btnHelp.Size = New System.Drawing.Size(131, 25)
        Me._btnHelp.TabIndex = 5
        Me._btnHelp.Values.ExtraText = "Help"
        Me._btnHelp.Values.Image = CType(resources.GetObject("_btnHelp.Values.Image"), System.Drawing.Image)
        Me._btnHelp.Values.Text = ""
        '
        '_pnlBottom
        '
        Me._pnlBottom.BackColor = System.Drawing.Color.Transparent
        Me._pnlBottom.BackgroundImage = My.Resources.Resources.Selected_Calender
        Me._pnlBottom.Controls.Add(Me._lnkWebsite1)
        Me._pnlBottom.Controls.Add(Me._lblAbout1)
        Me._pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._pnlBottom.Location = New System.Drawing.Point(0, 350)
        Me._pnlBottom.Name = "_pnlBottom"
        Me._pnlBottom.Size = New System.Drawing.Size(626, 47)
        Me._pnlBottom.TabIndex = 7
        '
        '_lnkWebsite1
        '
        Me._lnkWebsite1.Location = New System.Drawing.Point(11, 25)
        Me._lnkWebsite1.Name = "_lnkWebsite1"
        Me._lnkWebsite1.OverrideNotVisited.ShortText.Color1 = System.Drawing.Color.White
        Me._lnkWebsite1.OverrideNotVisited.ShortText.Color2 = System.Drawing.Color.White
        Me._lnkWebsite1.OverridePressed.ShortText.Color1 = System.Drawing.Color.Silver
        Me._lnkWebsite1.OverridePressed.ShortText.Color2 = System.Drawing.Color.Silver
        Me._lnkWebsite1.OverrideVisited.ShortText.Color1 = System.Drawing.Color.White
        Me._lnkWebsite1.OverrideVisited.ShortText.Color2 = System.Drawing.Color.White
        Me._lnkWebsite1.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lnkWebsite1.Size = New System.Drawing.Size(125, 20)
        Me._lnkWebsite1.TabIndex = 1
        Me._lnkWebsite1.Values.Text = "http://www.valnofen.example/"
        '
        '_lblAbout1
        '
        Me._lblAbout1.Location = New System.Drawing.Point(11, 8)
        Me._lblAbout1.Name = "_lblAbout1"
        Me._lblAbout1.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lblAbout1.Size = New System.Drawing.Size(311, 20)
        Me._lblAbout1.StateCommon.ShortText.Color1 = System.Drawing.Color.White
        Me._lblAbout1.TabIndex = 0
        Me._lblAbout1.TabStop = False
        Me._lblAbout1.Values.Text = "Valnofen® Cryptography Suite @ Valnofen Data Security Inc."
        '
        '_btnClearSelected
        '
        Me._btnClearSelected.Enabled = False
        Me._btnClearSelected.Location = New System.Drawing.Point(483, 133)
        Me._btnClearSelected.Name = "_btnClearSelected"
        Me._btnClearSelected.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        Me._btnClearSelected.Size = New System.Drawing.Size(131, 25)
        Me._btnClearSelected.TabIndex = 2
        Me._btnClearSelected.Values.Text = "Remove Selection"
        '
        '_btnClearItems
        '
        Me._btnClearItems.Enabled = False
        Me._btnClearItems.Location = New System.Drawing.Point(483, 102)
        Me._btnClearItems.Name = "_btnClearItems"
        Me._btnClearItems.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        Me._btnClearItems.Size = New System.Drawing.Size(131, 25)
        Me._btnClearItems.TabIndex = 1
        Me._btnClearItems.Values.Text = "Clear Items"
        '
        '_cmdAbout
        '
        Me._cmdAbout.ImageSmall = CType(resources.GetObject("_cmdAbout.ImageSmall"), System.Drawing.Image)
        '
        '_bsaAbout
        '
        Me._bsaAbout.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[True]
        Me._bsaAbout.KryptonCommand = Me._cmdAbout
        Me._bsaAbout.UniqueName = "87774FA96D1348288A855A642E394D40"
        '
        '_pbGradient
        '
        Me._pbGradient.BackgroundImage = CType(resources.GetObject("_pbGradient.BackgroundImage"), System.Drawing.Image)
        Me._pbGradient.Dock = System.Windows.Forms.DockStyle.Top
        Me._pbGradient.Location = New System.Drawing.Point(0, 60)
        Me._pbGradient.Name = "_pbGradient"
        Me._pbGradient.Size = New System.Drawing.Size(626, 10)
        Me._pbGradient.TabIndex = 55
        Me._pbGradient.TabStop = False
        '
        'frmShredder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me._bsaAbout})
        Me.ClientSize = New System.Drawing.Size(626, 397)
        Me.Controls.Add(Me._pbGradient)
        Me.Controls.Add(Me._btnClearSelected)
        Me.Controls.Add(Me._btnClearItems)
        Me.Controls.Add(Me._pnlBottom)
        Me.Controls.Add(Me._btnHelp)
        Me.Controls.Add(Me._btnCancel)
        Me.Controls.Add(Me._btnShred)
        Me.Controls.Add(Me._pnlTop)
        Me.Controls.Add(Me._pnlStep2)
        Me.Controls.Add(Me._pnlStep1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.GroupBackStyle = CType(54, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.HeaderStyle = CType(5, ComponentFactory.Krypton.Toolkit.HeaderStyle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmShredder"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._pnlStep1.ResumeLayout(False)
        Me._pnlStep1.PerformLayout()
        Me._pnlDD.ResumeLayout(False)
        Me._pnlDD.PerformLayout()
        CType(Me._pbDDImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pnlStep2.ResumeLayout(False)
        Me._pnlStep2.PerformLayout()
        CType(Me._pbGradient1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pnlTop1.ResumeLayout(False)
        Me._pnlTop1.PerformLayout()
        CType(Me._pbIcon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pnlBottomProcess.ResumeLayout(False)
        Me._pnlBottomProcess.PerformLayout()
        Me._pnlTop.ResumeLayout(False)
        Me._pnlTop.PerformLayout()
        CType(Me._pbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pnlBottom.ResumeLayout(False)
        Me._pnlBottom.PerformLayout()
        CType(Me._pbGradient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _pnlStep1 As System.Windows.Forms.Panel
    Friend WithEvents _pbStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents _pbTotal As System.Windows.Forms.ProgressBar
    Friend WithEvents _pnlStep2 As System.Windows.Forms.Panel
    Friend WithEvents _pnlTop As System.Windows.Forms.Panel
    Friend WithEvents _pbIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _lblDescription As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _lblHeader As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _btnShred As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _btnCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _btnHelp As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents _lnkWebsite1 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents _lblAbout1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _lnkSettings As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents _chkWipe As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _pnlBottomProcess As System.Windows.Forms.Panel
    Friend WithEvents _lnkWebsite As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents _lblAbout As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _btnCancelProcess As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _lblCurrentItem As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _lblProgress As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _pnlDD As System.Windows.Forms.Panel
    Friend WithEvents _lbFiles As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents _pbDDImg As System.Windows.Forms.PictureBox
    Friend WithEvents _lblDDDescription As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _lblDDHeader As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _btnClearSelected As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _btnClearItems As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _cmdAbout As ComponentFactory.Krypton.Toolkit.KryptonCommand
    Friend WithEvents _bsaAbout As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents _pnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents _pbIcon1 As System.Windows.Forms.PictureBox
    Friend WithEvents _lblHeader1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _lblDescription1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _pbGradient1 As System.Windows.Forms.PictureBox
    Friend WithEvents _pbGradient As System.Windows.Forms.PictureBox
End Class
