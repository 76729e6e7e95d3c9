Imports ComponentFactory.Krypton.Toolkit

Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim mail As New System.Net.Mail.MailMessage()
            Try
                mail.Subject = "Unhandled Exception"
                mail.To.Add("errorreporting@vendor.example")
                mail.From = New System.Net.Mail.MailAddress("errorreporting@vendor.example")
                mail.Body = e.Exception.ToString()
                Dim smtp As New System.Net.Mail.SmtpClient("smtp.vendor.example")
                smtp.EnableSsl = True
                ' US reorders the stored text into Base64 ciphertext, and AES_Decrypt then
                ' decrypts it with the given pass phrase.
                smtp.Credentials = New System.Net.NetworkCredential("errorreporting@vendor.example", StringDecrypt.AES_Decrypt(StringUnobfuscate.US("ENCRYPTED_PASSWORD_PLACEHOLDER"), "DECRYPTION_KEY_PLACEHOLDER"))
                smtp.Port = 587
                ' Any failure while building or sending the mail is swallowed, so the message box
                ' still appears.
                smtp.Send(mail)
            Catch ex As Exception
            End Try
            ' The dialog result is converted to Boolean for ExitApplication, but End on the next
            ' line stops the process whatever that value is.
            e.ExitApplication = KryptonMessageBox.Show("The registration software encountered a problem and needed to close. We apologize for any inconvenience.", "Unhandled Exception", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End
        End Sub

    End Class
End Namespace
