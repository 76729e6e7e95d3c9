' Stand-in for the vendor's servers, which cannot be reached from here. It listens on 127.0.0.1 and
' serves:
' - the account API (POST .../api/afe_api.php), a licence and sign-in service: every request gets
'   an answer in the API's JSON shape, and the answer is always a refusal, given in "server";
' - the update file (GET .../downloads/NAME), read from the folder named on the command line.
' Requests sent to it as to an HTTP proxy (with the whole URL) are served the same way, so that
' http_proxy can route the programs' requests for the vendor's hosts here.
' Usage: mono VendorServer.exe [port, 8642] [downloads folder, "downloads"]
Module VendorServer
    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8642)
        Dim downloads As String = If(args.Length > 1, args(1), "downloads")
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Vendor stand-in listening on 127.0.0.1:" & port)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream(), downloads)
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stream As NetworkStream, ByVal downloads As String)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim request As String() = reader.ReadLine().Split(" "c)
        Dim length As Integer = 0
        Dim header As String = reader.ReadLine()
        While header <> ""
            If header.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then length = CInt(header.Substring(15))
            If header.Equals("Expect: 100-continue", StringComparison.OrdinalIgnoreCase) Then Send(stream, "100 Continue", Nothing, Nothing)
            header = reader.ReadLine()
        End While
        Dim body(length - 1) As Char
        reader.ReadBlock(body, 0, length)
        Dim path As String = If(request(1).Contains("://"), New Uri(request(1)).AbsolutePath, request(1))
        Dim file As String = IO.Path.Combine(downloads, IO.Path.GetFileName(path))
        Console.WriteLine(request(0) & " " & request(1))

        If request(0) = "POST" AndAlso path.EndsWith("/api/afe_api.php") Then
            Dim action As String = ""
            For Each field As String In New String(body).Split("&"c)
                If field.StartsWith("action=") Then action = WebUtility.UrlDecode(field.Substring(7))
            Next
            Send(stream, "200 OK", "application/json", "{""status"": false, ""server"": ""The " & action & " request is refused: this account service is a stand-in that accepts no account.""}")
        ElseIf request(0) = "GET" AndAlso path.StartsWith("/downloads/") AndAlso IO.File.Exists(file) Then
            Send(stream, "200 OK", "text/plain", IO.File.ReadAllText(file))
        Else
            Send(stream, "404 Not Found", "text/plain", "Not found")
        End If
    End Sub

    Private Sub Send(ByVal stream As NetworkStream, ByVal status As String, ByVal type As String, ByVal content As String)
        Dim head As String = "HTTP/1.1 " & status & vbCrLf
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(If(content, ""))
        If type IsNot Nothing Then
            head &= "Content-Type: " & type & vbCrLf & "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf
        End If
        Dim data As Byte() = Encoding.ASCII.GetBytes(head & vbCrLf)
        stream.Write(data, 0, data.Length)
        stream.Write(bytes, 0, bytes.Length)
    End Sub
End Module
