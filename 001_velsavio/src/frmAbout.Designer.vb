<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._lblProduct = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._lblVersion = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._btnUpdate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._btnClose = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.SuspendLayout()
        '
        '_lblProduct
        '
        Me._lblProduct.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldControl
        Me._lblProduct.Location = New System.Drawing.Point(12, 12)
        Me._lblProduct.Name = "_lblProduct"
        '
        '_lblVersion
        '
        Me._lblVersion.Location = New System.Drawing.Point(12, 38)
        Me._lblVersion.Name = "_lblVersion"
        '
        '_btnUpdate
        '
        Me._btnUpdate.Location = New System.Drawing.Point(12, 75)
        Me._btnUpdate.Name = "_btnUpdate"
        Me._btnUpdate.Size = New System.Drawing.Size(130, 25)
        Me._btnUpdate.TabIndex = 0
        Me._btnUpdate.Values.Text = "Check for &Updates"
        '
        '_btnClose
        '
        Me._btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._btnClose.Location = New System.Drawing.Point(189, 75)
        Me._btnClose.Name = "_btnClose"
        Me._btnClose.Size = New System.Drawing.Size(83, 25)
        Me._btnClose.TabIndex = 1
        Me._btnClose.Values.Text = "Close"
        '
        'frmAbout
        '
        Me.CancelButton = Me._btnClose
        Me.ClientSize = New System.Drawing.Size(284, 112)
        Me.Controls.Add(Me._lblProduct)
        Me.Controls.Add(Me._lblVersion)
        Me.Controls.Add(Me._btnUpdate)
        Me.Controls.Add(Me._btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblProduct As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _lblVersion As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _btnUpdate As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _btnClose As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
