' A Windows Forms control that takes a fitted model held in a Tcev object and uses it for
' interactive calculations. The user can turn a value into a return period and back, compute
' growth factors, and see the distribution and growth curves on two panels. SetTcev stores the
' model and calls UpdateInfo. UpdateInfo enables or hides controls according to which parameter
' sets the model reports as estimated, then repaints both panels. Every read and write of a number
' goes through one shared NumberFormatInfo, so text the control writes back can be parsed again
' the same way.
Imports TCEV.Enums
Imports System.Globalization
Namespace UserControls
Public Class Calcoli

    Private _statTcev As Tcev
    ''' <summary>
    ''' Used for all parsing and formatting here, so that typed input and shown results use the same
    ''' separators whatever the thread culture.
    ''' </summary>
    Private provider As NumberFormatInfo
    ''' <summary>
    ''' True only when the last UpdateInfo call passed Gumbel. CDFPanel_Paint combines it with the
    ''' model's current distribution to choose the curve.
    ''' </summary>
    Private _distrGumbelAttiva As Boolean '--> distribuzione Gumbel attivata
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni nell'area successiva alla chiamata a InitializeComponent()
        provider = New NumberFormatInfo()
        ' With an empty group separator, results carry no thousands marks, which the KeyPress
        ' filter would not let the user type.
        provider.NumberGroupSeparator = ""
        ' The decimal separator is the invariant point, which matches what TextBox_KeyPress turns
        ' a comma into.
        provider.NumberDecimalSeparator = NumberFormatInfo.InvariantInfo.NumberDecimalSeparator

    End Sub

    Public Sub New(ByVal tcevRif As Tcev)
        ' Chaining first builds the form and the provider, so SetTcev can safely touch controls
        ' and format numbers.
        Me.New()
        SetTcev(tcevRif)
    End Sub


    Public Sub SetTcev(ByVal newTcev As Tcev)
        _statTcev = newTcev
        ' A new model always starts in the TCEV view, which resets _distrGumbelAttiva to False.
        UpdateInfo(TipoDistribuzione.TCEV)
    End Sub

    Public Sub UpdateInfo(ByVal distribuzioneAttiva As TipoDistribuzione)
        ' This is a comparison, not a chained assignment, so the flag is True only for Gumbel.
        _distrGumbelAttiva = distribuzioneAttiva = TipoDistribuzione.Gumbel

        ' Without a model, nothing changes and the controls keep their designer state.
        If _statTcev IsNot Nothing Then
            '--> aggiornamento pannello calcoli
            LabelTipoStima.Text = _statTcev.DescrizioneStimaEseguita
            ' Either parameter set is enough for the T/X conversion. Button_Click prefers TCEV
            ' when both exist.
            Dim abilita As Boolean = _statTcev.ParametriStimati OrElse _statTcev.ParametriStimatiGumbel

            '-->abilitazione per calcolo T/X 
            CalcoloTButton.Enabled = abilita
            CalcoloXButton.Enabled = abilita
            TempoDiRitornoTextBox.Enabled = abilita
            ValoreTextBox.Enabled = abilita

            ' The table needs Gumbel or growth-curve parameters; TCEV parameters alone leave it
            ' disabled.
            Dim calcolabili As Boolean = _statTcev.ParametriStimatiGumbel OrElse _statTcev.ParametriCurvaCrescitaStimati
            TabellaButton.Enabled = calcolabili

            ' When no distribution is fitted, old results are cleared so they are not shown
            ' against the current model.
            If Not _statTcev.ParametriStimati AndAlso Not _statTcev.ParametriStimatiGumbel Then
                TempoDiRitornoTextBox.Text = ""
                ValoreTextBox.Text = ""
                CrescitaKTTextBox.Text = ""
                CrescitaTTextBox.Text = ""
            End If

            '-->abilitazione calcoli curva di crescita
            AbilitaCalcoloCurvaCrescita(_statTcev.ParametriCurvaCrescitaStimati)

            '-->disegno curva di crescita
            CurvaCrescitaPanel.Refresh()

            '-->disegno funzione di distribuzione
            CDFPanel.Refresh()

        End If

    End Sub

    Private Sub Calcoli_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Main.SetHelp(HelpProvider1)
    End Sub

    ''' <summary>
    ''' Parses with the shared provider. On bad or empty text it puts an error icon beside the box
    ''' and returns NaN, which callers pass to the model and format as the result.
    ''' </summary>
    Private Function ReadTextBox(ByVal control As TextBox) As Double
        Dim valore As Double
        Try
            valore = Double.Parse(control.Text, provider)
        Catch ex As System.FormatException
            ErrorProvider1.SetError(control, "Formato non corretto")
            ErrorProvider1.SetIconPadding(control, 2)
            ErrorProvider1.SetIconAlignment(control, ErrorIconAlignment.MiddleLeft)
            valore = Double.NaN
        End Try
        Return valore
    End Function

    Private Sub Button_Click(sender As Object, e As EventArgs) Handles CalcoloXButton.Click, CalcoloTButton.Click
        ' Removes icons left by an earlier failed read before reading again.
        ErrorProvider1.Clear()
        ' TCEV parameters take precedence. The Gumbel formulas run only when TCEV parameters are
        ' missing, and with neither set the handler does nothing.
        If _statTcev.ParametriStimati Then
            ' The sender decides the direction: CalcoloT maps value to return period, CalcoloX
            ' maps return period to value, each with its own digit count from settings.
            If sender Is CalcoloTButton Then
                '--> calcolo del tempo di ritorno
                TempoDiRitornoTextBox.Text = _statTcev.TempoDiRitorno(ReadTextBox(ValoreTextBox)).ToString(Tcev.StringaFormato(My.Settings.nbDecT), provider)
            ElseIf sender Is CalcoloXButton Then
                '--> calcolo della variabile X per tempo di ritorno definito
                ValoreTextBox.Text = _statTcev.Frattile(ReadTextBox(TempoDiRitornoTextBox)).ToString(Tcev.StringaFormato(My.Settings.nbDecX), provider)
            End If
        ElseIf _statTcev.ParametriStimatiGumbel Then
            If sender Is CalcoloTButton Then
                '--> calcolo del tempo di ritorno
                TempoDiRitornoTextBox.Text = _statTcev.TempoDiRitornoGumbel(ReadTextBox(ValoreTextBox)).ToString(Tcev.StringaFormato(My.Settings.nbDecT), provider)
            ElseIf sender Is CalcoloXButton Then
                '--> calcolo della variabile X per tempo di ritorno definito
                ValoreTextBox.Text = _statTcev.FrattileGumbel(ReadTextBox(TempoDiRitornoTextBox)).ToString(Tcev.StringaFormato(My.Settings.nbDecX), provider)
            End If
        End If
    End Sub

    Private Sub TextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles TempoDiRitornoTextBox.KeyDown, CrescitaKTTextBox.KeyDown, ValoreTextBox.KeyDown, CrescitaTTextBox.KeyDown
        ' The control handles Ctrl+C and Ctrl+V itself. String.ToString(provider) returns the same
        ' text, so pasted content goes in as it is.
        If e.Control Then
            If e.KeyCode = Keys.C Then
                '--> copia testo selezionato
                If CType(sender, TextBox).SelectedText <> "" Then My.Computer.Clipboard.SetText(CType(sender, TextBox).SelectedText)
            ElseIf e.KeyCode = Keys.V Then
                '--> incolla testo
                If My.Computer.Clipboard.ContainsText Then
                    CType(sender, TextBox).SelectedText = My.Computer.Clipboard.GetText().ToString(provider)
                End If
            End If
        End If
    End Sub

    Private Sub TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TempoDiRitornoTextBox.KeyPress, ValoreTextBox.KeyPress, CrescitaTTextBox.KeyPress, CrescitaKTTextBox.KeyPress
        ' Chr(8) is backspace, so deleting stays possible.
        Dim tastiValidi As String = "1234567890.," & Chr(8)   ' definisce i tasti validi (compreso backspace)

        ' Either key types a point, so typing "3,5" gives "3.5", the form provider parses.
        If e.KeyChar = "," Then
            e.KeyChar = "."c
        End If

        ' Drops any key not in the list, and a second point. With "3.5" already in the box, a
        ' further '.' or ',' is replaced by the null character.
        If tastiValidi.IndexOf(e.KeyChar) = -1 OrElse (e.KeyChar = "."c AndAlso CType(sender, TextBox).Text.IndexOf(e.KeyChar) <> -1) Then
            e.KeyChar = Nothing                     ' cancella l'impostazione del tasto
        End If
    End Sub

    Private Sub DecTButton_Click(sender As Object, e As EventArgs) Handles DecKTButton.Click, DecT2Button.Click, DecXButton.Click, DecTButton.Click
        ' Each of the four buttons opens the Decimali dialog for the kind of number its box holds,
        ' seeded with the current value. If TryParse fails, for example on empty text or a minus
        ' sign, the seed is 0.
        Dim dialogo As Global.TCEV.Dialogs.Decimali = Nothing
        Dim valore As Double
        If sender Is DecTButton Then
            Double.TryParse(TempoDiRitornoTextBox.Text, Globalization.NumberStyles.AllowDecimalPoint, provider, valore)
            dialogo = New Global.TCEV.Dialogs.Decimali(TipoCifreDecimali.TempoRitorno, valore, provider)
        ElseIf sender Is DecXButton Then
            Double.TryParse(ValoreTextBox.Text, Globalization.NumberStyles.AllowDecimalPoint, provider, valore)
            dialogo = New Global.TCEV.Dialogs.Decimali(TipoCifreDecimali.VariabileCasuale, valore, provider)
        ElseIf sender Is DecT2Button Then
            Double.TryParse(CrescitaTTextBox.Text, Globalization.NumberStyles.AllowDecimalPoint, provider, valore)
            ' The growth return period uses the same TempoRitorno kind as DecTButton.
            dialogo = New Global.TCEV.Dialogs.Decimali(TipoCifreDecimali.TempoRitorno, valore, provider)
        ElseIf sender Is DecKTButton Then
            Double.TryParse(CrescitaKTTextBox.Text, Globalization.NumberStyles.AllowDecimalPoint, provider, valore)
            dialogo = New Global.TCEV.Dialogs.Decimali(TipoCifreDecimali.FattoreCrescita, valore, provider)
        End If
        If dialogo IsNot Nothing Then
            dialogo.ShowDialog(Me)
            ' After the dialog closes, the calculation whose output this button formats runs
            ' again, but only if its input box is not empty. For example, DecTButton formats the
            ' return period, so it needs ValoreTextBox.
            If sender Is DecTButton AndAlso ValoreTextBox.Text <> "" Then
                '--> simula l'attivazione del pulsante calcola T
                CalcoloTButton.PerformClick()
            ElseIf sender Is DecXButton AndAlso TempoDiRitornoTextBox.Text <> "" Then
                '--> simula l'attivazione del pulsante calcola X
                CalcoloXButton.PerformClick()
            ElseIf sender Is DecT2Button AndAlso CrescitaKTTextBox.Text <> "" Then
                CrescitaTButton.PerformClick()
            ElseIf sender Is DecKTButton AndAlso CrescitaTTextBox.Text <> "" Then
                CrescitaKTButton.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Growth-curve controls are hidden, not just disabled, when those parameters are missing.
    ''' </summary>
    Private Sub AbilitaCalcoloCurvaCrescita(ByVal abilita As Boolean)
        CrescitaTitoloLabel.Visible = abilita
        CrescitaTLabel.Visible = abilita
        CrescitaKTLabel.Visible = abilita
        CrescitaTTextBox.Visible = abilita
        CrescitaKTTextBox.Visible = abilita
        CrescitaTButton.Visible = abilita
        CrescitaKTButton.Visible = abilita
        DecT2Button.Visible = abilita
        DecKTButton.Visible = abilita
    End Sub
    Private Sub ButtonCrescita_Click(sender As Object, e As EventArgs) Handles CrescitaKTButton.Click, CrescitaTButton.Click
        ErrorProvider1.Clear()
        ' Eta is recomputed before every growth calculation, so both directions use the model's
        ' current state.
        _statTcev.CalcoloEta()
        If sender Is CrescitaTButton Then
            '--> calcolo del tempo di ritorno
            CrescitaTTextBox.Text = _statTcev.TempoDiRitornoKT(ReadTextBox(CrescitaKTTextBox)).ToString(Tcev.StringaFormato(My.Settings.nbDecT), provider)
        Else
            '--> calcolo del fattore di crescita
            CrescitaKTTextBox.Text = _statTcev.FattoreCrescita(ReadTextBox(CrescitaTTextBox)).ToString(Tcev.StringaFormato(My.Settings.nbDecKT), provider)
        End If

    End Sub

    ''' <summary>
    ''' Eta is computed on the first paint that finds it NaN. If it is still NaN afterwards, the
    ''' curve is not drawn.
    ''' </summary>
    Private Sub CurvaCrescitaPanel_Paint(sender As Object, e As PaintEventArgs) Handles CurvaCrescitaPanel.Paint
        If _statTcev IsNot Nothing AndAlso _statTcev.ParametriCurvaCrescitaStimati Then
            '-->se parametri curva di crescita non definiti viene calcolato eta
            If Double.IsNaN(_statTcev.Eta) Then
                _statTcev.CalcoloEta()
            End If
            '--> se calcolo eta correttamente eseguito
            If Not Double.IsNaN(_statTcev.Eta) Then
                Formula.DrawCurvaCrescita(e.Graphics, CurvaCrescitaPanel.Size, _statTcev)
            End If
        End If
    End Sub

    Private Sub CDFPanel_Paint(sender As Object, e As PaintEventArgs) Handles CDFPanel.Paint
        If _statTcev IsNot Nothing Then
            ' AndAlso binds tighter than OrElse, so Gumbel is drawn when Gumbel is selected and
            ' the model is not on TCEV, or when TCEV is selected but the model is on Gumbel. For
            ' example, Gumbel selected with the model on TCEV draws TCEV.
            If _distrGumbelAttiva AndAlso _statTcev.DistribuzioneCorrente <> TipoDistribuzione.TCEV OrElse
                Not _distrGumbelAttiva AndAlso _statTcev.DistribuzioneCorrente = TipoDistribuzione.Gumbel Then
                Formula.DrawGumbel(e.Graphics, CDFPanel.Size, _statTcev)
            Else
                Formula.DrawTcev(e.Graphics, CDFPanel.Size, _statTcev)
            End If
        End If
    End Sub

    Private Sub TabellaButton_Click(sender As Object, e As EventArgs) Handles TabellaButton.Click
        ' The results table opens modally on the same model instance this control uses.
        Dim dialogo As New Dialogs.TabellaRisultati(_statTcev)
        dialogo.ShowDialog(Me)
    End Sub
End Class
End Namespace
