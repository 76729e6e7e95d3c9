' Sends form-encoded POST requests to the server URL from settings for login, profile update and
' registration, and returns the raw response body as text. Each method builds an app=afe body with
' its action name and URL-encoded fields, encodes it as UTF-8, writes it, then reads the whole
' response. On any exception each method returns False converted to its String return type.
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json

Public Class cls_JSON
    ''' <summary>
    ''' This is read once per instance from application settings, and all three methods post to this
    ''' same URL.
    ''' </summary>
    Private ReadOnly _serverurl As String = My.Settings.ServerUrl
    Public Function JSON_PHP_Login(ByVal Email As String, ByVal Password As String) As String
        Try
            ' The values are URL-encoded so that characters like & or = in a password cannot split
            ' the form fields.
            Dim postData As String = "app=afe" + "&action=login" + "&email=" + WebUtility.UrlEncode(Email) + "&password=" + WebUtility.UrlEncode(Password)
            Dim request As WebRequest = WebRequest.Create(_serverurl)
            request.Method = "POST"

            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)

            request.ContentType = "application/x-www-form-urlencoded"
            ' ContentLength must be the UTF-8 byte count, not the string length, because non-ASCII
            ' characters take more than one byte.
            request.ContentLength = byteArray.Length

            Dim dataStream As Stream = request.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            ' The request stream must be closed before GetResponse is called, or the request body
            ' is not complete.
            dataStream.Close()

            ' GetResponse throws a WebException on HTTP error statuses, which sends control to the
            ' Catch below.
            Using response As WebResponse = request.GetResponse()
                dataStream = response.GetResponseStream()
                Dim reader As StreamReader = New StreamReader(dataStream)
                Dim jsontext As String = reader.ReadToEnd()
                reader.Close()
                dataStream.Close()
                Return jsontext
            End Using
        Catch ex As Exception
            ' An error status comes with a response of its own, which holds the connection until closed.
            TryCast(ex, WebException)?.Response?.Close()
            ' False becomes the string "False", so callers must check for that text before
            ' treating the result as JSON.
            Return False
        End Try
    End Function
    Public Function JSON_PHP_UPDATE(ByVal Fullname As String, ByVal Email As String, ByVal Password As String) As String
        Try
            ' The update action sends fullname along with the credentials, and it uses the same
            ' transport steps as login.
            Dim postData As String = "app=afe" + "&action=update" + "&email=" + WebUtility.UrlEncode(Email) + "&password=" + WebUtility.UrlEncode(Password) + "&fullname=" + WebUtility.UrlEncode(Fullname)
            Dim request As WebRequest = WebRequest.Create(_serverurl)
            request.Method = "POST"

            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)

            request.ContentType = "application/x-www-form-urlencoded"

            request.ContentLength = byteArray.Length

            Dim dataStream As Stream = request.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()

            Using response As WebResponse = request.GetResponse()
                dataStream = response.GetResponseStream()
                Dim reader As StreamReader = New StreamReader(dataStream)
                Dim jsontext As String = reader.ReadToEnd()
                reader.Close()
                dataStream.Close()
                Return jsontext
            End Using
        Catch ex As Exception
            ' An error status comes with a response of its own, which holds the connection until closed.
            TryCast(ex, WebException)?.Response?.Close()
            Return False
        End Try
    End Function
    Public Function JSON_PHP_Register(ByVal Username As String, ByVal Email As String, ByVal Fullname As String, ByVal Password As String) As String
        Try
            ' The register action adds username and fullname to the email and password fields.
            Dim postData As String = "app=afe" + "&action=register" + "&email=" + WebUtility.UrlEncode(Email) + "&password=" + WebUtility.UrlEncode(Password) + "&username=" + WebUtility.UrlEncode(Username) + "&fullname=" + WebUtility.UrlEncode(Fullname)
            Dim request As WebRequest = WebRequest.Create(_serverurl)
            request.Method = "POST"

            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)

            request.ContentType = "application/x-www-form-urlencoded"

            request.ContentLength = byteArray.Length

            Dim dataStream As Stream = request.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()

            Using response As WebResponse = request.GetResponse()
                dataStream = response.GetResponseStream()
                Dim reader As StreamReader = New StreamReader(dataStream)
                Dim jsontext As String = reader.ReadToEnd()
                reader.Close()
                dataStream.Close()
                Return jsontext
            End Using
        Catch ex As Exception
            ' An error status comes with a response of its own, which holds the connection until closed.
            TryCast(ex, WebException)?.Response?.Close()
            ' A failed registration returns the same "False" text as the other two methods.
            Return False
        End Try
    End Function
End Class
