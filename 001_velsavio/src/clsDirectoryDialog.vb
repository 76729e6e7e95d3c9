Imports ComponentFactory.Krypton.Toolkit

''' <summary>
''' Lets the user pick a file or a folder with the managed Windows Forms dialogs: it first asks
''' which of the two to pick, then shows the open file dialog or the folder browser.
''' </summary>
Public Class clsDirectoryDialog
    Public Enum BrowseForTypes
        FilesAndDirectories
    End Enum

    Public Property BrowseFor() As BrowseForTypes
    Public Property Title() As String

    ''' <summary>
    ''' The full path of the file or folder that the user picked.
    ''' </summary>
    Public Property Selected() As String

    Public Function ShowDialog(ByVal owner As IWin32Window) As DialogResult
        Select Case KryptonMessageBox.Show("Would you like to add a file? Choose No to add a folder.", Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case DialogResult.Yes
                Using Dialog As New OpenFileDialog()
                    Dialog.Title = Title
                    If Dialog.ShowDialog(owner) <> DialogResult.OK Then Return DialogResult.Cancel
                    Selected = Dialog.FileName
                End Using
            Case DialogResult.No
                Using Dialog As New FolderBrowserDialog()
                    Dialog.Description = Title
                    If Dialog.ShowDialog(owner) <> DialogResult.OK Then Return DialogResult.Cancel
                    Selected = Dialog.SelectedPath
                End Using
            Case Else
                Return DialogResult.Cancel
        End Select
        Return DialogResult.OK
    End Function
End Class
