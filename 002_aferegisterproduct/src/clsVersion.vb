''' <summary>
''' Tells whether this copy is registered: both marks that frmRegister.RegisterProduct leaves must
''' be there, the AFEVersion file at the same path and HKLM\Software\AFEVersion set to "True".
''' The shredder asks the same class.
''' </summary>
Public Class clsVersion
    Public Function CheckRegistered() As Boolean
        If Not System.IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Windows) + "\AFEVersion") Then
            Return False
        End If
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\AFEVersion")
        If key Is Nothing Then
            Return False
        End If
        Dim registered As Boolean = key.GetValue("") = "True"
        key.Close()
        Return registered
    End Function
End Class
