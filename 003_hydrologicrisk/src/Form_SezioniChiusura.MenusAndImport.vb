' Handles grid edits, menu commands and control events of the closing-section form, and adds a few
' helpers for the CAD canvas. Edits to the section grid Fg2 are saved with Save_Fg2 and then shown
' again through ZoomCenter and Redraw1. Importing the previous section fills VV and the wet-index
' box before Load_Fg2 and the same zoom and redraw run. A text file fills the roughness grid
' Fg2_Strickler. The tab change, the recalculate button and the TxtV1 boxes all run
' Calcolo_Portata_Strickler. The handlers share the form's current section SezCorrente inside
' Bacino(1), the CAD document and the Skip flag.
Imports hydrologicrisk.DirectCadConnect
Imports hydrologicrisk.DirectCadConnect.WinFormsUserControls.TextBox_UC

Imports Geostru.xDirectCad
Imports Geostru.xDirectCad.GeoStruCad
Imports Geostru.xDirectCad.PrintValues
Imports Geostru.xDirectCad.CurveValues
Imports Geostru.xDirectCad.Entities
Imports Geostru.xDirectCad.Blocks

Partial Friend Class Form_SezioniChiusura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills a blank number in column 1 with the previous row's number plus one, so a row edited
    ''' after row 4 becomes 5. It saves and redraws only when the number is positive and both column
    ''' 2 and column 3 are nonzero.
    ''' </summary>
    Private Sub Fg2_AfterEdit(eventSender As Object, eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Fg2.AfterEdit
        If Fg2.Row > 1 Then
            If CStr(Fg2.Item(Fg2.Row, 1)) = "" Then
                Fg2.Item(Fg2.Row, 1) = Val(Fg2.Item(Fg2.Row - 1, 1)) + 1
            End If
        End If
        ' This is reached with a blank cell only when Row is 1 or less, because the block above
        ' has already filled any later row. It copies the value of row Row-1.
        If CStr(Fg2.Item(Fg2.Row, 1)) = "" Then
            Fg2.Item(Fg2.Row, 1) = Fg2.Item(Fg2.Row - 1, 1)
        End If
        Dim bl As Boolean
        bl = IIf(Val(Fg2.Item(Fg2.Row, 1)) > 0, True, False)
        If bl = True And ValR(Fg2.Item(Fg2.Row, 2)) <> 0 And ValR(Fg2.Item(Fg2.Row, 3)) <> 0 Then
            Save_Fg2()
            ZoomCenter(0)
            Redraw1()
        End If

    End Sub

    ''' <summary>
    ''' Ins (45) opens as many blank rows as the selection is tall. Del (46) removes the selected
    ''' rows when the selection spans several columns, and otherwise clears only the current cell.
    ''' On Error Resume Next makes writes past the grid's last row fail silently.
    ''' </summary>
    Private Sub FgX_KeyDown(ByRef FG2 As C1.Win.FlexGrid.C1FlexGrid, ByRef KeyCode As Short, ByRef Shift As Short, Optional ByRef RinumeraColonna As Boolean = True)
        On Error Resume Next
        Dim i, j, k, nriga, DeltaR As Short

        Select Case KeyCode
            Case 45 'Ins
                ' nriga is the last filled row, one before the first row whose column 1 is blank.
                ' If no such row is found it stays 0.
                For k = 1 To FG2.Rows.Count - 1
                    If CStr(FG2.Item(k, 1)) = "" Then
                        nriga = k - 1
                        Exit For
                    End If
                Next k

                ' Example with rows 1 to 5 filled, Row=2 and RowSel=3: DeltaR is 2, rows 5 down to
                ' 2 are copied to 7 down to 4, rows 2 and 3 are cleared, and rows 1 to 7 are
                ' renumbered. The copy runs bottom-up so no row is overwritten before it is moved.
                DeltaR = FG2.RowSel - FG2.Row + 1
                For i = nriga To FG2.Row Step -1
                    For j = 1 To FG2.Cols.Count - 1
                        FG2.Item(i + DeltaR, j) = FG2.Item(i, j)
                    Next j
                Next i

                For j = FG2.Row To FG2.RowSel
                    For i = 1 To FG2.Cols.Count - 1
                        FG2.Item(j, i) = ""
                    Next
                Next

                If RinumeraColonna = True Then
                    For i = 1 To nriga + DeltaR
                        FG2.Item(i, 1) = i
                    Next i
                End If

            Case 46 'del

                ' A selection that spans more than one column means whole rows are deleted. Here
                ' the end of the data is the first row whose column 1 evaluates to 0.
                If FG2.ColSel <> FG2.Col Then
                    For i = 1 To FG2.Rows.Count
                        If Val(FG2.Item(i, 1)) = 0 Then
                            nriga = i - 1
                            Exit For
                        End If
                    Next i
                    ' Example with rows 1 to 5 filled, Row=2 and RowSel=3: rows 2 to 5 take the
                    ' contents of rows 4 to 7, so old rows 4 and 5 move up. Rows 4 and 5 then
                    ' receive blank rows 6 and 7, and the recount finds 3 filled rows.
                    DeltaR = FG2.RowSel - FG2.Row + 1
                    For j = FG2.Row To nriga
                        For i = 1 To FG2.Cols.Count - 1
                            FG2.Item(j, i) = FG2.Item(j + DeltaR, i)
                        Next
                    Next
                    For k = 1 To FG2.Rows.Count
                        If Val(FG2.Item(k, 1)) = 0 Then
                            nriga = k - 1
                            Exit For
                        End If
                    Next k
                    If RinumeraColonna = True Then
                        For i = 1 To nriga
                            ' Only non-blank cells are renumbered, so gaps in column 1 stay blank.
                            If Not CStr(FG2.Item(i, 1)) = "" Then FG2.Item(i, 1) = i
                        Next i
                    End If
                Else
                    FG2.Item(FG2.Row, FG2.Col) = ""
                End If

        End Select

    End Sub

    Private Sub FRM_SEZCHIUSURA_FormClosed(eventSender As Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        DisabilitaTab()
        OpenWindow = False
    End Sub

    ''' <summary>
    ''' Tab 2 refreshes the prerequisite warnings, and tab 3 recalculates the discharge each time it
    ''' is shown.
    ''' </summary>
    Private Sub Frame1_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles Frame1.SelectedIndexChanged
        Select Case Frame1.SelectedIndex
            Case 2
                ControllaPrerequisitiPortata()
            Case 3
                Calcolo_Portata_Strickler()
        End Select
    End Sub

    ''' <summary>
    ''' Check1 is cleared before Command1's handler runs, so that handler always sees it unchecked.
    ''' </summary>
    Private Sub Label17_Click(eventSender As Object, eventArgs As EventArgs) Handles Label17.Click
        Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
        Command1_Click(Command1, New System.EventArgs())
    End Sub

    Private Sub Label17_MouseMove(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label17.MouseMove
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = VB6Replacer.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6Replacer.PixelsToTwipsY(eventArgs.Y)
        ' The label font is underlined while the pointer moves over it. The converted button,
        ' shift and position values are not read here.
        Label17.Font = VB6Replacer.FontChangeUnderline(Label17.Font, True)
    End Sub

    Private Sub Label21_MouseMove(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label21.MouseMove
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = VB6Replacer.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6Replacer.PixelsToTwipsY(eventArgs.Y)
        Label21.Font = VB6Replacer.FontChangeUnderline(Label21.Font, True)
    End Sub

    Public Sub mnucopia_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mnucopia.Click
        Dim i As Short
        Dim nriga As Short

        ' The default of all rows is kept when no row has a zero in column 1. Otherwise only the
        ' rows before the first such row are passed to Copy_Grid.
        nriga = Fg2.Rows.Count - 1
        For i = 1 To Fg2.Rows.Count - 1
            If Val(Fg2.Item(i, 1)) = 0 Then
                nriga = i - 1
                Exit For
            End If
        Next i
        Call Copy_Grid(Fg2, nriga)
    End Sub

    Public Sub mnudxf_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mnudxf.Click
        Export_DXF()
    End Sub

    Public Sub mnueliminaquote_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mnueliminaquote.Click
        ' Clears the check box in column 4 for rows 1 to the last row of the grid.
        Flex_LetCellChecked(Fg2, 1, 4, Fg2.Rows.Count - 1, 4, C1.Win.FlexGrid.CheckEnum.Unchecked)

    End Sub

    ''' <summary>
    ''' Copies FgQ into FgQV cell by cell. The bounds come from FgQV, so FgQ needs at least as many
    ''' rows and columns.
    ''' </summary>
    Public Sub mnuimportaA_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mnuimportaA.Click

        Dim nrow As Integer
        Dim ncol As Integer
        Dim Fg(FgQ.Rows.Count - 1, FgQ.Cols.Count - 1) As Object
        For I = 1 To FgQV.Rows.Count - 1
            For J = 1 To FgQV.Cols.Count - 1
                FgQV.Item(I, J) = FgQ.Item(I, J)
            Next
        Next
    End Sub

    Public Sub mnuincolla_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mnuincolla.Click

        ' Pastes into Fg2 through the shared grid copy-and-paste routine.
        Flex_Copia_Incolla_Seleziona(Fg2, OPERAZIONEFLEX.flxINCOLLA, False)
    End Sub

    Public Sub mnuquotatutto_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mnuquotatutto.Click
        Flex_LetCellChecked(Fg2, 1, 4, Fg2.Rows.Count - 1, 4, C1.Win.FlexGrid.CheckEnum.Checked)
    End Sub

    ''' <summary>
    ''' Loads the geometry of the previous closing section into the current one. Section 1 has no
    ''' predecessor, so the method returns there.
    ''' </summary>
    Public Sub mnusezioneinport_Click(eventSender As Object, eventArgs As System.EventArgs) Handles mnusezioneinport.Click
        On Error GoTo L0

        If SezCorrente <= 1 Then Exit Sub

        ' VV and the wet-index text must be set before Load_Fg2 runs. Any error jumps to the
        ' message box at L0.
        CopyArrayNET(Bacino(1).SezioniChiusura(SezCorrente - 1).Sezione.Coordinate, VV)
        _Text1_3.Text = Bacino(1).SezioniChiusura(SezCorrente - 1).Sezione.IndiciSezioneWet

        Load_Fg2()

        Call ZoomCenter(2)
        Call Redraw1()
        Exit Sub
L0:
        MsgBox(Lr(50435, ""), MsgBoxStyle.Information, Nothing)
    End Sub


    Private Sub Option1_CheckedChanged(eventSender As Object, eventArgs As System.EventArgs) Handles _Option1_4.CheckedChanged, _Option1_3.CheckedChanged, _Option1_2.CheckedChanged, _Option1_1.CheckedChanged
        ' CheckedChanged also fires on the button being unchecked, so only the button turning on
        ' acts.
        If eventSender.Checked Then
            Dim Index As Short
            If eventSender Is _Option1_1 Then
                Index = 1
            End If
            If eventSender Is _Option1_2 Then
                Index = 2
            End If
            If eventSender Is _Option1_3 Then
                Index = 3
            End If
            If eventSender Is _Option1_4 Then
                Index = 4
            End If
            Dim bb As Boolean = False
            ' Disables labels 0 to 13 and text boxes 1 to 7 first, then enables one group. Option
            ' 1 enables label 0 to 1 and text box 1; option 2 labels 2 to 5 and boxes 2 to 3;
            ' option 3 labels 6 to 11 and boxes 4 to 6; option 4 labels 12 to 13 and box 7.
            GoSub_TTL(0, 13, 1, 7, bb)
            Select Case Index
                Case 1
                    bb = True
                    GoSub_TTL(0, 1, 1, 1, bb)
                Case 2
                    bb = True
                    GoSub_TTL(2, 5, 2, 3, bb)
                Case 3
                    bb = True
                    GoSub_TTL(6, 11, 4, 6, bb)

                Case 4
                    bb = True
                    GoSub_TTL(12, 13, 7, 7, bb)
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Sets Enabled to bb for labels iL1 to iL2 and text boxes iT1 to iT2. An index with no
    ''' matching case, such as label 14 to 17 or text box 8, is ignored.
    ''' </summary>
    Private Sub GoSub_TTL(ByRef iL1 As Short, ByRef iL2 As Short, ByRef iT1 As Short, ByRef iT2 As Short, ByRef bb As Boolean)

        For I = iL1 To iL2
            Select Case I
                Case 0
                    _LblT_0.Enabled = bb
                Case 1
                    _LblT_1.Enabled = bb
                Case 2
                    _LblT_2.Enabled = bb
                Case 3
                    _LblT_3.Enabled = bb
                Case 4
                    _LblT_4.Enabled = bb
                Case 5
                    _LblT_5.Enabled = bb
                Case 6
                    _LblT_6.Enabled = bb
                Case 7
                    _LblT_7.Enabled = bb
                Case 8
                    _LblT_8.Enabled = bb
                Case 9
                    _LblT_9.Enabled = bb
                Case 10
                    _LblT_10.Enabled = bb
                Case 11
                    _LblT_11.Enabled = bb
                Case 12
                    _LblT_12.Enabled = bb
                Case 13
                    _LblT_13.Enabled = bb
                Case 18
                    _LblT_18.Enabled = bb
                Case 19
                    _LblT_19.Enabled = bb
            End Select
        Next I
        For I = iT1 To iT2
            Select Case I
                Case 0
                    _TxtT_0.Enabled = bb
                Case 1
                    _TxtT_1.Enabled = bb
                Case 2
                    _TxtT_2.Enabled = bb
                Case 3
                    _TxtT_3.Enabled = bb
                Case 4
                    _TxtT_4.Enabled = bb
                Case 5
                    _TxtT_5.Enabled = bb
                Case 6
                    _TxtT_6.Enabled = bb
                Case 7
                    _TxtT_7.Enabled = bb
            End Select
        Next I
    End Sub


    Private Sub PushButtonRicalcola_Click(eventSender As Object, eventArgs As System.EventArgs) Handles PushButtonRicalcola.Click
        Calcolo_Portata_Strickler()
    End Sub

    Private Sub SSCommand1_Click(eventSender As Object, eventArgs As System.EventArgs) Handles SSCommand1.Click
        Dim filnam As String
        Dim fnn As Short
        Dim testo As String
        Dim Parm As Object
        Dim Y As Short
        ' Loads the roughness table from the file at ReadPath(gk(97162)) into Fg2_Strickler, one
        ' line per row starting at row 1. A missing file shows a message and leaves the grid
        ' unchanged.
        If Check1.Checked = True Then Check1.Checked = False

        On Error Resume Next


        filnam = ReadPath(gk(97162))
        If Not FileExists(filnam) Then
            MsgBox(Lr(50436, ""), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If

        fnn = FreeFile()
        Y = 0
        On Error GoTo L0

        FileOpen(fnn, filnam, OpenMode.Input)
        Do While Not EOF(fnn)
            testo = LineInput(fnn)

            ' A line that starts with the marker gk(97180) marks its row as bold. The marker is
            ' then removed from every position in the line.
            Dim grassetto As Boolean = (Strings.Left(testo, 1) = gk(97180))
            testo = Replace(testo, gk(97180), "")
            ' An empty line is replaced by gk(97189) so that Split still yields a first element
            ' for column 1.
            If Len(testo) = 0 Then testo = gk(97189)
            Parm = Split(testo, gk(97199))
            Y = Y + 1
            Fg2_Strickler.Item(Y, 1) = Parm(0)

            ' Column 2 is filled only when the line contains the separator gk(97199). Any text
            ' after a second separator is dropped.
            If UBound(Parm) > 0 Then
                Fg2_Strickler.Item(Y, 2) = Parm(1)
            End If
            If grassetto Then
                Flex_LetCellGrassetto(Fg2_Strickler, Y, 1, Y, Fg2_Strickler.Cols.Count - 1, True)
            End If
        Loop
        FileClose(fnn)

        Call MostraTabella(True)
        Exit Sub
' Any error while reading skips the failing statement and continues with the next one.
L0:
        Resume Next

    End Sub

    Private Sub SSTabScabrezza_DoubleClick(eventSender As Object, eventArgs As EventArgs) Handles SSTabScabrezza.DoubleClick
        ' Passes False to MostraTabella, while the file loader passes True after filling the grid.
        Call MostraTabella(False)
    End Sub

    Private Sub SSTabScabrezza_MouseMove(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles SSTabScabrezza.MouseMove
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = VB6Replacer.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6Replacer.PixelsToTwipsY(eventArgs.Y)
        SSTabScabrezza.Cursor = System.Windows.Forms.Cursors.Arrow
    End Sub

    Private Sub Text1_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles _Text1_1.TextChanged, _Text1_2.TextChanged, _Text1_3.TextChanged
        Dim Index As Short
        If eventSender Is _Text1_1 Then
            Index = 1
        End If
        If eventSender Is _Text1_2 Then
            Index = 2
        End If
        If eventSender Is _Text1_3 Then
            Index = 3
        End If
        ' While Skip is set, changes made by code are not written back and nothing is redrawn.
        If Skip = True Then Exit Sub
        If Index = 1 Then
            TitoloSezezione = _Text1_1.Text
            Bacino(1).SezioniChiusura(SezCorrente).Nome = TitoloSezezione
            Redraw1()
        ElseIf Index = 2 And ValR(_Text1_2.Text) <> 0 Then
            Ypm = ValR(_Text1_2.Text)
            Yp1 = Ypm
            Yp2 = Ypm
            Call ZoomCenter(0)
            Call Redraw1()
        Else
            Redraw1()
        End If
    End Sub

    ''' <summary>
    ''' Uses the shoelace formula on vertices 1 to UBound(x). Index 0 is unused, and the last point
    ''' must repeat the first or the closing edge is left out.
    ''' </summary>
    Sub XYG(ByRef x() As Double, ByRef Y() As Double, ByRef Area As Single, ByRef Xg As Single, ByRef Yg As Single)
        Dim A As Single
        Dim Xgg As Single
        Dim Ygg As Single
        Area = 0
        Xg = 0
        Yg = 0
        For I = 1 To UBound(x) - 1
            ' Example with the square (0,0),(1,0),(1,1),(0,1),(0,0) in indices 1 to 5: the edge
            ' terms A are 0, 0.5, 0.5 and 0. That gives Area 1, Xgg 0.5 and Ygg 0.5, so the
            ' centroid is (0.5, 0.5).
            A = (-x(I + 1) * Y(I) + x(I) * Y(I + 1)) / 2
            Area = Area + A
            Xgg = Xgg + A * (x(I) + x(I + 1)) / 3
            Ygg = Ygg + A * (Y(I) + Y(I + 1)) / 3


        Next
        ' Division uses the signed area, so the centroid is right for either vertex order. A zero
        ' area leaves Xg and Yg at 0.
        If Area <> 0 Then
            Xg = Xgg / Area
            Yg = Ygg / Area
        End If
        ' Only the returned area is made positive.
        Area = Math.Abs(Area)

    End Sub

    Private Sub TxtPortataVerifica_Change()

    End Sub

    Private Sub TxtQe_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles TxtQe.TextChanged
        ' While Check1 is checked, a new TxtQe value reruns the Check1 handler.
        If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
            Call Check1_CheckStateChanged(Check1, New System.EventArgs())
        End If
    End Sub

    Private Sub TxtV1_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles _TxtV1_0.TextChanged, _TxtV1_1.TextChanged
        ' Any keystroke in either TxtV1 box recalculates the discharge.
        Call Calcolo_Portata_Strickler()
    End Sub

    Public Function FormatColor(ByRef clr As Integer) As String
        ' Pads the hex value to 8 digits, so 255 gives "FF", then "000000FF", then
        ' "<ffffffff;000000FF>". A negative value already yields 8 digits.
        Dim value As String = Hex(clr)
        If Len(value) < 8 Then
            value = New String("0"c, 8 - Len(value)) & value
        End If
        Return "<ffffffff;" & value & ">"
    End Function

    Sub InitCad()
        ' The licence is set before Init binds the document to Canvas. IsLoading is left True
        ' here.
        CAD = Canvas.ActiveDocument
        CAD.License = "QueequeG"
        CAD.Init(Canvas)
        IsLoading = True
        CAD.BackColor = Color.White
        CAD.ShowRulers = True
    End Sub

    Private Sub Command10_Click(sender As Object, e As EventArgs) Handles Command10.Click
    End Sub

    Sub SetupDTMExtents()
        CAD.SetAsDefaultCad()
        ' Sets the drawing window to the dExt bounds and then zooms out one step, which leaves a
        ' margin around the extents.
        CAD.SetBoxWindow(dExt.Min.X, dExt.Min.Y, dExt.Max.X, dExt.Max.Y)
        Canvas.ZoomOut()
    End Sub


    Sub CheckZoom()
    End Sub

    Sub SetZoomWin(ByRef x1 As Single, ByRef y1 As Single, ByRef x As Single, ByRef Y As Single)
        Dim p1, p2 As Coord
        ' Converts the pixel corners to drawing coordinates before applying the view. SetViewPort
        ' runs after SetView, and the redraw comes last.
        p1.X = CAD.xPixToPt(x1)
        p1.Y = CAD.yPixToPt(y1)
        p2.X = CAD.xPixToPt(x)
        p2.Y = CAD.yPixToPt(Y)
        CAD.SetView(p1.X, p1.Y, p2.X, p2.Y)
        CAD.SetViewPort()
        Redraw1()
    End Sub

    Private Sub PrintPreview()
        ' ZoomAll runs before the preview is built. The settings ask for millimetres and
        ' landscape, and Using disposes the dialog after it closes.
        Canvas.ZoomAll()
        Dim settings As New GCadPrint.GCadPrintSettings(Geostru.Translation.ClassTranslate.Translate().CurrentLanguage, PrintValues.DrawMeasureUnits.UNT_MILLIMETERS, 0, 100, PrintValues.DrawingPosition.ORT_Landscape, 1, 1)
        Using PreviewPrint As New GCadPrint(CAD, settings)
            PreviewPrint.ShowDialog()
        End Using
    End Sub

    Private Sub ControllaPrerequisitiPortata()
        ' Resets both warnings before deciding which to show.
        B_WarningLeggePioggia.Visible = False
        B_WarningVerificheIdrauliche.Visible = False
        B_WarningVerificheIdrauliche.Enabled = False

        ' Verifica se la legge di pioggia è stata inserita.
        If UBound(DatiPluviometrici) <= 0 Then
            B_WarningLeggePioggia.Visible = True
            B_WarningVerificheIdrauliche.Visible = True
        Else
            Dim VerificheDisabilitati As Boolean = True

            ' Verifica se non esiste la portata liquida
            ' e che non sia presente il coefficiente di deflusso della formula razionale
            For index As Integer = 1 To FgQ.Rows.Count - 1 Step 1
                If ValR(FgQ.Item(index, 1)) = 0 Then Exit For
                If ValR(FgQ.Item(index, 2)) <> 0 Then VerificheDisabilitati = False : Exit For
            Next

            ' Disabilitano le verifiche
            If VerificheDisabilitati Then
                B_WarningVerificheIdrauliche.Visible = True
                B_WarningVerificheIdrauliche.Enabled = True
            End If
        End If
    End Sub

    Private Sub B_WarningLeggePioggia_Click(sender As Object, e As EventArgs) Handles B_WarningLeggePioggia.Click
        Form_LeggePioggia.ShowDialog()
        ' After the modal dialog closes, the Activated routine is run again to refresh the form.
        Me.FRM_SEZCHIUSURA_Activated()
    End Sub

End Class
