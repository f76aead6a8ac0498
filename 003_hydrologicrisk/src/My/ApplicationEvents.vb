Namespace My

    Partial Friend Class MyApplication

        ' Start-up work before the main window is built: the user files of a previous install, and
        ' the splash that MDIForm1 closes when it is ready. (The translation and licence objects are
        ' made on their first use.)
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Module_AppPaths.MigrateUserFiles()
            FormSplsh.Show()
            FormSplsh.Refresh()
        End Sub
    End Class
End Namespace
