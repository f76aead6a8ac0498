' Stand-in for the maker's update service and its holder (ClassPub with Aggiornamenti, the update
' check, and BarraNavigazione, the status-bar command box; namespaces Geostru.Utility and
' Geostru.Updater). Nothing goes to the network: the check finds no update and sets no warning, and
' the command box knows no commands of its own, leaving them all to the program.

Namespace Geostru.Updater
    Public Class UpdateService
        Friend Sub New()
        End Sub

        ' Empty: no update was found.
        Public ReadOnly Property WarningText As String = String.Empty

        ' The panes, the check button and the owner stay as the program set them: there is no update to show.
        Public Sub Start(paneVersion As Object, paneWarning As Object, checkButton As Object, language As String, owner As Form)
        End Sub
    End Class
End Namespace

Namespace Geostru.Utility
    Public Class BarraNavigazione
        Friend Sub New()
        End Sub

        ' The answer to a command typed in the status-bar box: empty, as no command is the service's own.
        Public Function BarraStato_TxtInfo_KeyPress(command As String, owner As Form) As String
            Return String.Empty
        End Function
    End Class

    Public Module ClassPub
        Private ReadOnly _updater As New Geostru.Updater.UpdateService
        Private ReadOnly _navigation As New BarraNavigazione

        Public ReadOnly Property Aggiornamenti As Geostru.Updater.UpdateService
            Get
                Return _updater
            End Get
        End Property

        Public ReadOnly Property BarraNavigazione As BarraNavigazione
            Get
                Return _navigation
            End Get
        End Property

        ' The program's name, as the application name of its registry settings.
        Public ReadOnly Property SW_R As String
            Get
                Return Application.ProductName
            End Get
        End Property

        ' The help file beside the program, named after it.
        Public ReadOnly Property HelpFile As String
            Get
                Return Path.Combine(Application.StartupPath, Application.ProductName & ".chm")
            End Get
        End Property
    End Module
End Namespace
