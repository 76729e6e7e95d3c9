Imports System.IO
Imports System.IO.Path
Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.Win32
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports ComponentFactory.Krypton.Toolkit
Public Class frmShredder
#Region "Global Variables"
    ''' <summary>
    ''' Counts the files found under every listed item before shredding starts; the total becomes
    ''' the maximum of the overall progress bar, so it must be counted with the same folder rules
    ''' that ShredFolder uses.
    ''' </summary>
    Private FileCount As Integer = 0
    ''' <summary>
    ''' Goes up by one only after a file has been overwritten and then deleted without an exception,
    ''' and is shown in the final status line.
    ''' </summary>
    Private FilesOverwritten As Integer = 0
    ''' <summary>
    ''' Starts True and is only ever set to False, by a failed file, a failed folder delete, a
    ''' missing list item or a ShredError event; the final message is chosen from it.
    ''' </summary>
    Private Success As Boolean = True
    Private NewPoint As New Point
    ''' <summary>
    ''' Replaced with a new instance for every overwrite pass of every file, and each new instance
    ''' gets its event handlers through AddShredHandlers.
    ''' </summary>
    Private _clsSecureDeletion As clsSecureDeletion
    Private _clsVersion As clsVersion
    ''' <summary>
    ''' Set once at load from the registration check; when False, every shred run first goes through
    ''' the use-count check and then uses up one use.
    ''' </summary>
    Private _FullVersion As Boolean
    ''' <summary>
    ''' The number of uses stored, encrypted, the first time no count exists yet.
    ''' </summary>
    Private MaxUses As Integer = 30
#End Region
#Region "Native Definitions"
    <DllImport("kernel32.dll", CharSet:=CharSet.Auto)> _
    Public Shared Function GetLongPathName(<MarshalAs(UnmanagedType.LPTStr)> ByVal path As String, <MarshalAs(UnmanagedType.LPTStr)> _
    ByVal longPath As StringBuilder, ByVal longPathLength As Integer) As Integer
    End Function
    ''' <summary>
    ''' ReleaseCapture and SendMessage are used only by the header mouse-down handler.
    ''' </summary>
    Private Declare Function ReleaseCapture Lib "user32" () As Boolean
    Private Declare Function SendMessage Lib "user32" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
#End Region
#Region "Form Startup"
    ''' <summary>
    ''' The whole load runs inside one Try: any exception that is not handled inside it shows its
    ''' message and ends the process with End.
    ''' </summary>
    Private Sub frmShredder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CenterForm()
            _clsVersion = New clsVersion
            If _clsVersion.CheckRegistered = True Then
                _FullVersion = True
            Else
                _FullVersion = False
            End If
            Me.Size = New System.Drawing.Size(642, 436)
            ' Double-clicking the list opens the same add dialog as double-clicking the drop area.
            AddHandler _lbFiles.ListBox.DoubleClick, AddressOf AddItems
            Try
                ' Repeats until the settings file exists; each pass makes sure the per-user
                ' application data folder exists and writes the defaults, wipe mode 2 and 0 extra
                ' repetitions.
                While Not File.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\application.config")
                    If Not Directory.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) Then
                        Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData)
                    End If
                    Dim _AppSettings As New clsAppSettings(clsAppSettings.Config.PrivateFile)
                    _AppSettings.SaveSetting("WipeMode", 2)
                    _AppSettings.SaveSetting("Repetitions", 0)
                End While
                ' If the saved settings cannot be applied, the settings file is deleted and
                ' loading goes on with the options form as it stands; an error is shown and the
                ' program ends only if that delete itself fails.
                Try
                    Apply_UserOptions()
                Catch ex As Exception
                    Try
                        If File.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\application.config") Then
                            File.Delete(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\application.config")
                        End If
                    Catch
                        KryptonMessageBox.Show("The program could not load settings.  " & ex.Message, "File Shredder Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End
                    End Try
                End Try
            Catch ex As Exception
                KryptonMessageBox.Show("The program could not load settings.  " & ex.Message, "File Shredder Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
            Try
                ' Each startup path that exists as a file or folder is added, and others are
                ' skipped without a message. The name goes in ShortText and the parent folder in
                ' LongText, so "C:\Data\Report.txt" becomes "Report.txt" and "C:\Data", which
                ' other methods join back with a separator.
                For Each item As String In lstStart
                    If File.Exists(item) Then
                        _lbFiles.Items.Add(CreateFile(New System.IO.FileInfo(item).Name, New System.IO.FileInfo(item).DirectoryName))
                    ElseIf Directory.Exists(item) Then
                        ' FileInfo is used here for a folder path only to get its parent folder
                        ' name, for example "C:\Data" for "C:\Data\Old".
                        _lbFiles.Items.Add(CreateFolder(New System.IO.DirectoryInfo(item).Name, New System.IO.FileInfo(item).DirectoryName))
                    End If
                Next
                ' Once the list holds items it fills the drop area and the shred and clear buttons
                ' are enabled; an empty list keeps shredding disabled.
                If _lbFiles.Items.Count > 0 Then
                    _lbFiles.Dock = DockStyle.Fill
                    _btnShred.Enabled = True
                    _btnClearItems.Enabled = True
                Else
                    _btnShred.Enabled = False
                End If
            Catch
                KryptonMessageBox.Show("An unknown exception occured.", "File Shredder Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
            ' Switching the border style to None and back, with DoEvents in between, makes the
            ' window frame redraw before Refresh and Update repaint the form.
            Me.BringToFront()
            Me.WindowState = FormWindowState.Normal
            Me.FormBorderStyle = FormBorderStyle.None
            Application.DoEvents()
            Me.FormBorderStyle = FormBorderStyle.FixedSingle
            Me.Refresh()
            Me.Update()
        Catch ex As Exception
            KryptonMessageBox.Show(ex.Message, "File Shredder Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Reads the saved wipe mode and repetition count into the shared options form; Int16.Parse
    ''' throws on a missing or non-numeric value, and that exception goes to the caller, which then
    ''' deletes the settings file. Only slots 1 and 2 of the array are used.
    ''' </summary>
    Private Sub Apply_UserOptions()
        Dim _AppSettings As New clsAppSettings(clsAppSettings.Config.PrivateFile)
        Dim S(3) As Integer
        S(1) = Int16.Parse(_AppSettings.GetSetting("WipeMode"))
        S(2) = Int16.Parse(_AppSettings.GetSetting("Repetitions"))
        ' A saved index outside the combo box's range makes the assignment throw, so the first
        ' wipe mode is used instead.
        Try
            frmDeletionOptions._cbxWipeMode.SelectedIndex = S(1)
        Catch
            frmDeletionOptions._cbxWipeMode.SelectedIndex = 0
        End Try
        ' A saved count outside the numeric control's range makes the assignment throw, so no
        ' extra repetitions are used instead.
        Try
            frmDeletionOptions._numRepetitions.Value = S(2)
        Catch
            frmDeletionOptions._numRepetitions.Value = 0
        End Try
    End Sub
#End Region
#Region "Form Properties"
    ''' <summary>
    ''' Centers the form in the primary screen's working area. For a 1920 by 1040 area and a 642 by
    ''' 436 form, Top = 520 - 218 = 302 and Left = 960 - 321 = 639; the Double results are converted
    ''' to integers when assigned.
    ''' </summary>
    Private Sub CenterForm()
        Dim dimScreenArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        Me.Top = dimScreenArea.Height / 2 - Me.Height / 2
        Me.Left = dimScreenArea.Width / 2 - Me.Width / 2
    End Sub
#End Region
#Region "Close"
    ''' <summary>
    ''' Sets the shared stop flag on clsSecureDeletion before End, so a running overwrite is told to
    ''' stop before the process ends.
    ''' </summary>
    Private Sub _btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If KryptonMessageBox.Show("Are you sure you want to exit the File Shredder Wizard? All current operations will be aborted.", "File Shredder Wizard", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            clsSecureDeletion.StopShred = True
            End
        End If
    End Sub
    ''' <summary>
    ''' Every close request is cancelled first, so Me.Close from the cancel buttons always leads to
    ''' this prompt; the program ends through End only when the user answers Yes.
    ''' </summary>
    Private Sub frmShredder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        e.Cancel = True
        If KryptonMessageBox.Show("Are you sure you want to exit the File Shredder Wizard? All current operations will be aborted.", "File Shredder Wizard", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            End
        End If
    End Sub
#End Region
#Region "File Shredder"
    ''' <summary>
    ''' Overwrites one file and then deletes it. The pass loop runs while i &lt;= Repetitions, so it
    ''' runs Repetitions + 1 times: a setting of 2 gives passes 0, 1 and 2. Each pass builds a new
    ''' clsSecureDeletion with handlers attached and calls the method picked by the wipe mode index
    ''' 0 to 12; any other index overwrites nothing, but the file is still deleted.
    ''' </summary>
    Private Function ShredFile(ByVal _FilePath As String) As Boolean
        Dim i As Integer = 0
        Try
            ' Options are read from the shared options form on every pass, so the values the user
            ' set in that dialog apply directly.
            Do While i <= frmDeletionOptions._numRepetitions.Value
                If frmDeletionOptions._cbxWipeMode.SelectedIndex = 0 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.Simple_Overwrite(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 1 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.British_HMG_IS5_Base_Line(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 2 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.Russian_GOST_P50739(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 3 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.US_Air_Force_5020(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 4 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.British_HMG_IS5_Enhanced(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 5 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.US_DOD_5220_22_M(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 6 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.US_Army_AR380_19(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 7 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.German_VSITR(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 8 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.Canadian_RCMP_TSSIT_OPS_II(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 9 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.US_DOD_5220_22_M_E_C_E(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 10 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.Bruce_Schneier(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 11 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.Peter_Gutmann_Lite(_FilePath)
                ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 12 Then
                    _clsSecureDeletion = New clsSecureDeletion(_FilePath)
                    AddShredHandlers(_clsSecureDeletion)
                    _clsSecureDeletion.Gutmann(_FilePath)
                End If
                i += 1
                ' DoEvents between passes lets the form repaint and handle clicks, since all the
                ' work runs on the UI thread.
                System.Windows.Forms.Application.DoEvents()
            Loop
            ' With the extra wipe option on, the file's content is replaced with the two-character
            ' text "%0" before it is deleted.
            If _chkWipe.Checked Then
                Dim fs As New StreamWriter(_FilePath)
                fs.Write("%0")
                fs.Close()
            End If
            ' The counter is only reached when the delete succeeds; any exception in the passes,
            ' the wipe or the delete skips it and marks the run as failed.
            File.Delete(_FilePath)
            FilesOverwritten += 1
        Catch
            Success = False
        End Try
        ' The overall bar moves forward once per file whether or not it failed, so it stays in
        ' step with the total from the counting pass.
        _pbTotal.Value += 1
        Return True
    End Function
    ''' <summary>
    ''' Walks a folder tree and shreds each file the same way as ShredFile. Subfolders are entered
    ''' only when they are directories and not reparse points, which matches CalculateFolderFiles so
    ''' the bar total agrees. Folders are not deleted here; the caller deletes the emptied tree
    ''' afterwards.
    ''' </summary>
    Private Function ShredFolder(ByVal path As String) As Boolean
        Dim i As Integer = 0
        Dim di As New DirectoryInfo(path)
        For Each files As FileSystemInfo In di.GetFileSystemInfos
            If (files.Attributes And (FileAttributes.Directory Or FileAttributes.ReparsePoint)) = FileAttributes.Directory Then
                ShredFolder(files.FullName)
            Else
                _lblCurrentItem.Text = "Current Item: " & files.FullName
                Try
                    ' The pass counter i is shared by all files in this call, which is why it is
                    ' set back to 0 after each file.
                    Do While i <= frmDeletionOptions._numRepetitions.Value
                        If frmDeletionOptions._cbxWipeMode.SelectedIndex = 0 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.Simple_Overwrite(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 1 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.British_HMG_IS5_Base_Line(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 2 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.Russian_GOST_P50739(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 3 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.US_Air_Force_5020(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 4 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.British_HMG_IS5_Enhanced(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 5 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.US_DOD_5220_22_M(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 6 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.US_Army_AR380_19(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 7 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.German_VSITR(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 8 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.Canadian_RCMP_TSSIT_OPS_II(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 9 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.US_DOD_5220_22_M_E_C_E(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 10 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.Bruce_Schneier(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 11 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.Peter_Gutmann_Lite(files.FullName)
                        ElseIf frmDeletionOptions._cbxWipeMode.SelectedIndex = 12 Then
                            _clsSecureDeletion = New clsSecureDeletion(files.FullName)
                            AddShredHandlers(_clsSecureDeletion)
                            _clsSecureDeletion.Gutmann(files.FullName)
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        i += 1
                    Loop
                    If _chkWipe.Checked Then
                        Dim fs As New StreamWriter(files.FullName)
                        fs.Write("%0")
                        fs.Close()
                    End If
                    File.Delete(files.FullName)
                    FilesOverwritten += 1
                Catch
                    Success = False
                End Try
                _pbTotal.Value += 1
                ' Resets the pass counter so the next file in this folder again gets Repetitions +
                ' 1 passes.
                i = 0
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Connects the four events of a new deletion object to this form. This runs once for each new
    ''' instance, so each pass reports error, cancel, completion and progress to the same handlers.
    ''' </summary>
    Private Sub AddShredHandlers(ByVal _clsSecureDeletion As clsSecureDeletion)
        AddHandler _clsSecureDeletion.ShredError, AddressOf ShredError
        AddHandler _clsSecureDeletion.ShredCancel, AddressOf ShredCancel
        AddHandler _clsSecureDeletion.ShredComplete, AddressOf ShredComplete
        AddHandler _clsSecureDeletion.ShredProcess, AddressOf ProcessState
    End Sub
    ''' <summary>
    ''' Adds the number of files under a folder to FileCount, going into subfolders with the same
    ''' test as ShredFolder. A folder with 2 files and a subfolder with 3 adds 5.
    ''' </summary>
    Private Sub CalculateFolderFiles(ByVal Path As String)
        Dim di As New DirectoryInfo(Path)
        For Each files As FileSystemInfo In di.GetFileSystemInfos
            If (files.Attributes And (FileAttributes.Directory Or FileAttributes.ReparsePoint)) = FileAttributes.Directory Then
                CalculateFolderFiles(files.FullName)
            Else
                FileCount += 1
            End If
        Next
    End Sub
#End Region
#Region "ListBox Methods"
    ''' <summary>
    ''' The remove-selected button is only enabled while something is selected.
    ''' </summary>
    Private Sub _lbFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lbFiles.SelectedIndexChanged
        If _lbFiles.SelectedItems.Count > 0 Then
            _btnClearSelected.Enabled = True
        Else
            _btnClearSelected.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Builds a list entry for a file: ShortText holds the name and LongText the parent folder, and
    ''' these two are joined again by CheckDuplicates and the shred loop. The icon is the only thing
    ''' that tells a file entry from a folder entry.
    ''' </summary>
    Private Function CreateFile(ByVal Text As String, ByVal lng As String) As KryptonListItem
        Dim NewItem As New KryptonListItem
        NewItem.ShortText = Text
        NewItem.LongText = lng
        NewItem.Image = My.Resources.New_16x16
        Return NewItem
    End Function
    Private Function CreateFolder(ByVal Text As String, ByVal lng As String) As KryptonListItem
        Dim NewItem As New KryptonListItem
        NewItem.ShortText = Text
        NewItem.LongText = lng
        NewItem.Image = My.Resources.Folder_16x16
        Return NewItem
    End Function
#End Region
#Region "Drag and Drop"
    ''' <summary>
    ''' Rebuilds each entry's full path as LongText, separator, ShortText and compares it to the new
    ''' path ignoring case. With "C:\Data" and "a.txt" listed, "c:\data\A.TXT" counts as a
    ''' duplicate. The match is on text only, so one path written two different ways is not caught.
    ''' </summary>
    Private Function CheckDuplicates(ByVal name As String) As Boolean
        Dim i As Integer = 0
        Do While i <> _lbFiles.Items.Count
            If (_lbFiles.Items.Item(i).LongText.ToString & DirectorySeparatorChar & _lbFiles.Items.Item(i).ShortText.ToString).ToUpper = name.ToUpper Then Return True
            i += 1
        Loop
        Return False
    End Function
    ''' <summary>
    ''' Handles drops on the drop panel, its picture and labels, and the list. Each dropped path is
    ''' added as a file or folder unless it is already listed; paths that exist as neither are
    ''' skipped without a message, and a single warning covers all duplicates. Any exception ends
    ''' the program.
    ''' </summary>
    Private Sub _lbFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _pnlDD.DragDrop, _pbDDImg.DragDrop, _lblDDDescription.DragDrop, _lblDDHeader.DragDrop, _lbFiles.DragDrop
        Dim dupList As Boolean = False
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                Dim fdrop As String() = e.Data.GetData(DataFormats.FileDrop)
                For Each drop In fdrop
                    If My.Computer.FileSystem.FileExists(drop) Then
                        If CheckDuplicates(drop) = False Then
                            _lbFiles.Items.Add(CreateFile(New System.IO.FileInfo(drop).Name, New System.IO.FileInfo(drop).DirectoryName))
                        Else
                            dupList = True
                        End If
                    ElseIf My.Computer.FileSystem.DirectoryExists(drop) Then
                        If CheckDuplicates(drop) = False Then
                            _lbFiles.Items.Add(CreateFolder(New System.IO.DirectoryInfo(drop).Name, New System.IO.FileInfo(drop).DirectoryName))
                        Else
                            dupList = True
                        End If
                    End If
                Next
                If dupList Then
                    KryptonMessageBox.Show("Some items have been specified more than once and will not be added to the list.", "File Shredder Wizard", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
            ' Once at least one item is listed, the list fills the drop area and the shred and
            ' clear buttons are enabled.
            If _lbFiles.Items.Count > 0 Then
                _lbFiles.Dock = DockStyle.Fill
                _btnShred.Enabled = True
                _btnClearItems.Enabled = True
                _lbFiles.TabStop = True
                _pnlDD.TabStop = True
            End If
        Catch
            KryptonMessageBox.Show("An unknown exception occured.", "File Shredder Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Only file-drop data gets a drop effect; for other data the effect stays as it was, so the
    ''' drop is not offered.
    ''' </summary>
    Private Sub _lbFiles_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _pnlDD.DragOver, _pbDDImg.DragOver, _lblDDDescription.DragOver, _lblDDHeader.DragOver, _lbFiles.DragOver
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick one file or folder and adds it by the same rules as a drop, including the
    ''' duplicate check and the button enabling; cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub AddItems(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pnlDD.DoubleClick, _pbDDImg.DoubleClick, _lblDDDescription.DoubleClick, _lblDDHeader.DoubleClick
        Dim dupList As Boolean = False
        Try
            Dim DDialog As New clsDirectoryDialog
            DDialog.BrowseFor = clsDirectoryDialog.BrowseForTypes.FilesAndDirectories
            DDialog.Title = "Please select a file or folder that you would like to add to the encrypted archive."
            If DDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim drop As String = DDialog.Selected
                If My.Computer.FileSystem.FileExists(drop) Then
                    If CheckDuplicates(drop) = False Then
                        _lbFiles.Items.Add(CreateFile(New System.IO.FileInfo(drop).Name, New System.IO.FileInfo(drop).DirectoryName))
                    Else
                        dupList = True
                    End If
                ElseIf My.Computer.FileSystem.DirectoryExists(drop) Then
                    If CheckDuplicates(drop) = False Then
                        _lbFiles.Items.Add(CreateFolder(New System.IO.DirectoryInfo(drop).Name, New System.IO.FileInfo(drop).DirectoryName))
                    Else
                        dupList = True
                    End If
                End If
                If dupList Then
                    KryptonMessageBox.Show("Some items have been specified more than once and will not be added to the list.", "File Shredder Wizard", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                If _lbFiles.Items.Count > 0 Then
                    _lbFiles.Dock = DockStyle.Fill
                    _btnShred.Enabled = True
                    _btnClearItems.Enabled = True
                    _lbFiles.TabStop = True
                    _pnlDD.TabStop = True
                End If
            End If
        Catch
            KryptonMessageBox.Show("An unknown exception occured.", "File Shredder Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try
    End Sub
#End Region
#Region "Delegates"
    ''' <summary>
    ''' Marks the whole run as failed when a deletion object reports an error; the file loop
    ''' continues.
    ''' </summary>
    Private Sub ShredError()
        Success = False
        Application.DoEvents()
    End Sub
    Private Sub ShredComplete()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Shows the progress of the current pass. A value of 0 only updates the label and leaves the
    ''' bar where it was, while any other value updates both.
    ''' </summary>
    Private Sub ProcessState(ByVal Current As Byte)
        Select Case Current
            Case 0
                _lblProgress.Text = "Percentage: " & Current & "%"
            Case Else
                _lblProgress.Text = "Percentage: " & Current & "%"
                _pbStatus.Value = Current
        End Select
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' The stop flag is shared across clsSecureDeletion, so setting it from one instance's cancel
    ''' event affects every instance.
    ''' </summary>
    Private Sub ShredCancel()
        clsSecureDeletion.StopShred = True
        Application.DoEvents()
    End Sub
#End Region
#Region "User Regoisteration"
    ''' <summary>
    ''' Returns the remaining uses as a string, or Nothing. The count is stored encrypted in a
    ''' per-user registry key whose name is built from a hash, and it is only read while a marker
    ''' file named the same way exists. If the key exists but the marker file does not, Nothing is
    ''' returned. If the key is missing, opening it gives Nothing and GetValue throws, which is
    ''' caught. If neither the file nor a stored value exists, the key is created, MaxUses is stored
    ''' and the marker file is written, and "30" is returned.
    ''' </summary>
    Public Function GetUseCount() As String
        Dim MyUseCount As String
        Dim strCountFile As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\{" & Convert.ToBase64String(GenerateMD5Hash("AFECOUNTFILE")) & "}"
        Dim objRegistryKey As RegistryKey
        Dim strEncryptedCount As String = Nothing
        Try
            objRegistryKey = Registry.CurrentUser.OpenSubKey("Software\{" & Convert.ToBase64String(GenerateMD5Hash("AFECOUNTREG")) & "}\", False)
            strEncryptedCount = objRegistryKey.GetValue("")
            If File.Exists(strCountFile) Then
                ' The count is decrypted with a key derived from the first network adapter's
                ' address, so it only decrypts on a machine with the same first adapter.
                ' AES_Decrypt returns Nothing on failure, and that is returned here.
                MyUseCount = AES_Decrypt(strEncryptedCount, getMacAddress)
                Return MyUseCount
            Else
                Return Nothing
            End If
        Catch
        End Try
        If Not File.Exists(strCountFile) Then
            Try
                If strEncryptedCount = Nothing Then
                    strEncryptedCount = AES_Encrypt(MaxUses, getMacAddress)
                    Dim objRegistryKey1 As RegistryKey = Registry.CurrentUser.OpenSubKey("Software", True)
                    objRegistryKey1.CreateSubKey("{" & Convert.ToBase64String(GenerateMD5Hash("AFECOUNTREG")) & "}")
                    Dim objRegistryKey2 As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\{" & Convert.ToBase64String(GenerateMD5Hash("AFECOUNTREG")) & "}\", True)
                    objRegistryKey2.SetValue("", strEncryptedCount)
                    objRegistryKey2.Close()
                    ' The marker file holds its own file name; only whether it exists is ever
                    ' checked.
                    Dim fs As New StreamWriter(strCountFile)
                    fs.WriteLine(GetFileName(strCountFile))
                    fs.Close()
                    MyUseCount = MaxUses
                    Return MyUseCount
                End If
            Catch
                Return Nothing
            End Try
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns the physical address of the first network interface in the order the system lists
    ''' them, as one hex string with no separators. If there are no interfaces, indexing element 0
    ''' throws.
    ''' </summary>
    Public Function getMacAddress()
        Dim adapters As NetworkInterface()
        adapters = NetworkInterface.GetAllNetworkInterfaces()
        Return adapters(0).GetPhysicalAddress().ToString
    End Function
    ''' <summary>
    ''' Takes one use off the stored count, never going below 0: a stored "5" becomes "4", and "0"
    ''' is written back as 0. Nothing is written when no count can be read. GetUseCount is called
    ''' twice, once for the test and once for the value.
    ''' </summary>
    Private Sub SetUseCount()
        If GetUseCount() <> Nothing Then
            Dim CurrentID As Integer = Convert.ToInt32(GetUseCount())
            If CurrentID <> 0 Then CurrentID -= 1
            Dim objRegistryKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\{" & Convert.ToBase64String(GenerateMD5Hash("AFECOUNTREG")) & "}\", True)
            objRegistryKey.SetValue("", AES_Encrypt(CurrentID, getMacAddress))
            objRegistryKey.Close()
        End If
    End Sub
    ''' <summary>
    ''' Builds a 32-byte AES key from the 16-byte MD5 of the password. The second copy starts at
    ''' index 15, so bytes 0 to 14 come from hash bytes 0 to 14, bytes 15 to 30 hold the whole hash,
    ''' and byte 31 keeps its default. The input is ASCII-encoded, encrypted in ECB mode with the
    ''' default padding and returned as Base64; "30" pads to one 16-byte block, which gives 24
    ''' Base64 characters. Any exception returns Nothing.
    ''' </summary>
    Public Shared Function AES_Encrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Output As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = GenerateMD5Hash(pass)
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESEncrypter As Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(input)
            Output = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return Output
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Undoes AES_Encrypt and must build the key in exactly the same way. Text that is not Base64,
    ''' a different password or a padding mismatch throws inside the Try and gives Nothing.
    ''' </summary>
    Public Shared Function AES_Decrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Output As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = GenerateMD5Hash(pass)
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESDecrypter As Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            Output = System.Text.Encoding.ASCII.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return Output
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Hashes the ASCII bytes of the text into a 16-byte MD5 digest; characters outside ASCII are
    ''' encoded as "?" first. It is used both for the encryption key and for the registry and file
    ''' names.
    ''' </summary>
    Public Shared Function GenerateMD5Hash(ByVal SourceText As String) As Byte()
        Dim Ue As New System.Text.ASCIIEncoding()
        Dim ByteSourceText As Byte() = Ue.GetBytes(SourceText)
        Dim Md5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim ByteHash As Byte() = Md5.ComputeHash(ByteSourceText)
        Return ByteHash
    End Function
#End Region
#Region "Button Events"
    ''' <summary>
    ''' Dims the header and footer and opens the options dialog modally; the values set there are
    ''' read directly by the shred methods.
    ''' </summary>
    Private Sub _lnkSettings_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lnkSettings.LinkClicked
        _pnlTop.BackgroundImage = My.Resources.deselected
        _pnlBottom.BackgroundImage = My.Resources.deselected
        Application.DoEvents()
        frmDeletionOptions.ShowDialog()
    End Sub
    ''' <summary>
    ''' Checks the trial, asks for confirmation, then shreds every listed item and ends the program.
    ''' An unregistered copy with no readable count, or a count of "0", is offered registration: Yes
    ''' launches the registration program with argument 1, No ends the program, and Cancel returns.
    ''' Otherwise the remaining uses are shown and the user may stop.
    ''' </summary>
    Private Sub _btnShred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnShred.Click
        If Not _FullVersion Then
            ' Or does not short-circuit, so GetUseCount runs twice here, and the first call may
            ' create the stored count.
            If GetUseCount() = Nothing Or GetUseCount() = "0" Then
                Dim evaluationMessage As String = "Your evaluation period of this software has expired. Would you like to register a free account for non commercial use?"
                Dim evaluationTitle As String = "Register Valnofen® Cryptography Suite"
                Dim DR As DialogResult = KryptonMessageBox.Show(evaluationMessage, evaluationTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If DR = Windows.Forms.DialogResult.Yes Then
                    Try
                        System.Diagnostics.Process.Start(Application.StartupPath & "\afe_register.exe", 1)
                    Catch ex As Exception
                        KryptonMessageBox.Show(ex.Message, "File Shredder Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    Exit Sub
                ElseIf DR = Windows.Forms.DialogResult.No Then
                    End
                ElseIf DR = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            Else
                Dim ID As Integer = Convert.ToInt32(GetUseCount())
                If KryptonMessageBox.Show("You are using the free trial version of this application. You have " & ID.ToString & " use(s) remaining. Are you sure you would like to continue?", "Register Valnofen® Cryptography Suite", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If
        If KryptonMessageBox.Show("The program is about to execute the file deletion operation. Once this operation has completed there is no trace of these files and they can never be recovered. Are you sure you would like to permanently delete the specified files from your computer?" & vbNewLine & vbNewLine & "Please note that the program might not respond for certain periods of time durring the operation.", "File Shredder Wizard", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' A use is taken only after the final confirmation, so declining at any prompt does not
        ' use one up.
        If Not _FullVersion Then
            SetUseCount()
        End If
        _pnlTop.Visible = False
        _pnlStep2.Visible = True
        _pnlBottom.Visible = False
        _pnlStep2.Location = New Point(0, 0)
        ' The form is sized to the progress panel plus 16 by 38 pixels for the window frame, and
        ' then centered again.
        Me.Size = New System.Drawing.Size(_pnlStep2.Size.Width + 16, _pnlStep2.Size.Height + 38)
        _pnlStep2.Dock = DockStyle.Fill
        CenterForm()
        ' First pass over the list: counts every file to be shredded so the overall bar has the
        ' right maximum. For one file and one folder holding 3 files, FileCount is 4.
        Dim i As Integer = 0
        While i <> _lbFiles.Items.Count
            Dim item As String = _lbFiles.Items.Item(i).LongText.ToString & "\" & _lbFiles.Items.Item(i).ShortText.ToString
            If File.Exists(item) Then
                FileCount += 1
            ElseIf Directory.Exists(item) Then
                CalculateFolderFiles(item)
            End If
            i += 1
        End While
        _pbTotal.Maximum = FileCount
        i = 0
        ' Second pass: shreds each entry. For a folder, its files are shredded and then
        ' Directory.Delete removes the remaining tree recursively. An entry that no longer exists,
        ' or a folder that fails, marks the run as failed.
        While i <> _lbFiles.Items.Count
            Dim item As String = _lbFiles.Items.Item(i).LongText.ToString & "\" & _lbFiles.Items.Item(i).ShortText.ToString
            If File.Exists(item) Then
                _lblCurrentItem.Text = "Current Item: " & item
                ShredFile(item)
            ElseIf Directory.Exists(item) Then
                Try
                    ShredFolder(item)
                    System.IO.Directory.Delete(item, True)
                Catch
                    Success = False
                End Try
            Else
                Success = False
            End If
            i += 1
            System.Windows.Forms.Application.DoEvents()
        End While
        ' After the loop both bars are forced to full and the result message is shown; End then
        ' stops the process, so the counters are never used for a second run.
        _lbFiles.Items.Clear()
        _lblCurrentItem.Text = "File(s) Overwriten: " & FilesOverwritten.ToString
        _lblProgress.Text = "Progress: 100%"
        _pbStatus.Value = _pbStatus.Maximum
        _pbTotal.Value = _pbTotal.Maximum
        If Success Then
            KryptonMessageBox.Show("The deletion process has been completed successfully." & vbNewLine & "Thank you for using Valnofen® Disk Pulverizer.", "File Shredder Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf Not Success Then
            KryptonMessageBox.Show("An exception occured while deleting your files. Some items may not have been removed from your computer.", "File Shredder Wizard", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        End
    End Sub
    Private Sub _btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnHelp.Click
        System.Diagnostics.Process.Start(Webpage & "contact/")
    End Sub
    ''' <summary>
    ''' Asks first, then clears the list and returns the form to its empty state: the list docked at
    ''' the bottom, the action buttons disabled and tab stops off.
    ''' </summary>
    Private Sub _btnClearItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnClearItems.Click
        If KryptonMessageBox.Show("This option will clear the list of all items that hae been specified?" & vbNewLine & "Would you like to continue?", "File Shredder Wizard", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        _lbFiles.Items.Clear()
        _lbFiles.Dock = DockStyle.Bottom
        _btnClearItems.Enabled = False
        _btnClearSelected.Enabled = False
        _btnShred.Enabled = False
        _lbFiles.TabStop = False
        _pnlDD.TabStop = False
    End Sub
    ''' <summary>
    ''' Removes the selected entry and selects the last remaining one; with an empty list the index
    ''' becomes -1 and the form goes back to its empty state.
    ''' </summary>
    Private Sub _btnClearSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnClearSelected.Click
        _lbFiles.Items.Remove(_lbFiles.SelectedItem)
        _lbFiles.SelectedIndex = _lbFiles.Items.Count - 1
        If _lbFiles.Items.Count = 0 Then
            _lbFiles.Dock = DockStyle.Bottom
            _btnClearItems.Enabled = False
            _btnClearSelected.Enabled = False
            _btnShred.Enabled = False
            _lbFiles.TabStop = False
            _pnlDD.TabStop = False
        End If
    End Sub
    ''' <summary>
    ''' Goes through FormClosing, so the user must confirm, and a confirmed exit ends the process
    ''' even in the middle of a shred.
    ''' </summary>
    Private Sub _btnCancelProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancelProcess.Click
        Me.Close()
    End Sub
    Private Sub _lnkWebsite_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lnkWebsite.LinkClicked
        Process.Start("http://www.valnofen.example/")
    End Sub
    Private Sub _lnkWebsite1_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lnkWebsite1.LinkClicked
        Process.Start("http://www.valnofen.example/")
    End Sub
    ''' <summary>
    ''' Shortens the current-item text to 55 characters by keeping the first 52 and adding "..."; 70
    ''' characters gives Rem = 15 and Remove(52). Setting Text raises this event again, but at 55
    ''' characters the check is false, so it stops there.
    ''' </summary>
    Private Sub _lblCurrentItem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblCurrentItem.TextChanged
        If _lblCurrentItem.Text.Length > 55 Then
            Dim [Rem] As Integer = _lblCurrentItem.Text.Length - 55
            _lblCurrentItem.Text = _lblCurrentItem.Text.Remove(_lblCurrentItem.Text.Length - [Rem] - 3) & "..."
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Used for the header and footer panels, labels and icons: mouse capture is released first,
    ''' then a message is sent to the form's own handle so the system handles the press on the
    ''' window.
    ''' </summary>
    Private Sub _pnlTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _pnlTop.MouseDown, _lblHeader.MouseDown, _lblDescription.MouseDown, _pnlBottom.MouseDown, _lblAbout1.MouseDown, _pnlTop1.MouseDown, _lblHeader1.MouseDown, _lblDescription1.MouseDown, _pbIcon.MouseDown, _pbIcon1.MouseDown
        Application.DoEvents()
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub
    ''' <summary>
    ''' The header and footer backgrounds switch between the selected and deselected images to show
    ''' whether the form has focus.
    ''' </summary>
    Private Sub frmShredder_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        _pnlTop.BackgroundImage = My.Resources.deselected
        _pnlBottom.BackgroundImage = My.Resources.deselected
    End Sub
    Private Sub frmShredder_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        _pnlTop.BackgroundImage = My.Resources.Selected_Calender
        _pnlBottom.BackgroundImage = My.Resources.Selected_Calender
        MyBase.Refresh()
    End Sub
    ''' <summary>
    ''' Routes through FormClosing, which always asks before the program ends.
    ''' </summary>
    Private Sub _btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Dims the header and footer, then shows the About form modally.
    ''' </summary>
    Private Sub _cmdAbout_Execute(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmdAbout.Execute
        _pnlTop.BackgroundImage = My.Resources.deselected
        _pnlBottom.BackgroundImage = My.Resources.deselected
        Application.DoEvents()
        frmAbout.ShowDialog()
    End Sub
    ''' <summary>
    ''' The Delete key removes the selected entry through the same path as the remove-selected
    ''' button.
    ''' </summary>
    Private Sub _lbFiles_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lbFiles.KeyUp
        Select Case e.KeyCode
            Case Keys.Delete
                _btnClearSelected.PerformClick()
        End Select
    End Sub
#End Region
End Class
