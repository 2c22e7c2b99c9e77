Namespace My
    Partial Friend Class MyApplication
        'aSysPanel.exe /update opens UpdatingForm instead of Form1
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Contains("/update") Then Me.MainForm = Global.aSysPanel.UpdatingForm
        End Sub
    End Class
End Namespace
