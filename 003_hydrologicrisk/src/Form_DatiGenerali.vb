' Edits the general data of basin 1 and its list of return periods. On load, the fields and the
' Fg2 grid (description, value, colour) are filled from Bacino(1).DatiGen, and the
' time-of-concentration and mean-altitude radio buttons are set. The radio handlers write their
' choice into DatiGen at once, while text and grid values are written back only by Commandg.
' Commandg also resizes every array indexed by return period to the new count. Closing the form by
' any path, including Cancel, zooms and redraws Form_Disegno; Cancel discards text and grid edits
' but keeps radio choices already stored.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Form_DatiGenerali
	Inherits System.Windows.Forms.Form

    '--------------------
    'New codice ritorni modificato!!
    Const FE As String = "0.00E+00"
    '--------------------


	Dim Skip As Boolean
	''' <summary>
	''' Seven note strings shown in Txtnote: index 0 for the grid, 1 to 5 for the matching _Optc
	''' method, 6 for Frame1.
	''' </summary>
	Dim Info(6) As String

	Private Sub Cmdcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdcancel.Click
		' Closing fires FormClosed, so the drawing is redrawn even when nothing was saved.
		Me.Close()
	End Sub

	Private Sub Commandg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Commandg_1.Click

		Dim i, y, Num_Tr, j As Short

		With Bacino(1).DatiGen
			If _OptMqp_0.Checked Then .MetodoPortataPiena = 0
			If _OptMqp_1.Checked Then .MetodoPortataPiena = 1
			.DescrizioneLavoro = _Text1_1.Text
			.PorzionePermeabile = CShort(Val(_Text1_3.Text))
			.Temperatura_Min_Max_Mensile = Trim(_Text1_5.Text)
            .Permeabilita_Media_Terreni = ValR(_Text1_6.Text)
			.Permeabilita_Media_Superf = ValR(_Text1_7.Text)
			.Giorni_Piovosi = CShort(Val(_Text1_8.Text))
            .Pioggia_critica_24h = CShort(ValR(_Text1_9.Text))
            .Temperatura_Media_Annua = ValR(_Text1_4.Text)
            .Pioggia_Media_Annua = CShort(ValR(_Text1_0.Text))
			.UbicazioneBacino = CByte(Combo1.SelectedIndex)
            Bacino(1).SezioniChiusura(0).Nome = Trim(_Text1_2.Text)

            ' The return-period count is the number of rows before the first value that Val reads
            ' as zero, so an empty value cell also ends the list. For example, values 5, 10 and 0
            ' give Num_Tr = 2; with no zero, every data row counts.
            Num_Tr = Fg2.Rows.Count - 1
            For j = 1 To Fg2.Rows.Count - 1
                If Val(Fg2.Item(j, 2)) = 0 Then
                    Num_Tr = j - 1
                    Exit For
                End If
            Next j

            ' Without Preserve, the old tr entries are dropped and rebuilt from the grid; index 0
            ' is left unused and the loops start at 1.
            ReDim .tr(Num_Tr)

            For j = 1 To Num_Tr
                .tr(j).Descrizione = Trim(Fg2.Item(j, 1))
                .tr(j).Valore = Val(Fg2.Item(j, 2))
                .tr(j).Colore = System.Drawing.ColorTranslator.ToOle(Flex_Get_Colore(Fg2, j, 3))
            Next

            'AGGIUNTO PER I CONTROLLI SUL TCEV...
            ReDim Preserve Legge_Pioggia(Num_Tr)

            For i = 1 To UBound(Legge_Pioggia)
                ' New slots have no Altezze array yet, so they are initialized before their return
                ' period is synchronised with tr.
                If Legge_Pioggia(i).Altezze Is Nothing Then Legge_Pioggia(i).Initialize()
                Legge_Pioggia(i).TempoRitorno = .tr(i).Valore
            Next

            ReDim Preserve Bacino(1).DatiGen.OpzMp.HIV(Num_Tr)
            ReDim Preserve Bacino(1).DatiGen.OpzMp.HIM(Num_Tr)

            ' Runs from index 0, so every closing section is resized, not only the ones after the
            ' first.
            For i = 0 To UBound(Bacino(1).SezioniChiusura)
                ReDim Preserve Bacino(1).SezioniChiusura(i).QRazionale(Num_Tr)
                ReDim Preserve Bacino(1).SezioniChiusura(i).Sezione.Qverifica(Num_Tr)
                ReDim Preserve Bacino(1).SezioniChiusura(i).Sezione.Esondazione(Num_Tr)

                ' Copies the return period into QRazionale and Esondazione; Qverifica is only
                ' resized here.
                For y = 1 To UBound(Bacino(1).SezioniChiusura(i).QRazionale)
                    Bacino(1).SezioniChiusura(i).QRazionale(y).tr = .tr(y).Valore
                    Bacino(1).SezioniChiusura(i).Sezione.Esondazione(y).tr = .tr(y).Valore
                Next
            Next

        End With
        Me.Close()

	End Sub

	Private Sub Fg2_AfterEdit(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg2.AfterEdit

		' A row edited in its description or value column gets a default colour chosen by its row
		' number through QBColor, but only while its colour cell is still white, so a colour the
		' user picked is kept.
		If eventArgs.Col = 1 OrElse eventArgs.Col = 2 Then
			If Flex_Get_Colore(Fg2, eventArgs.Row, 3) = Color.White Then
				Flex_AssegnaColore(Fg2, eventArgs.Row, 3, System.Drawing.ColorTranslator.FromOle(VB.QBColor(eventArgs.Row)))
			End If
		End If

	End Sub

	Private Sub Fg2_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Fg2.Click
		Txtnote.Text = Info(0)
	End Sub

    ''' <summary>
    ''' Writes the preset values 5 to 1000 into the value column of rows 1 to 8, leaving
    ''' descriptions and colours unchanged.
    ''' </summary>
    Private Sub FG2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Fg2.DoubleClick

        Fg2.Item(1, 2) = 5
        Fg2.Item(2, 2) = 10
        Fg2.Item(3, 2) = 20
        Fg2.Item(4, 2) = 30
        Fg2.Item(5, 2) = 100
        Fg2.Item(6, 2) = 200
        Fg2.Item(7, 2) = 500
        Fg2.Item(8, 2) = 1000

    End Sub

	Private Sub FRM_DATIGEN_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Skip = True

		Call TranslateForm(Me)

        ' In the trial version, the second peak-flow method and time-of-concentration methods 2 to
        ' 5 cannot be chosen.
        If ClassRegistrazione.VersioneDiprovaGPA_WP("") Then
			_OptMqp_1.Enabled = False
			_Optc_2.Enabled = False
			_Optc_3.Enabled = False
			_Optc_4.Enabled = False
			_Optc_5.Enabled = False
		End If

		If VERSION = T_Version.T_DEBUG Then
			Command2.Visible = True
		Else
			Command2.Visible = False
		End If

		With Combo1
			.Items.Clear()
			.Items.Add(Lr(50377))
			.Items.Add(Lr(50378))

			With Bacino(1).DatiGen
				Select Case .MetodoPortataPiena
					Case 0 : _OptMqp_0.Checked = True
					Case 1 : _OptMqp_1.Checked = True
				End Select

				_Text1_1.Text = .DescrizioneLavoro
				_Text1_2.Text = Bacino(1).SezioniChiusura(0).Nome
				' A section name starting with "#" is drawn in a different text colour from other
				' names.
				If VB.Mid(_Text1_2.Text, 1, 1) = "#" Then
					_Text1_2.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
				Else
                    _Text1_2.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
                End If
				_Text1_3.Text = CStr(.PorzionePermeabile)
				_Text1_4.Text = CStr(.Temperatura_Media_Annua)
				_Text1_5.Text = .Temperatura_Min_Max_Mensile
				_Text1_6.Text = CStr(.Permeabilita_Media_Terreni)
				_Text1_7.Text = CStr(.Permeabilita_Media_Superf)
				_Text1_8.Text = CStr(.Giorni_Piovosi)
				_Text1_9.Text = CStr(.Pioggia_critica_24h)
				_Text1_0.Text = CStr(.Pioggia_Media_Annua)
				Combo1.SelectedIndex = .UbicazioneBacino

                ' Out-of-range stored choices are reset to 1 before they index the arrays below,
                ' where slot 0 is Nothing so the index equals the method number; for example,
                ' Metodo_TC = 0 becomes 1 and checks _Optc_1.
                If .Metodo_TC <= 0 Or .Metodo_TC > 5 Then .Metodo_TC = 1
                If .Metodo_AltitudineMedia <= 0 Or .Metodo_AltitudineMedia > 2 Then .Metodo_AltitudineMedia = 1

                Dim OpzTc() As RadioButton = {Nothing, _Optc_1, _Optc_2, _Optc_3, _Optc_4, _Optc_5}
                Dim OpzAlt() As RadioButton = {Nothing, _OpAlt_1, _OpAlt_2}

                ' Checking a button fires its CheckedChanged handler, which writes the value back
                ' and shows Info(Index), still empty at this point; the note is set to Info(0)
                ' below.
                OpzTc(.Metodo_TC).Checked = True
                OpzAlt(.Metodo_AltitudineMedia).Checked = True

                Info(0) = Lr(50466) + ": " + Lr(50467)
                Info(1) = Lr(50468) + ": " + Lr(50469)
                Info(2) = Lr(50470) + ": " + Lr(50471)
                Info(3) = Lr(50095) + ": " + Lr(50469)
                Info(4) = ("Modello messo a punto dall'Autorità di Bacino della Puglia" & ". Usati parametri di regressione diversi dal modello sopra" & ".")
                Info(5) = ("Modello messo a punto dall'Autorità di Bacino della Puglia" & ". Usati parametri di regressione diversi dal modello sopra" & ".")
                Info(6) = Lr(50079)

				Txtnote.Text = Info(0)

				' The grid is filled only after the options, from tr(1) to tr(UBound), with the
				' header in row 0.
				Call Load_Fg2()
			End With

		End With

	End Sub

    Sub Load_Fg2()
        Dim i As Short
        With Fg2
            Fg2.Cols.Count = 4
            Call SetFGridProperties(Fg2, True)
            ' The "..." combo list gives colour cells an ellipsis button, which raises
            ' CellButtonClick.
            Fg2.Cols(3).ComboList = "..."
            Fg2.Item(0, 1) = Lr(50080) '"Descrizione"
            Fg2.Item(0, 2) = "XTR" & Lr(50472) '"Xtr partita"
            Fg2.Item(0, 3) = Lr(50199) '"Colore"
            For i = 1 To UBound(Bacino(1).DatiGen.tr)
                Fg2.Item(i, 1) = Bacino(1).DatiGen.tr(i).Descrizione
                Fg2.Item(i, 2) = Bacino(1).DatiGen.tr(i).Valore
                Flex_AssegnaColore(Fg2, i, 3, System.Drawing.ColorTranslator.FromOle(Bacino(1).DatiGen.tr(i).Colore))
            Next i
            Call SetFGridColWidth(Fg2, False, 3, False, True, 0)
        End With

    End Sub

    Private Sub Frame1_Click() Handles Frame1.Click

        Txtnote.Text = Info(6)

    End Sub

	Private Sub OpAlt_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OpAlt_1.CheckedChanged, _OpAlt_2.CheckedChanged
		If eventSender.Checked Then
            ' Only the button that becomes checked stores its value, so the unchecking event of
            ' the other button is ignored.
            Dim Index As Short = If(eventSender Is _OpAlt_1, 1, 2)
            Bacino(1).DatiGen.Metodo_AltitudineMedia = Index
        End If
	End Sub

	Private Sub Optc_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Optc_1.CheckedChanged, _Optc_2.CheckedChanged, _Optc_3.CheckedChanged, _Optc_4.CheckedChanged, _Optc_5.CheckedChanged

		Dim Index As Short
		If eventSender.Checked Then
			' An unknown sender leaves Index at 0, which stores 0 and shows the grid note Info(0).
			Index = 0
			If eventSender Is _Optc_1 Then
				Index = 1
			ElseIf eventSender Is _Optc_2 Then 
				Index = 2
			ElseIf eventSender Is _Optc_3 Then 
				Index = 3
			ElseIf eventSender Is _Optc_4 Then 
				Index = 4
			ElseIf eventSender Is _Optc_5 Then 
				Index = 5
			End If
			Bacino(1).DatiGen.Metodo_TC = Index
			Txtnote.Text = Info(Index)
		End If

	End Sub

    Private Sub Fg2_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Fg2.KeyDown

        Dim i, j, NumRighe As Short
		Dim Colonna, Riga As Integer
		Dim temp As String
		Dim Selezione As Short

        Colonna = Fg2.Col
        Riga = Fg2.Row
		
		Select Case eventArgs.KeyCode
			Case System.Windows.Forms.Keys.Enter
				' Enter copies the current cell into the cell below and moves down; on the last
				' row it does nothing.
				If Fg2.Row >= Fg2.Rows.Count - 1 Then Exit Sub   ''non leggere dal file se oltre numro massimo di sezioni
				temp = Fg2.Item(Riga, Colonna)
                Fg2.Row = Fg2.Row + 1
                Fg2.Item(Fg2.Row, Colonna) = temp
				Exit Sub
			Case System.Windows.Forms.Keys.Delete     'del
				' With several columns selected, the selected rows are deleted: Selezione is the
				' last filled row, found as the row before the first empty description.
				If Fg2.ColSel <> Fg2.Col Then        'se ho più colonne selezionate
                    Selezione = Fg2.Rows.Count - 1
                    For i = 1 To Fg2.Rows.Count - 1 Step 1
                        If Fg2.Item(i, 1) = "" Then
                            Selezione = i - 1
							Exit For
						End If
					Next i
                    ' Rows below the selection move up by NumRighe, and positions that would read
                    ' past the last row are blanked. For example, deleting rows 2 and 3 of five
                    ' filled rows moves rows 4 and 5 into 2 and 3.
                    NumRighe = Fg2.RowSel - Fg2.Row + 1
                    For i = Fg2.Row To Selezione Step 1
                        For j = 1 To Fg2.Cols.Count - 1 Step 1
                            If i + NumRighe < Fg2.Rows.Count Then
                                Fg2.Item(i, j) = Fg2.Item(i + NumRighe, j)
                            Else
                                Fg2.Item(i, j) = ""
                            End If
                        Next
					Next i
                    ' After the shift, column 1 of every non-empty row up to Selezione is
                    ' rewritten with its row number.
                    For i = 1 To Selezione Step 1
                        If Fg2.Item(i, 1) <> "" Then
                            Fg2.Item(i, 1) = i
                        End If
                    Next i
                    Exit Sub
				Else
                    ' With a single column selected, Delete only clears the current cell.
                    Fg2.Item(Fg2.Row, Fg2.Col) = ""
				End If
                Exit Sub
            Case System.Windows.Forms.Keys.Insert     'ins
                Selezione = Fg2.Rows.Count - 1
                For i = 1 To Fg2.Rows.Count - 1 Step 1
                    If Fg2.Item(i, 1) = "" Then
                        Selezione = i - 1
                        Exit For
                    End If
                Next i
                ' Insert opens NumRighe blank rows at the selection. The copy runs from the bottom
                ' up so no row is overwritten before it has moved, and rows pushed past the end of
                ' the grid are dropped.
                NumRighe = Fg2.RowSel - Fg2.Row + 1
                For i = Selezione To Fg2.Row Step -1
                    For j = 1 To Fg2.Cols.Count - 1 Step 1
                        If i + NumRighe < Fg2.Rows.Count Then Fg2.Item(i + NumRighe, j) = Fg2.Item(i, j)
                    Next
                Next i
                For i = Fg2.Row To Fg2.RowSel Step 1
                    For j = 1 To Fg2.Cols.Count - 1 Step 1
                        Fg2.Item(i, j) = ""
                    Next
                Next i
                ' For example, with rows 1 to 4 filled and rows 2 to 3 selected, rows 2 to 4 move
                ' to 4 to 6 and column 1 of rows 1 to 6 is numbered, capped at the last grid row.
                For i = 1 To Math.Min(Selezione + NumRighe, Fg2.Rows.Count - 1) Step 1
                    Fg2.Item(i, 1) = i
                Next i
                Exit Sub
        End Select

    End Sub

    Private Sub Fg2_CellButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg2.CellButtonClick
        If eventArgs.Col = 3 Then
            ' The colour dialog opens on the cell's current colour, and the cell changes only when
            ' the dialog returns OK.
            CmdColorColor.Color = Flex_Get_Colore(Fg2, eventArgs.Row, 3)
            If CmdColorColor.ShowDialog() = DialogResult.OK Then
                Flex_AssegnaColore(Fg2, eventArgs.Row, 3, CmdColorColor.Color)
            End If
        End If
    End Sub

	Private Sub PushButton1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PushButton1.Click
        ' Opens the TCEV form modally, so this form waits until it closes.
        Form_NewTCEV.ShowDialog()
	End Sub

    Private Sub Form_DatiGenerali_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs after every close, so the drawing always reflects the data as it is when the form
        ' closes.
        Form_Disegno.ZoomTutto()
        Form_Disegno.Redraw1()
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Dim psi As ProcessStartInfo
        ' The ProcessStartInfo only carries the help file name, which ApriConShell opens.
        psi = New ProcessStartInfo(ClassPub.HelpFile)
        psi.UseShellExecute = True
        ApriConShell(psi.FileName)
    End Sub

End Class
