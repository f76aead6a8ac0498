' Fits rainfall depth–duration–frequency laws from annual maximum rainfall and shows them in
' grids, a chart and a printout. Yearly maxima for 1, 3, 6, 12 and 24 hours typed into Fg2 are
' reduced by SSCalcolo_Click to per-duration statistics and Gumbel parameters in fg22, whose row
' numbers it records in IndiceRigaK and IndiceRigaM. Ricalcola_LeggePioggia_Qmax reads those rows
' to fill Fg3 with the depth for each return period, then fits a power law a·t^n per row into Fg4.
' Carica_Dati and Salva_Dati move data between the grids and the shared arrays DatiPluviometrici
' and Legge_Pioggia, and the chart and print commands save first so they use the current grid
' values. In Fg2, Fg3 and Fg4 the first row whose column 1 evaluates to zero marks the end of the
' data.
Option Strict Off
Option Explicit On

Friend Class Form_LeggePioggia
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Row numbers in fg22 of the K row (1.283 divided by the standard deviation) and the mode row,
	''' set to 3 and 4 by SSCalcolo_Click; they stay 0 until a run with at least two years and
	''' nonzero sums, and Ricalcola_LeggePioggia_Qmax does nothing while either is 0.
	''' </summary>
	Private IndiceRigaK, IndiceRigaM As Short
    Const P As String = "0.00"

    Private Sub Cmdcancl_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Cmdcancl.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Grid contents reach the shared arrays only through Salva_Dati, so OK saves before closing,
    ''' while Cancel closes without calling it.
    ''' </summary>
    Private Sub CmdOk_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdOk.Click
        Salva_Dati()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills each closure section's QRazionale table with one peak discharge per filled Fg4 row,
    ''' using that row's a and n with the section's Tc taken as the rainfall duration.
    ''' </summary>
    Private Sub Calcolo_Tutte_Q()
        Dim i As Short
        Dim H_Rif As Single
        Dim tr_Numero As Short
        Dim k As Single
        Dim u As Object
        Dim Qpiena As Single
        Dim tr As Single
        Dim K_Legge_Pioggia As Single
        Dim a, n, H_Crit As Single
        Dim i_Altezza As Short
        Dim i_Sezione As Object

        ' Starting from the full row count means a grid with no zero row counts all its rows;
        ' otherwise counting stops before the first row whose T is zero.
        tr_Numero = Fg4.Rows.Count - 1
        For i = 1 To Fg4.Rows.Count - 1
            If Val(Fg4(i, 1)) = 0 Then
                tr_Numero = i - 1
                Exit For
            End If
        Next i

        If tr_Numero Then

            For i_Sezione = 0 To UBound(Bacino(1).SezioniChiusura)

                ' Sized to the row count with index 0 unused; Preserve keeps older entries, but
                ' every index from 1 to tr_Numero is rewritten below.
                ReDim Preserve Bacino(1).SezioniChiusura(i_Sezione).QRazionale(tr_Numero)

                Qpiena = Bacino(1).SezioniChiusura(i_Sezione).AreaBacino / 1000000
                H_Rif = Bacino(1).SezioniChiusura(i_Sezione).Tc

                For i_Altezza = 1 To tr_Numero
                    a = ValR(Fg4(i_Altezza, 7))
                    n = ValR(Fg4(i_Altezza, 8))

                    ' Depth from the fitted law for a duration equal to Tc, e.g. a=30, n=0.3, Tc=2
                    ' gives 30·2^0.3 ≈ 36.93.
                    H_Crit = a * H_Rif ^ n

                    k = Qpiena
                    u = H_Crit
                    tr = H_Rif

                    ' Q = 277·A·h/(800·Tc), about 0.346·A·h/Tc with A the area already divided by
                    ' one million; e.g. A=10, h=50, Tc=2 gives 138500/1600 ≈ 86.56. A zero Tc
                    ' yields 0 rather than a division by zero.
                    If H_Rif = 0 Then
                        K_Legge_Pioggia = 0
                    Else
                        K_Legge_Pioggia = (277 * k * u) / (800.0# * tr)
                    End If

                    Bacino(1).SezioniChiusura(i_Sezione).QRazionale(i_Altezza).tr = CShort(Fg4(i_Altezza, 1))
                    Bacino(1).SezioniChiusura(i_Sezione).QRazionale(i_Altezza).Hcrit = H_Crit
                    Bacino(1).SezioniChiusura(i_Sezione).QRazionale(i_Altezza).QPiena = K_Legge_Pioggia

                Next i_Altezza
            Next i_Sezione
        End If

    End Sub

    ''' <summary>
    ''' Saves first so the printed report reflects what is in the grids.
    ''' </summary>
    Private Sub CmdStampa_ClickEvent(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdStampa.Click
        Salva_Dati()
        Call Stampa_legge_pioggia(Tx, True)
    End Sub

	Private Sub Combo1_Click()
    End Sub
	
	''' <summary>
	''' A change to the yearly data alters the statistics, so fg22 is rebuilt first and then every
	''' filled Fg3 row is recalculated; ii is the row before the first zero T, and if no such row
	''' exists it stays 0 and the range is empty.
	''' </summary>
	Private Sub Fg2_AfterEdit(ByVal eventSender As Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg2.AfterEdit
		Dim i As Object
		Dim ii As Integer
		
		Call SSCalcolo_Click()
		
        For i = 1 To Fg3.Rows.Count - 1
            If Val(Fg3(i, 1)) = 0 Then
                ii = i - 1
                Exit For
            End If
        Next i
        Call Ricalcola_LeggePioggia_Qmax(1, ii)
    End Sub

    Private Sub Fg2_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Fg2.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            mnuesporta.Show(MousePosition)
        End If
    End Sub

    ''' <summary>
    ''' For each Fg3 row from r1 to r2, computes the Gumbel depth for each of the five durations
    ''' from fg22's K and mode rows, fits a power law through those depths with Hcrit_Fattori, and
    ''' writes T, a, n and the fitted depths into the same row of Fg4, so Fg3 and Fg4 rows
    ''' correspond by index.
    ''' </summary>
    Public Sub Ricalcola_LeggePioggia_Qmax(ByRef r1 As Integer, ByRef r2 As Integer)
        Dim i As Integer
        Dim n As Short
        Dim hmax_Bis As Object
        Dim tr_Numero As Short
        Dim Hmax_K, Hmax_M, Hmax_1, Hmax_3, Hmax_6, Hmax_12, Hmax_24 As Single
        Dim a, b As Single
        Dim d As Short = 2

        ' Without a successful SSCalcolo_Click the fg22 rows are not known, so nothing is
        ' recalculated.
        If IndiceRigaK = 0 Or IndiceRigaM = 0 Then Exit Sub
        For i = r1 To r2

            tr_Numero = Val(Fg3(i, 1))
            ' Columns 2 to 6 of fg22, Fg3 and Fg4 all stand for the 1, 3, 6, 12 and 24 hour
            ' durations, so the same n indexes all three grids.
            For n = 2 To 6

                Hmax_K = ValR(fg22(IndiceRigaK, n))

                Hmax_M = ValR(fg22(IndiceRigaM, n))

                ' With mode 25.50 and K 0.1283 (the example traced in SSCalcolo_Click), T=10 gives
                ' 25.50 + 2.2504/0.1283 ≈ 43.04, stored rounded to two decimals.
                Fg3(i, n) = Math.Round(Hmax(tr_Numero, Hmax_K, Hmax_M), d)
            Next n

            Hmax_1 = ValR(Fg3(i, 2))

            Hmax_3 = ValR(Fg3(i, 3))

            Hmax_6 = ValR(Fg3(i, 4))

            Hmax_12 = ValR(Fg3(i, 5))

            Hmax_24 = ValR(Fg3(i, 6))

            ' Hcrit_Fattori returns the exponent in its n parameter and the coefficient in a, so b
            ' receives the exponent here; it fits the depths just rounded into Fg3, not the
            ' unrounded values.
            Call Hcrit_Fattori(tr_Numero, Hmax_1, Hmax_3, Hmax_6, Hmax_12, Hmax_24, b, a)

            Fg4(i, 1) = tr_Numero
            Fg4(i, 7) = Math.Round(a, d)
            Fg4(i, 8) = Math.Round(b, d)

            ' Columns 2 to 6 of Fg4 hold the fitted law a·t^b at t = 1, 3, 6, 12, 24; at t=1 the
            ' power is 1, so column 2 equals a.
            hmax_Bis = a * Math.Pow(1, b)
            Fg4(i, 2) = Math.Round(hmax_Bis, d)

            hmax_Bis = a * Math.Pow(3, b)
            Fg4(i, 3) = Math.Round(hmax_Bis, d)

            hmax_Bis = a * Math.Pow(6, b)
            Fg4(i, 4) = Math.Round(hmax_Bis, d)

            hmax_Bis = a * Math.Pow(12, b)
            Fg4(i, 5) = Math.Round(hmax_Bis, d)

            hmax_Bis = a * Math.Pow(24, b)
            Fg4(i, 6) = Math.Round(hmax_Bis, d)
        Next i
    End Sub
    Public Sub Ricalcola_Qmax()

    End Sub
    ''' <summary>
    ''' Only the edited row is recalculated; because Ricalcola_LeggePioggia_Qmax first rewrites Fg3
    ''' columns 2 to 6 from fg22, the row ends up holding values derived from the statistics.
    ''' </summary>
    Private Sub fg3_AfterEdit(ByVal eventSender As Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg3.AfterEdit
        Call Ricalcola_LeggePioggia_Qmax(eventArgs.Row, eventArgs.Row)
    End Sub

    ''' <summary>
    ''' Keyboard editing for the grid passed in as Fg2 (the parameter hides the form's own Fg2):
    ''' Insert opens blank rows at the selection, Delete removes the selected rows or clears one
    ''' cell, and any other key moves the cursor through columns 1 to 3.
    ''' </summary>
    Private Sub Funzioni_FG(ByRef Fg2 As C1.Win.FlexGrid.C1FlexGrid, ByRef KeyCode As Short, ByRef Shift As Short)
        Dim i, offs, n, k As Short

        '------------------------------------------------

        On Error Resume Next

        Select Case KeyCode

            Case 45 ' Inserimento "INS"

                ' n becomes the last filled row, judged by the first blank cell in column 1.
                For i = 1 To Fg2.Rows.Count
                    If CStr(Fg2(i, 1)) = "" Then
                        n = i - 1
                        Exit For
                    End If
                Next i

                ' offs is the number of selected rows, e.g. Row=3 and RowSel=4 gives 2.
                offs = Fg2.RowSel - Fg2.Row + 1


                ' Copies from the bottom up so each row is moved before the row above overwrites
                ' it; rows pushed past the grid's end raise errors that On Error Resume Next
                ' skips, so their contents are lost.
                For i = n To Fg2.Row Step -1
                    For k = Fg2.Cols.Fixed To Fg2.Cols.Count - 1
                        Fg2(i + offs, k) = Fg2(i, k)
                    Next k
                Next i


                ' The selected rows still hold their old values after the shift, so they are
                ' blanked to become the inserted rows.
                For i = Fg2.Row To Fg2.RowSel
                    For k = 1 To Fg2.Cols.Count - 1
                        Fg2(i, k) = ""
                    Next k
                Next i
                Exit Sub

            ' Enter has no case of its own and falls through to the cursor move below.
            Case 13


            Case 46 'cancella "canc"

                ' A selection spanning several columns is treated as a whole-row delete; a
                ' single-column selection clears only the current cell.
                If Fg2.ColSel <> Fg2.Col Then
                    'elimina riga cavo

                    For i = 1 To Fg2.Rows.Count
                        If CStr(Fg2(i, 1)) = "" Then
                            n = i - 1
                            Exit For
                        End If
                    Next i

                    offs = Fg2.RowSel - Fg2.Row + 1


                    ' Copies top-down so each row is read before it is overwritten: deleting rows
                    ' 3–4 copies row 5 into 3, row 6 into 4, and so on down to n.
                    For i = Fg2.Row To n
                        For k = Fg2.Cols.Fixed To Fg2.Cols.Count - 1
                            Fg2(i, k) = Fg2(i + offs, k)
                        Next k
                    Next i

                Else
                    Fg2(Fg2.Row, Fg2.Col) = ""
                End If
                Exit Sub
        End Select


        ' Moves 1→2→3 and then to column 1 of the next row; on the last row the cursor stays in
        ' column 3.
        If Fg2.Col = 1 Then
            Fg2.Col = 2
        ElseIf Fg2.Col = 2 Then
            Fg2.Col = 3
        ElseIf Fg2.Col = 3 Then
            If Fg2.Row < Fg2.Rows.Count - 1 Then
                Fg2.Row = Fg2.Row + 1
                Fg2.Col = 1
            End If
        End If

    End Sub
    ''' <summary>
    ''' T values come from the basin's return periods, so column 1 is never editable; the
    ''' explanatory message appears only when the basin has no return periods, and the static flag
    ''' limits it to once for the life of this form.
    ''' </summary>
    Private Sub Fg3_BeforeEdit(ByVal eventSender As Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg3.BeforeEdit
        Static bTrTolto As Boolean
        Dim Col As Integer = eventArgs.Col

        If Col = 1 Then
            If UBound(Bacino(1).DatiGen.tr) = 0 And Not bTrTolto Then
                bTrTolto = True
                MsgBox(Lr(50413, ""), MsgBoxStyle.Information, Nothing)
            End If
            eventArgs.Cancel = True
        End If
    End Sub

    Private Sub fg3_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Fg3.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            mnuesporta.Show(MousePosition)
        End If
    End Sub

    ''' <summary>
    ''' Only a and n in columns 7 and 8 are editable; the test uses the grid's current column rather
    ''' than eventArgs.Col.
    ''' </summary>
    Private Sub Fg4_BeforeEdit(ByVal eventSender As Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg4.BeforeEdit
        If Fg4.Col < 7 Then eventArgs.Cancel = True
    End Sub
	
	''' <summary>
	''' Shows the law of the clicked row with a rounded to 3 and n to 2 decimals; a and n both zero
	''' is treated as a row without a fitted law and shows a translated text instead.
	''' </summary>
	Private Sub Fg4_ClickEvent(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Fg4.Click
        Dim a, n1 As Object
        Dim n As Integer = Fg4.Row

        Frame1.Text = Lr(50164, "") & "T=" & Fg4(n, 1) & " " & Lr(50472, "")

        a = ValR(Fg4(n, 7))
        n1 = ValR(Fg4(n, 8))
        If a = 0 And n1 = 0 Then
            Label2.Text = Lr(50504, "")
        Else
            Label2.Text = "Hmax(t) = " & CStr(Math.Round(a, 3)) & " F(1-1/" & CStr(Math.Round(n1, 2))
        End If
    End Sub

    Private Sub Fg4_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Fg4.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            mnuesporta.Show(MousePosition)
        End If
    End Sub
	
	Private Sub FgQ_Click()
		Dim FgQ As Object
		
		FgQ.Text = Lr(50498, "")
		
	End Sub
	
    ''' <summary>
    ''' Headers and grid sizes must be set before Carica_Dati writes into the grids, and
    ''' SSCalcolo_Click runs after loading so fg22 and the row indices are ready for later
    ''' recalculations; On Error Resume Next lets loading continue past any failing step.
    ''' </summary>
    Private Sub FRM_LEGGEPIOGGIA_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        Call TranslateForm(Me)

        Call Translate_ContextMenu(mnuesporta)
        Call Translate_ContextMenu(mnuesportaG)

        mnuesporta.Visible = False
        mnuesportaG.Visible = False

        LblInfo.Text = Lr(50149, "")
        SSTab1.SelectedIndex = 0

        With Fg2
            Call SetFGridProperties(Fg2, True)

            Fg2.Cols.Count = 7
            Fg2(0, 1) = Lr(50499, "")
            Fg2(0, 2) = "H" & Lr(50500, "")
            Fg2(0, 3) = CStr(3) & Lr(50344, "")
            Fg2(0, 4) = CStr(6) & Lr(50344, "")
            Fg2(0, 5) = CStr(12) & Lr(50344, "")
            Fg2(0, 6) = CStr(24) & Lr(50344, "")

            Call SetFGridColWidth(Fg2, False, 6, False, True, 0)
        End With

        With Fg3
            Call SetFGridProperties(Fg3, True)

            Fg3.Cols.Count = 7
            Fg3(0, 1) = Lr(50501, "")
            Fg3(0, 2) = "H" & Lr(50500, "")
            Fg3(0, 3) = CStr(3) & Lr(50344, "")
            Fg3(0, 4) = CStr(6) & Lr(50344, "")
            Fg3(0, 5) = CStr(12) & Lr(50344, "")
            Fg3(0, 6) = CStr(24) & Lr(50344, "")

            Call SetFGridColWidth(Fg3, False, 6, False, True, 0)
        End With

        With Fg4
            Call SetFGridProperties(Fg4, True)

            Fg4.Cols.Count = 9

            Fg4(0, 1) = Lr(50501, "")
            Fg4(0, 2) = "H" & Lr(50500, "")
            Fg4(0, 3) = CStr(3) & Lr(50344, "")
            Fg4(0, 4) = CStr(6) & Lr(50344, "")
            Fg4(0, 5) = CStr(12) & Lr(50344, "")
            Fg4(0, 6) = CStr(24) & Lr(50344, "")
            Fg4(0, 7) = "a"
            Fg4(0, 8) = "n"
            Call SetFGridColWidth(Fg4, False, 8, False, True, 0)
        End With

        Call SetFGridProperties(fg22, True)
        ' fg22 has four data rows under the header: mean, standard deviation, K and mode.
        fg22.Rows(0).Height = 10
        fg22.Cols.Count = 7
        fg22.Rows.Count = 5
        Call SetFGridColWidth(fg22, False, 6, False, True, 0)

        Call Carica_Dati()
        Call SSCalcolo_Click()

        ' Stored check states outside 0..1 are ignored, so the check boxes keep their designer
        ' state.
        If Setup_Renamed.ScalaleggePioggia(0) >= 0 And Setup_Renamed.ScalaleggePioggia(0) <= 1 Then ChKX.CheckState = Setup_Renamed.ScalaleggePioggia(0)
        If Setup_Renamed.ScalaleggePioggia(1) >= 0 And Setup_Renamed.ScalaleggePioggia(1) <= 1 Then ChKY.CheckState = Setup_Renamed.ScalaleggePioggia(1)

    End Sub

    ''' <summary>
    ''' Clears text, bold and background of the focused grid; clearing Fg2 also clears fg22 because
    ''' its figures come from Fg2. &amp;H80000005 is an OLE system-colour value translated into a
    ''' Color.
    ''' </summary>
    Public Sub mnucancella_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnucancella.Click
        Dim ff As C1.Win.FlexGrid.C1FlexGrid
        On Error Resume Next
        Select Case Me.ActiveControl.Name
            Case "Fg2"
                ff = Fg2
            Case "Fg3"
                ff = Fg3
            Case "Fg4"
                ff = Fg4
            Case "fg22"
                ff = ff
        End Select
        ' Starting at row 1 and column 1 leaves the header row and column 0 untouched.
        Call Flex_LetCellText(ff, 1, 1, ff.Rows.Count - 1, ff.Cols.Count - 1, "")
        Call Flex_LetCellGrassetto(ff, 1, 1, ff.Rows.Count - 1, ff.Cols.Count - 1, False)
        Call Flex_LetCellBackColor(ff, 1, 1, ff.Rows.Count - 1, ff.Cols.Count - 1, System.Drawing.ColorTranslator.FromOle(&H80000005))
        If ff.Name = "Fg2" Then
            ff = fg22
            Call Flex_LetCellText(ff, 1, 1, ff.Rows.Count - 1, ff.Cols.Count - 1, "")
            Call Flex_LetCellGrassetto(ff, 1, 1, ff.Rows.Count - 1, ff.Cols.Count - 1, False)
            Call Flex_LetCellBackColor(ff, 1, 1, ff.Rows.Count - 1, ff.Cols.Count - 1, System.Drawing.ColorTranslator.FromOle(&H80000005))
        End If

    End Sub
    ''' <summary>
    ''' Renders the chart onto a white bitmap of the chart's size and places the image on the
    ''' clipboard.
    ''' </summary>
    Public Sub mnucopiaf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnucopiaf.Click
        Dim b As New Bitmap(MSChart1.Width, MSChart1.Height)
        Dim g As Graphics = Graphics.FromImage(b)

        g.Clear(Color.White)
        MSChart1.Printing.PrintPaint(g, New Rectangle(Point.Empty, MSChart1.Size))
        Clipboard.SetImage(b)
    End Sub
    ''' <summary>
    ''' After a paste into Fg2 the statistics are rebuilt; in both cases every filled Fg3 row is
    ''' then recalculated, up to the row before the first zero T.
    ''' </summary>
    Public Sub mnuincolla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuincolla.Click
        Dim i, ip As Integer
        On Error Resume Next

        If Me.ActiveControl.Name = "Fg2" Then
            Call Flex_Copia_Incolla_Seleziona(Fg2, OPERAZIONEFLEX.flxINCOLLA, False)
            Call SSCalcolo_Click()
        ElseIf Me.ActiveControl.Name = "Fg3" Then
            Call Flex_Copia_Incolla_Seleziona(Fg3, OPERAZIONEFLEX.flxINCOLLA, False)
        End If
        For i = 1 To Fg3.Rows.Count - 1
            If Val(Fg3(i, 1)) = 0 Then
                ip = i - 1
                Exit For
            End If
        Next i
        Call Ricalcola_LeggePioggia_Qmax(1, ip)
        Call MsgBox(Lr(50414, ""), MsgBoxStyle.Information, Nothing)
    End Sub
 
    ''' <summary>
    ''' Copies the shared arrays into the grids, using indices from 1 with index 0 unused;
    ''' DatiPluviometrici fills Fg2, and each Legge_Pioggia entry fills one row of both Fg3 and Fg4.
    ''' </summary>
    Public Sub Carica_Dati()
        Dim i As Short
        Dim k As Object
        Dim j As Short
        Dim LungTmp As Short

        LungTmp = UBound(DatiPluviometrici)
        With Fg2
            For i = 1 To LungTmp
                Fg2(i, 1) = DatiPluviometrici(i).Anno
                Fg2(i, 2) = DatiPluviometrici(i).P_Durata1H
                Fg2(i, 3) = DatiPluviometrici(i).P_Durata3H
                Fg2(i, 4) = DatiPluviometrici(i).P_Durata6H
                Fg2(i, 5) = DatiPluviometrici(i).P_Durata12H
                Fg2(i, 6) = DatiPluviometrici(i).P_Durata24H
            Next i
        End With

        LungTmp = UBound(Bacino(1).DatiGen.tr)


        ' Legge_Pioggia is extended only when the basin has more return periods. The T values of
        ' every row are then taken from the basin, Preserve keeps the existing depths and the new
        ' entries get an empty depth table.
        If LungTmp > UBound(Legge_Pioggia) Then
            ReDim Preserve Legge_Pioggia(LungTmp)
            For i = 1 To LungTmp
                If Legge_Pioggia(i).Altezze Is Nothing Then Legge_Pioggia(i).Initialize()
                Legge_Pioggia(i).TempoRitorno = Bacino(1).DatiGen.tr(i).Valore
            Next i
        End If

        LungTmp = UBound(Legge_Pioggia)
        For i = 1 To LungTmp
            Fg3(i, 1) = Legge_Pioggia(i).TempoRitorno
            Fg4(i, 1) = Legge_Pioggia(i).TempoRitorno
            k = 0
            ' Altezze row k (1 to 5) maps to grid column k+1; its column 1 holds the Gumbel depths
            ' shown in Fg3 and its column 2 the fitted depths shown in Fg4.
            For j = 2 To 6
                k = k + 1
                Fg3(i, j) = Legge_Pioggia(i).Altezze(k, 1)
                Fg4(i, j) = Legge_Pioggia(i).Altezze(k, 2)
            Next j

            Fg4(i, 7) = Legge_Pioggia(i).a
            Fg4(i, 8) = Legge_Pioggia(i).n
        Next i
    End Sub

    ''' <summary>
    ''' Rebuilds DatiPluviometrici and Legge_Pioggia from the grids; ReDim without Preserve discards
    ''' the old contents, so rows removed from a grid disappear from the arrays, and a grid with no
    ''' zero row in column 1 leaves the count at 0 and the array empty.
    ''' </summary>
    Public Sub Salva_Dati()
        Dim i, i_out_Tr As Short
        Dim j, k As Object
        Dim LungTmp As Short

        For i = 1 To Fg2.Rows.Count - 1
            If Val(Fg2(i, 1)) = 0 Then
                LungTmp = i - 1
                Exit For
            End If
        Next i

        ' Indices 0..LungTmp with 0 unused, matching how Carica_Dati reads from index 1.
        ReDim DatiPluviometrici(LungTmp)
        For i = 1 To LungTmp
            DatiPluviometrici(i).Anno = Val(Fg2(i, 1))
            DatiPluviometrici(i).P_Durata1H = ValR(Fg2(i, 2))
            DatiPluviometrici(i).P_Durata3H = ValR(Fg2(i, 3))
            DatiPluviometrici(i).P_Durata6H = ValR(Fg2(i, 4))
            DatiPluviometrici(i).P_Durata12H = ValR(Fg2(i, 5))
            DatiPluviometrici(i).P_Durata24H = ValR(Fg2(i, 6))
        Next i

        For i = 1 To Fg3.Rows.Count - 1
            If Val(Fg3(i, 1)) = 0 Then
                i_out_Tr = i - 1
                Exit For
            End If
        Next i

        ' The length follows Fg3, while a, n and the fitted depths are read from Fg4 at the same
        ' row numbers, so the two grids must stay row-aligned.
        ReDim Legge_Pioggia(i_out_Tr)
        For i = 1 To i_out_Tr
            ' ReDim created new entries, so each needs Initialize before its Altezze table is
            ' written.
            Legge_Pioggia(i).Initialize()
            Legge_Pioggia(i).TempoRitorno = Val(Fg3(i, 1))
            j = 0
            For k = 2 To 6
                j = j + 1
                Legge_Pioggia(i).Altezze(j, 1) = ValR(Fg3(i, k))
                Legge_Pioggia(i).Altezze(j, 2) = ValR(Fg4(i, k))
            Next k
            Legge_Pioggia(i).a = ValR(Fg4(i, 7))
            Legge_Pioggia(i).n = ValR(Fg4(i, 8))
        Next i

    End Sub
    ''' <summary>
    ''' Copies the selection of the focused grid, falling back to Fg2 when focus is on any other
    ''' control.
    ''' </summary>
    Public Sub mnucopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnucopy.Click
        ' lancia la routine di GLIST che copia il testo dalla grid
        On Error Resume Next
        Dim ff As C1.Win.FlexGrid.C1FlexGrid = Fg2
        If Me.ActiveControl.Name = "Fg3" Then ff = Fg3
        If Me.ActiveControl.Name = "Fg4" Then ff = Fg4
        Call Flex_Copia_Incolla_Seleziona(ff, OPERAZIONEFLEX.FLxCOPIA, False)

    End Sub
	
	''' <summary>
	''' Recalculates every filled Fg3 row, up to the row before the first zero T.
	''' </summary>
	Private Sub mnuricalcola_Click()
		
		Dim i_out_Tr As Integer
		Dim i As Object
		
        For i = 1 To Fg3.Rows.Count - 1
            If Val(Fg3(i, 1)) = 0 Then
                i_out_Tr = i - 1
                Exit For
            End If
        Next i

        Call Ricalcola_LeggePioggia_Qmax(1, i_out_Tr)
    End Sub

    ''' <summary>
    ''' Computes, per duration column of Fg2, the mean, the sample standard deviation σ, K = 1.283/σ
    ''' and the mode u = mean − 0.5772/K of the yearly maxima (the moment estimates of a Gumbel
    ''' distribution used by Hmax), and writes them into fg22 rows 1 to 4.
    ''' </summary>
    Private Sub SSCalcolo_Click()
        Dim i, i_pr As Short
        Dim ris, K_DevStd, gamma As Object
        Dim Media_Unita, Media_Tre, Media_Sei, Media_Dodici, Media_Ventiquattro As Object
        Dim i_Riga, K_Rows As Object

        Dim Hmax_Unita, Hmax_Tre As Single
        Dim Hmax_Sei, Hmax_Dodici, Hmax_Ventiquattro As Single
        Dim Ris_Momento_K_Unita, Ris_Momento_K_Tre, Ris_Momento_K_Sei As Object
        Dim Ris_Momento_M_Unita, Ris_Momento_M_Tre As Object

        '-----------------------------------------

        With Fg2
        For i = 1 To Fg2.Rows.Count - 1
            If Val(Fg2(i, 1)) = 0 Then
                i_pr = i - 1
                Exit For
            End If
        Next i

        If i_pr > 0 Then
            ' inizializza
            Hmax_Unita = 0
            Hmax_Tre = 0
            Hmax_Sei = 0
            Hmax_Dodici = 0
            Hmax_Ventiquattro = 0
            Ris_Momento_K_Unita = 0
            Ris_Momento_M_Unita = 0
            Ris_Momento_K_Tre = 0
            Ris_Momento_M_Tre = 0
            Ris_Momento_K_Sei = 0

            For i = 1 To i_pr
                Hmax_Unita = Hmax_Unita + ValR(Fg2(i, 2))
                Hmax_Tre = Hmax_Tre + ValR(Fg2(i, 3))
                Hmax_Sei = Hmax_Sei + ValR(Fg2(i, 4))
                Hmax_Dodici = Hmax_Dodici + ValR(Fg2(i, 5))
                Hmax_Ventiquattro = Hmax_Ventiquattro + ValR(Fg2(i, 6))

                ' The sum-of-squares variables do not follow their names: K_Unita holds column 2,
                ' M_Unita column 3, K_Tre column 4, M_Tre column 5 and K_Sei column 6, and each is
                ' paired below with the sum of the same column.
                Ris_Momento_K_Unita = Ris_Momento_K_Unita + ValR(Fg2(i, 2)) ^ 2
                Ris_Momento_M_Unita = Ris_Momento_M_Unita + ValR(Fg2(i, 3)) ^ 2

                Ris_Momento_K_Tre = Ris_Momento_K_Tre + ValR(Fg2(i, 4)) ^ 2
                Ris_Momento_M_Tre = Ris_Momento_M_Tre + ValR(Fg2(i, 5)) ^ 2

                Ris_Momento_K_Sei = Ris_Momento_K_Sei + ValR(Fg2(i, 6)) ^ 2

            Next i

            K_Rows = i_pr

            With fg22
                i_Riga = 1
                ' Needs at least two years, since σ divides by N−1, and nonzero sums for every
                ' duration; otherwise fg22 and the row indices keep their previous contents.
                If i_pr >= 2 And Hmax_Unita <> 0 And Hmax_Tre <> 0 And _
                    Hmax_Sei <> 0 And Hmax_Dodici <> 0 And Hmax_Ventiquattro <> 0 Then

                    Call Flex_LetCellGrassetto(fg22, i_Riga, 1, i_Riga, 6, True)
                    Call Flex_LetCellBackColor(fg22, i_Riga, 1, i_Riga, 6, System.Drawing.ColorTranslator.FromOle(&HE0E0E0))

                    Call Flex_LetCellGrassetto(fg22, i_Riga + 2, 1, i_Riga + 2, 6, True)
                    Call Flex_LetCellBackColor(fg22, i_Riga + 2, 1, i_Riga + 2, 6, System.Drawing.ColorTranslator.FromOle(&HE0E0E0))

                    fg22(i_Riga, 1) = Lr(50502, "")

                    Media_Unita = Hmax_Unita / K_Rows
                    fg22(i_Riga, 2) = Math.Round(Media_Unita, 4)
                    Media_Tre = Hmax_Tre / K_Rows
                    fg22(i_Riga, 3) = Math.Round(Media_Tre, 4)
                    Media_Sei = Hmax_Sei / K_Rows
                    fg22(i_Riga, 4) = Math.Round(Media_Sei, 4)
                    Media_Dodici = Hmax_Dodici / K_Rows
                    fg22(i_Riga, 5) = Math.Round(Media_Dodici, 4)
                    Media_Ventiquattro = Hmax_Ventiquattro / K_Rows
                    fg22(i_Riga, 6) = Math.Round(Media_Ventiquattro, 4)

                    i_Riga = i_Riga + 1
                    ' K and mode end up in rows 3 and 4, which Ricalcola_LeggePioggia_Qmax reads
                    ' through these fields.
                    IndiceRigaK = i_Riga + 1
                    IndiceRigaM = i_Riga + 2

                    fg22(i_Riga, 1) = "[ ln(Hmax(" & 1 & " ora))" + vbCrLf + "+ln(Hmax(" & 3 & " ora))" + vbCrLf + "+ln(Hmax(" & 3 * 2 & " ore))" + vbCrLf + "+ln(Hmax(" & 3 * 4 & " ore))" + vbCrLf + "+ln(Hmax(" & 3 * 8 & " ore)) ]/5"
                    fg22(i_Riga + 1, 1) = "K=[ ln(Hmax(" & 1 & " ora))-ln(K) ]^2" + vbCrLf + "+[ ln(Hmax(" & 3 & " ora))-ln(K) ]^2" + vbCrLf + "+[ ln(Hmax(" & 3 * 2 & " ore))-ln(K) ]^2" + vbCrLf + "+[ ln(Hmax(" & 3 * 4 & " ore))-ln(K) ]^2" + vbCrLf + "+[ ln(Hmax(" & 3 * 8 & " ore))-ln(K) ]^2"
                    fg22(i_Riga + 2, 1) = ""

                    ' σ from running sums: sqrt((N·Σx² − (Σx)²)/(N(N−1))). For 1-hour maxima 20,
                    ' 30, 40: sqrt((3·2900 − 8100)/6) = 10, so K = 0.1283 and u = 30 −
                    ' 0.5772/0.1283 ≈ 25.50.
                    gamma = Math.Sqrt((K_Rows * Ris_Momento_K_Unita - (Hmax_Unita ^ 2)) / (K_Rows * (K_Rows - 1)))


                    ' Columns are filled left to right inside nested tests on σ, so a non-positive
                    ' σ in column 2, 4, 5 or 6 leaves that column and every later one with their
                    ' previous values.
                    If gamma > 0 Then
                        K_DevStd = (1.283! / gamma)
                        ris = Media_Unita - (0.5772! / K_DevStd)


                        fg22(i_Riga, 2) = Math.Round(gamma, 4)
                        fg22(i_Riga + 1, 2) = Math.Round(K_DevStd, 4)
                        fg22(i_Riga + 2, 2) = Math.Round(ris, 4)

                        If gamma > 0 Then
                            gamma = Math.Sqrt((K_Rows * Ris_Momento_M_Unita - (Hmax_Tre ^ 2)) / (K_Rows * (K_Rows - 1)))

                            K_DevStd = (1.283! / gamma)
                            ris = Media_Tre - (0.5772! / K_DevStd)


                            fg22(i_Riga, 3) = Math.Round(gamma, 4)
                            fg22(i_Riga + 1, 3) = Math.Round(K_DevStd, 4)
                            fg22(i_Riga + 2, 3) = Math.Round(ris, 4)

                            gamma = Math.Sqrt((K_Rows * Ris_Momento_K_Tre - (Hmax_Sei ^ 2)) / (K_Rows * (K_Rows - 1)))


                            If gamma > 0 Then

                                K_DevStd = (1.283! / gamma)
                                ris = Media_Sei - (0.5772! / K_DevStd)


                                fg22(i_Riga, 4) = Math.Round(gamma, 4)
                                fg22(i_Riga + 1, 4) = Math.Round(K_DevStd, 4)
                                fg22(i_Riga + 2, 4) = Math.Round(ris, 4)

                                gamma = Math.Sqrt((K_Rows * Ris_Momento_M_Tre - (Hmax_Dodici ^ 2)) / (K_Rows * (K_Rows - 1)))


                                If gamma > 0 Then
                                    K_DevStd = (1.283! / gamma)
                                    ris = Media_Dodici - (0.5772! / K_DevStd)


                                    fg22(i_Riga, 5) = Math.Round(gamma, 4)
                                    fg22(i_Riga + 1, 5) = Math.Round(K_DevStd, 4)
                                    fg22(i_Riga + 2, 5) = Math.Round(ris, 4)

                                    gamma = Math.Sqrt((K_Rows * Ris_Momento_K_Sei - (Hmax_Ventiquattro ^ 2)) / (K_Rows * (K_Rows - 1)))


                                    If gamma > 0 Then
                                        K_DevStd = (1.283! / gamma)
                                        ris = Media_Ventiquattro - (0.5772! / K_DevStd)


                                        fg22(i_Riga, 6) = Math.Round(gamma, 4)
                                        fg22(i_Riga + 1, 6) = Math.Round(K_DevStd, 4)
                                        fg22(i_Riga + 2, 6) = Math.Round(ris, 4)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End With
        End If
        End With
    End Sub
    ''' <summary>
    ''' Gumbel quantile for return period tr: returns m − ln(−ln(1 − 1/tr))/K. A negative tr, 0 &lt;
    ''' tr ≤ 1, or K = 0 leave the function at its default result 0.
    ''' </summary>
    Public Function Hmax(ByRef tr As Short, ByRef K As Single, ByRef m As Single) As Single
        On Error Resume Next

        Dim alfa, beta, tr_Bis, ris, G_alfa, G_beta As Double
        Dim n As Double
        Dim ln_R As Double

        alfa = m
        tr_Bis = tr
        G_beta = K

        If tr_Bis < 0 Then
            Exit Function
        End If
        If tr_Bis > 0 Then
            n = 1 / tr_Bis
        End If

        If 1 - n <= 0 Then
            Exit Function
        End If
        ln_R = 1 - n
        ' For tr > 1, −ln(1 − 1/tr) is positive, so the second logarithm is defined; e.g. tr=10
        ' gives −ln 0.9 ≈ 0.10536, whose ln is −2.2504, so the result is m + 2.2504/K.
        ln_R = -Math.Log(ln_R)
        If G_beta = 0 Or ln_R < 0 Then
            Exit Function
        End If
        ln_R = Math.Log(ln_R)

        ris = alfa - (ln_R / G_beta)
        Hmax = ris

    End Function
    ''' <summary>
    ''' Least-squares fit of log10 h = log10 a + n·log10 t through t = 1, 3, 6, 12, 24 hours,
    ''' returning exponent n and coefficient a. Because the centred log10 t values sum to zero, the
    ''' slope is Σ(dev·log10 h)/Σ dev² without centring the depths. Depths that follow an exact law
    ''' return it, e.g. h = 20·t^0.3 yields n = 0.3 and a = 20.
    ''' </summary>
    Public Sub Hcrit_Fattori(ByRef tr As Object, ByRef Hmax_1 As Single, ByRef Hmax_3 As Single, ByRef Hmax_6 As Single, ByRef Hmax_12 As Single, ByRef Hmax_24 As Single, ByRef n As Single, ByRef a As Single)
        Dim db, Media As Object
        Dim Differenza_unitaria, Differenza_3, Differenza_6, Differenza_12, Differenza_24 As Object
        Dim Differenza_unitaria_quadrato, Differenza_3_quadrato, Differenza_6_quadrato, Differenza_12_quadrato, Differenza_24_quadrato As Object
        Dim Cnm_i As Single
        Dim Cnm, Cnm_Molt As Object
        Dim Log_1, Log_3, Log_6, Log_12, Log_24 As Object
        Dim Rapporto_1, Rapporto_3, Rapporto_6, Rapporto_12, Rapporto_24 As Object
        Dim da, i_b, i_a As Object
        '------------

        db = (Log10(1) + Log10(3) + Log10(6) + Log10(12) + Log10(24)) / 5

        ' db is the mean log10 duration, (0 + 0.4771 + 0.7782 + 1.0792 + 1.3802)/5 ≈ 0.7429, and
        ' these differences are the centred x values of the regression.
        Differenza_unitaria = Log10(1) - db
        Differenza_3 = Log10(3) - db
        Differenza_6 = Log10(6) - db
        Differenza_12 = Log10(12) - db
        Differenza_24 = Log10(24) - db


        Differenza_unitaria_quadrato = Differenza_unitaria ^ 2
        Differenza_3_quadrato = Differenza_3 ^ 2
        Differenza_6_quadrato = Differenza_6 ^ 2
        Differenza_12_quadrato = Differenza_12 ^ 2
        Differenza_24_quadrato = Differenza_24 ^ 2

        ' Cnm_i depends only on the fixed durations and is positive, so the test below always
        ' passes and n is always assigned.
        Cnm_i = Differenza_unitaria_quadrato + Differenza_3_quadrato + Differenza_6_quadrato + Differenza_12_quadrato + Differenza_24_quadrato

        ' Log10 returns 0 for a non-positive depth, so a zero or empty depth enters the fit as if
        ' it were a depth of 1.
        Log_1 = Log10(Hmax_1)
        Log_3 = Log10(Hmax_3)
        Log_6 = Log10(Hmax_6)
        Log_12 = Log10(Hmax_12)
        Log_24 = Log10(Hmax_24)

        Media = (Log_1 + Log_3 + Log_6 + Log_12 + Log_24) / 5

        Rapporto_1 = Differenza_unitaria * Log_1
        Rapporto_3 = Differenza_3 * Log_3
        Rapporto_6 = Differenza_6 * Log_6
        Rapporto_12 = Differenza_12 * Log_12
        Rapporto_24 = Differenza_24 * Log_24

        Cnm_Molt = Rapporto_1 + Rapporto_3 + Rapporto_6 + Rapporto_12 + Rapporto_24

        Cnm = Cnm_i
        If Cnm_i Then
            n = (Cnm_Molt / Cnm)
        End If

        i_a = Media
        i_b = n
        da = db

        ' Intercept from the means: log10 a = mean(log10 h) − n·db.
        a = 10 ^ (i_a - (i_b * da))

        '---------------------------------

    End Sub
    ''' <summary>
    ''' Base-10 logarithm through natural logarithms, e.g. 100 gives 2; for x ≤ 0 the function keeps
    ''' its default result 0.
    ''' </summary>
    Public Function Log10(ByRef x As Single) As Single
        If x > 0 Then
            Log10 = (Math.Log(x) / Math.Log(10))
        End If

    End Function
    Public Sub Calcolo_TempoCorrivazione()


    End Sub

    ''' <summary>
    ''' Same recalculation as mnuricalcola_Click, with errors suppressed.
    ''' </summary>
    Private Sub SSCommand2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SSCommand2.Click
        Dim i As Integer
        Dim i_out_Tr As Integer

        On Error Resume Next

        For i = 1 To Fg3.Rows.Count - 1
            If Val(Fg3(i, 1)) = 0 Then
                i_out_Tr = i - 1
                Exit For
            End If
        Next i

        Call Ricalcola_LeggePioggia_Qmax(1, i_out_Tr)
    End Sub

    ''' <summary>
    ''' Selecting tab 1 rebuilds the chart and tab 2 saves and prints, so both reflect the current
    ''' grid values each time they are opened.
    ''' </summary>
    Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SSTab1.SelectedIndexChanged
        Static PreviousTab As Short = SSTab1.SelectedIndex

        If SSTab1.SelectedIndex = 1 Then
            Call SSCommand1_ClickEvent(SSCommand1, New System.EventArgs)
        ElseIf SSTab1.SelectedIndex = 2 Then

            Call CmdStampa_ClickEvent(CmdStampa, New System.EventArgs)
        End If

        PreviousTab = SSTab1.SelectedIndex
    End Sub
	Private Sub Text1_Change(ByRef Index As Short)
        If Index <= 4 Then
            Call Calcolo_TempoCorrivazione()
        End If

        Call Ricalcola_Qmax()
    End Sub

    Private Sub MSChart1_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MSChart1.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            mnuesportaG.Show(System.Windows.Forms.Control.MousePosition)
        End If
    End Sub
	
    ''' <summary>
    ''' Rebuilds the chart from scratch with one line per Legge_Pioggia entry plotting a·t^n for t =
    ''' 1 to 120 hours, on logarithmic axes where each law appears as a straight line of slope n.
    ''' </summary>
    Private Sub SSCommand1_ClickEvent(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SSCommand1.Click
        Dim n_rows, row, i, k, ore, n_Tr As Integer
        Dim a, n, Hmax As Single
        Dim MyFont As New System.Drawing.Font("Arial", 10, FontStyle.Bold)

        ' vengono eliminati titoli e serie
        MSChart1.Series.Clear()
        MSChart1.ChartAreas.Clear()
        MSChart1.Legends.Clear()
        MSChart1.Titles.Clear()

        ' assi del grafico
        Dim MyArea As New System.Windows.Forms.DataVisualization.Charting.ChartArea
        MSChart1.ChartAreas.Add(MyArea)

        MyArea.AxisY.Title = "Precipitazione incrementale [mm]"
        MyArea.AxisY.TitleFont = MyFont

        MyArea.AxisX.Title = Lr(50504, "")
        MyArea.AxisX.TitleFont = MyFont

        ' titolo
        MSChart1.Titles.Add(Lr(50150, ""))
        MSChart1.Titles.Item(0).Font = MyFont

        'istanza di una nuova etichetta alla collezione Legends
        Dim lgnd As System.Windows.Forms.DataVisualization.Charting.Legend

        lgnd = New System.Windows.Forms.DataVisualization.Charting.Legend("default")
        MSChart1.Legends.Add(lgnd)

        ' richiama la sub che aggiorna l'array
        Call Salva_Dati()

        ' 120 points at one-hour steps; e.g. a=30, n=0.3 reaches 30·120^0.3 ≈ 126 at the last
        ' point.
        n_rows = 120

        row = 1

        ' After Salva_Dati the entry count equals the number of filled Fg3 rows.
        n_Tr = UBound(Legge_Pioggia)
        If n_Tr Then

            'imposta la scala logaritmica sull'asse delle ascisse
            MSChart1.ChartAreas.Item(0).AxisX.IsLogarithmic = True
            MSChart1.ChartAreas.Item(0).AxisY.IsLogarithmic = True
            For i = 1 To n_Tr

                'istanza della serie che deve essere aggiunta alla collezione Series
                Dim s As New System.Windows.Forms.DataVisualization.Charting.Series

                s.Name = i.ToString()


                s.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line

                a = Legge_Pioggia(i).a
                n = Legge_Pioggia(i).n

                ' The test is made per entry, so a zero a in any entry also discards the series
                ' already drawn for earlier ones.
                If a = 0 Then

                    ' Se la.count volte  In Legge_Pioggia è ZERO la routine pulisce il grafico periodi rari
                    MSChart1.Series.Clear()
                    MSChart1.ChartAreas.Clear()
                    MSChart1.Legends.Clear()
                    Exit Sub

                End If

                ' An exponent above 20 stops adding series, keeping those already drawn.
                If n > 20 Then
                    Exit For
                End If

                k = 0

                For ore = 1 To n_rows Step row

                    Hmax = a * ore ^ n
                    k = k + 1
                    'set the x and y values
                    s.Points.AddXY(ore, Hmax)
                Next

                ' ora posso aggiungere la serie al grafico
                MSChart1.Series.Add(s)

                a = Legge_Pioggia(i).a
                n = Legge_Pioggia(i).n

                s.Legend = "default"

                ' set whether data points are labeled in the legend
                s.IsVisibleInLegend = "True"

                ' set the text of the legend label for the series
                s.LegendText = Format(a, "0.000") & " * T^" & Lr(50504, "") & "" & Format(n, "0.000") & "   T=" & Legge_Pioggia(i).TempoRitorno & "a"

            Next
        End If
    End Sub

    Private Sub Frame1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame1.Enter

    End Sub
End Class
