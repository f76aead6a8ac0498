Imports System.IO
Imports System.Runtime.InteropServices
Imports TCEV.UserControls

<ComClass(Main.ClassId, Main.InterfaceId, Main.EventsId)>
Public Class Main

#Region "Variables"

    ''' <summary>
    ''' Field initializers run before the constructor body, so the control and its Tcev already
    ''' exist when the form is sized.
    ''' </summary>
    Private _myFormMain As Form, _myTcevUser As New TcevUser With {.Dock = DockStyle.Fill}
    Private _statTcev As Tcev = _myTcevUser.StatTcev

    ''' <summary>
    ''' These GUIDs are passed to the ComClass attribute as the fixed COM identity, so changing them
    ''' breaks clients registered against the old values.
    ''' </summary>
    Public Const ClassId As String = "dc7ba5b1-14eb-4468-8399-9a757a58fa59"
    Public Const InterfaceId As String = "b50a646d-2658-4783-854c-fbdfaeb414c1"
    Public Const EventsId As String = "651cd701-762b-4f1d-ad91-6df631694741"

#End Region

#Region "Costructors"

    Public Sub New()

        _myFormMain = New Form
        _myFormMain.Text = My.Resources.TitoloFinestra
        _myFormMain.Icon = My.Resources.icon
        _myFormMain.StartPosition = FormStartPosition.CenterScreen
        _myFormMain.ShowInTaskbar = True
        ' The client area matches the control's size, and MinimumSize copies the whole window
        ' size, borders included, so the user cannot shrink the window below the control.
        _myFormMain.ClientSize = New Size(_myTcevUser.Size.Width, _myTcevUser.Size.Height)
        _myFormMain.MinimumSize = _myFormMain.Size
        _myFormMain.StartPosition = FormStartPosition.CenterScreen
        _myFormMain.Controls.Add(_myTcevUser)

    End Sub

    Public Sub New(ByVal titoloFinestra As String,
                   ByVal icona As Icon,
                   ByVal formParent As Form,
                   ByVal showInTaskbar As Boolean)

        ' Defaults are set first; title and icon are overridden only when non-empty or non-null,
        ' but showInTaskbar is always applied.
        Call Me.New()

        If titoloFinestra <> "" Then
            _myFormMain.Text = titoloFinestra
        End If

        If icona IsNot Nothing Then
            _myFormMain.Icon = icona
        End If

        ' The parent only changes the start position here; it becomes the owner later, when
        ' CreaInterfaccia passes it to Show or ShowDialog.
        If formParent IsNot Nothing Then
            _myFormMain.StartPosition = FormStartPosition.CenterParent
        End If

        _myFormMain.ShowInTaskbar = showInTaskbar

    End Sub
#End Region

#Region "Properties"

    Public ReadOnly Property StatTcev As Tcev
        Get
            Return Me._statTcev
        End Get
    End Property

    <ComVisible(False)>
    Public Shared ReadOnly Property IconaPredefinita As Icon
        Get
            Return My.Resources.icon
        End Get
    End Property

#End Region

#Region "Function"

    <ComVisible(False)>
    Public Shared Function CreaInterfaccia(Optional titolo As String = "",
                                           Optional icona As Icon = Nothing,
                                           Optional parentForm As Form = Nothing,
                                           Optional showInTaskbar As Boolean = True,
                                           Optional formModale As Boolean = False) As Main

        Dim frmInterfaccia As Main = New Main(titolo, icona, parentForm, showInTaskbar)
        ' ShowDialog blocks until the window closes, so in modal mode the instance is returned
        ' only after the user has finished; Show returns at once.
        If formModale Then
            frmInterfaccia._myFormMain.ShowDialog(parentForm)
        Else
            frmInterfaccia._myFormMain.Show(parentForm)
        End If

        Return frmInterfaccia

    End Function

    Public Sub CreaInterfacciaCom()
        Me._myFormMain.ShowDialog()
    End Sub

#End Region

    Friend Shared Sub SetHelp(helpProvider As HelpProvider)
        ' The help file must sit in the application's startup folder under the name Tcev.chm.
        helpProvider.HelpNamespace = Path.Combine(Application.StartupPath, "Tcev.chm")
    End Sub

End Class
