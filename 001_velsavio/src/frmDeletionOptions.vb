''' <summary>
''' The "Deletion Settings" dialog: the wipe method, in the order of ShredFile's indexes, and the
''' number of repetitions. OK saves both for the next start; Cancel or closing puts back what was
''' shown when the dialog opened.
''' </summary>
Public Class frmDeletionOptions
    Private _WipeMode As Integer
    Private _Repetitions As Decimal

    Private Sub frmDeletionOptions_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            _WipeMode = _cbxWipeMode.SelectedIndex
            _Repetitions = _numRepetitions.Value
        End If
    End Sub

    Private Sub _btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnOK.Click
        Dim _AppSettings As New clsAppSettings(clsAppSettings.Config.PrivateFile)
        _AppSettings.SaveSetting("WipeMode", _cbxWipeMode.SelectedIndex)
        _AppSettings.SaveSetting("Repetitions", _numRepetitions.Value)
    End Sub

    Private Sub frmDeletionOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            _cbxWipeMode.SelectedIndex = _WipeMode
            _numRepetitions.Value = _Repetitions
        End If
    End Sub

    ''' <summary>
    ''' Deletes the saved settings and shows the defaults that the next start writes again.
    ''' </summary>
    Private Sub _btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnReset.Click
        RemoveSettings()
        _cbxWipeMode.SelectedIndex = 2
        _numRepetitions.Value = 0
        _WipeMode = 2
        _Repetitions = 0
    End Sub
End Class
