' Shows one grid row per closure section of Bacino(1) and computes each section's peak discharge
' from its area with the empirical method chosen in column 3. Grid row i maps to SezioniChiusura(i
' - 1), and the area is shown in km2 while it is stored in m2. Edits, the Enter key and the method
' menu all call Index_A and then Qmax_Coeff_Uudometrico to refill columns 4 and 5. The section
' data changes only when Save_Fg2 runs, which happens on OK and before printing.
Imports C1.Win.FlexGrid

Partial Friend Class Form_PortataUdometrici
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Help texts indexed by the value Index_A returns, so entry 0 is the general text for rows
	''' with no method.
	''' </summary>
	Dim Info(6) As Object

    Private Sub CmdOk_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdOk.Click
        Save_Fg2()
        Me.Close()
    End Sub

    Private Sub Fg2_AfterEdit(ByVal eventSender As Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg2.AfterEdit
        Dim Indexa As Short
        ' Edits in columns 2 to 4 recompute the row, so a value typed into column 4 is replaced by
        ' the computed one.
        If Fg2.Col < 5 Then
            Indexa = Index_A(eventArgs.Row)
            Qmax_Coeff_Uudometrico(eventArgs.Row, Indexa)
        End If
    End Sub

    Private Sub Fg2_BeforeEdit(ByVal eventSender As Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg2.BeforeEdit
        ' Column 1 holds section names, which are read-only here.
        If Fg2.Col = 1 Then eventArgs.Cancel = True
    End Sub

    Private Sub Fg2_ClickEvent(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Fg2.Click
        If (Fg2.Col = 3) Then
            TxtInfo.Text = Lr(50604, "")
        End If
    End Sub

    Private Sub Fg2_ComboCloseUp(ByVal eventSender As Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg2.ComboCloseUp
        Dim Index As Short
        Me.Activate()
        ' Shows the help text for the method that Index_A reads from the row's displayed text.
        Index = Index_A(eventArgs.Row)
        TxtInfo.Text = CStr(Info(Index))
    End Sub

    Private Sub Fg2_KeyPressEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Fg2.KeyDown
        Dim row, col As Integer
        col = Fg2.Col
        row = Fg2.Row
        ' The last row is excluded because there is no row below it to fill.
        If row < (Fg2.Rows.Count - 1) Then
            If eventArgs.KeyCode = Keys.Enter Then
                Dim Dato As String
                Dato = Fg2.Item(row, col)
                ' Enter copies the current cell down one row and moves there. Only an area or a
                ' method change needs the copied row recomputed.
                Fg2.Row = Fg2.Row + 1
                Fg2.Item(Fg2.Row, col) = Dato
                If col = 2 Or col = 3 Then
                    Dim Rn As Integer = Fg2.Row
                    Dim Indexa As Short = Index_A(Rn)
                    Qmax_Coeff_Uudometrico(Rn, Indexa)
                End If
            End If
        End If
    End Sub

    Private Sub FRM_PORTATAUDOMETRICI_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MNU1.Visible = False
        mnucalcola.Visible = False
        TranslateForm(Me)
        Translate_ContextMenu(MNU1)
        Translate_ContextMenu(mnucalcola)
        If VERSION = Nothing Then
            SSCommand1.Visible = True
        Else
            SSCommand1.Visible = False
        End If
        Info(0) = Lr(50605, "")
        Info(1) = vbCrLf + Lr(50606, "")
        Info(2) = vbCrLf + Lr(50607, "")
        Info(3) = vbCrLf + Lr(50607, "")
        Info(4) = vbCrLf + Lr(50608, "")
        ' Entry 5 is only a line break, so that method shows no extra text.
        Info(5) = vbCrLf & ""
        Info(6) = vbCrLf + Lr(50608, "")
        TxtInfo.Text = CStr(Info(0))
        Load_Fg2()
    End Sub

    Public Sub Qmax_Coeff_Uudometrico(ByRef R As Integer, ByRef indexa As Short)
        Dim S, QmyIng, Qmy, Qmy100, Qmy1, Qmy2, Qmy3, QmyU As Single
        S = ValR(Fg2.Item(R, 2))
        ' S is the area in km2. For S = 375, 500 / (S + 125) = 1, so QmyIng = 4.25, and column 5
        ' gets 4.25 * 375 = 1593.75.
        QmyIng = 3.25 * (500 / (S + 125)) + 1
        Qmy = 2.35 * (500 / (S + 125)) + 0.5
        Qmy100 = 6 * (500 / (S + 125)) + 5
        Qmy1 = 2900 / (S + 90)
        Qmy2 = 1 + 600 / (S + 10)
        Qmy3 = 532.5 / (S + 16.2) + 5
        ' Any index outside 1 to 6, such as the 0 that Index_A returns for "...", leaves QmyU at
        ' 0, so both result columns become 0.
        Select Case indexa
            Case 1
                QmyU = QmyIng
            Case 2
                QmyU = Qmy
            Case 3
                QmyU = Qmy100
            Case 4
                QmyU = Qmy1
            Case 5
                QmyU = Qmy2
            Case 6
                QmyU = Qmy3
        End Select
        Fg2.Item(R, 4) = System.Math.Round(CDbl(QmyU), 3)
        Fg2.Item(R, 5) = System.Math.Round(CDbl(CSng(QmyU * S)), 3)
    End Sub

    Public Function Index_A(ByRef jr As Integer) As Short
		Dim A As Short
		' Text that matches no method, including the "..." placeholder and empty cells, leaves A
		' at its default of 0.
		Select Case Fg2.GetDataDisplay(jr, 3)
            Case "Inglesi_(Toscana)"
				A = 1
            Case "Castiglioni_(Lombardia)"
				A = 2
            Case "Forti_(Toscana)"
				A = 3
            Case "Maione_(Calabria)"
				A = 4
            Case "Cooper_(Puglia)"
				A = 5
            Case "Kuichling"
				A = 6
		End Select
		Index_A = A
	End Function
	
	
	Public Sub Load_Fg2()
		Dim R As Integer
        Dim i As Integer
        Dim Stringa As String
		With Fg2
            SetFGridProperties(Fg2, True)
            .Cols.Count = 6
            Fg2.Item(0, 1) = Lr(50114, "Nome")

            Fg2.Item(0, 2) = Lr(50251, "") & " [km2]"

            Fg2.Item(0, 3) = Lr(50340, "")
            Fg2.Item(0, 4) = Lr(50354, "") & " [m^3/s]"
            Fg2.Item(0, 5) = Lr(50354, "") & " [mc/s]"

            Fg2.Cols(3).ComboList = "...|Inglesi_(Toscana)|Castiglioni_(Lombardia)|Forti_(Toscana)|Maione_(Calabria)|Cooper_(Puglia)|Kuichling"

            ' Grid row 0 holds headers, so section R goes into row R + 1.
            For R = 0 To UBound(Bacino(1).SezioniChiusura)
                i = R + 1
                Fg2.Item(i, 1) = Bacino(1).SezioniChiusura(R).Nome
                ' The stored area is in m2 and is divided by 1,000,000 to show km2. Save_Fg2
                ' multiplies it back.
                Fg2.Item(i, 2) = System.Math.Round(CDbl(CSng(Bacino(1).SezioniChiusura(R).AreaBacino / (1000 * 1000))), 3)
                Fg2.Item(i, 3) = Bacino(1).SezioniChiusura(R).PortataUdometrici.AutoreNome
                Fg2.Item(i, 4) = Bacino(1).SezioniChiusura(R).PortataUdometrici.PortataS
                Fg2.Item(i, 5) = Bacino(1).SezioniChiusura(R).PortataUdometrici.Portata
                ' Sections with zero area are gathered into a message that replaces the help text
                ' when anything was gathered.
                If Bacino(1).SezioniChiusura(R).AreaBacino = 0 Then
                    Stringa = Stringa + Lr(50609, "") + ";" + CStr(R) + ";" + Lr(50592, "") + ";" + Lr(50593, "") + ";" + ");"
                End If
            Next R

        End With
        If Len(Stringa) > 3 Then
            TxtInfo.Text = Stringa
        End If
        SetFGridColWidth(Fg2, False, 5, False, True, 0)
    End Sub
	
	
	Public Sub Save_Fg2()
		Dim I, J As Integer
		With Fg2
			For I = 0 To UBound(Bacino(1).SezioniChiusura)
				J = I + 1
				With Bacino(1).SezioniChiusura(I)
					' Only the area, the method and the two results are written back. The name
					' column is never saved.
					.AreaBacino = ValR(Fg2.Item(J, 2)) * (1000 * 1000)
				End With
				Bacino(1).SezioniChiusura(I).PortataUdometrici.AutoreNome = .GetDataDisplay(J, 3)
				Bacino(1).SezioniChiusura(I).PortataUdometrici.AutoreIndice = Index_A(J)
				Bacino(1).SezioniChiusura(I).PortataUdometrici.PortataS = Fg2.Item(J, 4)
				Bacino(1).SezioniChiusura(I).PortataUdometrici.Portata = Fg2.Item(J, 5)
			Next I
		End With
	End Sub


    Private Sub Fg2_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Fg2.MouseUp
        Dim Stringa As String
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then

            ' A right-click on the method column selects that cell and opens the calculation menu,
            ' labelled with the current method or "Free" when the cell is blank. Other columns get
            ' the general menu.
            If Fg2.MouseCol = 3 Then

                Fg2.Select(Fg2.MouseRow, 3)

                Stringa = Trim(Fg2.GetDataDisplay(Fg2.Row, 3))

                If Len(Stringa) = 0 Then Stringa = "Free"

                mnucalcoA.Text = Lr(50610, "") + "  [" + Stringa

                mnucalcola.Show(Windows.Forms.Control.MousePosition)

            Else
                MNU1.Show(Windows.Forms.Control.MousePosition)
            End If

        End If
    End Sub

    Sub mnucalcoA_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnucalcoA.Click
        Dim Stringa As String
        Dim I, J As Integer

        Dim Indice As Short
        ' Applies the selected row's method to every section and falls back to index 6 when that
        ' row has no recognised method.
        Indice = Index_A(Fg2.Row)
        Stringa = Fg2.GetDataDisplay(Fg2.Row, 3)
        If Indice = 0 Then
            Indice = 6
            Stringa = "Kuichling"
        End If

        For I = 0 To UBound(Bacino(1).SezioniChiusura)
            ' J starts at 0 and is incremented first, so it visits grid rows 1 to the number of
            ' sections.
            J = J + 1

            Fg2.Item(J, 3) = Stringa
            Qmax_Coeff_Uudometrico(J, Indice)
        Next I
    End Sub

    Public Sub mnuesporta_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuesporta.Click
        Dim NomeFileXml As String
        ' The suggested file name is NomeFile with its last four characters removed.
        CommonDialog1Save.FileName = Microsoft.VisualBasic.Left(NomeFile, Len(NomeFile) - 4)

        CommonDialog1Save.Filter = Lr(50611, "") + " Urban Drainage file (*.flex)|*.flex"
        If CommonDialog1Save.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        NomeFileXml = CommonDialog1Save.FileName
        ' Exports the grid contents to XML, not the saved section data.
        Fg2.WriteXml(NomeFileXml, C1.Win.FlexGrid.XmlOptions.All)
    End Sub

    ' Copy on the grid's menu copies the selected cells.
    Private Sub mnucopia_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnucopia.Click
        Copy_Grid(Fg2, 0)
    End Sub

    Private Sub SSCommand1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCommand1.Click
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' Saving first makes the printout use the values currently in the grid.
        Save_Fg2()
        Stampa_Q_Empirici(TX)
    End Sub
End Class
