Imports Microsoft.Win32
Imports velsavio

Public Class ShredderTests
    ''' <summary>
    ''' Shared by the settings and start-up tests, which back up this file, delete it, and put the
    ''' old text back in their Finally blocks so the user's real settings survive a test run.
    ''' </summary>
    Private Shared ReadOnly AppData As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
    Private Shared ReadOnly SettingsFile As String = AppData & "\application.config"

    ''' <summary>
    ''' Makes a fresh temp file holding "SECRET-" 20000 times, which is 7 × 20000 = 140000 bytes of
    ''' plain ASCII that no overwrite pattern should leave intact.
    ''' </summary>
    Private Shared Function SecretFile() As String
        Dim path As String = IO.Path.GetTempFileName()
        File.WriteAllText(path, String.Concat(Enumerable.Repeat("SECRET-", 20000)))
        Return path
    End Function

    ''' <summary>
    ''' Each string must be the exact name of a public method on clsSecureDeletion that takes the
    ''' path; CallByName finds it only at run time, so a misspelled name fails then and not at
    ''' compile time.
    ''' </summary>
    <Theory>
    <InlineData("Simple_Overwrite")> <InlineData("British_HMG_IS5_Base_Line")> <InlineData("Russian_GOST_P50739")>
    <InlineData("US_Air_Force_5020")> <InlineData("British_HMG_IS5_Enhanced")> <InlineData("US_DOD_5220_22_M")>
    <InlineData("US_Army_AR380_19")> <InlineData("German_VSITR")> <InlineData("Canadian_RCMP_TSSIT_OPS_II")>
    <InlineData("US_DOD_5220_22_M_E_C_E")> <InlineData("Bruce_Schneier")> <InlineData("Peter_Gutmann_Lite")>
    <InlineData("Gutmann")>
    Public Sub WipeMethodOverwritesTheWholeFile(ByVal method As String)
        Dim path As String = SecretFile()
        ' Collects every progress value the shredder raises, so the order and the final value can
        ' be checked after the call returns.
        Dim progress As New List(Of Byte)
        Dim completed As Boolean = False
        Dim deletion As New clsSecureDeletion(path)
        AddHandler deletion.ShredProcess, Sub(current) progress.Add(current)
        AddHandler deletion.ShredComplete, Sub() completed = True
        CallByName(deletion, method, CallType.Method, path)
        ' Code page 28591 is ISO-8859-1, which turns each byte into exactly one character, so the
        ' string length equals the file's byte count and any leftover ASCII "SECRET" stays
        ' findable whatever bytes the overwrite wrote.
        Dim content As String = Text.Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(path))
        ' The file is deleted before the assertions, so a failed assertion does not leave the temp
        ' file behind.
        File.Delete(path)
        Assert.Equal(140000, content.Length)
        Assert.DoesNotContain("SECRET", content)
        Assert.True(completed)
        Assert.Equal(100, progress.Last())
        ' OrderBy is a stable sort, so the sorted copy equals the original only if the values
        ' never went down.
        Assert.Equal(progress.OrderBy(Function(p) p), progress)
    End Sub

    <Fact>
    Public Sub StopShredCancelsARunningMethod()
        Dim path As String = SecretFile()
        Dim cancelled As Boolean = False
        Dim completed As Boolean = False
        Dim deletion As New clsSecureDeletion(path)
        ' StopShred is Shared, so setting it from the handler stops this instance on the first
        ' progress value above 0, and the Finally below must clear it or later tests would start
        ' already cancelled.
        AddHandler deletion.ShredProcess, Sub(current) If current > 0 Then clsSecureDeletion.StopShred = True
        AddHandler deletion.ShredCancel, Sub() cancelled = True
        AddHandler deletion.ShredComplete, Sub() completed = True
        Try
            deletion.Gutmann(path)
        Finally
            clsSecureDeletion.StopShred = False
        End Try
        Assert.True(cancelled)
        Assert.False(completed)
        ' The original text must still be in the file, so the cancelled run has to stop before
        ' every byte is overwritten.
        Assert.Contains("SECRET", File.ReadAllText(path))
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub SettingsSavedAreReadBack()
        Dim backup As String = If(File.Exists(SettingsFile), File.ReadAllText(SettingsFile), Nothing)
        Try
            File.Delete(SettingsFile)
            Dim saved As New clsAppSettings(clsAppSettings.Config.PrivateFile)
            ' With the file just deleted, a key that was never saved must come back as Nothing and
            ' not as an empty string.
            Assert.Null(saved.GetSetting("WipeMode"))
            saved.SaveSetting("WipeMode", 7)
            saved.SaveSetting("Repetitions", 3)
            ' Saving WipeMode a second time must replace the first value, so the read-back below
            ' expects 12 and not 7; integers come back as strings.
            saved.SaveSetting("WipeMode", 12)
            ' A second instance is used so the values have to come from the file rather than from
            ' anything the first instance kept in memory.
            Dim read As New clsAppSettings(clsAppSettings.Config.PrivateFile)
            Assert.Equal("12", read.GetSetting("WipeMode"))
            Assert.Equal("3", read.GetSetting("Repetitions"))
        Finally
            File.Delete(SettingsFile)
            If backup IsNot Nothing Then File.WriteAllText(SettingsFile, backup)
        End Try
    End Sub

    ''' <summary>
    ''' The trial starts at 30 uses, each use takes one, and it stops at 0. The count is kept in
    ''' the registry and needs the count file beside it.
    ''' </summary>
    <Fact>
    Public Sub TrialCountsDownFromThirtyToZero()
        ' Both names are built from the Base64 of an MD5 hash of a fixed label; the test relies on
        ' them matching the entries frmShredder reads and writes, or it would check nothing.
        Dim keyName As String = "Software\{" & Convert.ToBase64String(frmShredder.GenerateMD5Hash("AFECOUNTREG")) & "}"
        Dim countFile As String = AppData & "\{" & Convert.ToBase64String(frmShredder.GenerateMD5Hash("AFECOUNTFILE")) & "}"
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(keyName)
        ' Only the key's default value is backed up, and it is the only value restored in Finally.
        Dim backup As Object = If(key Is Nothing, Nothing, key.GetValue(""))
        Dim fileBackup As String = If(File.Exists(countFile), File.ReadAllText(countFile), Nothing)
        Using form As New frmShredder()
            Try
                ' Passing False makes DeleteSubKey do nothing when the key is absent, so the test
                ' starts from a clean state on any machine.
                Registry.CurrentUser.DeleteSubKey(keyName, False)
                File.Delete(countFile)
                Assert.Equal("30", form.GetUseCount())
                ' Thirty calls take the count from 30 down through 29, 28 … to 0, one step per
                ' call.
                For uses As Integer = 29 To 0 Step -1
                    CallPrivate(form, "SetUseCount")
                    Assert.Equal(uses.ToString(), form.GetUseCount())
                Next
                ' One call past zero must leave the count at 0 rather than making it negative.
                CallPrivate(form, "SetUseCount")
                Assert.Equal("0", form.GetUseCount())
                File.Delete(countFile)
                ' With the registry still holding 0 but the count file gone, GetUseCount must
                ' return Nothing.
                Assert.Null(form.GetUseCount())
            Finally
                Registry.CurrentUser.DeleteSubKey(keyName, False)
                If backup IsNot Nothing Then Registry.CurrentUser.CreateSubKey(keyName).SetValue("", backup)
                If fileBackup IsNot Nothing Then File.WriteAllText(countFile, fileBackup)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' At start the settings file gets its defaults and the paths from the command line are
    ''' listed; a listed path is then known as a duplicate.
    ''' </summary>
    <Fact>
    Public Sub StartListsTheGivenPathsAndWritesDefaults()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim listed As String = IO.Path.Combine(folder, "a.txt")
        Directory.CreateDirectory(IO.Path.Combine(folder, "sub"))
        File.WriteAllText(listed, "a")
        Dim backup As String = If(File.Exists(SettingsFile), File.ReadAllText(SettingsFile), Nothing)
        File.Delete(SettingsFile)
        ' lstStart is shared state read on load; the path that does not exist must be skipped. The
        ' list is cleared in Finally so it does not leak into other tests.
        lstStart.AddRange({listed, IO.Path.Combine(folder, "sub"), IO.Path.Combine(folder, "missing")})
        Using form As New frmShredder()
            Try
                CallPrivate(form, "OnLoad", EventArgs.Empty)
                Dim items As System.Windows.Forms.ListBox.ObjectCollection = Member(form, "_lbFiles").Items
                ' ShortText is read late-bound and holds only the last part of each path, in the
                ' order the paths were given.
                Assert.Equal({"a.txt", "sub"}, items.Cast(Of Object).Select(Function(item) item.ShortText))
                ' The defaults are written as exactly these two lines in this order, so any extra
                ' or reordered setting fails the test.
                Assert.Equal({"WipeMode=2", "Repetitions=0"}, File.ReadAllLines(SettingsFile))
                ' CheckDuplicates is true only for a path already in the list; an unlisted sibling
                ' path returns False.
                Assert.True(CallPrivate(form, "CheckDuplicates", listed))
                Assert.False(CallPrivate(form, "CheckDuplicates", IO.Path.Combine(folder, "b.txt")))
            Finally
                lstStart.Clear()
                Directory.Delete(folder, True)
                File.Delete(SettingsFile)
                If backup IsNot Nothing Then File.WriteAllText(SettingsFile, backup)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A chosen folder is counted and shredded file by file, down through its subfolders, a hidden
    ''' one as well.
    ''' </summary>
    <Fact>
    Public Sub FolderIsCountedAndShreddedThroughHiddenSubfolders()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Directory.CreateDirectory(IO.Path.Combine(folder, ".sub"))
        File.WriteAllText(IO.Path.Combine(folder, "a.txt"), "a")
        File.WriteAllText(IO.Path.Combine(folder, ".sub", "b.txt"), "b")
        Using form As New frmShredder()
            Try
                ' Expects 2, from a.txt plus b.txt inside the ".sub" subfolder, so the count must
                ' walk into subfolders.
                CallPrivate(form, "CalculateFolderFiles", folder)
                Assert.Equal(2, Member(form, "FileCount"))
                ' The total progress bar is set to the counted files by hand before ShredFolder
                ' runs.
                Member(form, "_pbTotal").Maximum = 2
                CallPrivate(form, "ShredFolder", folder)
                Assert.Equal(2, Member(form, "FilesOverwritten"))
                ' Only files are checked; any emptied subfolders are removed by the recursive
                ' delete in Finally.
                Assert.Empty(Directory.GetFiles(folder, "*", SearchOption.AllDirectories))
            Finally
                Directory.Delete(folder, True)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A file and a folder dropped on the list are listed with their names and folders; Remove
    ''' takes the selected item, and once the list is empty Shred is disabled.
    ''' </summary>
    <Fact>
    Public Sub DroppedItemsAreListedAndRemoved()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim dropped As String() = {IO.Path.Combine(folder, "a.txt"), IO.Path.Combine(folder, "sub")}
        Directory.CreateDirectory(dropped(1))
        File.WriteAllText(dropped(0), "a")
        Using form As New frmShredder()
            Try
                Dim items As System.Windows.Forms.ListBox.ObjectCollection = Member(form, "_lbFiles").Items
                Dim drop As New DataObject(DataFormats.FileDrop, dropped)
                ' The drop handler is called directly with no sender, carrying a file path and a
                ' folder path in FileDrop format.
                CallPrivate(form, "_lbFiles_DragDrop", Nothing, New DragEventArgs(drop, 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
                Assert.Equal({"a.txt", "sub"}, items.Cast(Of Object).Select(Function(item) item.ShortText))
                ' LongText is the folder that holds each dropped item, which is the same temp
                ' folder for both.
                Assert.Equal({folder, folder}, items.Cast(Of Object).Select(Function(item) item.LongText))
                Assert.True(Member(form, "_btnShred").Enabled)
                Member(form, "_lbFiles").SelectedIndex = 0
                CallPrivate(form, "_btnClearSelected_Click", Nothing, EventArgs.Empty)
                Assert.Equal({"sub"}, items.Cast(Of Object).Select(Function(item) item.ShortText))
                ' The second click must remove the remaining "sub" entry without the index being
                ' set again.
                CallPrivate(form, "_btnClearSelected_Click", Nothing, EventArgs.Empty)
                Assert.Empty(items)
                Assert.False(Member(form, "_btnShred").Enabled)
            Finally
                Directory.Delete(folder, True)
            End Try
        End Using
    End Sub
End Class
