' Hosts a user control for fitting Gumbel or TCEV distributions to an observation series, and for
' entering their parameters directly. The constructor creates one Tcev model and passes it, and
' its sample series, to the child controls, so every panel works on the same state. Start and Stop
' dispatch to the model's estimation or cancel method for the selected level. The model's events
' (started, progress, completed, failed, reset) then drive the text boxes, status strip and button
' states. The Calcoli1 panel is told after each change whether Gumbel or TCEV results apply.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports TCEV.Enums
Imports TCEV.TcevEventArgs

Namespace UserControls
<ComVisible(False)>
Public Class TcevUser
   Inherits UserControl
   ''' <summary>
   ''' Single model instance shared with SerieUser1, Avanzamento1 and Calcoli1; declared WithEvents
   ''' so its estimation events are handled below.
   ''' </summary>
   Private WithEvents _statTcev As Tcev

   ''' <summary>
   ''' Same object as _statTcev.Campione, held separately so its load and reset events can update
   ''' the data tab icon and status label.
   ''' </summary>
   Private WithEvents _serie As Serie

   ''' <summary>
   ''' Number format used for every parse and display in this control: no group separator and the
   ''' invariant "." decimal separator, so "3.25" reads as 3.25 whatever the machine's culture.
   ''' </summary>
   Private provider As NumberFormatInfo

   ''' <summary>
   ''' Exposes the shared model so a host can reach the same parameters and series this control
   ''' edits.
   ''' </summary>
   Public ReadOnly Property StatTcev() As Tcev
      Get
         Return _statTcev
      End Get
   End Property

   ''' <summary>
   ''' Order matters: _statTcev must exist before its series and itself are handed to the child
   ''' controls, and _serie must point at that same series for its events to reach this control.
   ''' </summary>
   Public Sub New()
      ' La chiamata è richiesta da Progettazione componenti.
      InitializeComponent()

      ' Aggiungere le eventuali istruzioni di inizializzazione dopo InitializeComponent().
      ' Crea una nuova istanza di Statistico
      _statTcev = New Tcev
      'Imposta oggetti passando la serie dati creata nella classe _statTcev
      SerieUser1.SetSerie(_statTcev.Campione)
      Avanzamento1.SetTcev(_statTcev)
      Calcoli1.SetTcev(_statTcev)
      _serie = _statTcev.Campione
      provider = New NumberFormatInfo
      provider.NumberGroupSeparator = ""
      provider.NumberDecimalSeparator = NumberFormatInfo.InvariantInfo.NumberDecimalSeparator

   End Sub

   ''' <summary>
   ''' Opens in the ready state: status from the model, Start enabled and Stop disabled until an
   ''' estimate runs, and the Calcoli1 panel set to Gumbel.
   ''' </summary>
   Private Sub TcevUser_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
      Main.SetHelp(Me.HelpProvider1)
      Application.EnableVisualStyles()
      SetStatus()
      StopToolStripButton.Enabled = False
      StartToolStripButton.Enabled = True
      Calcoli1.UpdateInfo(TipoDistribuzione.Gumbel)
   End Sub

   '*******************************************************
   ' Pannelli delle varie distribuzioni
   '*******************************************************
   Private Sub GumbelRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles GumbelRadioButton.CheckedChanged
      ' CheckedChanged fires for the button being unchecked as well as the one being checked; the
      ' guard lets only the newly selected button reconfigure the panels.
      If CType(sender, RadioButton).Checked Then
         GumbelPanel.Visible = True
         TcevPanel.Visible = False
         MediaTextBox.Visible = False
         LabelMedia.Visible = False
         PulisciTextBox()
         Calcoli1.UpdateInfo(TipoDistribuzione.Gumbel)
      End If
   End Sub

   ''' <summary>
   ''' Levels 2 and 3 share this setup: Ls, Ts and L1 are editable because StimaTcevLiv2 and
   ''' StimaTcevLiv3 read them, and the mean box appears only for level 3, the only estimate that
   ''' also reads MediaTextBox.
   ''' </summary>
   Private Sub Tcev2RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles Tcev2RadioButton.CheckedChanged, Tcev3RadioButton.CheckedChanged
      If CType(sender, RadioButton).Checked Then
         GumbelPanel.Visible = False
         TcevPanel.Visible = True
         LsTextBox.ReadOnly = False
         TsTextBox.ReadOnly = False
         L1TextBox.ReadOnly = False
         T1TextBox.ReadOnly = True
         L2TextBox.ReadOnly = True
         T2TextBox.ReadOnly = True
         MediaTextBox.Visible = sender Is Tcev3RadioButton
         LabelMedia.Visible = sender Is Tcev3RadioButton
         PulisciTextBox()
         Calcoli1.UpdateInfo(TipoDistribuzione.TCEV)
      End If
   End Sub

   ''' <summary>
   ''' Level 1 leaves only Ls and Ts editable, matching the two values StimaTcevLiv1 reads.
   ''' </summary>
   Private Sub Tcev1RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles Tcev1RadioButton.CheckedChanged
      If CType(sender, RadioButton).Checked Then
         GumbelPanel.Visible = False
         TcevPanel.Visible = True
         LsTextBox.ReadOnly = False
         TsTextBox.ReadOnly = False
         L1TextBox.ReadOnly = True
         T1TextBox.ReadOnly = True
         L2TextBox.ReadOnly = True
         T2TextBox.ReadOnly = True
         MediaTextBox.Visible = False
         LabelMedia.Visible = False
         PulisciTextBox()
         Calcoli1.UpdateInfo(TipoDistribuzione.TCEV)
      End If
   End Sub

   ''' <summary>
   ''' Level 0 makes every parameter box read-only because StimaTcevLiv0 takes no input from the
   ''' form.
   ''' </summary>
   Private Sub Tcev0RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles Tcev0RadioButton.CheckedChanged
      If CType(sender, RadioButton).Checked Then
         GumbelPanel.Visible = False
         TcevPanel.Visible = True
         LsTextBox.ReadOnly = True
         TsTextBox.ReadOnly = True
         L1TextBox.ReadOnly = True
         T1TextBox.ReadOnly = True
         L2TextBox.ReadOnly = True
         T2TextBox.ReadOnly = True
         MediaTextBox.Visible = False
         LabelMedia.Visible = False
         PulisciTextBox()
         Calcoli1.UpdateInfo(TipoDistribuzione.TCEV)
      End If
   End Sub

   ''' <summary>
   ''' Swaps the direct-entry panel between Gumbel (Alfa, Epsilon) and TCEV, then clears the entry
   ''' boxes so values from the other model are not stored by mistake.
   ''' </summary>
   Private Sub DirettaGumbelRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles DirettaGumbelRadioButton.CheckedChanged
      TcevDirettaPanel.Visible = Not DirettaGumbelRadioButton.Checked
      GumbelDirettaPanel.Visible = DirettaGumbelRadioButton.Checked
      Calcoli1.UpdateInfo(IIf(DirettaGumbelRadioButton.Checked, TipoDistribuzione.Gumbel, TipoDistribuzione.TCEV))
      PulisciTextBoxImmissioneDiretta()
   End Sub

   ''' <summary>
   ''' Each editable set matches the setter called on Start: option 1 feeds Ls, Ts, L1, T1 to
   ''' SetParametriStar; option 2 feeds L1, T1, L2, T2 to SetParametri; option 3 feeds Ls, Ts, L1 to
   ''' SetParametriCurvaCrescita. The derived boxes are filled in by the Start handler.
   ''' </summary>
   Private Sub SerieParRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles SeriePar1RadioButton.CheckedChanged, SeriePar2RadioButton.CheckedChanged, SeriePar3RadioButton.CheckedChanged
      PulisciTextBoxImmissioneDiretta()
      If SeriePar1RadioButton.Checked Then
         LsDirettaTextBox.ReadOnly = False
         TsDirettaTextBox.ReadOnly = False

         L1DirettaTextBox.ReadOnly = False
         T1DirettaTextBox.ReadOnly = False
         L2DirettaTextBox.ReadOnly = True
         T2DirettaTextBox.ReadOnly = True
      ElseIf SeriePar2RadioButton.Checked Then
         LsDirettaTextBox.ReadOnly = True
         TsDirettaTextBox.ReadOnly = True

         L1DirettaTextBox.ReadOnly = False
         T1DirettaTextBox.ReadOnly = False
         L2DirettaTextBox.ReadOnly = False
         T2DirettaTextBox.ReadOnly = False
      Else
         LsDirettaTextBox.ReadOnly = False
         TsDirettaTextBox.ReadOnly = False
         L1DirettaTextBox.ReadOnly = False
         T1DirettaTextBox.ReadOnly = True
         L2DirettaTextBox.ReadOnly = True
         T2DirettaTextBox.ReadOnly = True
      End If
   End Sub

   '*******************************************************
   ' gestori eventi di tcev
   '*******************************************************
   Private Sub _statTcev_CalcoloIniziato(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles _statTcev.CalcoloIniziato
      ' Shows the progress bar and the progress tab, then forces repaints and pumps messages so
      ' the user sees them before the computation continues.
      ToolStripProgressBar1.Visible = True
      TabControl1.SelectedTab = TabPage2
      TabPage2.Refresh()
      ToolStrip1.Refresh()
      StatusStrip1.Refresh()
      Application.DoEvents()
   End Sub

   Private Sub _statTcev_Progress(ByVal sender As Object, ByVal e As ProgressEventArgs) Handles _statTcev.Progress
      ' The percentage must fall within the bar's Minimum to Maximum range, or the assignment
      ' throws.
      ToolStripProgressBar1.Value = e.Percentuale
   End Sub

   Private Sub _statTcev_StimaAzzerata(ByVal sender As Object, ByVal e As System.EventArgs) Handles _statTcev.StimaAzzerata
      ' After a model reset the status turns red, and Calcoli1 is pointed at whichever
      ' distribution the visible tab currently selects.
      ToolStripStatusLabel1.Image = My.Resources.Resources.triangle_red_16
      ToolStripStatusLabel1.Text = _statTcev.DescrizioneStimaEseguita
      Dim distribuzione As TipoDistribuzione
      If (MainTabControl.SelectedTab Is StimaTabPage AndAlso GumbelRadioButton.Checked) OrElse
         (MainTabControl.SelectedTab Is DirettaTabPage AndAlso DirettaGumbelRadioButton.Checked) Then
         distribuzione = TipoDistribuzione.Gumbel
      Else
         distribuzione = TipoDistribuzione.TCEV
      End If
      Calcoli1.UpdateInfo(distribuzione)
   End Sub

   Private Sub _statTcev_StimaCompletata(ByVal sender As Object, ByVal e As StimaCompletataEventArgs) _
      Handles _statTcev.StimaCompletata
      ' TCEV parameters come from the event arguments, while Ls and Ts are read back from the
      ' model. All are formatted with the digit count in My.Settings.nbDecParTcev.
      L1TextBox.Text = e.L1.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
      T1TextBox.Text = e.T1.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
      L2TextBox.Text = e.L2.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
      T2TextBox.Text = e.T2.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
      LsTextBox.Text = _statTcev.Ls.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
      TsTextBox.Text = _statTcev.Ts.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
      SetStatus()
      ' Enabling the decimals button is valid now because DecPlaces_Click parses LsTextBox, which
      ' this handler has just filled with a number.
      SetDecButton.Enabled = True
      StopToolStripButton.Enabled = False
      StartToolStripButton.Enabled = True
      Calcoli1.UpdateInfo(TipoDistribuzione.TCEV)
   End Sub

   Private Sub _statTcev_StimaFallita(ByVal sender As Object, ByVal e As StimaFallitaEventArgs) _
      Handles _statTcev.StimaFallita
      ' Shows the failure description in the second status label, hides the progress bar and puts
      ' the buttons back to the idle state so a new estimate can be started.
      ToolStripStatusLabel2.Text = e.DescrizioneMotivo
      If e.Motivo <> StatoSoluzione.Success Then
         ToolStripStatusLabel2.Image = My.Resources.triangle_red_16
      ElseIf e.Motivo = StatoSoluzione.InProgress Then
         ToolStripStatusLabel2.Image = My.Resources.triangle_yellow_16
      Else
         ToolStripStatusLabel2.Image = My.Resources.triangle_green_16
      End If
      ToolStripProgressBar1.Visible = False
      SetDecButton.Enabled = False
      StopToolStripButton.Enabled = False
      StartToolStripButton.Enabled = True
      Calcoli1.UpdateInfo(IIf(GumbelRadioButton.Checked, TipoDistribuzione.Gumbel, TipoDistribuzione.TCEV))
   End Sub

   Private Sub _statTcev_StimaGumbelCompletata(ByVal semder As Object, ByVal e As StimaGumbelCompletataEventArgs) _
      Handles _statTcev.StimaGumbelCompletata
      ' Gumbel results use their own digit setting, nbDecParGumbel, separate from the TCEV one.
      AlfaTextBox.Text = e.Alfa.ToString(Tcev.StringaFormato(My.Settings.nbDecParGumbel), provider)
      EpsilonTextBox.Text = e.Epsilon.ToString(Tcev.StringaFormato(My.Settings.nbDecParGumbel), provider)
      SetStatus()
      SetDecButton.Enabled = True
      StopToolStripButton.Enabled = False
      StartToolStripButton.Enabled = True
      Calcoli1.UpdateInfo(TipoDistribuzione.Gumbel)
   End Sub

   '*******************************************************
   ' gestori eventi misure
   '*******************************************************
   Private Sub _serie_SerieAzzerata(ByVal sender As Object, ByVal e As System.EventArgs) Handles _serie.SerieAzzerata
      ' Marks the data tab with its empty-series icon and a red status when the series is cleared.
      TabPage1.ImageIndex = 3
      ToolStripStatusLabel3.Image = My.Resources.triangle_red_16
      ToolStripStatusLabel3.Text = "Serie osservazioni non presente"
   End Sub

   Private Sub _serie_SerieCaricata(ByVal sender As Object, ByVal e As System.EventArgs) Handles _serie.SerieCaricata
      ' The status text reports the loaded item count, for example "Serie osservazioni caricata:
      ' 25 dati".
      TabPage1.ImageIndex = 2
      ToolStripStatusLabel3.Image = My.Resources.triangle_green_16
      ToolStripStatusLabel3.Text = "Serie osservazioni caricata: " & _serie.NumeroDati.ToString & " dati"
   End Sub

   ''' <summary>
   ''' Parses a box with the shared provider. On text that does not parse, the box gets an error
   ''' icon and NaN is returned, so the caller still receives a value and the model decides how to
   ''' treat NaN.
   ''' </summary>
   Private Function ReadTextBox(ByVal control As TextBox) As Double
      Dim d As Double
      Try
         d = Double.Parse(control.Text, provider)
      Catch ex As FormatException
         ErrorProvider1.SetError(control, "Formato non corretto")
         ErrorProvider1.SetIconPadding(control, 2)
         ErrorProvider1.SetIconAlignment(control, ErrorIconAlignment.MiddleLeft)
         d = Double.NaN
      End Try
      Return d
   End Function

   Private Sub CheckSerieDati()
      ' Before an estimate with an empty series, flags the data tab with icon 0. Level 3 is exempt
      ' from this check.
      If Not Tcev3RadioButton.Checked AndAlso _statTcev.Campione.NumeroDati = 0 Then
         TabPage1.ImageIndex = 0
      End If
   End Sub

   ''' <summary>
   ''' Resets the status strip to reflect only the model's current estimate: red if none has been
   ''' done, green otherwise. It clears any failure message and hides the progress bar.
   ''' </summary>
   Private Sub SetStatus()
      If _statTcev.TipoStimaEseguita = TipoModello.Nessuna Then
         ToolStripStatusLabel1.Image = My.Resources.triangle_red_16
      Else
         ToolStripStatusLabel1.Image = My.Resources.triangle_green_16
      End If
      ToolStripStatusLabel1.Text = _statTcev.DescrizioneStimaEseguita
      ToolStripStatusLabel2.Image = Nothing
      ToolStripStatusLabel2.Text = ""
      ToolStripProgressBar1.Visible = False
   End Sub

   Private Sub StartStopButton_Click(ByVal sender As Object, _
      ByVal e As System.EventArgs) Handles StartToolStripButton.Click, StopToolStripButton.Click
      ' Stop cancels the estimate matching the selected radio button. The buttons are flipped at
      ' once rather than waiting for a model event.
      If sender Is StopToolStripButton Then
         StopToolStripButton.Enabled = False
         StartToolStripButton.Enabled = True
         If Tcev0RadioButton.Checked Then
            _statTcev.CancelStimaTcevLiv0()
         ElseIf Tcev1RadioButton.Checked Then
            _statTcev.CancelStimaTcevLiv1()
         ElseIf Tcev2RadioButton.Checked Then
            _statTcev.CancelStimaTcevLiv2()
         ElseIf GumbelRadioButton.Checked Then
            _statTcev.CancelStimaGumbel()
         End If
      Else
         ' Clears error icons from a previous attempt, so only boxes that fail to parse this time
         ' are flagged.
         ErrorProvider1.Clear()
         ' On the direct-entry tab, Start stores the typed parameters straight away. The model
         ' derives the missing ones, which are written back into the read-only boxes.
         If MainTabControl.SelectedTab Is DirettaTabPage Then
            If DirettaGumbelRadioButton.Checked Then
               _statTcev.SetParametriGumbel(ReadTextBox(AlfaDirettaTextBox), ReadTextBox(EpsilonDirettaTextBox))
            Else
               If SeriePar1RadioButton.Checked Then
                  _statTcev.SetParametriStar(ReadTextBox(LsDirettaTextBox), ReadTextBox(TsDirettaTextBox), ReadTextBox(L1DirettaTextBox), ReadTextBox(T1DirettaTextBox))
                  L2DirettaTextBox.Text = _statTcev.L2.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
                  T2DirettaTextBox.Text = _statTcev.T2.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
               ElseIf SeriePar2RadioButton.Checked Then
                  _statTcev.SetParametri(ReadTextBox(L1DirettaTextBox), ReadTextBox(T1DirettaTextBox), ReadTextBox(L2DirettaTextBox), ReadTextBox(T2DirettaTextBox))
                  LsDirettaTextBox.Text = _statTcev.Ls.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
                  TsDirettaTextBox.Text = _statTcev.Ts.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
               ElseIf SeriePar3RadioButton.Checked Then
                  _statTcev.SetParametriCurvaCrescita(ReadTextBox(LsDirettaTextBox), ReadTextBox(TsDirettaTextBox), ReadTextBox(L1DirettaTextBox))
                  ' The growth-curve option derives no T1, L2 or T2 here, so those boxes are
                  ' blanked instead of left showing stale values.
                  T1DirettaTextBox.Text = ""
                  L2DirettaTextBox.Text = ""
                  T2DirettaTextBox.Text = ""
               End If
            End If
            Calcoli1.UpdateInfo(IIf(DirettaGumbelRadioButton.Checked, TipoDistribuzione.Gumbel, TipoDistribuzione.TCEV))
            SetStatus()
         Else
            ' Estimation mode: Stop becomes available until the model's completion or failure
            ' handler restores the buttons.
            StopToolStripButton.Enabled = True
            StartToolStripButton.Enabled = False
            CheckSerieDati()
            If Tcev0RadioButton.Checked Then
               _statTcev.StimaTcevLiv0()
            ElseIf Tcev1RadioButton.Checked Then
               _statTcev.StimaTcevLiv1(ReadTextBox(LsTextBox), ReadTextBox(TsTextBox))
            ElseIf Tcev2RadioButton.Checked Then
               _statTcev.StimaTcevLiv2(ReadTextBox(LsTextBox), ReadTextBox(TsTextBox), ReadTextBox(L1TextBox))
            ElseIf Tcev3RadioButton.Checked Then
               _statTcev.StimaTcevLiv3(ReadTextBox(LsTextBox), ReadTextBox(TsTextBox), ReadTextBox(L1TextBox), ReadTextBox(MediaTextBox))
            ElseIf GumbelRadioButton.Checked Then
               ' The Gumbel estimate uses the method of moments or maximum likelihood, depending
               ' on the radio button.
               _statTcev.StimaGumbel(IIf(MomentiRadioButton.Checked, TipoStima.Momenti, TipoStima.MassimaVerosimiglianza))
            End If
         End If
      End If
   End Sub

   ''' <summary>
   ''' Clears all estimation boxes and disables the decimals button, which would otherwise try to
   ''' parse an empty box.
   ''' </summary>
   Private Sub PulisciTextBox()
      LsTextBox.Text = ""
      TsTextBox.Text = ""
      L1TextBox.Text = ""
      T1TextBox.Text = ""
      L2TextBox.Text = ""
      T2TextBox.Text = ""
      MediaTextBox.Text = ""
      AlfaTextBox.Text = ""
      EpsilonTextBox.Text = ""
      SetDecButton.Enabled = False
      ErrorProvider1.Clear()
   End Sub

   ''' <summary>
   ''' Direct-entry counterpart of PulisciTextBox, also used when the entry mode changes.
   ''' </summary>
   Private Sub PulisciTextBoxImmissioneDiretta()
      LsDirettaTextBox.Text = ""
      TsDirettaTextBox.Text = ""
      L1DirettaTextBox.Text = ""
      T1DirettaTextBox.Text = ""
      L2DirettaTextBox.Text = ""
      T2DirettaTextBox.Text = ""
      AlfaDirettaTextBox.Text = ""
      EpsilonDirettaTextBox.Text = ""
      ErrorProvider1.Clear()
   End Sub

   Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LsTextBox.KeyDown,
      TsTextBox.KeyDown, L1TextBox.KeyDown, MediaTextBox.KeyDown,
      T1DirettaTextBox.KeyDown, LsDirettaTextBox.KeyDown, L1DirettaTextBox.KeyDown, T2DirettaTextBox.KeyDown,
      L2DirettaTextBox.KeyDown, AlfaDirettaTextBox.KeyDown, EpsilonDirettaTextBox.KeyDown, TsDirettaTextBox.KeyDown
      ' Handles Ctrl+C and Ctrl+V explicitly. Pasted text does not pass through the KeyPress
      ' filter, so ReadTextBox's format check is what catches non-numeric content.
      If e.Control Then
         If e.KeyCode = Keys.C Then
            If CType(sender, TextBox).SelectedText <> "" Then My.Computer.Clipboard.SetText(CType(sender, TextBox).SelectedText)
         ElseIf e.KeyCode = Keys.V Then
            If My.Computer.Clipboard.ContainsText() Then
               CType(sender, TextBox).SelectedText = My.Computer.Clipboard.GetText(TextDataFormat.Text).ToString(provider)
            End If
         End If
      End If
   End Sub

   Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LsTextBox.KeyPress,
      TsTextBox.KeyPress, L1TextBox.KeyPress, MediaTextBox.KeyPress,
      T1DirettaTextBox.KeyPress, LsDirettaTextBox.KeyPress, L1DirettaTextBox.KeyPress, T2DirettaTextBox.KeyPress,
      L2DirettaTextBox.KeyPress, AlfaDirettaTextBox.KeyPress, EpsilonDirettaTextBox.KeyPress, TsDirettaTextBox.KeyPress
      'accetta solo caratteri numerici
      Dim validCharacter As String = "1234567890.," & vbBack
      ' A typed comma is turned into a dot, matching the provider's decimal separator. A dot is
      ' then rejected if the box already holds one, so "1,5" typed key by key becomes "1.5".
      If e.KeyChar = "," Then e.KeyChar = "."c
      If validCharacter.IndexOf(e.KeyChar) = -1 OrElse
         (e.KeyChar = "."c AndAlso CType(sender, TextBox).Text.IndexOf(e.KeyChar) <> -1) Then
         ' Setting KeyChar to Nothing discards the keystroke.
         e.KeyChar = Nothing
      End If
   End Sub

   ''' <summary>
   ''' finestra di dialogo condivisa per impostare il numero di cifre decimali mostrato
   ''' nei testi
   ''' </summary>
   ''' <param name="sender">The control</param>
   ''' <param name="e">args</param>
   ''' <remarks></remarks>
   Private Sub DecPlaces_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetDecButton.Click
      ' The dialog receives the parameter group and a sample value from the current results,
      ' Epsilon for Gumbel and Ls for TCEV. This parse relies on SetDecButton being enabled only
      ' after a result has filled those boxes.
      Dim dlg As Global.TCEV.Dialogs.Decimali = Nothing
      If GumbelRadioButton.Checked Then
         dlg = New Global.TCEV.Dialogs.Decimali(TipoCifreDecimali.ParametriGumbel, Double.Parse(EpsilonTextBox.Text, provider), provider)
      Else
         dlg = New Global.TCEV.Dialogs.Decimali(TipoCifreDecimali.ParametriTcev, Double.Parse(LsTextBox.Text, provider), provider)
      End If
      If dlg IsNot Nothing Then
         dlg.ShowDialog(Me)
         ' On OK, the boxes are re-rendered from the model's stored values rather than the
         ' displayed text, so no precision lost to earlier rounding carries over.
         If dlg.DialogResult = System.Windows.Forms.DialogResult.OK Then
            If GumbelRadioButton.Checked Then
               AlfaTextBox.Text = _statTcev.Alfa.ToString(Tcev.StringaFormato(My.Settings.nbDecParGumbel), provider)
               EpsilonTextBox.Text = _statTcev.Epsilon.ToString(Tcev.StringaFormato(My.Settings.nbDecParGumbel), provider)
            Else
               LsTextBox.Text = _statTcev.Ls.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
               TsTextBox.Text = _statTcev.Ts.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
               L1TextBox.Text = _statTcev.L1.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
               T1TextBox.Text = _statTcev.T1.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
               L2TextBox.Text = _statTcev.L2.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
               T2TextBox.Text = _statTcev.T2.ToString(Tcev.StringaFormato(My.Settings.nbDecParTcev), provider)
            End If
         End If
      End If
   End Sub

   ''' <summary>
   ''' Clears the model first; its reset events update the status. Both groups of boxes and the
   ''' progress panel are cleared next, so nothing from the previous fit stays visible.
   ''' </summary>
   Private Sub ResetToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetToolStripButton.Click
      _statTcev.Reset()
      PulisciTextBox()
      PulisciTextBoxImmissioneDiretta()
      Avanzamento1.Reset()
   End Sub

   Private Sub MainTabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MainTabControl.SelectedIndexChanged
      ' On the direct-entry tab Start means "store parameters", so its tooltip changes and the
      ' results tab (TabPage3) is shown.
      If MainTabControl.SelectedTab Is DirettaTabPage Then
         StartToolStripButton.ToolTipText = "Memorizza parametri"
         TabControl1.SelectedTab = TabPage3
         Calcoli1.UpdateInfo(IIf(DirettaGumbelRadioButton.Checked, TipoDistribuzione.Gumbel, TipoDistribuzione.TCEV))
      Else
         StartToolStripButton.ToolTipText = "Avvia stima parametri"
         Calcoli1.UpdateInfo(IIf(GumbelRadioButton.Checked, TipoDistribuzione.Gumbel, TipoDistribuzione.TCEV))
      End If
      ' The series editor is usable only on the estimation tab, since direct entry does not use
      ' the observations.
      SerieUser1.Enabled = MainTabControl.SelectedTab Is StimaTabPage
   End Sub

   Private Sub HelpToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpToolStripButton.Click
      ' Opens the help file configured on HelpProvider1, the same provider registered through
      ' Main.SetHelp on load.
      Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
   End Sub
End Class
End Namespace
