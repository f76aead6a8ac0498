' A user control that displays the live state of a Tcev calculation by handling the events of the
' Tcev instance it is given. A start event clears the display, and progress events move the bar.
' Each numeric-solution event fills the labels and sets a yellow, green or red status icon, and
' completion or failure events set the final bar and icon. A Tcev must be given through the
' constructor or SetTcev before any of its events are shown.
Imports TCEV.Enums
Imports TCEV.TcevEventArgs

Namespace UserControls
Public Class Avanzamento

    Dim WithEvents _tcev As Tcev
    Dim _decimalFormat As String

    Public Sub New()

        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent() ' Non richiamare

        ' Decimal places follow the approx setting, e.g. 0.001 gives Log10 -3, abs 3, plus one, so
        ' the format is "0.0000"; approx must be positive or Log10 yields infinity and CInt fails.
        _decimalFormat = "0." & New String("0"c, CInt(Math.Abs(Math.Log10(My.Settings.approx))) + 1)

    End Sub

    Public Sub New(ByVal newTcev As Tcev)
        Me.New()
        _tcev = newTcev
    End Sub

    ''' <summary>
    ''' Assigning the WithEvents field unhooks the handlers from any previous Tcev and hooks them to
    ''' the new one.
    ''' </summary>
    Public Sub SetTcev(ByVal newtcev As Tcev)
        _tcev = newtcev

    End Sub

    ''' <summary>
    ''' Yellow is the neutral icon, also used while a search is in progress.
    ''' </summary>
    Public Sub [Reset]()
        StatoPictureBox.Image = My.Resources.yellow_24
        TipoFunzioneLabel.Text = ""
        ApproxLabel.Text = ""
        IterazioniLabel.Text = ""
        SolRaggiuntaLabel.Text = ""
        MotivoFallLabel.Text = ""
        ValFunzioneLabel.Text = ""
        MessaggioLabel.Text = ""
        ProgressBar1.Value = 0
    End Sub
    Private Sub Avanzamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Main.SetHelp(Me.HelpProvider1)

    End Sub

    Private Sub _tcev_CalcoloIniziato(ByVal sender As Object, ByVal e As EventArgs) Handles _tcev.CalcoloIniziato

        Reset()

    End Sub

    Private Sub _tcev_Progress(sender As Object, e As ProgressEventArgs) Handles _tcev.Progress

        ' Percentuale must lie within the bar's Minimum..Maximum or the assignment throws.
        ProgressBar1.Value = e.Percentuale

    End Sub

    Private Sub _tcev_SoluzioneNumerica(sender As Object, e As SoluzioneNumericaEventArgs) Handles _tcev.SoluzioneNumerica

        TipoFunzioneLabel.Text = e.TipoFunzione.ToString()
        ApproxLabel.Text = e.Approssimazione.ToString(_decimalFormat)
        IterazioniLabel.Text = e.Iterazioni.ToString()
        SolRaggiuntaLabel.Text = BoolToString(e.SoluzioneRaggiunta)
        MotivoFallLabel.Text = e.DescrizioneStatoRicerca
        ValFunzioneLabel.Text = e.Valore.ToString(_decimalFormat)
        MessaggioLabel.Text = e.Messaggio

        ' InProgress maps to yellow, Success to green, and every other state to red.
        If e.StatoRicerca = StatoSoluzione.InProgress Then

            StatoPictureBox.Image = My.Resources.yellow_24

        ElseIf e.StatoRicerca = StatoSoluzione.Success Then

            StatoPictureBox.Image = My.Resources.green_24

        Else
            StatoPictureBox.Image = My.Resources.red_24
        End If


    End Sub

    Private Sub _tcev_StimaCompletata(ByVal sender As Object, ByVal e As StimaCompletataEventArgs) Handles _tcev.StimaCompletata

        ' Completion forces the bar full, whatever the last progress value was.
        ProgressBar1.Value = 100
        StatoPictureBox.Image = My.Resources.green_24

    End Sub

    Private Sub _tcev_StimaGumbelCompletata(semder As Object, e As StimaGumbelCompletataEventArgs) Handles _tcev.StimaGumbelCompletata
        ProgressBar1.Value = 100
        StatoPictureBox.Image = My.Resources.green_24
    End Sub

    Private Sub _tcev_StimaFallita(ByVal sender As Object, ByVal e As StimaFallitaEventArgs) Handles _tcev.StimaFallita

        ' Failure empties the bar but leaves the last solution labels in place.
        ProgressBar1.Value = 0
        StatoPictureBox.Image = My.Resources.red_24

    End Sub

    Private Sub _tcev_StimaAzzerata(ByVal sender As Object, ByVal e As EventArgs) Handles _tcev.StimaAzzerata
        ' Do Nothing


    End Sub

    Private Sub SettingsButton_Click(sender As Object, e As EventArgs) Handles SettingsButton.Click

        Using settings As New Dialogs.Settings()
            settings.ShowDialog(Me)
        End Using

    End Sub

    Private Function BoolToString(ByVal value As Boolean) As String

        ' IIf returns Object, hence the ToString call.
        Return IIf(value = True, "SI", "NO").ToString()

    End Function

End Class
End Namespace
