Namespace My

    Partial Friend Class MyApplication

        ' The command line, shown by TwainTest_Load in status bar panel 2.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            LaunchInfo = Command()
        End Sub
    End Class
End Namespace
