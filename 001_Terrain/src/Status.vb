' Status
<System.Runtime.InteropServices.ProgId("Status_NET.Status")> _
Public Class Status
    Public Delay As Double
    Public Enabled As Boolean
#Region " Status.dll versione 010222 - non modificabile "
    Private dTime As Double

    Public Event Progress(ByRef PercentComplete As Integer)
    Public Event EscKeyPressed(ByRef Cancel As Boolean)
    Public Event StatusPhase(ByRef strCode As String)

    Public Sub Listen()
        Teller = Me
    End Sub

    ' Richiamata da TerrModule.
    '
    ' Anche se PercentComplete e' intero la TeRRa manipola,
    ' per coerenza con il linguaggio, lo stato di avanzamento
    ' come frazione dell'unita'.
    '
    ' CheckTimer influisce sulla tempistica.
    '
    Public Sub SendEvents(ByRef PercentComplete As Integer, Optional ByRef CheckTimer As Boolean = True)
        If Enabled Then
            ' And binds tighter than Or, so a False CheckTimer sends regardless of elapsed time.
            If (Timer - dTime >= Delay And CheckTimer Or Not CheckTimer) Then
                RaiseEvent Progress(PercentComplete)

                ' Pumps pending messages so the window stays responsive and the key state is
                ' current before EscKey is read.
                System.Windows.Forms.Application.DoEvents()
                If EscKey() Then
                    ' Starts False; a handler must set it True to abort.
                    Dim Cancel As Boolean
                    RaiseEvent EscKeyPressed(Cancel)
                    If Cancel Then
                        RaiseEvent Progress(100)
                        AbortProc = True
                    End If
                End If

                dTime = Timer
            End If
        End If
    End Sub

    ' Richiamata dai programmi utente.
    '
    Public Sub SendPhase(ByRef strCode As String)

        If Enabled Then
            RaiseEvent StatusPhase(strCode)
        End If

    End Sub

    Private Sub Class_Initialize_Renamed()

        Delay = 0.5 ' Ricordarsi di settare *SEMPRE* da i sub class Initialize_Renamed di ogni nuovo prodotto TerrainLibrary!!!!
        Enabled = True

        ' Raised during construction, before any handler can be attached, so no listener receives
        ' this "Begin".
        SendPhase("Begin")
    End Sub

    Sub New()
        Class_Initialize_Renamed()
    End Sub
#End Region
End Class
