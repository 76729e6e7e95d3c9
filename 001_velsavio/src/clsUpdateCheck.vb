' Checks for a newer release by downloading a version text into the user's application data folder
' and comparing it with the running version. When they differ, it offers to open the product page.
' OnStart keeps a startup check quiet unless an update exists.
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit

Public Class clsUpdateCheck
    Public Shared Sub CheckForUpdates(ByVal OnStart As Boolean)
        Try
            Dim strVerLocal As String
            Dim strVerDownload As String
            Dim strFileVerPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "/disk-pulverizer-cv.txt"
            strVerLocal = My.Application.Info.Version.ToString

            ' DownloadFile without an overwrite argument won't replace an existing file, so a copy
            ' left by an earlier failed run is removed first.
            If My.Computer.FileSystem.FileExists(strFileVerPath) = True Then File.Delete(strFileVerPath)

            My.Computer.Network.DownloadFile("http://valnofen.example/downloads/disk-pulverizer-cv.txt", strFileVerPath)

            strVerDownload = My.Computer.FileSystem.ReadAllText(strFileVerPath)

            If strVerLocal <> strVerDownload Then
                If KryptonMessageBox.Show("A new version of Valnofen® Disk Pulverizer is available. " & vbNewLine & vbNewLine & "Would you like to visit the website to download?",
                               "Valnofen® Disk Pulverizer", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    Process.Start("http://valnofen.example/products/disk-pulverizer/")
                End If
            Else
                If OnStart = False Then KryptonMessageBox.Show("No update for Valnofen® Disk Pulverizer is available.",
                "Valnofen® Disk Pulverizer", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Only reached on success; after an exception the file stays until the next check
            ' deletes it.
            File.Delete(strFileVerPath)

        Catch ex As Exception
            ' A check that the user asked for reports its failure; the check at startup stays silent.
            If OnStart = False Then KryptonMessageBox.Show("The check for updates failed: " & ex.Message,
            "Valnofen® Disk Pulverizer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
