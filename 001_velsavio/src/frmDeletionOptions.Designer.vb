<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeletionOptions
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._lblWipeMode = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._cbxWipeMode = New System.Windows.Forms.ComboBox()
        Me._lblRepetitions = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me._numRepetitions = New System.Windows.Forms.NumericUpDown()
        Me._btnReset = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._btnOK = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me._btnCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        CType(Me._numRepetitions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblWipeMode
        '
        Me._lblWipeMode.Location = New System.Drawing.Point(12, 15)
        Me._lblWipeMode.Name = "_lblWipeMode"
        Me._lblWipeMode.Values.Text = "Wipe Method:"
        '
        '_cbxWipeMode
        '
        Me._cbxWipeMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cbxWipeMode.Items.AddRange(New Object() {"Simple Overwrite (1 pass)", "British HMG IS5 Baseline (1 pass)", "Russian GOST P50739-95 (2 passes)", "US Air Force 5020 (3 passes)", "British HMG IS5 Enhanced (3 passes)", "US DoD 5220.22-M (3 passes)", "US Army AR380-19 (3 passes)", "German VSITR (7 passes)", "Canadian RCMP TSSIT OPS-II (7 passes)", "US DoD 5220.22-M ECE (7 passes)", "Bruce Schneier (7 passes)", "Peter Gutmann Lite (10 passes)", "Peter Gutmann (35 passes)"})
        Me._cbxWipeMode.Location = New System.Drawing.Point(110, 12)
        Me._cbxWipeMode.Name = "_cbxWipeMode"
        Me._cbxWipeMode.Size = New System.Drawing.Size(250, 21)
        Me._cbxWipeMode.TabIndex = 0
        '
        '_lblRepetitions
        '
        Me._lblRepetitions.Location = New System.Drawing.Point(12, 44)
        Me._lblRepetitions.Name = "_lblRepetitions"
        Me._lblRepetitions.Values.Text = "Repetitions:"
        '
        '_numRepetitions
        '
        Me._numRepetitions.Location = New System.Drawing.Point(110, 42)
        Me._numRepetitions.Name = "_numRepetitions"
        Me._numRepetitions.Size = New System.Drawing.Size(60, 20)
        Me._numRepetitions.TabIndex = 1
        '
        '_btnReset
        '
        Me._btnReset.Location = New System.Drawing.Point(12, 80)
        Me._btnReset.Name = "_btnReset"
        Me._btnReset.Size = New System.Drawing.Size(90, 25)
        Me._btnReset.TabIndex = 2
        Me._btnReset.Values.Text = "&Reset"
        '
        '_btnOK
        '
        Me._btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me._btnOK.Location = New System.Drawing.Point(190, 80)
        Me._btnOK.Name = "_btnOK"
        Me._btnOK.Size = New System.Drawing.Size(83, 25)
        Me._btnOK.TabIndex = 3
        Me._btnOK.Values.Text = "OK"
        '
        '_btnCancel
        '
        Me._btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._btnCancel.Location = New System.Drawing.Point(277, 80)
        Me._btnCancel.Name = "_btnCancel"
        Me._btnCancel.Size = New System.Drawing.Size(83, 25)
        Me._btnCancel.TabIndex = 4
        Me._btnCancel.Values.Text = "Cancel"
        '
        'frmDeletionOptions
        '
        Me.AcceptButton = Me._btnOK
        Me.CancelButton = Me._btnCancel
        Me.ClientSize = New System.Drawing.Size(372, 117)
        Me.Controls.Add(Me._lblWipeMode)
        Me.Controls.Add(Me._cbxWipeMode)
        Me.Controls.Add(Me._lblRepetitions)
        Me.Controls.Add(Me._numRepetitions)
        Me.Controls.Add(Me._btnReset)
        Me.Controls.Add(Me._btnOK)
        Me.Controls.Add(Me._btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeletionOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Deletion Settings"
        CType(Me._numRepetitions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblWipeMode As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _cbxWipeMode As System.Windows.Forms.ComboBox
    Friend WithEvents _lblRepetitions As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _numRepetitions As System.Windows.Forms.NumericUpDown
    Friend WithEvents _btnReset As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _btnOK As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _btnCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
