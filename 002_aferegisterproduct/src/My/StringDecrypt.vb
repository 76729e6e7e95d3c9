' Decrypts a Base64 string with Rijndael in ECB mode, using a key built from the MD5 hash of the
' ASCII pass phrase, and decodes the plaintext as ASCII. Any exception, such as bad Base64 or bad
' padding, makes it return Nothing.
Namespace My
Public Class StringDecrypt

    Public Shared Function AES_Decrypt(ByVal input As String, ByVal pass As String) As String

        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim decrypted As String = ""

        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            ' The second copy starts at index 15, so bytes 0–14 hold hash bytes 0–14, bytes 15–30
            ' hold hash bytes 0–15, and byte 31 stays zero.
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = System.Security.Cryptography.CipherMode.ECB
            Dim DESDecrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            decrypted = System.Text.ASCIIEncoding.ASCII.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return decrypted
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
End Namespace
