' A user control that shows the values of a Serie in a list, lets the user add, edit, delete and
' sort them, and shows the sample statistics. SetSerie attaches the Serie. Its SerieCaricata and
' SerieAzzerata events bind or unbind BindingSourceDati, which feeds both ListBox1 and
' BindingNavigator1. When the bound list changes, ListChanged asks the Serie to recompute its
' statistics, and AggiornaDati repaints the text boxes through the shared provider. Editing is a
' mode switched by StatoEditazione. While it is on, addMode decides whether Confirm appends a new
' value or overwrites the current one.
Imports TCEV.Enums
Imports TCEV.Dialogs
Imports System.Runtime.InteropServices

Namespace UserControls
<ComVisible(False)>
Public Class SerieUser

	''' <summary>
	''' Declared WithEvents so that the Handles clauses below follow whichever Serie SetSerie
	''' assigns.
	''' </summary>
	Private WithEvents _serieDati As Serie
	''' <summary>
	''' Used both to format and to parse every number in the control, so text that is shown can be
	''' parsed back with the same decimal separator.
	''' </summary>
	Private provider As System.Globalization.NumberFormatInfo
	''' <summary>
	''' True from the AddNew click until Confirm succeeds or Cancel is pressed.
	''' </summary>
	Private addMode As Boolean = False

	Public Sub New()
		MyBase.New()

		' Chiamata richiesta da Progettazione componenti.
		InitializeComponent()

		' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
		provider = New System.Globalization.NumberFormatInfo()
		provider.NumberGroupSeparator = ""
		provider.NumberDecimalSeparator = Globalization.NumberFormatInfo.InvariantInfo.NumberDecimalSeparator
		' The list items use the same separators as the text boxes.
		ListBox1.FormatInfo = provider
	End Sub

	Public Sub New(s As Serie)
		Me.New()
		Me.SetSerie(s)
	End Sub

	''' <summary>
	''' Binds no data itself; the list is bound only when the Serie raises SerieCaricata. Until then
	''' every data command is disabled, but ApriToolStripButton is not, so a file can still be
	''' opened.
	''' </summary>
	Public Sub SetSerie(s As Serie)
		_serieDati = s

		StatoPulsanti(False)
		ConfirmButton.Enabled = False
		CancelButton.Enabled = False
	End Sub

	Private Sub SerieUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		Main.SetHelp(HelpProvider1)
		' Half of the width at load time becomes the minimum size of the right panel.
		SplitContainer1.Panel2MinSize = CInt(SplitContainer1.Size.Width / 2)

		AggiornaStatusBar()
	End Sub

	''' <summary>
	''' Switches the commands that need a loaded series; Confirm and Cancel are handled separately
	''' by the callers.
	''' </summary>
	Private Sub StatoPulsanti(attivo As Boolean)
		BindingNavigatorAddNewItem.Enabled = attivo
		BindingNavigatorDeleteItem.Enabled = attivo
		SalvaToolStripButton.Enabled = attivo
		StampaToolStripButton.Enabled = attivo
		ChiudiToolStripButton.Enabled = attivo
		DecDatoButton.Enabled = attivo
		DecMinButton.Enabled = attivo
		DecMaxButton.Enabled = attivo
		DecMediaButton.Enabled = attivo
		DecDevStdButton.Enabled = attivo
		DecCoeffVarButton.Enabled = attivo
		DecAsimmetriaButton.Enabled = attivo
		SortAscButton.Enabled = attivo
		SortDescButton.Enabled = attivo
		EditButton.Enabled = attivo
	End Sub

	''' <summary>
	''' While editing, the navigator, list, sort and decimal buttons are locked so the current
	''' position cannot change before Confirm or Cancel.
	''' </summary>
	Private Sub StatoEditazione(attivo As Boolean)
		CurrTextBox.ReadOnly = Not attivo
		EditButton.Enabled = Not attivo
		ConfirmButton.Enabled = attivo
		CancelButton.Enabled = attivo
		BindingNavigator1.Enabled = Not attivo
		ListBox1.Enabled = Not attivo
		SortAscButton.Enabled = Not attivo
		SortDescButton.Enabled = Not attivo
		DecDatoButton.Enabled = Not attivo
		DecMinButton.Enabled = Not attivo
		DecMaxButton.Enabled = Not attivo
		DecMediaButton.Enabled = Not attivo
		DecDevStdButton.Enabled = Not attivo
		DecCoeffVarButton.Enabled = Not attivo
		DecAsimmetriaButton.Enabled = Not attivo
	End Sub

	Private Sub AggiornaStatusBar()
		' Without a Serie the label keeps its previous text.
		If (_serieDati IsNot Nothing) Then
			If (_serieDati.NumeroDati = 0) Then
				ToolStripStatusLabel1.Text = "Serie di dati non presente"
				ToolStripStatusLabel1.Image = My.Resources.triangle_red_16
			Else
				ToolStripStatusLabel1.Text = "Serie caricata - Numero dati: " & _serieDati.NumeroDati.ToString()
				ToolStripStatusLabel1.Image = My.Resources.triangle_green_16
			End If
		End If
	End Sub

	Private Sub _serieDati_SerieAzzerata(sender As Object, e As EventArgs) Handles _serieDati.SerieAzzerata
		' All three consumers are unbound before the buttons are disabled, so no control stays
		' bound to the old data list.
		BindingSourceDati.DataSource = Nothing
		BindingNavigator1.BindingSource = Nothing
		ListBox1.DataSource = Nothing

		StatoPulsanti(False)
		AggiornaStatusBar()
		ConfirmButton.Enabled = False
		CancelButton.Enabled = False

		' Shows the statistics the Serie now reports, and the count from NumeroDati.
		AggiornaDati()
	End Sub

	Private Sub _serieDati_SerieCaricata(sender As Object, e As EventArgs) Handles _serieDati.SerieCaricata
		' Reuses the reset handler to drop any earlier binding before binding to the new Dati
		' list.
		_serieDati_SerieAzzerata(Me, EventArgs.Empty)
		BindingSourceDati.DataSource = _serieDati.Dati
		BindingNavigator1.BindingSource = BindingSourceDati
		ListBox1.DataSource = BindingSourceDati

		StatoPulsanti(True)
		AggiornaStatusBar()

		AggiornaDati()
	End Sub

	Private Sub _serieDati_SerieSalvata(sender As Object, e As EventArgs) Handles _serieDati.SerieSalvata
		MessageBox.Show("Serie salvata", "Operazione completata", MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub

	Private Sub BindingSourceDati_CurrentChanged(sender As Object, e As EventArgs) Handles BindingSourceDati.CurrentChanged
		' Position is -1 while the list is rebound; Mono's Current throws there instead of returning Nothing.
		If (BindingSourceDati IsNot Nothing AndAlso BindingSourceDati.Position >= 0 AndAlso BindingSourceDati.Position < BindingSourceDati.Count AndAlso BindingSourceDati.Current IsNot Nothing) Then
			Dim d As Double = Double.Parse(BindingSourceDati.Current.ToString())
			' Shows the current value with nbDecDato decimal places.
			CurrTextBox.Text = d.ToString(Tcev.StringaFormato(My.Settings.nbDecDato), provider)
		End If
	End Sub

	Private Sub BindingSourceDati_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles BindingSourceDati.ListChanged
		' Every add, edit, removal and sort reset reaches here, so the statistics are recomputed
		' after each change. Mono raises it already in InitializeComponent, before SetSerie.
		If _serieDati Is Nothing Then Exit Sub
		_serieDati.StatisticheCampione()
		AggiornaDati()
	End Sub

	''' <summary>
	''' Formats each statistic with its own decimal-places setting. It then re-runs CurrentChanged
	''' so the current value and the list format pick up a changed nbDecDato.
	''' </summary>
	Private Sub AggiornaDati()
		DimTextBox.Text = _serieDati.NumeroDati.ToString()
		MinTextBox.Text = _serieDati.Min.ToString(Tcev.StringaFormato(My.Settings.nbDecMin), provider)
		MaxTextBox.Text = _serieDati.Max.ToString(Tcev.StringaFormato(My.Settings.nbDecMax), provider)
		MediaTextBox.Text = _serieDati.Media.ToString(Tcev.StringaFormato(My.Settings.nbDecMedia), provider)
		SqmTextBox.Text = _serieDati.Sqm.ToString(Tcev.StringaFormato(My.Settings.nbDecDevStd), provider)
		CoeffVarTextBox.Text = _serieDati.CoeffVariazione.ToString(Tcev.StringaFormato(My.Settings.nbDecCoeffVariazione), provider)
		AsimmetriaTextBox.Text = _serieDati.CoeffAsimmetria.ToString(Tcev.StringaFormato(My.Settings.nbDecAsimmetria), provider)
		ListBox1.FormatString = Tcev.StringaFormato(My.Settings.nbDecDato)
		BindingSourceDati_CurrentChanged(Me, EventArgs.Empty)
	End Sub

	Private Sub Edit_Click(sender As Object, e As EventArgs) Handles EditButton.Click, ConfirmButton.Click, CancelButton.Click
		If (sender Is EditButton) Then
			' Editazione
			StatoEditazione(True)
			CurrTextBox.Focus()
		ElseIf (sender Is ConfirmButton) Then
			' Conferma modifiche
			Try
				' Parsed with provider, so the period is the decimal separator; KeyPress turns a
				' typed comma into a period. On a FormatException the handler stays in edit mode.
				Dim v As Double = Double.Parse(CurrTextBox.Text, provider)
				If (addMode) Then
					' Add returns the index of the new item. Moving Position there makes it
					' current and shows it in CurrTextBox.
					Dim p As Integer = BindingSourceDati.Add(v)
					addMode = False
					BindingSourceDati.Position = p
					AggiornaStatusBar()
				Else
					' Overwrites the current element in place.
					BindingSourceDati(BindingSourceDati.Position) = v
					' Mono raises no ListChanged for this assignment; the reset (as in Sort_Click) repaints the list and raises it.
					BindingSourceDati.ResetBindings(False)
				End If

				' Reached only after a successful parse.
				StatoEditazione(False)

			Catch ex As System.FormatException
				MessageBox.Show("Formato non corretto", "Avviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
		ElseIf (sender Is CancelButton) Then
			StatoEditazione(False)
			If (addMode) Then
				' Adding had cleared the selection, so the first item becomes current again.
				BindingSourceDati.Position = 0
			End If
			' Restores the stored value, discarding whatever was typed.
			BindingSourceDati_CurrentChanged(Me, EventArgs.Empty)
			ListBox1.Focus()

			addMode = False
		End If
	End Sub

	Private Sub BindingNavigatorAddNewItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorAddNewItem.Click
		addMode = True
		' The new value is only written on Confirm; nothing is added to the list here.
		ListBox1.SelectedItem = Nothing
		CurrTextBox.Text = ""
		CurrTextBox.Focus()
		StatoEditazione(True)
	End Sub

	Private Sub FileToolStripButton_Click(sender As Object, e As EventArgs) Handles ApriToolStripButton.Click, SalvaToolStripButton.Click, ChiudiToolStripButton.Click
		If (_serieDati IsNot Nothing) Then
			If (sender Is ApriToolStripButton) Then
				_serieDati.LeggiTxt()
			ElseIf (sender Is ChiudiToolStripButton) Then
				' Yes is the default button for closing.
				If (MessageBox.Show("Chiudere la serie?", "Conferma chiusura", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes) Then
					_serieDati.ResetDati()
					' The current-value box is cleared by hand after the reset.
					CurrTextBox.Text = ""
				End If
			ElseIf (sender Is SalvaToolStripButton) Then
				_serieDati.SalvaTxt()
			End If
		End If
	End Sub

	Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
		' Does nothing when there is no current item. The confirmation defaults to No (Button2).
		If (BindingSourceDati.Current Is Nothing) Then Exit Sub
		If (MessageBox.Show("Eliminare il dato correntemente selezionato (" & BindingSourceDati.Current.ToString() & ")?", "Conferma eliminazione", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes) Then
			BindingSourceDati.RemoveCurrent()
			' The statistics are refreshed through ListChanged, and the count here.
			AggiornaStatusBar()
		End If
	End Sub

	Private Sub CurrTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CurrTextBox.KeyPress
		' Allows digits, period, comma and backspace. A comma is mapped to a period before the
		' check, so typing "3,5" gives "3.5". A further comma or period is then dropped because
		' the text already contains a period.
		Dim car As String = "1234567890.,"
		car += ControlChars.Back
		If (e.KeyChar = ",") Then e.KeyChar = Global.System.Char.Parse(".")
		If (car.IndexOf(e.KeyChar) = -1) Then
			' Il carattere inserito non è valido quindi annullo la pressione del tasto
			e.KeyChar = ControlChars.NullChar
		ElseIf (e.KeyChar = Global.System.Char.Parse("."c)) Then
			If (CType(sender, TextBox).Text.IndexOf(e.KeyChar) <> -1) Then
				e.KeyChar = ControlChars.NullChar
			End If
		End If
	End Sub

	''' <summary>
	''' Opens the Decimali dialog for the statistic that belongs to the clicked button. It passes
	''' the currently shown value, parsed back with provider, as the preview. On OK, AggiornaDati
	''' reformats everything from the settings.
	''' </summary>
	Private Sub DecPlacesButton_Click(sender As Object, e As EventArgs) Handles DecDatoButton.Click, DecMinButton.Click, DecMaxButton.Click, DecMediaButton.Click, DecDevStdButton.Click, DecCoeffVarButton.Click, DecAsimmetriaButton.Click
		Dim d As Decimali = Nothing
		If (sender Is DecMinButton) Then
			d = New Decimali(TipoCifreDecimali.Minimo, Double.Parse(MinTextBox.Text, provider), provider)
		ElseIf (sender Is DecMaxButton) Then
			d = New Decimali(TipoCifreDecimali.Massimo, Double.Parse(MaxTextBox.Text, provider), provider)
		ElseIf (sender Is DecMediaButton) Then
			d = New Decimali(TipoCifreDecimali.Media, Double.Parse(MediaTextBox.Text, provider), provider)
		ElseIf (sender Is DecDevStdButton) Then
			d = New Decimali(TipoCifreDecimali.DevStd, Double.Parse(SqmTextBox.Text, provider), provider)
		ElseIf (sender Is DecCoeffVarButton) Then
			d = New Decimali(TipoCifreDecimali.CoeffVariazione, Double.Parse(CoeffVarTextBox.Text, provider), provider)
		ElseIf (sender Is DecAsimmetriaButton) Then
			d = New Decimali(TipoCifreDecimali.Asimmetria, Double.Parse(AsimmetriaTextBox.Text, provider), provider)
		ElseIf (sender Is DecDatoButton) Then
			' With no current value the box is empty; the preview then shows 0, as in the Calcoli panel.
			d = New Decimali(TipoCifreDecimali.DatoSerie, If(CurrTextBox.Text = "", 0, Double.Parse(CurrTextBox.Text, provider)), provider)
		End If

		' Stays Nothing only for a sender that none of the branches matches.
		If (d IsNot Nothing) Then
			d.ShowDialog(Me)
			If (d.DialogResult = DialogResult.OK) Then
				AggiornaDati()
			End If
		End If
	End Sub

	Private Sub Sort_Click(sender As Object, e As EventArgs) Handles SortAscButton.Click, SortDescButton.Click
		' Sorts the underlying Dati list directly; True means ascending. The BindingSource does
		' not see an in-place sort, so ResetBindings repaints the list and raises ListChanged,
		' which recomputes the statistics.
		_serieDati.Dati.Sort(New CompareByValue(sender Is SortAscButton))
		BindingSourceDati.ResetBindings(False)
	End Sub

End Class

End Namespace
