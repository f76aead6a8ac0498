' Handles mouse movement over the drawing surface P. Each move converts the pointer to drawing
' coordinates and writes X, Y and the terrain Z, interpolated from the TIN, to MDIForm1.TXTCOORD.
' It then acts according to the active tool in STool. Vertex-editing tools find the vertex near
' the pointer with CercaVertice while no button is held, keep its index in Jpunto and show it with
' Load_Vertici_Toolbar; a left-button drag then moves that remembered vertex and redraws. Line,
' dimension and rectangle tools draw temporary rubber-band objects, and pan and zoom tools compare
' the pointer with the pixel position stored at the end of the previous move.
Imports Geostru.Modello_Concettuale
Imports Geostru.Shared.Utility
Imports Geostru.TCEV
Imports Geostru.xDirectCad.GeoStruCad
Imports Geostru.xDirectCad.GeoStruCad.Enums
Imports Geostru.xDirectCad.GeoStruCad.Objects
Imports hydrologicrisk.AltreFunzioni
Imports hydrologicrisk.ModuloCurveDoppiaPendenza
Imports hydrologicrisk.Module_Grafica

Partial Friend Class Form_Disegno
    Inherits System.Windows.Forms.Form

#Region "Gestione Mouse"
    'gestisce tutte le azioni del mouse
    'dalla selezione all'inserimento del punto all'avvio del Panning o dell'animazione dello zoom
    Private Sub P_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles P.MouseMove
        ' MouseButtons.Left, Right and Middle are &H100000, &H200000 and &H400000, so the integer
        ' division gives 1 for left, 2 for right, 4 for middle and 0 with no button; the Select
        ' and If tests below depend on these small codes.
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Keys.Shift, Control and Alt are &H10000, &H20000 and &H40000, so this gives a small bit
        ' mask, e.g. 3 for Shift+Control.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' LastX and LastY stay in pixels; pan, zoom, text moves and the drag threshold work on
        ' them, while x and Y below are compared with stored drawing coordinates.
        Dim LastX As Single = eventArgs.X
        Dim LastY As Single = eventArgs.Y

        Dim Q As Single
        Dim a As Single

        Cursor_Choice()

        Dim x, Y, z As Single

        Dim st As String

        Dim Indice As Short

        Dim Linea As GCadLine
        Dim Quota As GCadDim
        Dim Poligono As GCadPoligon
        Dim Testo As String

        x = GetCadTransposedMouseX(P, eventArgs)
        Y = GetCadTransposedMouseY(P, eventArgs)

        ' Z is interpolated only when the triangulation has triangles; otherwise z keeps its
        ' default of 0 and the status bar shows 0.00.
        If Module_Triangulator.TIN.tr.TriangleCount > 0 Then
            z = Module_Triangulator.TIN.tr.InterpolateZ(CDbl(x), CDbl(Y), 0)
        End If

        st = "X: " & Format(x, "#####0.00") & " Y: " & Format(Y, "#####0.00") & " Z: " & Format(z, "#####0.00")
        MDIForm1.TXTCOORD.Text = st

        Select Case STool
            Case STATOPULSANTI.TSELECT
                ' The text is redrawn first at the previous pixel position (tmpBx, tmpBy) and then
                ' at the current one, under a temporary draw mode and style that are restored to
                ' 13 and 0 afterwards.
                If SelectedText > 0 And Button = 1 Then  'se ho selezionato un testo lo sposto
                    DrawMode(P, 6)
                    P.DrawStyle = 2
                    MoveText(CSng(CadFunctions.tmpBx), CSng(CadFunctions.tmpBy), False)

                    MoveText(LastX, LastY, False)
                    P.DrawStyle = 0

                    DrawMode(P, 13)
                End If

            Case STATOPULSANTI.ModificaVerticeBacino
                Select Case SottoBacinoVista
                    Case 0
                        ' Without a button the vertex under the pointer is looked up within Grip.
                        ' During a left drag the search is skipped, so the vertex found on the
                        ' last hover keeps moving even after the pointer leaves its Grip area;
                        ' only X and Y change and Z is kept.
                        If (Button = 0) Then
                            CercaVertice(P, Bacino(1).Mcoord, x, Y, Grip, Jpunto)
                            'Jpunto è il punto;
                            If Jpunto > 0 Then
                                Load_Vertici_Toolbar(lr(43460), Jpunto, Bacino(1).Mcoord(Jpunto).X, Bacino(1).Mcoord(Jpunto).Y, Bacino(1).Mcoord(Jpunto).Z)
                            End If
                        ElseIf (Button = 1) And (Jpunto > 0) Then
                            Bacino(1).Mcoord(Jpunto).X = x 'Indico a Jpunto che x le nuove coordinate sono: 
                            Bacino(1).Mcoord(Jpunto).Y = Y
                            ' Moving a vertex of the outline sets R_Triangulate, so the
                            ' triangulation is flagged for rebuilding; the closure-section and
                            ' secondary-branch drags below leave this flag unchanged.
                            R_Triangulate = True
                            Redraw1()
                        Else
                        End If

                    Case Is > 0
                        Indice = SottoBacinoVista
                        ' Exit Sub also skips the update of tmpBx/tmpBy at the end of the handler.
                        If Indice > UBound(Bacino(1).SezioniChiusura) Then
                            Exit Sub
                        End If
                        With Bacino(1).SezioniChiusura(Indice)
                            'stanno nelle sezioni chiusura
                            If (Button = 0) Then
                                CercaVertice(P, .CoordinateBacino, x, Y, Grip, Jpunto)
                                'Jpunto è il punto;
                                If Jpunto > 0 Then
                                    Load_Vertici_Toolbar(CStr(Indice) & lr(43485), Jpunto, .CoordinateBacino(Jpunto).X, .CoordinateBacino(Jpunto).Y, .CoordinateBacino(Jpunto).Z)
                                End If
                            ElseIf (Button = 1) And (Jpunto > 0) Then
                                .CoordinateBacino(Jpunto).X = x 'Indico a Jpunto che x le nuove coordinate sono: 
                                .CoordinateBacino(Jpunto).Y = Y
                                Redraw1()
                            Else
                            End If
                        End With

                End Select

            Case STATOPULSANTI.CalcellaVerticeBacino
                Select Case SottoBacinoVista
                    Case 0
                        ' For the main outline only the search runs; with a sub-basin in view the
                        ' same hover-and-drag handling as in the modify tool applies.
                        CercaVertice(P, Bacino(1).Mcoord, x, Y, Grip, Jpunto)
                    Case Else
                        Indice = SottoBacinoVista
                        If Indice > UBound(Bacino(1).SezioniChiusura) Then
                            ' Jpunto is cleared so no vertex index from an earlier search remains
                            ' selected for a section that is not there.
                            Jpunto = 0
                            Exit Sub
                        End If
                        With Bacino(1).SezioniChiusura(Indice)
                            'stanno nelle sezioni chiusura
                            If (Button = 0) Then
                                CercaVertice(P, .CoordinateBacino, x, Y, Grip, Jpunto)
                                'Jpunto è il punto;
                                If Jpunto > 0 Then
                                    Load_Vertici_Toolbar(CStr(Indice) & lr(43485), Jpunto, .CoordinateBacino(Jpunto).X, .CoordinateBacino(Jpunto).Y, .CoordinateBacino(Jpunto).Z)
                                End If
                            ElseIf (Button = 1) And (Jpunto > 0) Then
                                .CoordinateBacino(Jpunto).X = x 'Indico a Jpunto che x le nuove coordinate sono: 
                                .CoordinateBacino(Jpunto).Y = Y
                                Redraw1()
                            Else
                            End If
                        End With
                End Select

            ' This tool does nothing on a move; only the stored pixel position at the end is
            ' updated. The same holds for the other empty cases below.
            Case STATOPULSANTI.TagliaVerticebacino


            Case STATOPULSANTI.Inserisciverticibacino
                ' Insertion searches the spot-height points in VQCoord, not the outline, so Jpunto
                ' refers to that array for this tool.
                CercaVertice(P, Bacino(1).VQCoord, x, Y, Grip, Jpunto)


            Case STATOPULSANTI.ModificaVerticeAstaPrincipale
                If Button = 0 Then
                    CercaVertice(P, Bacino(1).ACoord, x, Y, Grip, Jpunto)
                    'Jpunto è il punto;
                    If Jpunto > 0 Then
                        Load_Vertici_Toolbar(lr(43274), Jpunto, Bacino(1).ACoord(Jpunto).X, Bacino(1).ACoord(Jpunto).Y, Bacino(1).ACoord(Jpunto).Z)
                    End If
                ElseIf (Button = 1) And (Jpunto > 0) Then
                    Bacino(1).ACoord(Jpunto).X = x 'Indico a Jpunto che x le nuove coordinate sono: 
                    Bacino(1).ACoord(Jpunto).Y = Y
                    R_Triangulate = True
                    Redraw1()
                Else
                End If

            Case STATOPULSANTI.CalcellaVerticeAstaPrincipale
                CercaVertice(P, Bacino(1).ACoord, x, Y, Grip, Jpunto)

            ' Both insertion tools for the main and secondary branches search the same VQCoord
            ' array.
            Case STATOPULSANTI.InsericiVerticeAstaPrincipale, STATOPULSANTI.InsericiVerticeAstaSecondaria
                CercaVertice(P, Bacino(1).VQCoord, x, Y, Grip, Jpunto)


            Case STATOPULSANTI.TagliaVerticeAstaPrincipale


            Case STATOPULSANTI.ModificaVerticeAstaSecondaria
                If Button = 0 Then
                    ' The bounds check guards the hover search on the branch chosen by
                    ' IndiceAstaSecondaria; the drag branch writes to the vertex remembered from
                    ' that search.
                    If IndiceAstaSecondaria > UBound(Bacino(1).AsteSecondarieCoord) Then
                        Exit Sub
                    End If
                    With Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria)
                        CercaVertice(P, .Mcoord, x, Y, Grip, Jpunto)
                        'Jpunto è il punto;
                        If Jpunto > 0 Then
                            Load_Vertici_Toolbar(lr(43340), Jpunto, .Mcoord(Jpunto).X, .Mcoord(Jpunto).Y, .Mcoord(Jpunto).Z)
                        End If
                    End With
                ElseIf (Button = 1) And (Jpunto > 0) Then
                    Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(Jpunto).X = x 'Indico a Jpunto che x le nuove coordinate sono: 
                    Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord(Jpunto).Y = Y
                    Redraw1()
                Else
                End If

            Case STATOPULSANTI.CalcellaVerticeAstaSecondaria
                If IndiceAstaSecondaria > UBound(Bacino(1).AsteSecondarieCoord) Then
                    Jpunto = 0
                    Exit Sub
                End If
                CercaVertice(P, Bacino(1).AsteSecondarieCoord(IndiceAstaSecondaria).Mcoord, x, Y, Grip, Jpunto)


            Case STATOPULSANTI.TagliaVerticeAstaSecondaria


            Case STATOPULSANTI.AggiuntaVerticiQuotatiBacino



            Case STATOPULSANTI.CalcellaVerticeQuotato
                CercaVertice(P, Bacino(1).VQCoord, x, Y, Grip, Jpunto)


            Case STATOPULSANTI.InserisciSezioneChiusura
                ' SezCorrente is 0 when no closure section's enlarged box contains the pointer;
                ' only then does a left drag draw the rubber-band line from Dis(1).
                SezCorrente = Cercasezionechiusura(x, Y)
                If SezCorrente = 0 And Button = 1 Then
                    DrawMode(P, 6)

                    ' dwLine adds the line to the drawing and RemoveLastObject takes it out again,
                    ' so it appears only as the temporary object and is not stored; Dis(2) tracks
                    ' the current end.
                    Linea = CAD.dwLine(Dis(1).X, Dis(1).Y, x, Y, Color.Black, System.Drawing.Drawing2D.DashStyle.Solid)
                    CAD.RemoveLastObject()

                    P.dwTempObject(Linea)

                    Dis(2).X = x
                    Dis(2).Y = Y

                    DrawMode(P, 13)
                Else
                End If

            Case STATOPULSANTI.CancellaSezioneChiusura
                Jpunto = Cercasezionechiusura(x, Y)

            Case STATOPULSANTI.MisuraDistanza
                If Button = 1 Then
                    ' The dimension follows the same add-then-remove pattern; Distanza fills Q and
                    ' a from Dis(1) and Dis(2), and both are formatted into the text for TXTINFO
                    ' and the temporary dimension.
                    Quota = CAD.dwDim(CSng(Dis(1).X), CSng(Dis(1).Y), CSng(x), CSng(Y), EnumQuoteType.Normal, 10.0!, 10.0!, Color.Black)
                    CAD.RemoveLastObject()

                    Dis(2).X = x
                    Dis(2).Y = Y
                    Call Distanza(CSng(Dis(1).X), CSng(Dis(1).Y), CSng(Dis(2).X), CSng(Dis(2).Y), Q, a)
                    Testo = lr(43409) & Lr(50626) & lr(43411) & Format(Q, lr(43413)) & lr(43409) & Lr(50627) & lr(43411) & Format(a, lr(43421))
                    MDIForm1.TXTINFO.Text = Testo
                    Quota.Text = Testo
                    P.dwTempObject(Quota)
                Else
                End If

            Case STATOPULSANTI.TPAN
                Select Case Button
                    Case 1
                        ' Pan uses the position of the previous move event, updated at the end of
                        ' every move, so each event pans by the small step since the last one.
                        ' Zoom compares LastY with tmpSy, which is not changed in this handler.
                        CAD.DinamicPAN(CadFunctions.tmpBx, CadFunctions.tmpBy, LastX, LastY)
                        Redraw1()
                    Case 2
                        CAD.DinamicZoom(CSng(CadFunctions.tmpSy), LastY)

                        Redraw1()
                End Select

            Case STATOPULSANTI.TZDIN
                ' Same actions as TPAN with the buttons swapped: left zooms, right pans.
                Select Case Button
                    Case 1
                        CAD.DinamicZoom(CSng(CadFunctions.tmpSy), LastY)

                        Redraw1()
                    Case 2
                        CAD.DinamicPAN(CadFunctions.tmpBx, CadFunctions.tmpBy, LastX, LastY)

                        Redraw1()
                End Select
            Case STATOPULSANTI.TZWIN
                ' The hot-spot animation runs only while CAD.OnDraw is set.
                If CAD.OnDraw = False Then Exit Select
                CadFunctions.UT_AnimateHotSpot(LastX, LastY)


            Case STATOPULSANTI.TTEXT, STATOPULSANTI.T_RESIZETEXT

                ' TTEXT draws for any button, T_RESIZETEXT only with the left button. Return also
                ' skips the update of tmpBx/tmpBy.
                If STool = STATOPULSANTI.T_RESIZETEXT And Button <> 1 Then Return
                If CAD.OnDraw Then
                    Dim qx, qy As Single
                    ' The start corner is stored in pixels (tmpSx, tmpSy) and converted to drawing
                    ' points; the four corners go (qx,qy), (qx,Y), (x,Y), (x,qy) to close the
                    ' rectangle.
                    qx = CAD.xPixToPt(CadFunctions.tmpSx)
                    qy = CAD.yPixToPt(CadFunctions.tmpSy)
                    Poligono = CAD.dwPolyGon(New Double() {qx, qx, x, x},
                    New Double() {qy, Y, Y, qy}, 4, Color.Black, Color.Transparent, "")

                    CAD.RemoveLastObject()
                    P.dwTempObject(Poligono)
                Else
                End If


            Case STATOPULSANTI.TRECT

            Case STATOPULSANTI.TMOVE
                ' The move starts only with the left button, a selection in sel.obj and more than
                ' 2 pixels of travel on either axis from tmpSx/tmpSy. For example, a start of
                ' 100,100 and a pointer at 102,101 do nothing, while 103,100 does.
                If (Button = 1) AndAlso (sel.obj <> "") AndAlso ((Math.Abs(LastX - CadFunctions.tmpSx) > 2) Or (Math.Abs(LastY - CadFunctions.tmpSy) > 2)) Then
                    AnimateMove(LastX, LastY)
                Else
                End If

            Case STATOPULSANTI.TMOVENODE
                If ((Button = 1) And (sel.obj <> "")) AndAlso ((Math.Abs(LastX - CadFunctions.tmpSx) > 2) Or (Math.Abs(LastY - CadFunctions.tmpSy) > 2)) Then
                    AnimateMoveNode(LastX, LastY)
                Else
                End If

            Case STATOPULSANTI.ModificaVerticeQuotato
                ' This tool only looks up and shows spot-height vertices on hover; it does not
                ' move them here.
                If (Button = 0) Then
                    CercaVertice(P, Bacino(1).VQCoord, x, Y, Grip, Jpunto)
                    'Jpunto è il punto;
                    If Jpunto > 0 Then
                        Load_Vertici_Toolbar(lr(43449), Jpunto, Bacino(1).VQCoord(Jpunto).X, Bacino(1).VQCoord(Jpunto).Y, Bacino(1).VQCoord(Jpunto).Z)
                    Else
                    End If
                End If

            Case STATOPULSANTI.CalibraRaster

            Case STATOPULSANTI.ModificaSezioneChiusura
                ' With no closure sections the case ends, but the stored pixel position is still
                ' updated.
                If UBound(Bacino(1).SezioniChiusura) <= 0 Then
                    Exit Select
                End If
                ' ModificaSezione is searched again on every move. When no section is found it is
                ' 0, and element 0 is used only for the With block, because the tests below
                ' require an index above 0.
                ModificaSezione = Cercasezionechiusura(x, Y)
                With Bacino(1).SezioniChiusura(ModificaSezione)
                    'stanno nelle sezioni chiusura
                    If Button = 0 Then
                        ModificaVertice = 0
                    End If
                    If (ModificaSezione > 0) Then
                        ' The endpoint test is a square of half-side Grip. P1 is tested first, so
                        ' when both ends fall inside it P1 is moved. ModificaVertice is cleared
                        ' on moves with no button, so a drag keeps the endpoint chosen before it.
                        If x >= .P1.X - Grip And x <= .P1.X + Grip And Y >= .P1.Y - Grip And Y <= .P1.Y + Grip Then
                            ModificaVertice = 1
                        ElseIf x >= .P2.X - Grip And x <= .P2.X + Grip And Y >= .P2.Y - Grip And Y <= .P2.Y + Grip Then
                            ModificaVertice = 2
                        End If
                    End If
                    ' The hand cursor and a redraw happen on hover whenever an endpoint is under
                    ' the pointer, not only while dragging.
                    If ModificaSezione > 0 And ModificaVertice > 0 Then
                        SetCursor(3) 'manina
                        If Button = 1 Then
                            Select Case ModificaVertice
                                Case 1
                                    .P1.X = x
                                    .P1.Y = Y

                                Case 2
                                    .P2.X = x
                                    .P2.Y = Y

                            End Select
                            Dim yy, xx, zz As Double, rr As Single, nn As String
                            ' Dis(1) and Dis(2) are shared with the line and dimension tools and
                            ' are overwritten here with the section ends. The first three outputs
                            ' of IntersezioneAstaSezione become Pm's X, Y and Z in the order
                            ' shown, and rr and nn are not kept.
                            Dis(1) = .P1
                            Dis(2) = .P2
                            IntersezioneAstaSezione(Dis(1), Dis(2), yy, xx, zz, rr, nn)
                            .Pm.X = yy
                            .Pm.Y = xx
                            .Pm.Z = zz

                        End If
                        Redraw1()
                    Else
                    End If

                End With

        End Select
        'Indica a (Cad) il punto pixel del form dove è avvenuto il movimento del mouse (X,Y)
        CadFunctions.tmpBx = LastX
        ' Stored after every case except those that leave through Exit Sub or Return, so the next
        ' event's pan and text move start from here.
        CadFunctions.tmpBy = LastY

    End Sub


#End Region


#Region "Caricamento Vertici"

    'Carica le coordinate del Vertice selezionato
    Sub Load_Vertici_Toolbar(ByVal Tipo As String, ByVal Jpunto As Short, ByVal x As Single, ByVal Y As Single, ByVal z As Single)
        ' Switches Pinfo to tab 1 before the grid is filled.
        Pinfo.SelectedIndex = 1 'tab delle coordinate
        Dim Tipo1 As String
        ' When the last two characters match lr(43133), Tipo is replaced by lr(87965); otherwise
        ' only its last character is kept. This is how a caller's string, e.g. CStr(Indice) &
        ' lr(43485), is reduced to a key for the Select below.
        If Strings.Right(Tipo, 2) = lr(43133) Then
            Tipo = lr(87965) 'sezione
        Else
            Tipo = Strings.Right(Tipo, 1) 'bacino
        End If

        Select Case Tipo
            Case lr(87967) 'bacino
                Tipo1 = Lr(50193)
            Case lr(87969) 'asta principale
                Tipo1 = Lr(50198)
            Case lr(87980) 'asta secondaria
                Tipo1 = Lr(50474)
            Case lr(87965) 'sezione
                Tipo1 = Lr(50475)
            Case lr(88003) 'quotati
                Tipo1 = Lr(50476)

        End Select

        SSPanel3.Text = "Modifica (" & Lr_50134 & ") " & Tipo1 & ""

        ' OLE colour 0 is black.
        SSPanel3.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
        _Text1_1.Text = Tipo
        ' The grid grows only when Jpunto is not yet a valid row, with 10 rows of margin; e.g.
        ' Jpunto 25 with 20 rows gives 35 rows.
        If Fg2.Rows.Count <= Jpunto Then
            Fg2.Rows.Count = Jpunto + 10
        End If
        Fg2.Item(Jpunto, 1) = Jpunto
        ' Columns 1 to 4 hold the index and X, Y, Z rounded to two decimals, and the Select
        ' highlights exactly those four cells of the row.
        Fg2.Item(Jpunto, 2) = Math.Round(x, 2)
        Fg2.Item(Jpunto, 3) = Math.Round(Y, 2)
        Fg2.Item(Jpunto, 4) = Math.Round(z, 2)
        Fg2.Select(Jpunto, 1, Jpunto, 4)
        ' Scrolls so the row appears about 15th from the top; e.g. Jpunto 30 gives TopRow 16, and
        ' rows up to 14 leave the scroll as it is.
        If Jpunto - 14 > 0 Then
            Fg2.TopRow = Jpunto - 14
        End If

    End Sub
#End Region

#Region "Elaborazioni Geometriche"
    ''' <summary>
    ''' Returns the index of a closure section whose P1–P2 bounding box, enlarged by 4*Grip on every
    ''' side, strictly contains the point. The loop does not stop early, so with overlapping boxes
    ''' the highest index wins, and 0 means none; e.g. P1 (10,20), P2 (30,5) and Grip 1 accept x
    ''' between 6 and 34 and y between 1 and 24, bounds excluded. x and Y are not modified.
    ''' </summary>
    Function Cercasezionechiusura(ByRef x As Single, ByRef Y As Single) As Short
        'se trova sezione restituisce l'indce se no ret 0
        Cercasezionechiusura = 0
        Dim Indice As Short
        Dim Box As Box_Struct
        With Bacino(1)
            For Indice = 1 To UBound(.SezioniChiusura)
                With .SezioniChiusura(Indice)
                    Box.Min.x = System.Math.Min(.P1.X, .P2.X)
                    Box.Max.x = System.Math.Max(.P1.X, .P2.X)
                    Box.Min.Y = System.Math.Min(.P1.Y, .P2.Y)
                    Box.Max.Y = System.Math.Max(.P1.Y, .P2.Y)
                    If x > Box.Min.x - (Grip * 4) And x < Box.Max.x + (Grip * 4) And Y > Box.Min.Y - (Grip * 4) And Y < Box.Max.Y + (Grip * 4) Then

                        Cercasezionechiusura = Indice
                    End If

                End With
            Next Indice

        End With
    End Function
#End Region
End Class
