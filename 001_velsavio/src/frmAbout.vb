''' <summary>
''' The About box: the product's name and version, and the manual check for a new version.
''' </summary>
Public Class frmAbout
    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _lblProduct.Text = My.Application.Info.ProductName
        _lblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub _btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnUpdate.Click
        clsUpdateCheck.CheckForUpdates(False)
    End Sub
End Class
