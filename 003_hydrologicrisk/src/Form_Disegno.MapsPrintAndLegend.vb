' Draws the flooded-area outlines, the coordinate scale with optional grid and the elevation
' colour legend onto the form's CAD drawing, and handles print preview, DXF export and a full
' reset of the project data. The drawing routines read the first basin, Bacino(1), and the drawing
' extents dExt, and turn pixel sizes from the Prop_ settings into drawing units through
' CAD.yPixToPt. DrawScale puts its x labels five font heights below the bottom edge and
' DrawLegendaQuote starts its bar six font heights below, so the legend sits under those labels.
' AzzeraDisegno empties the basin, rainfall and mesh data and then reloads defaults and redraws.
Imports C1.Win.FlexGrid
Imports Geostru.xDirectCad
Imports Geostru.xDirectCad.GeoStruCad.Objects

Partial Class Form_Disegno
    Inherits System.Windows.Forms.Form







#Region "      Check_TR()     "
    ''' <summary>
    ''' Returns False when any closing section's Esondazione upper bound differs from the Qverifica
    ''' upper bound of section 1, and True when there is no section at index 1 or above.
    ''' </summary>
    Function Check_TR() As Boolean

        Dim OK As Boolean = True
        Dim T, TCheck, k As Short

        If UBound(Bacino(1).SezioniChiusura) < 1 Then Return True
        TCheck = UBound(Bacino(1).SezioniChiusura(1).Sezione.Qverifica)

        For k = 1 To UBound(Bacino(1).SezioniChiusura)

            T = UBound(Bacino(1).SezioniChiusura(k).Sezione.Esondazione)
            If TCheck <> T Then
                OK = False
            End If

        Next

        Check_TR = OK

    End Function
#End Region


#Region "      Drawing       "

    ''' <summary>
    ''' Looks up the colour stored for return period t in the basin's DatiGen.tr table, as an OLE
    ''' colour integer.
    ''' </summary>
    Function FindColor(ByRef t As Short) As Integer

        FindColor = Bacino(1).DatiGen.tr(t).Colore
    End Function


    ''' <summary>
    ''' For each return period, builds one closed ring from every closing section's two flood points
    ''' and draws it as a polyline, optionally smoothed and filled. On Error Resume Next skips any
    ''' failing statement, such as an index past the end of a section's Esondazione array.
    ''' </summary>
    Sub DrawEsondazione(ByRef DimFontPtns As Single)

        On Error Resume Next

        ' At least two sections are needed to enclose an area.
        If UBound(Bacino(1).SezioniChiusura) < 2 Then
            Return
        End If



        Dim TR As Short
        Dim A, B, C As Integer
        Dim X(), Y() As Double
        Dim _DrawBezier As Boolean

        '*******************************************
        '*******************************************
        '      ESONDAZIONE
        '*******************************************
        '*******************************************


        With Bacino(1)

            If UBound(.SezioniChiusura(1).Sezione.Esondazione) = 0 Then
                Exit Sub
            End If


            ' EsondazioneIndex 0 draws every return period of section 1; any other value draws
            ' only that one.
            If EsondazioneIndex = 0 Then
                A = 1
                B = UBound(.SezioniChiusura(1).Sezione.Esondazione)
            Else
                A = EsondazioneIndex
                B = A
            End If

            C = UBound(.SezioniChiusura)
            ReDim X(2 * C)
            ReDim Y(2 * C)

            For TR = A To B

                Dim j As Short

                ' A and B are reused as counters here. VB evaluates For bounds once, so this does
                ' not change the TR range.
                A = 0
                B = 0
                ' The ring runs through the P2 points from the last section back to the first,
                ' then the P1 points from first to last. With 3 sections, indices 1-3 hold P2 of
                ' sections 3, 2, 1, indices 4-6 hold P1 of sections 1, 2, 3, and index 7 repeats
                ' index 1.
                For j = UBound(Bacino(1).SezioniChiusura) To 1 Step -1
                    B = B + 1
                    With Bacino(1).SezioniChiusura(j)
                        X(B) = .Sezione.Esondazione(TR).P2.x
                        Y(B) = .Sezione.Esondazione(TR).P2.Y
                    End With
                Next

                For j = 1 To UBound(Bacino(1).SezioniChiusura)
                    B = B + 1
                    With Bacino(1).SezioniChiusura(j)
                        X(B) = .Sezione.Esondazione(TR).P1.x
                        Y(B) = .Sezione.Esondazione(TR).P1.Y
                    End With
                Next

                B = B + 1
                ReDim Preserve X(B)
                ReDim Preserve Y(B)
                X(B) = X(1)
                Y(B) = Y(1)

                Dim color As Integer
                color = FindColor(TR)
                ' Counts points whose X is exactly 0. When more than half are 0, for example 4 of
                ' 7, the ring is skipped.
                For j = 1 To UBound(X)
                    If X(j) = 0 Then A = A + 1
                Next
                If A > UBound(X) * 0.5 Then
                    _DrawBezier = False
                Else
                    _DrawBezier = True
                End If
                If _DrawBezier Then
                    ' Without smoothing, Xd and Yd refer to the same arrays as X and Y, and Nd is
                    ' the ring's point count B.
                    Dim Xd() As Double = X, Yd() As Double = Y, Nd As Integer = B
                    ' With the smooth-outline flag, outline and fill go through a B-spline of the
                    ' points, sampled ten times as densely.
                    If Setup_Renamed.AreeEsondateSpline = 1 Then
                        ' Pts is zero-based, while X and Y start at 1. Crv receives 10*B samples,
                        ' which are copied back into one-based Xd and Yd.
                        Dim Pts(B - 1), Crv(10 * B - 1) As Terrain.TerrModule.XY
                        For k As Integer = 1 To B
                            Pts(k - 1).X = X(k) : Pts(k - 1).Y = Y(k)
                        Next
                        Terrain.TerrModule.B_Spline(Pts, 3, Crv)
                        Nd = 10 * B
                        ReDim Xd(Nd), Yd(Nd)
                        For k As Integer = 1 To Nd
                            Xd(k) = Crv(k - 1).X : Yd(k) = Crv(k - 1).Y
                        Next
                    End If
                    dwPolyLineBase1(CAD, Xd, Yd, Nd, System.Drawing.ColorTranslator.FromOle(color))

                    ' The fill uses the same colour as the outline.
                    If Setup_Renamed.EsondazioneFill = 1 Then
                        Call dwPolyGonBase1(CAD, Xd, Yd, Nd, ColorTranslator.FromOle(color), ColorTranslator.FromOle(color))
                    End If
                End If

            Next
        End With

    End Sub

#End Region

#Region "AzzeraDisegno"

    Private Sub PrintPreview()

        ' Zooms to the full drawing both before and after Redraw1.
        P.ZoomAll()
        Redraw1()
        P.ZoomAll()

        Dim drawing As GeoStruCad.DirectCAD = P.ActiveDocument
        ' The print settings take the current user interface language.
        Using pDialog As New GCadPrint(drawing, New Geostru.xDirectCad.GCadPrint.GCadPrintSettings(Geostru.Translation.ClassTranslate.Translate().CurrentLanguage))

            pDialog.ShowDialog()

        End Using
    End Sub

    Public Sub Export2DXF(ByRef FileName As String)
        CAD.DXFExportGUI("")
    End Sub

    ''' <summary>
    ''' Resets the whole project to an empty state. Arrays are redimensioned to slot 0 only, and one
    ''' basin is initialised at index 1. IsLoading stays True until the reset finishes.
    ''' </summary>
    Public Sub AzzeraDisegno(Optional ByRef DoRedraw As Boolean = True)

        ' When the section view is active, its action is run first.
        If (Vistasezione) Then
            DoActionExecute_FormDisegno(MDIForm1.RTB_VistaSezioneAlveo)
        End If

        DeselectAll()
        ' The new mesh collection holds a single TIN named "Terrain", keyed by its Id.
        cMesh = New Collection
        Terr = New Terrain.Triangulator
        TIN = New Mesh
        obj = New Collection
        TIN.Name = "Terrain"
        cMesh.Add(TIN, TIN.Id)
        ReDim DatiPluviometrici(0)
        ReDim Legge_Pioggia(0)
        ReDim Bacino(1)
        Bacino(1).Initialize()
        ReDim Bacino(1).Mcoord(0)
        ReDim Bacino(1).VQCoord(0)
        ReDim Bacino(1).ACoord(0)
        ReDim Bacino(1).DatiGen.tr(0)
        ReDim Bacino(1).SezioniChiusura(0)
        ReDim Bacino(1).SezioniChiusura(0).QRazionale(0)
        ReDim Bacino(1).SezioniChiusura(0).Sezione.Esondazione(0)
        ReDim Bacino(1).DatiGen.OpzMp.HIM(0)
        ReDim Bacino(1).DatiGen.OpzMp.HIV(0)
        ReDim TcevNew(0)
        ReDim TcevNew(0).SerieStorica.x(0)
        ReDim TcevNew(0).ValoreFunzione(0)
        DatiBloccati = False
        STool = STATOPULSANTI.TSELECT
        Bacino(1).SezioniChiusura(0).Nome = "Sezione" + Lr(50493)
        Bacino(1).DatiGen.NomeBacino = "Bacino" + Lr(50493)
        Setup_Renamed.EsondazioneVisibile = 0
        IsLoading = True
        ReDim Bacino(1).AsteSecondarieCoord(0)
        ReDim Bacino(1).AsteSecondarieCoord(0).Mcoord(0)




        Call Init_Tools()
        Pinfo.SelectedIndex = 0
        ' Blanks columns 1 to 4 of every data row of Fg2 and moves the selection to the top.
        Flex_LetCellText(Fg2, 1, 1, Fg2.Rows.Count - 1, 4, "")
        Fg2.Select(1, 1)
        Fg2.TopRow = 1


        Raster_Renamed.File = ""

        _Text1_1.Text = ""
        _Text11_0.Text = ""
        _Text11_1.Text = ""
        _Text11_2.Text = ""
        _Text11_3.Text = ""
        _Text11_4.Text = ""
        _Text11_5.Text = ""
        _Text11_6.Text = ""
        _Text11_7.Text = ""
        _Text11_8.Text = ""

        CadFunctions.UT_ClearPoolDXF()
        CaricaValoriDefault()

        ' DoRedraw only adds Prop_Refresh and an extra pass. The extents and Redraw1 run again
        ' below in every case.
        If DoRedraw = True Then SetupDTMExtents()
        If DoRedraw = True Then
            Prop_Refresh()
            Redraw1()
        End If
        SetupDTMExtents()
        Redraw1()

        NomeFile = ""
        IsLoading = False

        Call Put_FileTemp(MDIForm1.File1)


    End Sub
#End Region


#Region "    DrawScale     "
    ''' <summary>
    ''' Draws the left and bottom axes along the extents, with ticks, numeric labels and the grid
    ''' style chosen by Prop_GridMode. Nothing is drawn when the extents' Max.x is not positive.
    ''' </summary>
    Sub DrawScale()

        CadFunctions.FontName = Prop_ScalaFont

        'Rettangolo di Estensione disegno
        Dim pExt As Box_Struct = dExt


        ' Converts the pixel font size to drawing units. The difference from pixel 0 removes the
        ' offset, and Abs removes the sign of the y direction.
        Dim dimFont As Double = CAD.yPixToPt(Prop_ScalaFontSize) - CAD.yPixToPt(0)
        dimFont = Math.Abs(dimFont)

        Dim Color As Integer = Prop_ScalaColor
        Dim sFormat As String

        If Prop_ScalaDecimali > 0 Then
            ' Builds a format with one zero per decimal, for example 2 gives "0.00". Mid caps this
            ' at 11 decimals.
            sFormat = "0." + Mid$("00000000000", 1, Prop_ScalaDecimali)
        Else
            sFormat = "0"
        End If

        Dim txt As String

        Dim GridMode As Integer = Prop_GridMode

        Dim lY, ly2, lyt As Double

        Dim lDistTacche As Double = Prop_ScalaPasso
        Dim dDeltaY As Double = Prop_ScalaPassoY
        ' The basic tick length is 2 pixels in drawing units.
        Dim lDeltaT As Double = Math.Abs(CAD.yPixToPt(2) - CAD.yPixToPt(0)), LyT1 As Double
        LyT1 = lDeltaT


        If pExt.Max.x > 0 Then
            Dim X As Integer


            CAD.dwLine(pExt.Min.x, pExt.Min.Y, pExt.Min.x, pExt.Max.Y, ColorTranslator.FromOle(color), Drawing2D.DashStyle.Solid)

            For lY = pExt.Min.Y To pExt.Max.Y Step dDeltaY
                CAD.dwLine(pExt.Min.x, lY, pExt.Min.x - lDeltaT, lY, ColorTranslator.FromOle(color), Drawing2D.DashStyle.Solid)
                txt = VB6Replacer.Format(lY, sFormat)
                lyt = lyt + dDeltaY

                ' A label is printed only once the accumulated spacing reaches one font height, so
                ' labels do not overlap. With a step of 1 and a font height of 2.5, every third
                ' tick is labelled.
                If lyt >= dimFont Then
                    CAD.dwPrint(txt, pExt.Min.x - CAD.TextWidth(txt, dimFont) - dimFont, lY - dimFont * 0.5, dimFont, 0, ColorTranslator.FromOle(color))
                    lyt = 0
                End If

                'orizzontali
                If GridMode = 1 Or GridMode = 3 Then
                    CAD.dwLine(pExt.Min.x, lY, pExt.Max.x, lY, ColorTranslator.FromOle(color), Drawing2D.DashStyle.Solid)
                End If
            Next lY

            CAD.dwLine(pExt.Min.x, pExt.Min.Y, pExt.Max.x, pExt.Min.Y, ColorTranslator.FromOle(color), Drawing2D.DashStyle.Solid)
            lyt = 0
            ' lY is reused here as an x coordinate along the bottom axis.
            For lY = pExt.Min.x To pExt.Max.x Step lDistTacche
                X = X + 1
                ' Odd-numbered ticks (1st, 3rd and so on) are drawn twice as long.
                If (X Mod 2) Then
                    lDeltaT = LyT1 * 2
                Else
                    lDeltaT = LyT1
                End If
                CAD.dwLine(lY, pExt.Min.Y, lY, pExt.Min.Y - lDeltaT, ColorTranslator.FromOle(color), Drawing2D.DashStyle.Solid)
                lyt = lyt + lDistTacche
                If lyt >= dimFont Then

                    txt = ConvStr(VB6Replacer.Format(lY, sFormat))
                    ' X labels are rotated 90 degrees and placed five font heights below the
                    ' bottom edge.
                    CAD.dwPrint(txt, lY - LyT1 + dimFont, pExt.Min.Y - dimFont * 5, dimFont, 90, ColorTranslator.FromOle(color))
                    lyt = 0
                End If
                'verticali
                If GridMode = 2 Or GridMode = 3 Then
                    CAD.dwLine(lY, pExt.Min.Y, lY, pExt.Max.Y, ColorTranslator.FromOle(color), Drawing2D.DashStyle.Solid)
                End If
            Next lY

            'Griglia
            If GridMode = 4 Then
                For lY = pExt.Min.x To pExt.Max.x Step lDistTacche

                    For ly2 = pExt.Min.Y To pExt.Max.Y Step dDeltaY
                        CAD.dwPoint(lY, ly2, System.Drawing.ColorTranslator.FromOle(color), 2).IsWidthPixel = True
                    Next ly2
                Next lY
            End If

        End If

    End Sub
#End Region

#Region "     DrawLegenda     "
    ''' <summary>
    ''' Draws a colour bar under the scale labels, split into Prop_LegTacche cells. Each cell is
    ''' filled with the ramp colour of its starting elevation and labelled with that elevation.
    ''' </summary>
    Sub DrawLegendaQuote()

        Dim Color As Integer
        Dim Fclr As Integer

        Dim sFormat As String


        Dim DimFontPtns As Double = (CAD.yPixToPt(Prop_ScalaFontSize) - CAD.yPixToPt(0))
        DimFontPtns = Math.Abs(DimFontPtns)

        Dim RampArr() As Integer, NumColors As Integer
        Dim XX(5), yY(5) As Double
        Call GetRampColor(RampArr, Prop_ColorTri, NumColors)

        If Prop_ScalaDecimali > 0 Then
            sFormat = "0." + Mid$("00000000000", 1, Prop_ScalaDecimali)
        Else
            sFormat = "0"
        End If


        Dim pExt As Box_Struct = dExt

        If pExt.Max.x > 0 Then

            Dim Y1, y2 As Double
            y2 = pExt.Min.Y - DimFontPtns * 6
            ' The bar runs from y2 down to Y1, with a height of Prop_HeightLegenda pixels
            ' converted to drawing units.
            Y1 = y2 - Math.Abs(CAD.yPixToPt(Prop_HeightLegenda) - CAD.yPixToPt(0))
            Dim legTacche As Integer = Prop_LegTacche

            Fclr = Prop_ScalaColor
            CAD.dwPolyLine({pExt.Min.x, pExt.Min.x, pExt.Max.x, pExt.Max.x}, {y2, Y1, Y1, y2}, 4, ColorTranslator.FromOle(Fclr))

            Dim lDeltaZ, lDelta As Double
            lDeltaZ = (pExt.Max.z - pExt.Min.z) / legTacche
            lDelta = (pExt.Max.x - pExt.Min.x) / legTacche

            Dim lz, lz2, lz4 As Double
            Dim LzT As Double = (pExt.Max.z - pExt.Min.z) / legTacche

            Dim j As Integer

            Dim lo As Double
            If NumColors > 0 Then
                ' lo is the elevation span covered by one ramp colour.
                lo = (pExt.Max.z - pExt.Min.z) / NumColors
            End If

            lz = pExt.Min.z
            lz2 = pExt.Min.z

            Dim dx As Double

            ' The loop stops at Max.x - lDelta, so each cell starts at least one cell width before
            ' the right edge.
            For dx = pExt.Min.x To pExt.Max.x - lDelta Step lDelta
                XX(1) = dx
                yY(1) = y2
                XX(2) = dx + lDelta
                yY(2) = y2
                XX(3) = dx + lDelta
                yY(3) = Y1
                XX(4) = dx
                yY(4) = Y1
                XX(5) = XX(1)
                yY(5) = yY(1)


                lz4 = lz - pExt.Min.z
                If NumColors > 0 Then
                    ' Int floors the ramp index. For elevations 100 to 200 with 5 cells and 10
                    ' colours, the cells start at 100, 120, 140, 160 and 180 and use ramp entries
                    ' 0, 2, 4, 6 and 8.
                    j = Int(lz4 / lo)

                    Color = RampArr(j)
                    dwPolyGonBase1(CAD, XX, yY, 5, ColorTranslator.FromOle(Color), ColorTranslator.FromOle(Color))
                End If
                ' The label sits inside the cell's left edge, 1.5 font heights below the bar.
                CAD.dwPrint(ConvStr(VB6Replacer.Format(lz2, sFormat)), dx + DimFontPtns, Y1 - DimFontPtns * 1.5,
                            DimFontPtns, 0, System.Drawing.ColorTranslator.FromOle(Fclr))


                lz2 = lz2 + lzT
                lz = lz + lDeltaZ

            Next dx
        End If


    End Sub


    ''' <summary>
    ''' Writes an integer colour as an 8-digit hex literal with a trailing &amp;, for example 255
    ''' gives "&amp;H000000FF&amp;". Negative values already yield 8 digits from Hex and get no
    ''' padding.
    ''' </summary>
    Function FormatColor(ByRef clr As Integer) As String

        Dim X As String
        X = Hex(clr)
        If Len(X) < 8 Then X = StrDup(8 - Len(X), "0") & X

        FormatColor = "&H" & X & "&"

    End Function


#End Region

End Class
