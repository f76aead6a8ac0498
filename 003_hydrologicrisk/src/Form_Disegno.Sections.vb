' Drawing routines for the basin form: plan view, longitudinal profile of the main channel and
' point markers, all drawn into the shared CAD control. DoSezione builds the profile arrays
' Xprof/Yprof from Bacino(1).ACoord, then GenerateSection passes them to the shared ViewSez in
' secxx. It also collects the profile positions of the closing sections into Xsez/Ysez/Tsez.
' Redraw1 rebuilds the whole picture from Bacino(1), obj and the Prop_* and Setup_Renamed
' settings. In section view (Vistasezione) it draws secxx; otherwise it draws the plan layers in a
' fixed order, with DrawPoint handling every point marker.
Imports Geostru.Project_Math
Imports Geostru.xDirectCad.GeoStruCad

Partial Friend Class Form_Disegno
    Inherits System.Windows.Forms.Form

    'Variabile che determina se visualizzare solo la rete idrografica

    'Scudo di ricerca

    'Definisce se visualizzare ESONDAZIONI

#Region "Section"
    ''' <summary>
    ''' Builds the main-channel profile: horizontal position is the running sum of segment lengths
    ''' from Distanza_Double, vertical value is the vertex elevation z. All arrays are 1-based and
    ''' index 0 stays unused.
    ''' </summary>
    Public Sub DoSezione()
        Dim i As Short, nelem As Short
        Dim a, b, c, d, e As Double
        Dim j As Short

        ' ACoord needs at least one vertex, since index 1 is read and written without a check.
        Dim n As Short = UBound(Bacino(1).ACoord)
        ReDim Xprof(n)
        ReDim Yprof(n)
        ' Xsez, Ysez and Tsez are reset to empty on every call, so section markers never pile up
        ' across calls.
        ReDim Xsez(0)
        ReDim Ysez(0)
        ReDim Tsez(0)
        Xprof(1) = 0
        Yprof(1) = Bacino(1).ACoord(1).z
        For i = 1 To n - 1
            a = Bacino(1).ACoord(i).x
            b = Bacino(1).ACoord(i).Y
            c = Bacino(1).ACoord(i + 1).x
            d = Bacino(1).ACoord(i + 1).Y
            ' Example: vertices (0,0,120) and (3,4,118), if Distanza_Double returns the planar
            ' distance 5, give Xprof(2) = 0 + 5 = 5 and Yprof(2) = 118.
            e = Distanza_Double(a, b, c, d)
            Xprof(i + 1) = Xprof(i) + e
            Yprof(i + 1) = Bacino(1).ACoord(i + 1).z
        Next i

        ' A new ViewSez replaces the previous one. Xprof/Yprof must already be filled here because
        ' GenerateSection reads them.
        secxx = New ViewSez
        GenerateSection(secxx)

        With Bacino(1)
            For i = 1 To UBound(.ACoord) - 1
                a = .ACoord(i).x
                b = .ACoord(i).Y
                c = .ACoord(i + 1).x
                d = .ACoord(i + 1).Y
                ' Closing sections are scanned from last to first, so sections on the same segment
                ' are added in reverse index order.
                For j = UBound(.SezioniChiusura) To 1 Step -1
                    ' A section belongs to segment i when the text field t of its point Pm holds
                    ' that segment index as a string, for example "3" for segment 3.
                    If .SezioniChiusura(j).Pm.t = CStr(i) Then
                        a = .ACoord(i).x
                        b = .ACoord(i).Y
                        c = .SezioniChiusura(j).Pm.x
                        d = .SezioniChiusura(j).Pm.Y
                        ' Distance from the segment start vertex to the section point Pm, not to
                        ' the segment end.
                        e = Distanza_Double(a, b, c, d)
                        nelem = nelem + 1
                        ReDim Preserve Xsez(nelem)
                        ReDim Preserve Ysez(nelem)
                        ReDim Preserve Tsez(nelem)
                        ' Example: Xprof(3) = 40 and Pm lying 7 from vertex 3 place the marker at
                        ' 47 along the profile, at elevation Pm.z.
                        Xsez(nelem) = Xprof(i) + e
                        Ysez(nelem) = .SezioniChiusura(j).Pm.z
                        Tsez(nelem) = .SezioniChiusura(j).Nome
                    End If
                Next j
            Next i
        End With
    End Sub

    Public Sub Change_Prop_Secrion()

    End Sub

    ''' <summary>
    ''' Copies the Prop_Sez* scale, label, colour and text settings onto sec. Nothing happens when
    ''' sec is Nothing.
    ''' </summary>
    Public Sub GenerateSection(ByRef sec As ViewSez)
        If sec Is Nothing = False Then
            With sec
                .ScaX = Prop_SezScaleX
                .ScaY = Prop_SezScaleY
                .BaseQ = Prop_SezBaseQ
                .NomePunto = Prop_SezNome
                .Quota = Prop_SezQuota
                .DistParz = Prop_SezDistP
                .DistPro = Prop_SezDistPr
                .ColorSlope = Prop_SezSlopeClr
                .ColorTable = Prop_SezTabClr
                .ColorText = Prop_SezFontClr
                .ColorVert = Prop_SezVertClr
                .TextSize = Prop_SezFontSize
                .DimRow = Prop_SezDimRow
                ' Generation runs on secxx using the CAD control and the current Xprof/Yprof
                ' profile.
                secxx.Generate(CAD, Xprof, Yprof)
            End With
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Redraws the whole view. Drawing only runs when CAD.BufferState is not "buf", but the final
    ''' Refresh always runs.
    ''' </summary>
    Public Sub Redraw1()
        Dim i, j, c As Short
        Dim k As String
        Dim z As Integer
        Dim d As Double
        Dim x1, y1 As Double

        Dim pt As Coord
        Dim colorefont As Integer
        Dim orientamentofont, colorepunto, numobj, np, simb As Integer
        Dim scalafont As Single

        Dim Xa() As Double
        Dim Ya() As Double
        Dim p0 As Geostru.xDirectCad.GeoStruCad.Objects.GCadPoligon
        Dim vP As Geostru.xDirectCad.GeoStruCad.Objects.GCadPoligon
        Dim ppT As Geostru.xDirectCad.GeoStruCad.Objects.GCadPoligon
        Dim esznew As Boolean

        CAD.SetAsDefaultCad()

        If CAD.ShowRulers <> Prop_ShowRuler Then
            CAD.ShowRulers = Prop_ShowRuler
        End If

        ' Grip is the height of Prop_Grip pixels in drawing units; Abs handles a y axis that grows
        ' downward. Example: yPixToPt(5) = 92 and yPixToPt(0) = 100 give Grip = 8.
        Grip = Math.Abs(CAD.yPixToPt(Prop_Grip) - CAD.yPixToPt(0))

        colorefont = 0

        'ripulisce l'immagine esistente
        CAD.BackColor = ColorTranslator.FromOle(Prop_BackColor)

        ' Point settings are stored as text and parsed with Val, so non-numeric text becomes 0.
        colorepunto = Val(Prop_pntcolor)
        simb = Val(Prop_pntsymb)
        np = Val(Prop_pntds)
        scalafont = Val(Prop_pntfs)
        ' Marker size and label scale fall back to 2 when zero or negative; colour and symbol keep
        ' 0.
        If np <= 0 Then
            np = 2
        End If
        If scalafont <= 0 Then
            scalafont = 2
        End If
        ' While printing, the screen content is not cleared.
        If CAD.PrinterOn = False Then
            CAD.Cls()
        End If

        If CAD.BufferState <> "buf" Then
            CadFunctions.DrawStyle = 0
            CAD.DrawWidth = 1
            CadFunctions.FontName = "Arial"

            ' Section view shows only the profile and the flood profile; none of the plan layers
            ' below are drawn.
            If Me.Vistasezione Then
                secxx.Draw(CAD, "")
                DrawEsondazioneProfilo()
            Else
                ' The elevation legend is skipped when the extent has no elevation range, such as
                ' a flat or empty model.
                If Prop_ShowLegenda And (dExt.Max.z - dExt.Min.z <> 0) Then
                    DrawLegendaQuote()
                End If

                ' Object count before any polygon object is drawn; the basin fill and sub-basins
                ' are later inserted at this position.
                numobj = CAD.GetObjectList.Count
                For i = 1 To obj.Count

                    ' Polygon objects are drawn first so the basin and channels are added after
                    ' them; esznew records that at least one was drawn.
                    If TypeOf obj(i) Is cObj_Class Then
                        If obj(i).otype = "POLYGON" Then
                            DrawObj(obj(i))
                            esznew = True
                        End If
                    End If

                Next
                With Bacino(1)
                    If UBound(.Mcoord) > 0 Then
                        ' The basin outline is closed by copying vertex 1 into an extra last slot.
                        ' Example: 4 vertices give a 5-point polyline ending where it started.
                        ReDim Xa(UBound(.Mcoord) + 1)
                        ReDim Ya(UBound(.Mcoord) + 1)
                        For j = 1 To UBound(.Mcoord)
                            Xa(j) = .Mcoord(j).x
                            Ya(j) = .Mcoord(j).Y
                        Next j
                        Xa(UBound(.Mcoord) + 1) = .Mcoord(1).x
                        Ya(UBound(.Mcoord) + 1) = .Mcoord(1).Y

                        ' Fill is drawn only when Riempimento is 1.
                        If Setup_Renamed.Riempimento = 1 Then
                            vP = dwPolyGonBase1(CAD, Xa, Ya, UBound(.Mcoord) + 1, Color.Transparent, ColorTranslator.FromOle(Setup_Renamed.ColoreInterno))

                            ' When polygon objects exist, the fill just added is taken off the
                            ' list and redrawn at 50 transparency. The first copy is kept in vP
                            ' and put back into the list further down.
                            If esznew And vP Is Nothing = False Then
                                'memorizza il poligono temporaneo per spostare il conteggio nella gestione degli oggetti
                                CAD.RemoveLastObject()
                                ppT = dwPolyGonBase1(CAD, Xa, Ya, UBound(.Mcoord) + 1, Color.Transparent, ColorTranslator.FromOle(Setup_Renamed.ColoreInterno))
                                If ppT Is Nothing = False Then
                                    ppT.Transparency = 50
                                End If
                            End If
                        End If

                        CAD.DrawWidth = Setup_Renamed.SpessoreContornoBacino
                        dwPolyLineBase1(CAD, Xa, Ya, UBound(.Mcoord) + 1, ColorTranslator.FromOle(Setup_Renamed.ColoreBordo))
                        CAD.DrawWidth = 1
                        ' p0 is always assigned here and goes through the same remove-and-redraw
                        ' step when polygon objects exist.
                        p0 = DrawSottoBacini()

                        If esznew And p0 Is Nothing = False Then
                            CAD.RemoveLastObject()
                            ppT = DrawSottoBacini()
                            If ppT Is Nothing = False Then
                                ppT.Transparency = 50
                            End If
                        End If
                        ' The triangulation is drawn only when it is not hidden and has at least
                        ' one triangle.
                        If NascondiTriangolazione = False Then
                            If TIN.tr.TriangleCount > 0 Then
                                TIN.tr.Draw(CAD, Prop_TriPaint, colorefont, 0, 0, 0)
                            End If
                        End If
                    End If
                End With
                ' Both shapes are inserted at numobj, just before the polygon objects. vP goes in
                ' last, so it lands ahead of p0. vP stays Nothing when fill is off.
                If esznew Then
                    If p0 Is Nothing = False Then
                        CAD.GetObjectList.Insert(numobj, p0)
                    End If

                    If vP Is Nothing = False Then
                        CAD.GetObjectList.Insert(numobj, vP)
                    End If
                End If

                ' Flood areas are drawn only when EsondazioneVisibile is 1, after the basin and
                ' before the channels.
                If Setup_Renamed.EsondazioneVisibile = 1 Then DrawEsondazione(scalafont)

                CAD.DrawWidth = Setup_Renamed.SpessoreAste
                CadFunctions.DrawStyle = Setup_Renamed.StilelineaAstePrincipali

                With Bacino(1)
                    ReDim Xa(UBound(.ACoord))
                    ReDim Ya(UBound(.ACoord))
                    For j = 1 To UBound(.ACoord)
                        Xa(j) = .ACoord(j).x
                        Ya(j) = .ACoord(j).Y
                    Next j
                    ' The main channel is drawn as an open polyline through all ACoord vertices.
                    dwPolyLineBase1(CAD, Xa, Ya, UBound(.ACoord), ColorTranslator.FromOle(Setup_Renamed.ColoreAstePrincipali))
                    For j = 1 To UBound(.ACoord)
                        If j < UBound(.ACoord) Then
                            ' One sixth of the segment length sets the dimension offsets, so
                            ' zero-length segments (d = 0) get no marker. Example: a 60-long
                            ' segment gives 10.
                            d = Dist(.ACoord(j).x, .ACoord(j).Y, .ACoord(j + 1).x, .ACoord(j + 1).Y)
                            d = d / 6
                            If d > 0 Then
                                pt = MidLine(.ACoord(j), .ACoord(j + 1))
                                ' The dimension always starts at the higher vertex and ends at the
                                ' segment midpoint, with empty text, so it marks the downhill
                                ' direction. With equal elevations the first vertex is used.
                                If .ACoord(j).z >= .ACoord(j + 1).z Then
                                    Dim dim1 As Geostru.xDirectCad.GeoStruCad.Objects.GCadDim = CAD.dwDim(.ACoord(j).x, .ACoord(j).Y, pt.x, pt.Y, Geostru.xDirectCad.GeoStruCad.Objects.EnumQuoteType.Parallel, d, d, Color.Blue)
                                    dim1.Text = ""
                                    dim1.DimSymbolPos = Geostru.xDirectCad.GeoStruCad.Objects.EnumSymbolPos.precedente
                                Else
                                    Dim dim1 As Geostru.xDirectCad.GeoStruCad.Objects.GCadDim = CAD.dwDim(.ACoord(j + 1).x, .ACoord(j + 1).Y, pt.x, pt.Y,
                                                                                                          Geostru.xDirectCad.GeoStruCad.Objects.EnumQuoteType.Parallel, d, d, Color.Blue)
                                    dim1.Text = ""
                                    dim1.DimSymbolPos = Geostru.xDirectCad.GeoStruCad.Objects.EnumSymbolPos.precedente
                                End If
                            End If
                        End If
                    Next
                    CAD.DrawWidth = 1
                    ' Vertex markers for the main channel appear only while one of its
                    ' vertex-editing tools is active. Numbers appear only when MostraNumVertici is
                    ' also set.
                    If STool = STATOPULSANTI.ModificaVerticeAstaPrincipale Or
                        STool = STATOPULSANTI.CalcellaVerticeAstaPrincipale Or
                        STool = STATOPULSANTI.InsericiVerticeAstaPrincipale Or
                        STool = STATOPULSANTI.TagliaVerticeAstaPrincipale Then

                        For j = 1 To UBound(Xa)
                            Me.DrawPoint(Xa(j), Ya(j), Setup_Renamed.ColoreAstePrincipali, 1, np)
                            If MostraNumVertici Then CAD.dwPrint(j, Xa(j), Ya(j), scalafont, 0, ColorTranslator.FromOle(Setup_Renamed.ColoreAstePrincipali))
                        Next j
                    End If

                End With

                CAD.DrawWidth = Setup_Renamed.SpessoreAste
                CadFunctions.DrawStyle = Setup_Renamed.StilelineaAsteSecondartie

                ' Each secondary channel is copied into fresh Xa/Ya arrays and drawn as its own
                ' polyline.
                For j = 1 To UBound(Bacino(1).AsteSecondarieCoord)
                    z = UBound(Bacino(1).AsteSecondarieCoord(j).Mcoord)
                    ReDim Xa(z)
                    ReDim Ya(z)
                    For c = 1 To z 'copia coordinate
                        Xa(c) = Bacino(1).AsteSecondarieCoord(j).Mcoord(c).x
                        Ya(c) = Bacino(1).AsteSecondarieCoord(j).Mcoord(c).Y
                    Next c
                    dwPolyLineBase1(CAD, Xa, Ya, z, ColorTranslator.FromOle(Setup_Renamed.ColoreAsteSecondarie))

                    ' Only the secondary channel selected by IndiceAstaSecondaria shows its
                    ' vertices, and there the numbers are always printed.
                    If (STool = STATOPULSANTI.ModificaVerticeAstaSecondaria Or
                        STool = STATOPULSANTI.CalcellaVerticeAstaSecondaria Or
                        STool = STATOPULSANTI.InsericiVerticeAstaSecondaria Or
                        STool = STATOPULSANTI.TagliaVerticeAstaSecondaria) And
                        IndiceAstaSecondaria = j Then
                        For c = 1 To z
                            DrawPoint(Xa(c), Ya(c), Setup_Renamed.ColoreAsteSecondarie, 1, np)
                            CAD.dwPrint(c, Xa(c), Ya(c), scalafont, 0, ColorTranslator.FromOle(Setup_Renamed.ColoreAsteSecondarie))
                        Next c
                    End If

                Next j
                CAD.DrawWidth = 1

                CadFunctions.DrawStyle = 0

                For c = 1 To UBound(Bacino(1).SezioniChiusura)
                    ' A closing section is drawn red when its cross-section has no coordinates
                    ' (upper bound 0) and lime otherwise.
                    If UBound(Bacino(1).SezioniChiusura(c).Sezione.Coordinate) = 0 Then
                        orientamentofont = ColorTranslator.ToOle(Color.Red)
                    Else
                        orientamentofont = ColorTranslator.ToOle(Color.Lime)
                    End If

                    CAD.DrawWidth = 2
                    CAD.dwLine(Bacino(1).SezioniChiusura(c).P1.x, Bacino(1).SezioniChiusura(c).P1.Y, Bacino(1).SezioniChiusura(c).P2.x, Bacino(1).SezioniChiusura(c).P2.Y,
                               ColorTranslator.FromOle(orientamentofont), Drawing2D.DashStyle.Solid)
                    CAD.DrawWidth = 1
                    ' The three section points use a fixed pixel size, so they keep the same
                    ' screen size at any zoom.
                    DrawPoint(Bacino(1).SezioniChiusura(c).P1.x, Bacino(1).SezioniChiusura(c).P1.Y, &H808080, 0, 4, True)
                    DrawPoint(Bacino(1).SezioniChiusura(c).P2.x, Bacino(1).SezioniChiusura(c).P2.Y, &H808080, 0, 4, True)
                    DrawPoint(Bacino(1).SezioniChiusura(c).Pm.x, Bacino(1).SezioniChiusura(c).Pm.Y, &H808080, 0, 4, True)
                    CAD.dwPrint("P" & c, Bacino(1).SezioniChiusura(c).Pm.x, Bacino(1).SezioniChiusura(c).Pm.Y, scalafont, 0, Color.Black)
                    CAD.dwPrint("P1", Bacino(1).SezioniChiusura(c).P1.x, Bacino(1).SezioniChiusura(c).P1.Y, scalafont, 0, Color.Black)
                    CAD.dwPrint("P2", Bacino(1).SezioniChiusura(c).P2.x, Bacino(1).SezioniChiusura(c).P2.Y, scalafont, 0, Color.Black)
                    ' The name label alternates ends, P1 for odd sections and P2 for even ones,
                    ' which keeps labels of neighbouring sections apart.
                    If c Mod 2 <> 0 Then
                        x1 = Bacino(1).SezioniChiusura(c).P1.x
                        y1 = Bacino(1).SezioniChiusura(c).P1.Y
                    Else
                        x1 = Bacino(1).SezioniChiusura(c).P2.x
                        y1 = Bacino(1).SezioniChiusura(c).P2.Y
                    End If
                    ' A label end left of Pm is moved left by the text width so the label does not
                    ' run over the section line. Every label is raised by one text height.
                    If x1 < Bacino(1).SezioniChiusura(c).Pm.x Then
                        x1 = x1 - CAD.TextWidth(Bacino(1).SezioniChiusura(c).Nome & "  ", scalafont)
                    End If
                    y1 = y1 + CAD.TextHeight(Bacino(1).SezioniChiusura(c).Nome, scalafont)
                    CAD.dwPrint("Pf" & Bacino(1).SezioniChiusura(c).Nome & ":", x1, y1, scalafont, colorefont, Color.Black)

                    ' Dimension offset is one twentieth of the P1 to P2 length. Example: a section
                    ' 40 long gives 2.
                    d = Dist(Bacino(1).SezioniChiusura(c).P1.x, Bacino(1).SezioniChiusura(c).P1.Y, Bacino(1).SezioniChiusura(c).P2.x, Bacino(1).SezioniChiusura(c).P2.Y)
                    d = d / 20

                    Dim dim1 As Geostru.xDirectCad.GeoStruCad.Objects.GCadDim = CAD.dwDim(Bacino(1).SezioniChiusura(c).P1.x, Bacino(1).SezioniChiusura(c).P1.Y,
                                                                                           Bacino(1).SezioniChiusura(c).Pm.x, Bacino(1).SezioniChiusura(c).Pm.Y,
                                                                                           Geostru.xDirectCad.GeoStruCad.Objects.EnumQuoteType.Parallel, d, d, Color.Blue)
                    dim1.Text = ""
                    dim1.DimSymbolPos = Geostru.xDirectCad.GeoStruCad.Objects.EnumSymbolPos.precedente

                    'selezione tratto sezione chiusura
                    CadFunctions.DrawStyle = 2
                    ' Dotted grey box around the section, widened by Grip on both x ends. Example:
                    ' P1 (100,50), P2 (140,80) and Grip 2 give corners (98,50), (98,80), (142,80),
                    ' (142,50).
                    Dim vert() As Double = New Double() {Bacino(1).SezioniChiusura(c).P1.x - Grip,
                                                     Bacino(1).SezioniChiusura(c).P1.x - Grip,
                                                     Bacino(1).SezioniChiusura(c).P2.x + Grip,
                                                     Bacino(1).SezioniChiusura(c).P2.x + Grip}
                    Dim vers() As Double = New Double() {Bacino(1).SezioniChiusura(c).P1.Y,
                                                         Bacino(1).SezioniChiusura(c).P2.Y,
                                                     Bacino(1).SezioniChiusura(c).P2.Y,
                                                     Bacino(1).SezioniChiusura(c).P1.Y}
                    With CAD
                        Dim p2 As Geostru.xDirectCad.GeoStruCad.Objects.GCadPoligon = .dwPolyLine(vert, vers, 4, ColorTranslator.FromOle(&HC0C0C0))
                        p2.ClosePolygon()
                        p2.BorderStyle = Drawing2D.DashStyle.Dot
                    End With
                    CadFunctions.DrawStyle = 0
                Next c

                ' Basin vertices and spot-height points are drawn only when the view is not
                ' limited to the drainage network.
                If Not visualizzasoloreteidrografica Then
                    If STool = STATOPULSANTI.ModificaVerticeBacino Or
                        STool = STATOPULSANTI.CalcellaVerticeBacino Or
                        STool = STATOPULSANTI.TagliaVerticebacino Or
                        STool = STATOPULSANTI.Inserisciverticibacino Then
                        ' In basin-editing modes each vertex is labelled with its elevation to one
                        ' decimal when VISTAQUOTE is set, otherwise with its index.
                        If VISTAQUOTE Then
                            For i = 1 To UBound(Bacino(1).Mcoord)
                                DrawPoint(Bacino(1).Mcoord(i).x, Bacino(1).Mcoord(i).Y, colorepunto, simb, np)
                                CAD.dwPrint(Format(Bacino(1).Mcoord(i).z, "##0.0"), Bacino(1).Mcoord(i).x, Bacino(1).Mcoord(i).Y,
                                           scalafont, 0, ColorTranslator.FromOle(colorepunto))
                            Next i
                        Else
                            For i = 1 To UBound(Bacino(1).Mcoord)
                                DrawPoint(Bacino(1).Mcoord(i).x, Bacino(1).Mcoord(i).Y, colorepunto, simb, np)
                                CAD.dwPrint(CStr(i), Bacino(1).Mcoord(i).x, Bacino(1).Mcoord(i).Y, scalafont, 0, ColorTranslator.FromOle(colorepunto))
                            Next i
                        End If
                    End If

                    For i = 1 To UBound(Bacino(1).VQCoord)
                        x1 = Bacino(1).VQCoord(i).x
                        y1 = Bacino(1).VQCoord(i).Y
                        ' The point text field holds an OLE colour; 0 or non-numeric text falls
                        ' back to the point colour from the settings.
                        z = Val(Bacino(1).VQCoord(i).t)
                        If z = 0 Then z = colorepunto
                        DrawPoint(x1, y1, z, simb, np)
                    Next i
                    ' Spot-height labels follow the same elevation-or-index rule, with
                    ' ColoreVerticiQuotati as the fallback colour.
                    If MostraNumVertici Then
                        If STool = STATOPULSANTI.AggiuntaVerticiQuotatiBacino Or
                            STool = STATOPULSANTI.CalcellaVerticeQuotato Or
                            STool = STATOPULSANTI.ModificaVerticeQuotato Or
                            STool = STATOPULSANTI.AggiuntaVerticiQuotatiBacino Or
                            STool = STATOPULSANTI.Inserisciverticibacino Then
                            For i = 1 To UBound(Bacino(1).VQCoord)
                                x1 = Bacino(1).VQCoord(i).x
                                y1 = Bacino(1).VQCoord(i).Y
                                z = Val(Bacino(1).VQCoord(i).t)
                                If z = 0 Then z = Setup_Renamed.ColoreVerticiQuotati
                                If VISTAQUOTE Then
                                    k = Format(Bacino(1).VQCoord(i).z, "##0.0")
                                Else
                                    k = i
                                End If
                                CAD.dwPrint(k, x1, y1, scalafont, 0, ColorTranslator.FromOle(z))
                            Next i
                        End If
                    End If

                End If
                ' Non-polygon objects are added last, after all basin layers, so they come after
                ' everything else in the object list.
                For i = 1 To obj.Count

                    If TypeOf obj(i) IsNot cObj_Class Then Continue For

                    If obj(i).otype <> "POLYGON" Then

                        DrawObj(obj(i))

                    End If

                Next
            End If

            ' The scale bar is added last when enabled.
            If Prop_ScalaEnabled Then DrawScale()
        End If

        Vb6CadFunctions_Module.Refresh(CAD)

    End Sub

    ''' <summary>
    ''' Adds a point marker of size size, colour c given as an OLE colour, and shape from simb. The
    ''' ByRef arguments are only read.
    ''' </summary>
    Public Sub DrawPoint(ByRef x As Double, ByRef Y As Double, ByRef c As Integer, ByRef simb As Integer, ByRef size As Integer, Optional isPixelFixed As Boolean = False)
        Dim p = CAD.dwPoint(x, Y, ColorTranslator.FromOle(c), size, Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint.ShapeAspect.cross, False)
        ' simb 0 and 2 both give a downward triangle, 1 a circle and 3 a square. Any other value
        ' keeps the cross set at creation.
        Select Case simb
            Case 0
                p.Aspect = Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint.ShapeAspect.triangle_down
            Case 1
                p.Aspect = Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint.ShapeAspect.circle
            Case 2
                p.Aspect = Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint.ShapeAspect.triangle_down
            Case 3
                p.Aspect = Geostru.xDirectCad.GeoStruCad.Objects.GCadPoint.ShapeAspect.square
        End Select
        ' When isPixelFixed is True, the marker width is in screen pixels instead of drawing
        ' units.
        p.IsWidthPixel = isPixelFixed
        p = Nothing
    End Sub

    ''' <summary>
    ''' On every pointer move over FrmSez, LblQS gets the font FontChangeUnderline returns when
    ''' given False.
    ''' </summary>
    Private Sub FrmSez_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles FrmSez.MouseMove
        With Me
            .LblQS.Font = FontChangeUnderline(.LblQS.Font, False)
        End With

    End Sub

End Class
