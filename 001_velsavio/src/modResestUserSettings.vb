' Deletes the user's application.config from the application data folder if present, silently
' ignoring any failure.
Imports System.IO
Module modResestUserSettings

    Public Sub RemoveSettings()

        Try

            If File.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\application.config") = True Then
                File.Delete(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\application.config")
            End If

        Catch : End Try

    End Sub

End Module
