
''' <summary>
''' The program's update flow over the update service (ClassPub.Aggiornamenti): it offers what the
''' service found and clears the files a previous update left behind.
''' </summary>
Public NotInheritable Class UpdaterFlow

    ''' <summary>Where an update keeps the program files it replaced.</summary>
    Private Shared ReadOnly Property BackupDir As String
        Get
            Return Path.Combine(Module_AppPaths.UserDataDir, "UpdateBackup")
        End Get
    End Property

    Public Shared Sub CleanupPreviousBackups()
        Try
            If Directory.Exists(BackupDir) Then Directory.Delete(BackupDir, True)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Asks the service for news off the UI thread and shows it; with no news nothing is offered.
    ''' </summary>
    Public Shared Async Function CheckAndOfferAsync() As Task
        Dim avviso As String = Await Task.Run(Function() ClassPub.Aggiornamenti.WarningText)
        If Not String.IsNullOrEmpty(avviso) Then
            MessageBox.Show(avviso, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Function
End Class
