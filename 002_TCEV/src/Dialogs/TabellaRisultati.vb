' Shows a dialog with a results table of return periods from 2 to 1000, built from the Tcev object
' passed to the constructor. On load it adds columns according to which estimate flags the Tcev
' reports, then RiempiTabella fills one row per return period. The fill loop tests the flags in
' the same order as the load handler, so the sub-items of each row line up with the columns that
' were added. The constructor must receive the Tcev before the form loads, because both the load
' handler and RiempiTabella read it.
Namespace Dialogs
Public Class TabellaRisultati

	Private _statTcev As Tcev
	''' <summary>
	''' Each return period becomes one table row, so the table always has nine rows, numbered 1 to
	''' 9.
	''' </summary>
	Private ReadOnly _tempi() As Integer = {2, 5, 10, 20, 50, 100, 200, 500, 1000}


	Public Sub New(ByVal newTcev As Tcev)

		' This call is required by the designer.
		InitializeComponent()
		' Add any initialization after the InitializeComponent() call.

		_statTcev = newTcev

	End Sub

	Private Sub TabellaRisultati_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Main.SetHelp(HelpProvider1)

		Label2.Text = _statTcev.DescrizioneStimaEseguita

		' Order matters here: the first branch needs both flags, and the Gumbel column is added
		' only when the growth-curve parameters were not estimated. If no flag is set, only the
		' columns defined in the designer remain.
		If (_statTcev.ParametriCurvaCrescitaStimati And _statTcev.ParametriStimati) Then

			' Each column is added only when the lookup returns Nothing for that name.
			If ListView1.Columns("Valore") Is Nothing Then _
				ListView1.Columns.Add("Valore", 100, HorizontalAlignment.Center)

			If ListView1.Columns("Fattore di crescita") Is Nothing Then _
				ListView1.Columns.Add("Fattore di crescita", 100, HorizontalAlignment.Center)

		ElseIf (_statTcev.ParametriCurvaCrescitaStimati And Not _statTcev.ParametriStimati) Then

			If ListView1.Columns("Fattore di crescita") Is Nothing Then _
				ListView1.Columns.Add("Fattore di crescita", 100, HorizontalAlignment.Center)

		ElseIf _statTcev.ParametriStimatiGumbel Then

			If ListView1.Columns("Valore") Is Nothing Then _
				ListView1.Columns.Add("Valore", 100, HorizontalAlignment.Center)

		End If

		RiempiTabella()

	End Sub

	Private Sub RiempiTabella()

		Dim rowIndex As Integer, tempoRitornoCorrente As Double
		Dim valoreVariabile As Double, fattoreCrescita As Double
		Dim listViewItem As ListViewItem
		Dim listViewSubItem As ListViewItem.ListViewSubItem

		' The first cell is the 1-based row number and the second is the period with no decimals,
		' so row 4 shows "4" and "20".
		For rowIndex = 0 To _tempi.Length - 1

			tempoRitornoCorrente = _tempi(rowIndex)

			listViewItem = New ListViewItem((rowIndex + 1).ToString())
			listViewItem.ImageIndex = 1

			listViewSubItem = New ListViewItem.ListViewSubItem(listViewItem, tempoRitornoCorrente.ToString("0"))
			listViewItem.SubItems.Add(listViewSubItem)

			' These tests repeat the branch order of the load handler so the number of sub-items
			' matches the added columns. For example, both flags true gives the quantile and then
			' the growth factor.
			If _statTcev.ParametriCurvaCrescitaStimati And _statTcev.ParametriStimati Then

				valoreVariabile = _statTcev.Frattile(tempoRitornoCorrente)
				fattoreCrescita = _statTcev.FattoreCrescita(tempoRitornoCorrente)

				' Decimal places come from user settings: nbDecX for variable values and nbDecKT
				' for growth factors, both turned into a format string by Tcev.StringaFormato.
				listViewSubItem = New ListViewItem.ListViewSubItem(listViewItem, valoreVariabile.ToString(Tcev.StringaFormato(My.Settings.nbDecX)))
				listViewItem.SubItems.Add(listViewSubItem)

				listViewSubItem = New ListViewItem.ListViewSubItem(listViewItem, fattoreCrescita.ToString(Tcev.StringaFormato(My.Settings.nbDecKT)))
				listViewItem.SubItems.Add(listViewSubItem)

			ElseIf _statTcev.ParametriCurvaCrescitaStimati And Not _statTcev.ParametriStimati Then

				fattoreCrescita = _statTcev.FattoreCrescita(tempoRitornoCorrente)

				listViewSubItem = New ListViewItem.ListViewSubItem(listViewItem, fattoreCrescita.ToString(Tcev.StringaFormato(My.Settings.nbDecKT)))
				listViewItem.SubItems.Add(listViewSubItem)

			ElseIf _statTcev.ParametriStimatiGumbel Then

				valoreVariabile = _statTcev.FrattileGumbel(tempoRitornoCorrente)

				listViewSubItem = New ListViewItem.ListViewSubItem(listViewItem, valoreVariabile.ToString(Tcev.StringaFormato(My.Settings.nbDecX)))
				listViewItem.SubItems.Add(listViewSubItem)

			End If

			ListView1.Items.Add(listViewItem)

		Next

	End Sub

	Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

		' Setting OK lets a caller of ShowDialog see that the dialog was confirmed.
		DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()

	End Sub


End Class
End Namespace
