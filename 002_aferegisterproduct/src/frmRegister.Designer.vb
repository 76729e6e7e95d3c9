<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegister))
        Me._txt_r_CompanyName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me._txt_r_RegistrationKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me._lbl_c_CompanyName = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._lbl_c_RegistrationKey = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._pnlTop = New System.Windows.Forms.Panel()
        Me._pbIcon = New System.Windows.Forms.PictureBox()
        Me._lblHeader = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._lblDescription = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._pnlBottom = New System.Windows.Forms.Panel()
        Me._btnBack = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._btnHelp = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._btnCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._btnNext = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._gbStep2b = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._gbStep1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me._lblCom = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._lblNonCom = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._rbCom = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me._rbNonCom = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me._gbStep2 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._lnkCAO = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me._lbl_f_Username = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._txt_c_Username = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me._lnkSI = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me._lbl_f_Name = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._txt_c_Name = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me._txt_c_Email = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me._lbl_f_Email = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._bsaPurchaseKey = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me._cmdPurchaseKey = New ComponentFactory.Krypton.Toolkit.KryptonCommand()
        Me._gbStep3 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._lbl_f_ConfirmPassword = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._txt_c_Password = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me._lbl_f_Password = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._txt_c_ConfirmPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me._gbStep2c = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._lnkCAOa = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me._lnkCA = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me._txt_v_Password = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me._lbl_v_Password = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._txt_v_Email = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me._lbl_v_Email = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._pbGradient = New System.Windows.Forms.PictureBox()
        Me.KryptonManager = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me.components)
        Me._pnlTop.SuspendLayout()
        CType(Me._pbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pnlBottom.SuspendLayout()
        CType(Me._gbStep2b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._gbStep2b.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbStep2b.Panel.SuspendLayout()
        Me._gbStep2b.SuspendLayout()
        CType(Me._gbStep1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._gbStep1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbStep1.Panel.SuspendLayout()
        Me._gbStep1.SuspendLayout()
        CType(Me._gbStep2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._gbStep2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbStep2.Panel.SuspendLayout()
        Me._gbStep2.SuspendLayout()
        CType(Me._gbStep3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._gbStep3.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbStep3.Panel.SuspendLayout()
        Me._gbStep3.SuspendLayout()
        CType(Me._gbStep2c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._gbStep2c.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbStep2c.Panel.SuspendLayout()
        Me._gbStep2c.SuspendLayout()
        CType(Me._pbGradient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txt_r_CompanyName
        '
        Me._txt_r_CompanyName.Location = New System.Drawing.Point(138, 62)
        Me._txt_r_CompanyName.Name = "_txt_r_CompanyName"
        Me._txt_r_CompanyName.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._txt_r_CompanyName.Size = New System.Drawing.Size(330, 20)
        Me._txt_r_CompanyName.TabIndex = 2
        '
        '_txt_r_RegistrationKey
        '
        Me._txt_r_RegistrationKey.Location = New System.Drawing.Point(138, 88)
        Me._txt_r_RegistrationKey.Name = "_txt_r_RegistrationKey"
        Me._txt_r_RegistrationKey.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._txt_r_RegistrationKey.Size = New System.Drawing.Size(330, 20)
        Me._txt_r_RegistrationKey.TabIndex = 4
        '
        '_lbl_c_CompanyName
        '
        Me._lbl_c_CompanyName.Location = New System.Drawing.Point(15, 62)
        Me._lbl_c_CompanyName.Name = "_lbl_c_CompanyName"
        Me._lbl_c_CompanyName.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lbl_c_CompanyName.Size = New System.Drawing.Size(101, 20)
        Me._lbl_c_CompanyName.TabIndex = 1
        Me._lbl_c_CompanyName.Values.Text = "Company Name:"
        '
        '_lbl_c_RegistrationKey
        '
        Me._lbl_c_RegistrationKey.Location = New System.Drawing.Point(14, 88)
        Me._lbl_c_RegistrationKey.Name = "_lbl_c_RegistrationKey"
        Me._lbl_c_RegistrationKey.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lbl_c_RegistrationKey.Size = New System.Drawing.Size(102, 20)
        Me._lbl_c_RegistrationKey.TabIndex = 3
        Me._lbl_c_RegistrationKey.Values.Text = "Registration Key:"
        '
        '_pnlTop
        '
        Me._pnlTop.BackColor = System.Drawing.SystemColors.Control
        Me._pnlTop.BackgroundImage = CType(resources.GetObject("_pnlTop.BackgroundImage"), System.Drawing.Image)
        Me._pnlTop.Controls.Add(Me._pbIcon)
        Me._pnlTop.Controls.Add(Me._lblHeader)
        Me._pnlTop.Controls.Add(Me._lblDescription)
        Me._pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me._pnlTop.Location = New System.Drawing.Point(0, 0)
        Me._pnlTop.Name = "_pnlTop"
        Me._pnlTop.Size = New System.Drawing.Size(509, 60)
        Me._pnlTop.TabIndex = 38
        '
        '_pbIcon
        '
        Me._pbIcon.BackColor = System.Drawing.Color.Transparent
        Me._pbIcon.BackgroundImage = CType(resources.GetObject("_pbIcon.BackgroundImage"), System.Drawing.Image)
        Me._pbIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me._pbIcon.Location = New System.Drawing.Point(5, 0)
        Me._pbIcon.Name = "_pbIcon"
        Me._pbIcon.Size = New System.Drawing.Size(24, 24)
        Me._pbIcon.TabIndex = 3
        Me._pbIcon.TabStop = False
        '
        '_lblHeader
        '
        Me._lblHeader.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me._lblHeader.Location = New System.Drawing.Point(39, -5)
        Me._lblHeader.Name = "_lblHeader"
        Me._lblHeader.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Black
        Me._lblHeader.Size = New System.Drawing.Size(225, 20)
        Me._lblHeader.TabIndex = 0
        Me._lblHeader.TabStop = False
        Me._lblHeader.Values.Text = "Register Valnofen® Cryptography Suite"
        '
        '_lblDescription
        '
        Me._lblDescription.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me._lblDescription.Location = New System.Drawing.Point(60, 11)
        Me._lblDescription.Name = "_lblDescription"
        Me._lblDescription.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Black
        Me._lblDescription.Size = New System.Drawing.Size(338, 20)
        Me._lblDescription.TabIndex = 1
        Me._lblDescription.TabStop = False
        Me._lblDescription.Values.Text = "Enter valid information to complete the registration process."
        '
        '_pnlBottom
        '
        Me._pnlBottom.BackgroundImage = CType(resources.GetObject("_pnlBottom.BackgroundImage"), System.Drawing.Image)
        Me._pnlBottom.Controls.Add(Me._btnBack)
        Me._pnlBottom.Controls.Add(Me._btnHelp)
        Me._pnlBottom.Controls.Add(Me._btnCancel)
        Me._pnlBottom.Controls.Add(Me._btnNext)
        Me._pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._pnlBottom.Location = New System.Drawing.Point(0, 305)
        Me._pnlBottom.Name = "_pnlBottom"
        Me._pnlBottom.Size = New System.Drawing.Size(509, 47)
        Me._pnlBottom.TabIndex = 39
        '
        '_btnBack
        '
        Me._btnBack.Location = New System.Drawing.Point(204, 12)
        Me._btnBack.Name = "_btnBack"
        Me._btnBack.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._btnBack.Size = New System.Drawing.Size(83, 25)
        Me._btnBack.TabIndex = 1
        Me._btnBack.Values.Text = "&Back"
        '
        '_btnHelp
        '
        Me._btnHelp.Location = New System.Drawing.Point(12, 12)
        Me._btnHelp.Name = "_btnHelp"
        Me._btnHelp.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._btnHelp.Size = New System.Drawing.Size(83, 25)
        Me._btnHelp.TabIndex = 0
        Me._btnHelp.Values.Image = CType(resources.GetObject("_btnHelp.Values.Image"), System.Drawing.Image)
        Me._btnHelp.Values.Text = "Help"
        '
        '_btnCancel
        '
        Me._btnCancel.Location = New System.Drawing.Point(382, 12)
        Me._btnCancel.Name = "_btnCancel"
        Me._btnCancel.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._btnCancel.Size = New System.Drawing.Size(83, 25)
        Me._btnCancel.TabIndex = 3
        Me._btnCancel.Values.Text = "Cancel"
        '
        '_btnNext
        '
        Me._btnNext.Location = New System.Drawing.Point(293, 12)
        Me._btnNext.Name = "_btnNext"
        Me._btnNext.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._btnNext.Size = New System.Drawing.Size(83, 25)
        Me._btnNext.TabIndex = 2
        Me._btnNext.Values.Text = "&Next"
        '
        '_gbStep2b
        '
        Me._gbStep2b.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicControl
        Me._gbStep2b.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundCustom1
        Me._gbStep2b.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridDataCellList
        Me._gbStep2b.Location = New System.Drawing.Point(12, 367)
        Me._gbStep2b.Name = "_gbStep2b"
        Me._gbStep2b.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        '
        '_gbStep2b.Panel
        '
        Me._gbStep2b.Panel.Controls.Add(Me.KryptonLabel1)
        Me._gbStep2b.Panel.Controls.Add(Me._txt_r_CompanyName)
        Me._gbStep2b.Panel.Controls.Add(Me._lbl_c_RegistrationKey)
        Me._gbStep2b.Panel.Controls.Add(Me._txt_r_RegistrationKey)
        Me._gbStep2b.Panel.Controls.Add(Me._lbl_c_CompanyName)
        Me._gbStep2b.Size = New System.Drawing.Size(485, 211)
        Me._gbStep2b.TabIndex = 40
        Me._gbStep2b.Text = "Caption"
        Me._gbStep2b.Values.Description = "Registration"
        Me._gbStep2b.Visible = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldControl
        Me.KryptonLabel1.Location = New System.Drawing.Point(15, 26)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me.KryptonLabel1.Size = New System.Drawing.Size(136, 20)
        Me.KryptonLabel1.TabIndex = 0
        Me.KryptonLabel1.Values.Text = "Company Verification"
        '
        '_gbStep1
        '
        Me._gbStep1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicControl
        Me._gbStep1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundCustom1
        Me._gbStep1.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridDataCellList
        Me._gbStep1.Location = New System.Drawing.Point(12, 76)
        Me._gbStep1.Name = "_gbStep1"
        Me._gbStep1.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        '
        '_gbStep1.Panel
        '
        Me._gbStep1.Panel.Controls.Add(Me._lblCom)
        Me._gbStep1.Panel.Controls.Add(Me._lblNonCom)
        Me._gbStep1.Panel.Controls.Add(Me._rbCom)
        Me._gbStep1.Panel.Controls.Add(Me._rbNonCom)
        Me._gbStep1.Size = New System.Drawing.Size(485, 211)
        Me._gbStep1.TabIndex = 41
        Me._gbStep1.Text = "Caption"
        Me._gbStep1.Values.Description = "Registration Options"
        '
        '_lblCom
        '
        Me._lblCom.Location = New System.Drawing.Point(38, 133)
        Me._lblCom.Name = "_lblCom"
        Me._lblCom.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lblCom.Size = New System.Drawing.Size(430, 29)
        Me._lblCom.StateCommon.ShortText.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCom.TabIndex = 3
        Me._lblCom.Values.Text = "This option will allow you to use this program without limitations for commercial" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "use and will be licen" & _
            "ced for your company."
        '
        '_lblNonCom
        '
        Me._lblNonCom.Location = New System.Drawing.Point(38, 52)
        Me._lblNonCom.Name = "_lblNonCom"
        Me._lblNonCom.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lblNonCom.Size = New System.Drawing.Size(436, 29)
        Me._lblNonCom.StateCommon.ShortText.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNonCom.TabIndex = 2
        Me._lblNonCom.Values.Text = "This option will allow you to use this program without limitations for free and non" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "commercial. You will just n" & _
            "eed to verify your account with Valnofen® Data Security."
        '
        '_rbCom
        '
        Me._rbCom.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldControl
        Me._rbCom.Location = New System.Drawing.Point(15, 107)
        Me._rbCom.Name = "_rbCom"
        Me._rbCom.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._rbCom.Size = New System.Drawing.Size(352, 20)
        Me._rbCom.TabIndex = 1
        Me._rbCom.Values.Text = "Register Commercial License - Registration Key Required"
        '
        '_rbNonCom
        '
        Me._rbNonCom.Checked = True
        Me._rbNonCom.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldControl
        Me._rbNonCom.Location = New System.Drawing.Point(15, 26)
        Me._rbNonCom.Name = "_rbNonCom"
        Me._rbNonCom.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._rbNonCom.Size = New System.Drawing.Size(253, 20)
        Me._rbNonCom.TabIndex = 0
        Me._rbNonCom.Values.Text = "Register Non Commercial License - Free"
        '
        '_gbStep2
        '
        Me._gbStep2.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicControl
        Me._gbStep2.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundCustom1
        Me._gbStep2.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridDataCellList
        Me._gbStep2.Location = New System.Drawing.Point(12, 594)
        Me._gbStep2.Name = "_gbStep2"
        Me._gbStep2.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        '
        '_gbStep2.Panel
        '
        Me._gbStep2.Panel.Controls.Add(Me.KryptonLabel2)
        Me._gbStep2.Panel.Controls.Add(Me._lnkCAO)
        Me._gbStep2.Panel.Controls.Add(Me._lbl_f_Username)
        Me._gbStep2.Panel.Controls.Add(Me._txt_c_Username)
        Me._gbStep2.Panel.Controls.Add(Me._lnkSI)
        Me._gbStep2.Panel.Controls.Add(Me._lbl_f_Name)
        Me._gbStep2.Panel.Controls.Add(Me._txt_c_Name)
        Me._gbStep2.Panel.Controls.Add(Me._txt_c_Email)
        Me._gbStep2.Panel.Controls.Add(Me._lbl_f_Email)
        Me._gbStep2.Size = New System.Drawing.Size(485, 211)
        Me._gbStep2.TabIndex = 42
        Me._gbStep2.Text = "Caption"
        Me._gbStep2.Values.Description = "Registration"
        Me._gbStep2.Visible = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldControl
        Me.KryptonLabel2.Location = New System.Drawing.Point(15, 26)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me.KryptonLabel2.Size = New System.Drawing.Size(178, 20)
        Me.KryptonLabel2.TabIndex = 0
        Me.KryptonLabel2.Values.Text = "Valnofen® Account Registraion"
        '
        '_lnkCAO
        '
        Me._lnkCAO.Location = New System.Drawing.Point(293, 166)
        Me._lnkCAO.Name = "_lnkCAO"
        Me._lnkCAO.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lnkCAO.Size = New System.Drawing.Size(176, 20)
        Me._lnkCAO.TabIndex = 8
        Me._lnkCAO.Values.Text = "Create Valnofen® account online"
        '
        '_lbl_f_Username
        '
        Me._lbl_f_Username.Location = New System.Drawing.Point(15, 88)
        Me._lbl_f_Username.Name = "_lbl_f_Username"
        Me._lbl_f_Username.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lbl_f_Username.Size = New System.Drawing.Size(68, 20)
        Me._lbl_f_Username.TabIndex = 3
        Me._lbl_f_Username.Values.Text = "Username:"
        '
        '_txt_c_Username
        '
        Me._txt_c_Username.Location = New System.Drawing.Point(138, 88)
        Me._txt_c_Username.Name = "_txt_c_Username"
        Me._txt_c_Username.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._txt_c_Username.Size = New System.Drawing.Size(330, 20)
        Me._txt_c_Username.TabIndex = 4
        '
        '_lnkSI
        '
        Me._lnkSI.Location = New System.Drawing.Point(271, 150)
        Me._lnkSI.Name = "_lnkSI"
        Me._lnkSI.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lnkSI.Size = New System.Drawing.Size(201, 20)
        Me._lnkSI.TabIndex = 7
        Me._lnkSI.Values.Text = "Sign in to existing Valnofen® account"
        '
        '_lbl_f_Name
        '
        Me._lbl_f_Name.Location = New System.Drawing.Point(15, 62)
        Me._lbl_f_Name.Name = "_lbl_f_Name"
        Me._lbl_f_Name.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lbl_f_Name.Size = New System.Drawing.Size(68, 20)
        Me._lbl_f_Name.TabIndex = 1
        Me._lbl_f_Name.Values.Text = "Full Name:"
        '
        '_txt_c_Name
        '
        Me._txt_c_Name.Location = New System.Drawing.Point(138, 62)
        Me._txt_c_Name.Name = "_txt_c_Name"
        Me._txt_c_Name.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._txt_c_Name.Size = New System.Drawing.Size(330, 20)
        Me._txt_c_Name.TabIndex = 2
        '
        '_txt_c_Email
        '
        Me._txt_c_Email.Location = New System.Drawing.Point(138, 114)
        Me._txt_c_Email.Name = "_txt_c_Email"
        Me._txt_c_Email.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._txt_c_Email.Size = New System.Drawing.Size(330, 20)
        Me._txt_c_Email.TabIndex = 6
        '
        '_lbl_f_Email
        '
        Me._lbl_f_Email.Location = New System.Drawing.Point(15, 115)
        Me._lbl_f_Email.Name = "_lbl_f_Email"
        Me._lbl_f_Email.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lbl_f_Email.Size = New System.Drawing.Size(42, 20)
        Me._lbl_f_Email.TabIndex = 5
        Me._lbl_f_Email.Values.Text = "Email:"
        '
        '_bsaPurchaseKey
        '
        Me._bsaPurchaseKey.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[True]
        Me._bsaPurchaseKey.KryptonCommand = Me._cmdPurchaseKey
        Me._bsaPurchaseKey.UniqueName = "5805D86F5EEC48CE6B9B06AB88B580F6"
        '
        '_cmdPurchaseKey
        '
        Me._cmdPurchaseKey.Text = "Purchase Commercial License"
        '
        '_gbStep3
        '
        Me._gbStep3.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicControl
        Me._gbStep3.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundCustom1
        Me._gbStep3.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridDataCellList
        Me._gbStep3.Location = New System.Drawing.Point(503, 367)
        Me._gbStep3.Name = "_gbStep3"
        Me._gbStep3.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        '
        '_gbStep3.Panel
        '
        Me._gbStep3.Panel.Controls.Add(Me.KryptonLabel3)
        Me._gbStep3.Panel.Controls.Add(Me._lbl_f_ConfirmPassword)
        Me._gbStep3.Panel.Controls.Add(Me._txt_c_Password)
        Me._gbStep3.Panel.Controls.Add(Me._lbl_f_Password)
        Me._gbStep3.Panel.Controls.Add(Me._txt_c_ConfirmPassword)
        Me._gbStep3.Size = New System.Drawing.Size(485, 211)
        Me._gbStep3.TabIndex = 44
        Me._gbStep3.Text = "Caption"
        Me._gbStep3.Values.Description = "Registration"
        Me._gbStep3.Visible = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldControl
        Me.KryptonLabel3.Location = New System.Drawing.Point(15, 26)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me.KryptonLabel3.Size = New System.Drawing.Size(178, 20)
        Me.KryptonLabel3.TabIndex = 0
        Me.KryptonLabel3.Values.Text = "Valnofen® Account Registraion"
        '
        '_lbl_f_ConfirmPassword
        '
        Me._lbl_f_ConfirmPassword.Location = New System.Drawing.Point(15, 88)
        Me._lbl_f_ConfirmPassword.Name = "_lbl_f_ConfirmPassword"
        Me._lbl_f_ConfirmPassword.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lbl_f_ConfirmPassword.Size = New System.Drawing.Size(112, 20)
        Me._lbl_f_ConfirmPassword.TabIndex = 3
        Me._lbl_f_ConfirmPassword.Values.Text = "Confirm Password:"
        '
        '_txt_c_Password
        '
        Me._txt_c_Password.Location = New System.Drawing.Point(138, 62)
        Me._txt_c_Password.Name = "_txt_c_Password"
        Me._txt_c_Password.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._txt_c_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me._txt_c_Password.Size = New System.Drawing.Size(330, 20)
        Me._txt_c_Password.TabIndex = 2
        '
        '_lbl_f_Password
        '
        Me._lbl_f_Password.Location = New System.Drawing.Point(15, 62)
        Me._lbl_f_Password.Name = "_lbl_f_Password"
        Me._lbl_f_Password.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lbl_f_Password.Size = New System.Drawing.Size(65, 20)
        Me._lbl_f_Password.TabIndex = 1
        Me._lbl_f_Password.Values.Text = "Password:"
        '
        '_txt_c_ConfirmPassword
        '
        Me._txt_c_ConfirmPassword.Location = New System.Drawing.Point(138, 88)
        Me._txt_c_ConfirmPassword.Name = "_txt_c_ConfirmPassword"
        Me._txt_c_ConfirmPassword.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._txt_c_ConfirmPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me._txt_c_ConfirmPassword.Size = New System.Drawing.Size(330, 20)
        Me._txt_c_ConfirmPassword.TabIndex = 4
        '
        '_gbStep2c
        '
        Me._gbStep2c.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicControl
        Me._gbStep2c.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundCustom1
        Me._gbStep2c.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridDataCellList
        Me._gbStep2c.Location = New System.Drawing.Point(503, 594)
        Me._gbStep2c.Name = "_gbStep2c"
        Me._gbStep2c.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        '
        '_gbStep2c.Panel
        '
        Me._gbStep2c.Panel.Controls.Add(Me.KryptonLabel4)
        Me._gbStep2c.Panel.Controls.Add(Me._lnkCAOa)
        Me._gbStep2c.Panel.Controls.Add(Me._lnkCA)
        Me._gbStep2c.Panel.Controls.Add(Me._txt_v_Password)
        Me._gbStep2c.Panel.Controls.Add(Me._lbl_v_Password)
        Me._gbStep2c.Panel.Controls.Add(Me._txt_v_Email)
        Me._gbStep2c.Panel.Controls.Add(Me._lbl_v_Email)
        Me._gbStep2c.Size = New System.Drawing.Size(485, 211)
        Me._gbStep2c.TabIndex = 45
        Me._gbStep2c.Text = "Caption"
        Me._gbStep2c.Values.Description = "Registration"
        Me._gbStep2c.Visible = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldControl
        Me.KryptonLabel4.Location = New System.Drawing.Point(15, 26)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me.KryptonLabel4.Size = New System.Drawing.Size(147, 20)
        Me.KryptonLabel4.TabIndex = 0
        Me.KryptonLabel4.Values.Text = "Verify Valnofen® Account"
        '
        '_lnkCAOa
        '
        Me._lnkCAOa.Location = New System.Drawing.Point(293, 166)
        Me._lnkCAOa.Name = "_lnkCAOa"
        Me._lnkCAOa.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lnkCAOa.Size = New System.Drawing.Size(176, 20)
        Me._lnkCAOa.TabIndex = 6
        Me._lnkCAOa.Values.Text = "Create Valnofen® account online"
        '
        '_lnkCA
        '
        Me._lnkCA.Location = New System.Drawing.Point(330, 150)
        Me._lnkCA.Name = "_lnkCA"
        Me._lnkCA.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lnkCA.Size = New System.Drawing.Size(139, 20)
        Me._lnkCA.TabIndex = 5
        Me._lnkCA.Values.Text = "Create Valnofen® account"
        '
        '_txt_v_Password
        '
        Me._txt_v_Password.Location = New System.Drawing.Point(138, 88)
        Me._txt_v_Password.Name = "_txt_v_Password"
        Me._txt_v_Password.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._txt_v_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me._txt_v_Password.Size = New System.Drawing.Size(330, 20)
        Me._txt_v_Password.TabIndex = 4
        '
        '_lbl_v_Password
        '
        Me._lbl_v_Password.Location = New System.Drawing.Point(15, 88)
        Me._lbl_v_Password.Name = "_lbl_v_Password"
        Me._lbl_v_Password.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lbl_v_Password.Size = New System.Drawing.Size(65, 20)
        Me._lbl_v_Password.TabIndex = 3
        Me._lbl_v_Password.Values.Text = "Password:"
        '
        '_txt_v_Email
        '
        Me._txt_v_Email.Location = New System.Drawing.Point(138, 62)
        Me._txt_v_Email.Name = "_txt_v_Email"
        Me._txt_v_Email.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._txt_v_Email.Size = New System.Drawing.Size(330, 20)
        Me._txt_v_Email.TabIndex = 2
        '
        '_lbl_v_Email
        '
        Me._lbl_v_Email.Location = New System.Drawing.Point(15, 62)
        Me._lbl_v_Email.Name = "_lbl_v_Email"
        Me._lbl_v_Email.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me._lbl_v_Email.Size = New System.Drawing.Size(42, 20)
        Me._lbl_v_Email.TabIndex = 1
        Me._lbl_v_Email.Values.Text = "Email:"
        '
        '_pbGradient
        '
        Me._pbGradient.BackColor = System.Drawing.Color.Transparent
        Me._pbGradient.BackgroundImage = CType(resources.GetObject("_pbGradient.BackgroundImage"), System.Drawing.Image)
        Me._pbGradient.Dock = System.Windows.Forms.DockStyle.Top
        Me._pbGradient.Location = New System.Drawing.Point(0, 60)
        Me._pbGradient.Name = "_pbGradient"
        Me._pbGradient.Size = New System.Drawing.Size(509, 10)
        Me._pbGradient.TabIndex = 46
        Me._pbGradient.TabStop = False
        '
        'KryptonManager
        '
        Me.KryptonManager.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2010Black
        '
        'frmRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me._bsaPurchaseKey})
        Me.ClientSize = New System.Drawing.Size(509, 352)
        Me.Controls.Add(Me._pbGradient)
        Me.Controls.Add(Me._pnlBottom)
        Me.Controls.Add(Me._gbStep2c)
        Me.Controls.Add(Me._gbStep3)
        Me.Controls.Add(Me._gbStep2)
        Me.Controls.Add(Me._gbStep1)
        Me.Controls.Add(Me._gbStep2b)
        Me.Controls.Add(Me._pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.FormCustom1
        Me.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Calendar
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegister"
        Me.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Black
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me._pnlTop.ResumeLayout(False)
        Me._pnlTop.PerformLayout()
        CType(Me._pbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pnlBottom.ResumeLayout(False)
        CType(Me._gbStep2b.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbStep2b.Panel.ResumeLayout(False)
        Me._gbStep2b.Panel.PerformLayout()
        CType(Me._gbStep2b, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbStep2b.ResumeLayout(False)
        CType(Me._gbStep1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbStep1.Panel.ResumeLayout(False)
        Me._gbStep1.Panel.PerformLayout()
        CType(Me._gbStep1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbStep1.ResumeLayout(False)
        CType(Me._gbStep2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbStep2.Panel.ResumeLayout(False)
        Me._gbStep2.Panel.PerformLayout()
        CType(Me._gbStep2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbStep2.ResumeLayout(False)
        CType(Me._gbStep3.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbStep3.Panel.ResumeLayout(False)
        Me._gbStep3.Panel.PerformLayout()
        CType(Me._gbStep3, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbStep3.ResumeLayout(False)
        CType(Me._gbStep2c.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbStep2c.Panel.ResumeLayout(False)
        Me._gbStep2c.Panel.PerformLayout()
        CType(Me._gbStep2c, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbStep2c.ResumeLayout(False)
        CType(Me._pbGradient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _txt_r_CompanyName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents _txt_r_RegistrationKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents _lbl_c_CompanyName As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _lbl_c_RegistrationKey As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _pnlTop As System.Windows.Forms.Panel
    Friend WithEvents _pbIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _lblHeader As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _lblDescription As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents _btnHelp As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _btnCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _btnNext As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _gbStep2b As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents _gbStep1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents _lblCom As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _lblNonCom As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _rbCom As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents _rbNonCom As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents _gbStep2 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents _lbl_f_Username As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _txt_c_Username As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents _lnkSI As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents _lbl_f_Name As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _txt_c_Name As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents _txt_c_Email As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents _lbl_f_Email As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _bsaPurchaseKey As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents _cmdPurchaseKey As ComponentFactory.Krypton.Toolkit.KryptonCommand
    Friend WithEvents _btnBack As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _gbStep3 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents _lbl_f_ConfirmPassword As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _txt_c_Password As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents _lbl_f_Password As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _txt_c_ConfirmPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents _gbStep2c As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents _lnkCA As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents _txt_v_Password As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents _lbl_v_Password As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _txt_v_Email As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents _lbl_v_Email As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _lnkCAO As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents _lnkCAOa As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _pbGradient As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonManager As ComponentFactory.Krypton.Toolkit.KryptonManager

End Class
