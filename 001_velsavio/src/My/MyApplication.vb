Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Hands the paths given on the command line to frmShredder_Load, then checks silently for
        ''' a new version.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            lstStart.AddRange(e.CommandLine)
            clsUpdateCheck.CheckForUpdates(True)
        End Sub

    End Class
End Namespace

''' <summary>
''' The file and folder paths given on the command line, listed when the main window loads.
''' </summary>
Public Module modStartup
    Public lstStart As New List(Of String)
End Module
