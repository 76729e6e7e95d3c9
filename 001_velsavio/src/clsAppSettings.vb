Imports System.IO

''' <summary>
''' The program's settings, kept as Name=Value lines in application.config in the user's
''' application data folder.
''' </summary>
Public Class clsAppSettings
    Public Enum Config
        PrivateFile
    End Enum

    Private ReadOnly _Path As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\application.config"

    Public Sub New(ByVal Location As Config)
    End Sub

    ''' <summary>
    ''' Writes Name=Value in place of any earlier value of Name, creating the file if need be.
    ''' </summary>
    Public Sub SaveSetting(ByVal Name As String, ByVal Value As String)
        Dim Lines As New List(Of String)
        If File.Exists(_Path) Then Lines.AddRange(File.ReadAllLines(_Path))
        Lines.RemoveAll(Function(Line) Line.StartsWith(Name & "="))
        Lines.Add(Name & "=" & Value)
        File.WriteAllLines(_Path, Lines)
    End Sub

    ''' <summary>
    ''' Returns the value saved under Name, or Nothing when there is none.
    ''' </summary>
    Public Function GetSetting(ByVal Name As String) As String
        If File.Exists(_Path) Then
            For Each Line As String In File.ReadAllLines(_Path)
                If Line.StartsWith(Name & "=") Then Return Line.Substring(Name.Length + 1)
            Next
        End If
        Return Nothing
    End Function
End Class
