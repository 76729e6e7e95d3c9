Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Principal
Imports System.Threading
Imports System.Threading.Tasks
Imports afe_register_product

Public Class RegisterTests
    ''' <summary>
    ''' xUnit builds a new instance of this class for each Fact, so every test starts with its own
    ''' unused frmRegister.
    ''' </summary>
    Private ReadOnly _form As New frmRegister()

    <Fact>
    Public Sub FieldRulesOfTheAccountPage()
        ' The cases pin the name rule: two words of letters, a hyphen allowed, pass; a single
        ' word, three words, a digit or a non-ASCII letter fail.
        Assert.True(_form.ValidateFullname("Ab-Cd Ef"))
        Assert.False(_form.ValidateFullname("Abc"))
        Assert.False(_form.ValidateFullname("Ab Cd Ef"))
        Assert.False(_form.ValidateFullname("Jo3 Smith"))
        Assert.False(_form.ValidateFullname("Zoë Smith"))
        Assert.True(_form.IsValidEmailAddress("john.smith@example.com"))
        Assert.True(_form.IsValidEmailAddress("jo@example.de"))
        ' An address without a dot after the @, or with a space in it, fails.
        Assert.False(_form.IsValidEmailAddress("john.smith@example"))
        Assert.False(_form.IsValidEmailAddress("john smith@example.com"))
    End Sub

    <Fact>
    Public Sub RegistrationKeyIsCheckedOffline()
        ' The expected value fixes the checksum of the nine ASCII digits, so any change to
        ' ComputeChecksum's algorithm breaks this line.
        Assert.Equal(&HCBF43926UI, _form.ComputeChecksum(Text.Encoding.ASCII.GetBytes("123456789")))
        ' Five groups of five letters are not enough: without a matching checksum the key is
        ' refused, as are a two-group key and one of dashes only.
        Assert.False(_form.VerifyCode("ABCDE-FGHIJ-KLMNO-PQRST-UVWXY"))
        Assert.False(_form.VerifyCode("ABCDE-FGHIJ"))
        Assert.False(CallPrivate(_form, "checkRegistrationKey", "-----"))
    End Sub

    ''' <summary>
    ''' cls_JSON posts the form fields to the address in the program's settings and hands back the
    ''' body; an error status gives "False".
    ''' </summary>
    <Fact>
    Public Sub AccountRequestGoesToTheConfiguredServer()
        ' Port 0 lets the system choose a free port; the probe is stopped at once so that
        ' HttpListener can take the same number.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        ' My.MySettings is Friend to the program's assembly, so its Default instance is reached by
        ' reflection; the ServerUrl written here is undone by Reload in the Finally block.
        Dim settings As System.Configuration.ApplicationSettingsBase = GetType(frmRegister).Assembly.GetType("afe_register_product.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings("ServerUrl") = "http://127.0.0.1:" & port & "/api/afe_api.php"
        Try
            Dim received As String = Nothing
            ' The task answers exactly two requests in order, the first with a JSON body and the
            ' second with status 500, matching the Register call and then the Login call below.
            Dim server As Task = Task.Run(Sub()
                                              Dim context As HttpListenerContext = listener.GetContext()
                                              received = New StreamReader(context.Request.InputStream).ReadToEnd()
                                              Dim reply As Byte() = Text.Encoding.UTF8.GetBytes("{""status"": false, ""server"": ""taken""}")
                                              context.Response.OutputStream.Write(reply, 0, reply.Length)
                                              context.Response.Close()
                                              context = listener.GetContext()
                                              context.Response.StatusCode = 500
                                              context.Response.Close()
                                          End Sub)
            Dim json As New cls_JSON()
            Assert.Equal("{""status"": false, ""server"": ""taken""}", json.JSON_PHP_Register("jo", "jo@example.com", "Jo Smith", "p&ss=1"))
            ' The posted body shows the field order and the form encoding: @ becomes %40, the &
            ' and = inside the password become %26 and %3D, and a space becomes +.
            Assert.Equal("app=afe&action=register&email=jo%40example.com&password=p%26ss%3D1&username=jo&fullname=Jo+Smith", received)
            Assert.Equal("False", json.JSON_PHP_Login("jo@example.com", "secret"))
            ' Wait rethrows any exception from the server task, so a failure there fails the test.
            server.Wait()
        Finally
            listener.Close()
            settings.Reload()
        End Try
    End Sub

    ''' <summary>
    ''' RegisterProduct leaves both marks, and clsVersion (which the shredder asks too) needs both.
    ''' </summary>
    <Fact>
    Public Sub RegisteredProductIsRecognised()
        Dim markerFile As String = Environment.GetFolderPath(Environment.SpecialFolder.Windows) + "\AFEVersion"
        Dim version As New clsVersion()
        Try
            ' The machine must start unregistered; marks left behind by an earlier run fail this
            ' first assert.
            Assert.False(version.CheckRegistered())
            CallPrivate(_form, "RegisterProduct", "00000-00000-00000-00000-00000", "Jo Smith", "jo@example.com", Nothing)
            ' The marker file holds the name, the email and the key, one per line.
            Assert.Equal({"Jo Smith", "jo@example.com", "00000-00000-00000-00000-00000"}, File.ReadAllLines(markerFile))
            Assert.True(version.CheckRegistered())
            ' With the registry key gone, the file alone is not enough.
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKey("Software\AFEVersion")
            Assert.False(version.CheckRegistered())
        Finally
            File.Delete(markerFile)
            ' Passing False means no exception when the key is already deleted.
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKey("Software\AFEVersion", False)
        End Try
    End Sub

    ''' <summary>
    ''' Next and Back walk the free registration: the account page, whose Next waits for all three
    ''' fields, the password page with Register, and back to step 1. The wizard opens only for an
    ''' administrator, so the form is shown as one.
    ''' </summary>
    <Fact>
    Public Sub NextAndBackWalkTheFreeRegistration()
        ' The caller's principal is saved so that the Finally block can restore it for the tests
        ' that follow.
        Dim user As IPrincipal = Thread.CurrentPrincipal
        Dim nextButton As Button = Member(_form, "_btnNext")
        Thread.CurrentPrincipal = New GenericPrincipal(New GenericIdentity("admin"), {"Administrators"})
        Try
            ' Visible reports True only once the form is shown, so the step asserts below need
            ' Show.
            _form.Show()
            CallPrivate(_form, "_btnNext_Click", Nothing, EventArgs.Empty)
            Assert.True(Member(_form, "_gbStep2").Visible)
            Member(_form, "_txt_c_Name").Text = "Jo Smith"
            Member(_form, "_txt_c_Email").Text = "jo@example.com"
            ' With two of the three account fields filled, Next is still disabled.
            Assert.False(nextButton.Enabled)
            Member(_form, "_txt_c_Username").Text = "jo"
            Assert.True(nextButton.Enabled)
            CallPrivate(_form, "_btnNext_Click", Nothing, EventArgs.Empty)
            Assert.True(Member(_form, "_gbStep3").Visible)
            Assert.Equal("&Register", nextButton.Text)
            CallPrivate(_form, "_btnBack_Click", Nothing, EventArgs.Empty)
            Assert.True(Member(_form, "_gbStep2").Visible)
            CallPrivate(_form, "_btnBack_Click", Nothing, EventArgs.Empty)
            Assert.True(Member(_form, "_gbStep1").Visible)
            ' On step 1 Back is disabled, so the walk cannot go further back.
            Assert.False(Member(_form, "_btnBack").Enabled)
        Finally
            Thread.CurrentPrincipal = user
            _form.Close()
        End Try
    End Sub
End Class
