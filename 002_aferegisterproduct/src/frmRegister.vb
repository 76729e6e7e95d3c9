' A multi-step registration wizard that, after checking for administrator rights and an existing
' registration, leads the user either through a commercial path (company name and serial key, then
' an online account) or a non-commercial path (online account only, or signing in to an existing
' one). Next and Back move between group boxes and track the step in pagecount, and the
' TextChanged handlers re-enable Next only when the visible step's fields are filled. Serial keys
' are checked by VerifyCode, which chains CRC-32, the _sbox table and a SHA-1 step. Server calls
' run on BackgroundWorkers that fill the shared fields arguments and responder while the UI thread
' polls. A successful run writes a file in the Windows folder and a registry key under HKLM, then
' ends the process.
Imports ComponentFactory.Krypton.Toolkit
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports System.Text.RegularExpressions
Public Class frmRegister
    ''' <summary>
    ''' Created in the Load handler and used there only to ask whether the product is already
    ''' registered.
    ''' </summary>
    Private _clsVersion As clsVersion
    ''' <summary>
    ''' Set by CheckOnlineRegInformation when every field passed except the password pair, so the
    ''' Next handler can keep the user on the password page instead of stepping back.
    ''' </summary>
    Private Password_fuckup As Boolean = False
    ''' <summary>
    ''' ASCII codes for A–Z followed by 0–9, 36 entries in all; VerifyCode uses an entry's position
    ''' as a column index into _sbox.
    ''' </summary>
    Private _chars As Byte() = {65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79, 80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, _
                                48, 49, 50, 51, 52, 53, 54, 55, 56, 57}
    ' Serial substitution table; fill with the product's values.
    Private _sbox As Byte(,) = New Byte(3, 35) {}
    ''' <summary>
    ''' ReleaseCapture and SendMessage are used together by the header MouseDown handler to let the
    ''' borderless form be dragged.
    ''' </summary>
    Private Declare Function ReleaseCapture Lib "user32" () As Boolean
    Private Declare Function SendMessage Lib "user32" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Finishes the non-commercial path with a fixed serial, shows a completion message, and then
    ''' ends the whole process with End.
    ''' </summary>
    Private Sub CheckRegisterFree()
        Threading.Thread.Sleep(1000)
        _btnNext.Enabled = False
        _btnCancel.Text = "Close"
        ' Empty create-account fields mean the user came through the sign-in panel, so the name
        ' comes from FullName (set by Login) and the email comes from the sign-in box.
        If _txt_c_Name.Text = Nothing Or _txt_c_Email.Text = Nothing = True Then

            RegisterProduct("00000-00000-00000-00000-00000", FullName, _txt_v_Email.Text)
        Else
            RegisterProduct("00000-00000-00000-00000-00000", _txt_c_Name.Text, _txt_c_Email.Text)
        End If
        KryptonMessageBox.Show("The registration process has successfully completed! Thank you for using Valnofen® Cryptography Suite.", _
                    "Registration Complete", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        End
    End Sub

    ''' <summary>
    ''' Returns an untyped Boolean. The input must not be in the banned list and must pass
    ''' VerifyCode; AndAlso skips VerifyCode when the key is banned.
    ''' </summary>
    Private Function checkRegistrationKey(ByVal Key As String)
        ' A key that is only the four dashes is rejected before the other checks.
        If Key = "-----" Then
            Return False
        End If
        If Not GetBannedKeys(Key) AndAlso VerifyCode(Key) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same flow as CheckRegisterFree, but it stores the serial and company name the user typed, so
    ''' RegisterProduct writes the company line instead of the email.
    ''' </summary>
    Private Sub CheckRegisterCommercial()
        Threading.Thread.Sleep(1000)
        _btnNext.Enabled = False
        _btnCancel.Text = "Close"
        If _txt_c_Name.Text = Nothing Or _txt_c_Email.Text = Nothing = True Then

            RegisterProduct(_txt_r_RegistrationKey.Text, FullName, _txt_v_Email.Text, _txt_r_CompanyName.Text)
        Else
            RegisterProduct(_txt_r_RegistrationKey.Text, _txt_c_Name.Text, _txt_c_Email.Text, _txt_r_CompanyName.Text)
        End If
        KryptonMessageBox.Show("The registration process has successfully completed! Thank you for using Valnofen® Cryptography Suite.", _
                    "Registration Complete", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        End
    End Sub

    ''' <summary>
    ''' Validates the create-account fields in order: username, full name, email, then password. It
    ''' stops with a message at the first failure among the first three. A password failure is
    ''' reported and flagged through Password_fuckup rather than returned early.
    ''' </summary>
    Private Function CheckOnlineRegInformation(ByVal Username As String, ByVal Email As String, ByVal Fullname As String, _
                                                 ByVal Password As String, ByVal ConfirmPassword As String)

        Dim Username_valid As Boolean = False
        Dim Email_valid As Boolean = False
        Dim Fullname_valid As Boolean = False
        Dim confirm_valid As Boolean = False
        ' Cleared on each call so a flag left from an earlier attempt cannot affect this one.
        Password_fuckup = False

        If Username = Nothing Then
            Username_valid = False
            KryptonMessageBox.Show("You must specify a username to continue the registration process.", _
                                   "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
            Return False
        Else
            Username_valid = True
        End If

        If Not ValidateFullname(Fullname) Then
            Fullname_valid = False
            KryptonMessageBox.Show("The program was unable to validate your full name.", _
                                    "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
            Return False
        Else
            Fullname_valid = True
        End If


        If Not IsValidEmailAddress(Email) Then
            Email_valid = False
            KryptonMessageBox.Show("You must specify a valid email address to continue the registration process.", _
                                   "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
            Return False
        Else
            Email_valid = True
        End If

        ' The passwords must be equal and at least six characters long, because a length of 5 or
        ' less fails.
        If Password <> ConfirmPassword = True Or Password.Length <= 5 Then
            confirm_valid = False
            KryptonMessageBox.Show("Please make sure that your passwords match and that it is greater than 5 characters, to continue the registration process.", _
                                   "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
        Else
            confirm_valid = True
        End If
        Password_fuckup = False

        ' At this point the first three flags are all True, so the result depends only on
        ' confirm_valid: True returns success, and False sets Password_fuckup and returns False.
        If Username_valid = True And Email_valid = True And Fullname_valid = True And confirm_valid = True Then
            Return True
        ElseIf Username_valid = True And Email_valid = True And Fullname_valid = True And confirm_valid = False Then
            Password_fuckup = True
            Return False
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' True when the key is found in clsVersionData.BannedKeys. The match is on the key exactly as
    ''' typed, dashes included.
    ''' </summary>
    Private Function GetBannedKeys(ByVal _SerialKey As String) As Boolean
        Dim clsVersionData As New clsVersionData


        If clsVersionData.BannedKeys.Contains(_SerialKey) Then
            Return True

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Records the registration in two places, each in its own Try: a text file and a registry key.
    ''' A failure in one step shows its message and undoes that step only, and the other step still
    ''' runs.
    ''' </summary>
    Private Sub RegisterProduct(ByVal strSerialKey As String, ByVal strName As String, ByVal strEmail As String, _
        Optional ByVal CompanyName As String = Nothing)

        ' The file sits directly in the Windows folder, which is why the Load handler requires
        ' administrator rights.
        Dim _Path As String = Environment.GetFolderPath(Environment.SpecialFolder.Windows) + "\AFEVersion"
        Try

            Dim _File As New StreamWriter(_Path)
            _File.WriteLine(strName)
            ' The second line is the email when no company is given and the company name
            ' otherwise, so the file is always three lines: name, email or company, serial.
            If CompanyName = Nothing Then
                _File.WriteLine(strEmail)
            End If
            If CompanyName <> Nothing Then
                _File.WriteLine(CompanyName)
            End If
            _File.WriteLine(strSerialKey)
            _File.Close()

            ' Sets the creation time to now, so a file that is being overwritten also gets a fresh
            ' creation stamp.
            File.SetCreationTime(_Path, DateTime.Now)

        Catch ex As Exception
            ' Removes a partly written file so a failed write leaves no half-registration. Errors
            ' during the removal are ignored.
            Try

                If System.IO.File.Exists(_Path) Then
                    System.IO.File.Delete(_Path)
                End If
            Catch
            End Try

            KryptonMessageBox.Show(ex.Message, _
            "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
        End Try

        ' Opening Software under LocalMachine for writing also needs administrator rights.
        Dim key As Microsoft.Win32.RegistryKey
        key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)

        Try
            key.CreateSubKey("AFEVersion")
            key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\AFEVersion", True)
            ' An empty name sets the key's default value to the string "True".
            key.SetValue("", "True")

            key.Close()
        Catch ex As Exception
            ' Undoes the subkey creation on failure. The False argument keeps DeleteSubKey from
            ' throwing when the subkey does not exist.
            Try
                key.DeleteSubKey("AFEVersion", False)
            Catch
            End Try
            KryptonMessageBox.Show(ex.Message, _
            "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
        End Try

    End Sub

    Function IsValidEmailAddress(ByVal emailAddress As String) As Boolean
        ' Function tests whether an email address appears to be a valid format.
        Return Regex.IsMatch(emailAddress, vbCrLf & _
            "^[-a-zA-Z0-9][-.a-zA-Z0-9]*@[-.a-zA-Z0-9]+(\.[-.a-zA-Z0-9]+)*\.(com|edu|info|gov|int|mil|net|org|biz|name|museum|coop|aero|pro|[a-zA-Z]{2})$", _
                             RegexOptions.IgnorePatternWhitespace)
    End Function

    ''' <summary>
    ''' Ends the process when the user is not an administrator or the product is already registered.
    ''' Any exception from these checks is swallowed and the wizard opens anyway. It then shows only
    ''' step 1 and disables Back.
    ''' </summary>
    Private Sub frmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            If isAdministrator() = False Then
                KryptonMessageBox.Show("You require administrator permissions to register.", _
                "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
                End
            End If
            _clsVersion = New clsVersion()

            If _clsVersion.CheckRegistered() = True Then
                KryptonMessageBox.Show("This software has already been registered.", _
                                                    "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                End
            End If
        Catch

        End Try
        ' Every step panel is placed at (12, 76), so only the visible one is seen. Steps are
        ' switched by visibility alone.
        Me.Size = New Size(525, 391)
        _gbStep2.Visible = False
        _gbStep2b.Visible = False
        _gbStep2c.Visible = False
        _gbStep3.Visible = False
        _gbStep1.Visible = True
        _gbStep1.Location = New Point(12, 76)
        _btnBack.Enabled = False
    End Sub

    ''' <summary>
    ''' True only for an authenticated user in the "Administrators" role.
    ''' </summary>
    Function isAdministrator() As Boolean
        If My.User.IsAuthenticated AndAlso My.User.IsInRole("Administrators") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The serial, with dashes removed, must be 25 ASCII characters. The first five are a seed.
    ''' Four rounds each append five characters derived from a CRC-32 of everything built so far (5,
    ''' 10, 15, then 20 bytes), which gives 25 bytes. getSHA1Hash then scrambles characters 5–24,
    ''' and the result must match the serial byte for byte.
    ''' </summary>
    Public Function VerifyCode(ByVal Serial As String) As Boolean
        ' Replace with Nothing deletes the dashes, so "ABCDE-FGHIJ-…" becomes a continuous
        ' 25-character string.
        Dim SerialBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(Serial.Replace("-", Nothing))
        Dim index As Integer

        ' This check also guarantees that the indexes 0 to 24 used below stay inside SerialBytes.
        If SerialBytes.Length <> 25 Then Return False

        Dim SerialChecksum As Byte() = New Byte(4) {}
        'save the checksum
        For index = 0 To 4
            ' The seed is kept as-is. getSHA1Hash later copies it back over its output, so these
            ' five characters never change.
            SerialChecksum(index) = SerialBytes(index)
        Next

        Dim Letter As Byte

        ' Round i appends one five-byte block. Since each round hashes the growing array, every
        ' block depends on all the blocks before it.
        For i = 0 To 3

            Dim SerialBlock As Byte() = New Byte(4) {}

            ' Hex gives uppercase digits without leading zeros. For example, a CRC of &H1A2B3C4D
            ' becomes the bytes of "1A2B3C4D".
            Dim BlockChecksum As Byte() = System.Text.Encoding.ASCII.GetBytes(Hex(ComputeChecksum(SerialChecksum)))

            ' Doubling the hex text lets j run up to 7 (i = 3, j = 3..7). The example above
            ' becomes "1A2B3C4D1A2B3C4D", and round 1 reads 'A','2','B','3','C'.
            BlockChecksum = Combine(BlockChecksum, BlockChecksum)

            ' Block positions run from i to i + 4, so consecutive rounds read overlapping windows
            ' of the doubled hex text.
            For j = i To i + 4

                Dim LetterPosition As Integer = 0

                ' Finds the character's position in _chars. Hex digits are always present, so 'C'
                ' gives 2 and '7' gives 26 + 7 = 33.
                For Each Letter In _chars

                    If BlockChecksum(j) = _chars(LetterPosition) Then
                        Exit For
                    End If
                    LetterPosition += 1
                Next

                ' Each output byte is taken from row 1 of _sbox. Its column is the hex byte XORed
                ' with the sum of a row-0 lookup (position plus round) and a row-2 lookup. i >> 2
                ' is 0 for every i from 0 to 3, so the row-3 index is just LetterPosition Mod 36.
                SerialBlock(j - i) = _sbox(1, (BlockChecksum(j) Xor (_sbox(0, (LetterPosition + i) Mod 36) + _sbox(2, (BlockChecksum(j) Xor _sbox(3, (LetterPosition Xor (i >> 2)) Mod 36)) Mod 36))) Mod 36)
            Next

            ' Combine returns a new array, so the next round's CRC covers the seed and all blocks
            ' so far.
            SerialChecksum = Combine(SerialChecksum, SerialBlock)

        Next
        'SerialChecksum is now the correct checksum
        SerialChecksum = getSHA1Hash(SerialChecksum)
        ' After the hash step the expected array has 25 bytes, the same as SerialBytes, so count
        ' stays in range. The first mismatch rejects the serial.
        Dim count As Integer = 0

        For Each Bin As Byte In SerialBytes
            If Bin <> SerialChecksum(count) Then
                Return False
            End If
            count += 1
        Next

        Return True

    End Function

    ''' <summary>
    ''' CRC-32 lookup table of 256 entries, rebuilt by someshit before every checksum.
    ''' </summary>
    Dim table() As UInt32

    ''' <summary>
    ''' Returns a new array holding b1 followed by b2. For example, lengths 5 and 5 give a 10-byte
    ''' array.
    ''' </summary>
    Function Combine(ByVal b1 As Byte(), ByVal b2 As Byte()) As Byte()
        Dim arr(b1.Length + b2.Length - 1) As Byte

        Dim count As Integer = 0
        For Each bin As Byte In b1
            arr(count) = bin
            count += 1
        Next

        For Each bin As Byte In b2
            arr(count) = bin
            count += 1
        Next

        Return arr

    End Function

    ''' <summary>
    ''' Returns an array as long as the input. Each byte is the input byte XORed with the matching
    ''' character of the uppercase hex SHA-1 digest, then mapped through row 3 of _sbox. The first
    ''' five bytes are then restored from the input.
    ''' </summary>
    Public Function getSHA1Hash(ByVal bt As Byte()) As Byte()
        Dim b(bt.Length - 1) As Byte
        Dim hash As Byte()
        Dim count As Integer

        Dim sha1Obj As New _
        System.Security.Cryptography.SHA1CryptoServiceProvider

        ' SHA-1 gives 20 bytes, which become 40 hex characters below, so input positions 0 to 39
        ' each have a matching hash character.
        hash = sha1Obj.ComputeHash(bt)

        'convert the bytes to string
        Dim sB As String = ""

        For Each ByteOfHash As Byte In hash
            sB += ByteOfHash.ToString("x2")
        Next

        ' The hash bytes are replaced by the ASCII codes of the uppercase hex text, which are the
        ' values XORed below.
        hash = System.Text.Encoding.ASCII.GetBytes(sB.ToUpper)

        count = 0

        For Each bin As Byte In bt
            b(count) = _sbox(3, (bin Xor hash(count)) Mod 36)
            count += 1
        Next

        ' Restores the five seed characters, matching how VerifyCode treats them as fixed.
        For i = 0 To 4
            b(i) = bt(i)
        Next

        Return b

    End Function

    ''' <summary>
    ''' Builds the standard reflected CRC-32 table with polynomial &amp;HEDB88320. Each entry is its
    ''' index shifted right eight times, XORing in the polynomial whenever the low bit was 1.
    ''' </summary>
    Public Sub someshit()
        Dim m As UInt32 = &HEDB88320UI

        ReDim table(255)
        Dim t1 As UInt32 = 0
        Dim i As Integer = &H0
        ' i is 0, so this fills entries 0 to 255.
        For t As UInt32 = i To table.Length - 1
            t1 = t
            For bit As Integer = 8 To 1 Step -1
                If (CBool(t1 And 1)) Then
                    t1 = (t1 >> 1) Xor m
                Else
                    t1 >>= 1
                End If
            Next
            table(t) = t1
        Next
    End Sub
    ''' <summary>
    ''' Standard CRC-32: it starts at &amp;HFFFFFFFF, folds each byte through the table by its low
    ''' eight bits, and inverts the result at the end.
    ''' </summary>
    Function ComputeChecksum(ByVal bytes() As Byte) As UInt32
        someshit()
        ' someshit runs first on every call, because table is empty until it does.
        Dim crc As UInt32 = &HFFFFFFFFUI
        Dim xorr As Byte
        For i As Integer = 0 To bytes.Length - 1
            xorr = ((crc And &HFF) Xor (bytes(i)))
            crc = ((crc >> 8) Xor (table(xorr)))
        Next
        Return Not (crc)
    End Function

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub lnkBuyNow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://www.valnofen.example/buynow.html")
    End Sub

    ''' <summary>
    ''' Passes only when the registration key checks out and a company name is given. Each other
    ''' combination shows a message that fits the failed parts and returns False.
    ''' </summary>
    Private Function VerifyCompanyValidation()
        Dim Registration_ok As Boolean = checkRegistrationKey(_txt_r_RegistrationKey.Text)

        If Registration_ok = True And _txt_r_CompanyName.Text <> Nothing Then
            Return True
        ElseIf Registration_ok = False And _txt_r_CompanyName.Text = Nothing Then
            KryptonMessageBox.Show("The registration key that you have specified is invalid. Please make sure you have a valid registration key. You also need to specify a company name.", _
                                   "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
        ElseIf Registration_ok = False And _txt_r_CompanyName.Text <> Nothing Then
            KryptonMessageBox.Show("The registration key that you have specified is invalid. Please make sure you have a valid registration key.", _
                                                   "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
        ElseIf Registration_ok = True And _txt_r_CompanyName.Text = Nothing Then
            KryptonMessageBox.Show("You must specify a company name to continue the registration process.", _
                                                  "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
        End If
        Return False
    End Function
    ''' <summary>
    ''' Fields shared between the UI thread and the background workers: arguments carries the inputs
    ''' into a DoWork handler, and responder carries the server's JSON text back.
    ''' </summary>
    Dim CurrentUser As String = Nothing
    Dim responder As String
    Dim arguments As String() = Nothing
    ''' <summary>
    ''' Current wizard step: 0 is the choice page, and higher values follow the commercial or
    ''' non-commercial page order in the Next handler.
    ''' </summary>
    Dim pagecount As Integer = 0
    ''' <summary>
    ''' Set by Login after sign-in and used by CheckRegisterFree when the create-account fields are
    ''' empty.
    ''' </summary>
    Dim FullName As String

    ''' <summary>
    ''' Runs on the worker thread and takes its four values from arguments in this order: username,
    ''' email, name, password.
    ''' </summary>
    Public Sub DoWork_CreateAccount()
        Dim clsJSON As New cls_JSON
        responder = clsJSON.JSON_PHP_Register(arguments(0), arguments(1), arguments(2), arguments(3))
    End Sub

    ''' <summary>
    ''' Validates locally, then sends the account to the server on a worker while this thread polls
    ''' responder. It returns True only when the JSON "status" is true. The server text in "server"
    ''' is shown on failure.
    ''' </summary>
    Private Function CheckAccountInformation()
        Try
            If CheckOnlineRegInformation(_txt_c_Username.Text, _txt_c_Email.Text, _txt_c_Name.Text, _txt_c_Password.Text, _txt_c_ConfirmPassword.Text) = False Then
                Return False
            End If
            ' The worker has no Completed handler. Its result reaches this method only through the
            ' responder field.
            Dim backgroundWorker As New System.ComponentModel.BackgroundWorker
            backgroundWorker.WorkerSupportsCancellation = True
            AddHandler backgroundWorker.DoWork, AddressOf DoWork_CreateAccount


            ' arguments must be filled before RunWorkerAsync, because DoWork reads it on another
            ' thread.
            arguments = New String() {Nothing, Nothing, Nothing, Nothing}
            arguments(0) = _txt_c_Username.Text
            arguments(1) = _txt_c_Email.Text
            arguments(2) = _txt_c_Name.Text
            arguments(3) = _txt_c_Password.Text
            responder = Nothing
            backgroundWorker.RunWorkerAsync()
            ' Response will contain JSON response

            Dim count As Long = 0

            ' Polls every 100 ms and gives up on the 61st pass, after about six seconds. An empty
            ' string and Nothing both keep the loop waiting.
            While responder = Nothing

                count += 1

                ' This is just making sure we aren't stuck if the server is down
                If count > 60 Then
                    KryptonMessageBox.Show("Session timeout occured when trying to connect to server.", _
                    "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
                    backgroundWorker.CancelAsync()
                    Return False
                End If

                ' sleep for 100 milliseconds to smooth this out
                Threading.Thread.Sleep(100)
            End While

            ' A reply that is not valid JSON throws and lands in the Catch below, which reports it
            ' as a timeout.
            Dim parsedObject As JObject = JObject.Parse(responder)

            Dim status As Boolean = Convert.ToBoolean(parsedObject("status"))
            Dim message As String = Convert.ToString(parsedObject("server"))

            If Not status Then
                KryptonMessageBox.Show("Registration failed: " + message, _
                "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
            ElseIf status Then
                Return True
            End If
            Return False
        Catch
            ' Any exception in this method, including a parse failure, shows the same timeout
            ' message.
            KryptonMessageBox.Show("Session timeout occured when trying to connect to server.", _
                "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Worker body for sign-in: arguments holds email and password.
    ''' </summary>
    Public Sub DoWork_login()
        Dim clsJSON As New cls_JSON
        responder = clsJSON.JSON_PHP_Login(arguments(0), arguments(1))
    End Sub
    ''' <summary>
    ''' Worker body for updating the account's name: arguments holds full name, email and password.
    ''' </summary>
    Public Sub DoWork_Update()
        Dim clsJSON As New cls_JSON
        responder = clsJSON.JSON_PHP_UPDATE(arguments(0), arguments(1), arguments(2))
    End Sub

    ''' <summary>
    ''' Signs in with the email and password from the sign-in panel. On success it stores the
    ''' account's first and last name in FullName. If the account has no first name, it asks for a
    ''' full name, sends it with the update worker, and retries as long as the user agrees.
    ''' </summary>
    Private Function Login()
        Dim backgroundWorker As New System.ComponentModel.BackgroundWorker
        Dim backgroundWorker2 As New System.ComponentModel.BackgroundWorker
        backgroundWorker.WorkerSupportsCancellation = True
        backgroundWorker2.WorkerSupportsCancellation = True
        AddHandler backgroundWorker.DoWork, AddressOf DoWork_login
        AddHandler backgroundWorker2.DoWork, AddressOf DoWork_Update


        ' A two-element arguments array, because DoWork_login reads only indexes 0 and 1.
        arguments = New String() {Nothing, Nothing}
        arguments(0) = _txt_v_Email.Text
        arguments(1) = _txt_v_Password.Text
        responder = Nothing
        backgroundWorker.RunWorkerAsync()
        ' Response will contain JSON response

        Dim count As Long = 0

        ' Same wait as in CheckAccountInformation: 100 ms steps, with a timeout after about six
        ' seconds.
        While responder = Nothing

            count += 1

            ' This is just making sure we aren't stuck if the server is down
            If count > 60 Then
                KryptonMessageBox.Show("Session timeout occured when trying to connect to server.", _
                    "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
                backgroundWorker.CancelAsync()
                Return False
            End If

            ' sleep for 100 milliseconds to smooth this out
            Threading.Thread.Sleep(100)
        End While

        Dim parsedObject As JObject = JObject.Parse(responder)

        Dim status As Boolean = Convert.ToBoolean(parsedObject("status"))
        Dim message As String = Convert.ToString(parsedObject("server"))

        If Not status Then
            KryptonMessageBox.Show("Login failed: " + message, _
                "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
        ElseIf status Then

            ' The "account" value is JSON text itself, so it is parsed a second time to read the
            ' name fields.
            Dim enc As String = Convert.ToString(parsedObject("account"))
            Dim parsedObject2 As JObject = JObject.Parse(enc)

            Dim firstname As String = Convert.ToString(parsedObject2("firstname"))
            Dim lastname As String = Convert.ToString(parsedObject2("lastname"))

            ' An empty first name means the account has no stored name, so the user must supply
            ' one before registration can use FullName.
            If firstname = Nothing Then
                While True
                    Dim _fullname As String = KryptonInputBox.Show("Please enter your full name for you Valnofen® Account.", "Registration")
                    ' The typed name must pass the same one-space rule as the create-account form
                    ' before it is sent.
                    If _fullname <> Nothing = True And ValidateFullname(_fullname) Then
                        arguments = New String() {Nothing, Nothing, Nothing}
                        arguments(0) = _fullname
                        arguments(1) = _txt_v_Email.Text
                        arguments(2) = _txt_v_Password.Text
                        responder = Nothing
                        ' count is reset after the start so the update gets its own six-second
                        ' allowance.
                        backgroundWorker2.RunWorkerAsync()
                        count = 0

                        While responder = Nothing

                            count += 1

                            If count > 60 Then
                                KryptonMessageBox.Show("Session timeout occured when trying to connect to server.", _
                                    "Registration", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
                                backgroundWorker2.CancelAsync()
                                Return False
                            End If

                            ' sleep for 100 milliseconds to smooth this out
                            Threading.Thread.Sleep(100)
                        End While

                        Dim parsedObject3 As JObject = JObject.Parse(responder)

                        Dim status2 As Boolean = Convert.ToBoolean(parsedObject3("status"))
                        Dim message2 As String = Convert.ToString(parsedObject3("server"))

                        If Not status2 Then
                            If KryptonMessageBox.Show("The server was unable to validate your full name. Would you like to try again?", _
                                        "Registration", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) = DialogResult.Yes Then
                                ' Continue While goes back to the input box, which asks for the
                                ' name again.
                                Continue While
                            Else
                                Return False
                            End If
                        ElseIf status2 Then
                            FullName = _fullname
                            Return True
                        End If

                        Return False

                    End If
                    If KryptonMessageBox.Show("The program was unable to validate your full name. Would you like to try again?", _
                                        "Registration", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) = DialogResult.Yes Then
                        Continue While
                    Else
                        Return False
                    End If

                End While
                Return False
            Else
                ' For example, "Ab" and "Cd" become "Ab Cd".
                FullName = firstname + " " + lastname
                Return True
            End If

        End If
        Return False

    End Function

    ''' <summary>
    ''' Accepts printable ASCII made up only of letters, hyphens and exactly one space. For example,
    ''' "Ab-Cd Ef" passes, while "Ab" (no space), "Ab Cd Ef" (two spaces) and an empty string fail.
    ''' </summary>
    Function ValidateFullname(ByVal Fullname As String) As Boolean
        Dim spacecount As Integer = 0
        ' Non-ASCII text is rejected before the per-character check, so Asc below only sees codes
        ' 32 to 126.
        If Not IsAllAscii(Fullname) Then
            Return False
        End If
        For Each c As Char In Fullname
            If Asc(c) = Asc(" ") Then
                spacecount += 1
            ElseIf (Asc(c) >= Asc("A")) And (Asc(c) <= Asc("Z")) Or (Asc(c) >= Asc("a")) And (Asc(c) <= Asc("z")) Or (Asc(c) = Asc("-")) Then

            Else
                Return False
            End If
        Next
        If spacecount <> 1 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' True when every character lies between space and tilde. An empty string gives True, because
    ''' All holds on an empty sequence.
    ''' </summary>
    Function IsAllAscii(ByVal text As String) As Boolean
        Return text.All(Function(c As Char) c >= " "c AndAlso c <= "~"c)
        ' "~" = 126, " " = 32
    End Function


    ''' <summary>
    ''' Moves the wizard forward. The commercial path goes 0 → company/key page → account page →
    ''' password page → register. The non-commercial path goes 0 → account page → password page →
    ''' register. While the sign-in panel is visible, Next signs in and registers instead, without
    ''' using pagecount.
    ''' </summary>
    Private Sub _btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnNext.Click

        ' The sign-in panel is checked first because pagecount does not change when it is shown.
        If _gbStep2c.Visible = True Then
            If Login() = False Then
                Return
            End If
            CheckRegisterFree()
            Return
        End If
        ' pagecount only increases at the end of this handler, so every path that finishes or
        ' stays on the page returns early.
        _btnBack.Enabled = True
        If pagecount = 0 Then
            If _rbCom.Checked = True Then
                _gbStep1.Visible = False
                _gbStep2b.Visible = True
                _gbStep2b.Location = New Point(12, 76)
                _btnNext.Enabled = CompanyFieldsFilled()
            ElseIf _rbNonCom.Checked = True Then
                _gbStep1.Visible = False
                _gbStep2.Visible = True
                _gbStep2.Location = New Point(12, 76)
                _btnNext.Enabled = AccountFieldsFilled()
            End If

        ElseIf pagecount = 1 Then
            ' The company/key page must validate here before the account page is shown.
            If _rbCom.Checked = True Then
                If VerifyCompanyValidation() = False Then
                    Return
                End If
                _gbStep2b.Visible = False
                _gbStep2.Visible = True
                _gbStep2.Location = New Point(12, 76)
                _btnNext.Enabled = AccountFieldsFilled()

            ElseIf _rbNonCom.Checked = True Then
                _gbStep2.Visible = False
                _gbStep3.Visible = True
                _gbStep3.Location = New Point(12, 76)
                _btnNext.Text = "&Register"
                _btnNext.Enabled = PasswordFieldsFilled()
            End If
        ElseIf pagecount = 2 Then
            If _rbCom.Checked = True Then
                _gbStep2.Visible = False
                _gbStep3.Visible = True
                _gbStep3.Location = New Point(12, 76)
                _btnNext.Text = "&Register"
                _btnNext.Enabled = PasswordFieldsFilled()
            ElseIf _rbNonCom.Checked = True Then
                Dim Account_valid As Boolean = CheckAccountInformation()
                ' A failure not caused by the passwords sends the user back to the account page.
                ' Back lowers pagecount, and the Return below keeps it from rising again.
                If Account_valid = False And Password_fuckup = False Then
                    _btnBack.PerformClick()
                End If
                If Account_valid = False Then
                    Return
                End If
                CheckRegisterFree()
                Return
            End If
        ElseIf pagecount = 3 Then
            ' Step 3 is reached only on the commercial path, so success here records the
            ' commercial registration.
            Dim Account_valid As Boolean = CheckAccountInformation()
            If Account_valid = False And Password_fuckup = False Then
                _btnBack.PerformClick()
            End If
            If Account_valid = False Then
                Return
            End If
            CheckRegisterCommercial()
            Return
        End If
        pagecount += 1
    End Sub

    ''' <summary>
    ''' Moves the wizard back one page and lowers pagecount. It disables Back on reaching 0. Leaving
    ''' the sign-in panel returns to the account page without changing pagecount.
    ''' </summary>
    Private Sub _btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnBack.Click

        ' Checked first because the sign-in panel sits outside the pagecount sequence.
        If _gbStep2c.Visible = True Then
            _gbStep2c.Visible = False
            _gbStep2.Visible = True
            _gbStep2.Location = New Point(12, 76)
            _btnNext.Text = "&Next"
            _btnNext.Enabled = AccountFieldsFilled()
            Return
        End If

        ' Each branch undoes the matching Next step and resets Next's enabled state from the
        ' fields of the page being shown.
        If pagecount = 1 Then
            If _rbCom.Checked = True Then
                _gbStep2b.Visible = False
                _gbStep1.Visible = True
                _gbStep1.Location = New Point(12, 76)
                _btnNext.Enabled = True
            ElseIf _rbNonCom.Checked = True Then
                _gbStep2.Visible = False
                _gbStep1.Visible = True
                _gbStep1.Location = New Point(12, 76)
                _btnNext.Enabled = True
            End If
        ElseIf pagecount = 2 Then
            If _rbCom.Checked = True Then
                _gbStep2.Visible = False
                _gbStep2b.Visible = True
                _gbStep2b.Location = New Point(12, 76)
                _btnNext.Enabled = CompanyFieldsFilled()
            ElseIf _rbNonCom.Checked = True Then
                _gbStep3.Visible = False
                _gbStep2.Visible = True
                _gbStep2.Location = New Point(12, 76)
                _btnNext.Enabled = AccountFieldsFilled()
            End If
        ElseIf pagecount = 3 Then
            _gbStep3.Visible = False
            _gbStep2.Visible = True
            _gbStep2.Location = New Point(12, 76)
            _btnNext.Enabled = AccountFieldsFilled()
        End If
        _btnNext.Text = "&Next"
        ' This handler is also triggered by PerformClick from the Next handler, where the
        ' decrement cancels the page change before that handler returns.
        pagecount -= 1
        If pagecount = 0 Then
            _btnBack.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Swaps the account page for the sign-in panel. The Next handler detects that panel by its
    ''' visibility.
    ''' </summary>
    Private Sub _lnkSI_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lnkSI.LinkClicked
        _gbStep2.Visible = False
        _gbStep2c.Visible = True
        _gbStep2c.Location = New Point(12, 76)
        _btnNext.Text = "&Register"
        _btnNext.Enabled = SignInFieldsFilled()
    End Sub

    ''' <summary>
    ''' Returns from the sign-in panel to the account page without touching pagecount.
    ''' </summary>
    Private Sub _lnkCA_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lnkCA.LinkClicked
        _gbStep2c.Visible = False
        _gbStep2.Visible = True
        _gbStep2.Location = New Point(12, 76)
        _btnNext.Text = "&Next"
    End Sub

    ''' <summary>
    ''' Each FieldsFilled function is True only when all the named boxes are non-empty. Whitespace
    ''' counts as filled.
    ''' </summary>
    Function AccountFieldsFilled() As Boolean
        If _txt_c_Name.Text = Nothing Or _txt_c_Email.Text = Nothing Or _txt_c_Username.Text = Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    Function CompanyFieldsFilled() As Boolean
        If _txt_r_CompanyName.Text = Nothing Or _txt_r_RegistrationKey.Text = Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    Function PasswordFieldsFilled() As Boolean
        If _txt_c_Password.Text = Nothing Or _txt_c_ConfirmPassword.Text = Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    Function SignInFieldsFilled() As Boolean
        If _txt_v_Email.Text = Nothing Or _txt_v_Password.Text = Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' One handler covers all three account boxes, so Next follows their combined state while
    ''' typing.
    ''' </summary>
    Private Sub _txt_c_Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txt_c_Name.TextChanged, _txt_c_Email.TextChanged, _txt_c_Username.TextChanged
        _btnNext.Enabled = AccountFieldsFilled()
    End Sub

    Private Sub _txt_r_CompanyName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txt_r_CompanyName.TextChanged, _txt_r_RegistrationKey.TextChanged
        _btnNext.Enabled = CompanyFieldsFilled()
    End Sub

    Private Sub _txt_c_Password_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txt_c_Password.TextChanged, _txt_c_ConfirmPassword.TextChanged
        _btnNext.Enabled = PasswordFieldsFilled()
    End Sub

    Private Sub _txt_v_Email_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txt_v_Email.TextChanged, _txt_v_Password.TextChanged
        _btnNext.Enabled = SignInFieldsFilled()
    End Sub

    ''' <summary>
    ''' End stops the whole process at once instead of closing the form.
    ''' </summary>
    Private Sub _btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancel.Click
        End
    End Sub

    ''' <summary>
    ''' Opens the address formed by Webpage plus "contact/" in the default browser.
    ''' </summary>
    Private Sub _btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnHelp.Click
        System.Diagnostics.Process.Start(Webpage + "contact/")
    End Sub

    ''' <summary>
    ''' DoEvents first lets pending messages run, and ReleaseCapture frees the mouse. The window
    ''' then gets a non-client left-button-down message (&amp;HA1) with the caption hit code 2, so
    ''' Windows drags the form as if the title bar were grabbed.
    ''' </summary>
    Private Sub _pnlTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _pnlTop.MouseDown, _pbIcon.MouseDown, _lblHeader.MouseDown, _lblDescription.MouseDown
        Application.DoEvents()
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, New IntPtr(2), New IntPtr(0))
    End Sub

    ''' <summary>
    ''' Swaps the header image so the form shows when it has lost focus. Refresh redraws it at once.
    ''' </summary>
    Private Sub frmRegister_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        _pnlTop.BackgroundImage = My.Resources.deselected
        Me.Refresh()
    End Sub

    Private Sub frmRegister_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        _pnlTop.BackgroundImage = My.Resources.Selected_Calender
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the purchase page in the default browser.
    ''' </summary>
    Private Sub _cmdPurchaseKey_Execute(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdPurchaseKey.Execute
        Process.Start("http://valnofen.example/products/commercial-use/")
    End Sub

    ''' <summary>
    ''' This link and the one below open the same registration page.
    ''' </summary>
    Private Sub _lnkCAO_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lnkCAO.LinkClicked
        System.Diagnostics.Process.Start("http://valnofen.example/register/")
    End Sub

    Private Sub _lnkCAOa_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lnkCAOa.LinkClicked
        System.Diagnostics.Process.Start("http://valnofen.example/register/")
    End Sub
End Class
