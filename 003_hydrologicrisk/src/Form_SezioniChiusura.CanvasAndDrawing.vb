' Edits and draws a river cross-section held in the 1-based vertex array VV on the form's CAD
' canvas. Mouse handlers branch on the active tool in PTool to translate the section, zoom by
' window, drag a capture rectangle, measure a distance, insert a vertex, or pick and drag a
' vertex; each edit changes VV, refreshes the Fg2 grid through Load_Fg2 where needed, and redraws
' through Redraw1. MouseDown stores model anchors (Xzoom1/Yzoom1) and pixel anchors
' (CadFunctions.tmpSx/tmpSy/tmpBx/tmpBy) that MouseMove and the next click read, so each drag
' needs its MouseDown first. Draw_Section renders the profile, its dimensions, a reference table,
' a title and level lines, while Zoomcenter sets the view extents.
Imports System
Imports Geostru
Imports C1.Win.Data
Imports System.IO.Path
Imports System.IO.File
Imports System.Drawing.Drawing2D
Imports System.Drawing.Image
Imports System.Windows.Forms.SortOrder
Imports Geostru.xDirectCad

Partial Class Form_SezioniChiusura
    Inherits System.Windows.Forms.Form


    Public Sub Export_DXF()
        ' Passes an empty argument to the CAD export dialog.
        CAD.DXFExportGUI("")
    End Sub

    Sub Traslasezione()
        Dim i As Short
        Dim bx As Single
        Dim dx As Single
        ' Val returns 0 for blank, cancelled or non-numeric input, so that axis is left unchanged.
        bx = Val(InputBox(Lr(50596, "") & aq.gk(96028), My.Application.Info.Title, CStr(0)))
        dx = Val(InputBox(Lr(50596, "") & aq.gk(96036), My.Application.Info.Title, CStr(0)))
        ' Loops start at 1 because index 0 of VV is not a vertex. Example: bx=2 and dx=-1 move
        ' (5,3) to (7,2).
        For i = 1 To UBound(VV)
            VV(i).x = VV(i).x + bx
            VV(i).Y = VV(i).Y + dx
        Next i
        ' Recomputes the extents so the shifted section stays in view.
        Call Zoomcenter()
        Canvas.Refresh()
    End Sub

    Private Sub Canvas_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
        ' Escape ends the current command through Esci_comando.
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Call Esci_comando()
        End If
    End Sub

    Private Sub Canvas_KeyPress(ByRef KeyAscii As Short)
        If KeyAscii = System.Windows.Forms.Keys.Escape Then
            Call Esci_comando()
        End If
    End Sub

    Private Sub Canvas_MouseDown(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles Canvas.MouseDown
        ' Integer division turns the .NET flag values into small codes: Left &H100000 gives 1,
        ' Right &H200000 gives 2, Middle &H400000 gives 4. ModifierKeys becomes Shift 1, Control
        ' 2, Alt 4 in the same way.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        ' pX/pY are the click in drawing units, while x/y stay in pixels for the pixel anchors set
        ' at the end.
        Dim pX As Double = CAD.xPixToPt(x)
        Dim pY As Double = CAD.yPixToPt(y)

        Dim i As Short, U As Short

        If PTool = StatoPulsantiL.TRANSLATION Then
            ' Snapshots VV into vv1 so MouseMove can offset from the original positions instead of
            ' adding offsets on top of each other.
            CopyArrayNET(VV, vv1)
            Xzoom1 = pX
            Yzoom1 = pY
            xzoom2 = pX
            yzoom2 = pY
        ElseIf PTool = StatoPulsantiL.ZOOMFINESTRA Then
            ' The window zoom takes two clicks. The first only sets OnDraw, and its pixel position
            ' is kept in tmpSx/tmpSy below. A second left click zooms to the box between that
            ' stored corner and this click. Any other button returns to selection mode instead.
            If Not CAD.OnDraw Then
                CAD.OnDraw = True
            Else
                If Button = 1 Then
                    IsLoading = True
                    CheckZoom()
                    SetZoomWin(CadFunctions.tmpSx, CadFunctions.tmpSy, x, y)
                    IsLoading = False
                Else
                    PTool = StatoPulsantiL.SELEZIONA
                    Call Redraw1()
                End If
                ' OnDraw is cleared after the second click in both branches, so the next click
                ' starts a new window.
                CAD.OnDraw = False
            End If
        ElseIf PTool = StatoPulsantiL.CATTURAINDICI And Button = 1 Then
            CAD.OnDraw = True
            Xzoom1 = pX
            Yzoom1 = pY
            xzoom2 = pX
            yzoom2 = pY
            ' zum=2 marks a rectangle drag as started. MouseMove checks it before resizing the
            ' rectangle.
            zum = 2
        ElseIf PTool = StatoPulsantiL.Distanza Then
            ' Both endpoints start at the click, so the measure begins at zero length.
            Dis(1).x = pX
            Dis(1).Y = pY
            Dis(2).x = pX
            Dis(2).Y = pY
            StatusBar1.Items(3).Text = aq.gk(96049)
        ElseIf PTool = StatoPulsantiL.INSERISCI Then
            ' InsertPt works on separate X/Z arrays, so VV is copied out, and the count is read
            ' again from Xval after the call.
            Nve = UBound(VV)
            Dim Xval() As Single
            Dim Zval() As Single
            Dim SezNum() As Single
            ReDim Xval(Nve)
            ReDim Zval(Nve)
            ReDim SezNum(Nve)
            For i = 1 To Nve
                Xval(i) = VV(i).x
                Zval(i) = VV(i).Y
            Next i
            InsertPt(Nve, Xval, Zval, SezNum, pX, pY, 0, U, True)
            Nve = UBound(Xval)
            ReDim VV(Nve)
            For i = 1 To Nve
                VV(i).x = Xval(i)
                VV(i).Y = Zval(i)
                ' Every rebuilt vertex gets z=1, which Draw_Section uses to choose vertices for
                ' its reference table.
                VV(i).z = 1
            Next
            Load_Fg2()
        End If
        ' Redraws after every click. The pixel anchors set next are read by the next MouseMove
        ' (pan) and the next click (zoom window).
        Redraw1()
        CadFunctions.tmpSx = x
        CadFunctions.tmpSy = y
        CadFunctions.tmpBx = x
        CadFunctions.tmpBy = y
    End Sub

    Private Sub Canvas_MouseMove(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles Canvas.MouseMove

        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = eventArgs.X
        Dim y As Single = eventArgs.Y

        Dim i As Short
        Dim CX As Single, CY As Single
        ' CX/CY are the cursor in drawing units. Every tool below works in them except the
        ' pixel-based hot spot and pan.
        CX = GetCadTransposedMouseX(Canvas, eventArgs)
        CY = GetCadTransposedMouseY(Canvas, eventArgs)

        QBColor(7)
        StatusBar1.Items(1).Text = aq.gk(95884) & Math.Round(CX, 2) & aq.gk(95933) & Math.Round(CY, 2)
        ' Offsets are taken from the vv1 snapshot. Example: anchor Xzoom1=10 and cursor CX=12.5
        ' put every vertex 2.5 right of where it was at MouseDown, however many move events
        ' arrive.
        If PTool = StatoPulsantiL.TRANSLATION And Button = 1 Then
            For i = 1 To UBound(VV)
                VV(i).x = vv1(i).x + (CX - Xzoom1)
                VV(i).Y = vv1(i).Y + (CY - Yzoom1)
            Next i
            Load_Fg2()
            Call Redraw1()
        ElseIf PTool = StatoPulsantiL.ZOOMFINESTRA Then
            If CAD.OnDraw Then _
                CadFunctions.UT_AnimateHotSpot(x, y)
        ElseIf PTool = StatoPulsantiL.CATTURAINDICI And zum = 2 And Button = 1 Then
            If CAD.OnDraw Then _
                CadFunctions.UT_AnimateHotSpot(x, y)
            xzoom2 = CX
            yzoom2 = CY
            ' Corners go (x1,y1),(x1,y2),(x2,y2),(x2,y1). The polygon is built by the CAD, removed
            ' from its object list at once, and shown only as a temporary object, so the rubber
            ' band leaves nothing behind.
            Dim tmp As Geostru.xDirectCad.GeoStruCad.Objects.GCadPoligon = CAD.dwPolyGon(New Double() {Xzoom1, Xzoom1, xzoom2, xzoom2}, New Double() {Yzoom1, yzoom2, yzoom2, Yzoom1}, 4, Color.Black, Color.Transparent, "")
            CAD.RemoveLastObject()
            Canvas.dwTempObject(tmp)
        ElseIf PTool = StatoPulsantiL.SPOSTADISEGNO And (Button = 1 Or Button = 4) Then
            CAD.DinamicPAN(CadFunctions.tmpBx, CadFunctions.tmpBy, x, y)
            Call Redraw1()
        ElseIf PTool = StatoPulsantiL.Distanza And Button = 1 Then
            Dim tmp As Geostru.xDirectCad.GeoStruCad.Objects.GCadDim
            Dis(2).x = CX
            Dis(2).Y = CY
            ' Same pattern as the rectangle: built, removed from the drawing, then shown as a
            ' temporary dimension with the measure text.
            tmp = CAD.dwDim(Dis(1).x, Dis(1).Y, Dis(2).x, Dis(2).Y, Geostru.xDirectCad.GeoStruCad.Objects.EnumQuoteType.Lineare, 10, 10, Color.Black)
            CAD.RemoveLastObject()
            Dim Dist As Double, alfa As Double
            Distanza1(Dis(1).x, Dis(1).Y, Dis(2).x, Dis(2).Y, Dist, alfa)
            Dim Testo As String
            Testo = aq.gk(95937) & Lr(50626, "") & aq.gk(95939) & VB6Replacer.Format(Dist, aq.gk(95969)) & aq.gk(95937) & Lr(50627, "") & aq.gk(95939) & VB6Replacer.Format(alfa, aq.gk(95982))
            MDIForm1.TXTINFO.Text = Testo
            tmp.Text = Testo
            Canvas.dwTempObject(tmp)
        ElseIf PTool = StatoPulsantiL.modifica Then
            ' The nearest vertex within TollcurL is searched only while no button is held. Jpunto
            ' therefore stays fixed during a drag even if the cursor passes near another vertex.
            If Button = 0 Then
                Call CercaVertice(Canvas, VV, CX, CY, TollcurL, Jpunto)
            End If
            If Button = 1 And Jpunto > 0 Then
                VV(Jpunto).x = CX
                VV(Jpunto).Y = CY
                ' Keeps grid columns 2 and 3 of row Jpunto in step with the dragged vertex.
                Fg2.Item(Jpunto, 2) = VB6Replacer.Format(CX, aq.gk(95777))
                Fg2.Item(Jpunto, 3) = VB6Replacer.Format(CY, aq.gk(95777))
                Fg2.Select(Jpunto, 1, Jpunto, 3)
                Call Redraw1()
            End If
        ElseIf PTool = StatoPulsantiL.CANCELLA Then
            Call CercaVertice(Canvas, VV, CX, CY, TollcurL, Jpunto)
            ' Only shows the vertex under the cursor; nothing is removed here.
            StatusBar1.Items(2).Text = Jpunto
        End If
        ' Updated on every move whatever the tool, so it always holds the last cursor elevation.
        QuotaEsondazione = CY
        ' Updated on every move so the next pan step is incremental.
        CadFunctions.tmpBx = x
        CadFunctions.tmpBy = y
    End Sub
    Sub Distanza1(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByRef Dist As Double, ByRef Angolo As Double)
        Dim CadMath As New cad_cMath
        ' Coordinates pass through CSng, so distance and angle are computed at single precision.
        ' The angle is 360 minus GetAngle; for example, 30 becomes 330.
        Dim X01 As Double = CSng(x1)
        Dim Y01 As Double = CSng(y1)
        Dim X02 As Double = CSng(x2)
        Dim y02 As Double = CSng(y2)
        Dist = CadMath.Dist(X01, Y01, X02, y02)
        Angolo = 360.0# - CadMath.GetAngle(X01, Y01, X02, y02)
    End Sub

    Private Sub Draw_Section(ByRef drawCanvas As Canvas, ByRef Title As String, ByRef ViewRif1 As Boolean, ByRef VistaCartiglio As Boolean, ByRef VistaTitolo As Boolean, ByRef Scala As Short, ByRef DXF As Boolean)
        ' A True Boolean converts to -1, so negating it gives 1, and False gives 0.
        Dim ViewRif As Integer = -ViewRif1
        Nve = UBound(VV)
        ' Any failing draw call below is skipped and drawing carries on.
        On Error Resume Next
        Dim y As Single, X As Single
        Dim GridColorvap As Integer = &HC0C0C0
        Dim GridColor As Drawing.Color = System.Drawing.ColorTranslator.FromOle(GridColorvap)

        Dim m As Short
        Dim Nve_Temp As Short
        Dim X1 As Double
        Dim Y1 As Double
        If Nve = 0 Then Exit Sub

        ' Falls back to a text height of 0.4 when it is unset or not positive.
        If AltezzaTesti2 <= 0 Then
            AltezzaTesti2 = 0.4
        End If

        ' Fills the polygon built by Genera_Sezione from VV and the _Text1_3 text, then draws
        ' vertex circles of radius 0.1 and the segments between consecutive vertices.
        Genera_Sezione(VV, SezXX, SezYY, Trim(_Text1_3.Text), 0)
        dwPolyGonBase1(CAD, SezXX, SezYY, UBound(SezXX), GridColor, System.Drawing.ColorTranslator.FromOle(&HFFC0C0))
        For m = 1 To UBound(VV)
            CAD.dwCircle(VV(m).x, VV(m).Y, 0.1, GridColor, Color.Yellow)
            If VisNumerazioneVertici.Checked Then _
                CAD.dwPrint(CStr(m), VV(m).x, VV(m).Y, AltezzaTesti2, 0, Color.Black)
        Next
        For m = 1 To UBound(VV) - 1
            CAD.dwLine(VV(m).x, VV(m).Y, VV(m + 1).x, VV(m + 1).Y, System.Drawing.ColorTranslator.FromOle(&H8000000C))
        Next m
        Dim rtesto As Single
        rtesto = AltezzaTesti2
        ' Height labels are drawn only for rises over 0.1. The leader sits at the higher vertex.
        ' Example (0,5)->(3,2) with rtesto 0.4: a vertical line at x=0 from 5 to 2, with "3"
        ' ending at x=0 and placed at y=3.7.
        If ViewRif = 1 Then ' Calcolo Distanze Ground
            For m = 1 To UBound(VV) - 1
                If Math.Abs(VV(m).Y - VV(m + 1).Y) > 0.1 Then
                    Dim St As String
                    St = aq.gk(95645) & VB6Replacer.Format(Math.Abs(VV(m).Y - VV(m + 1).Y), aq.gk(95667)) & aq.gk(95645)
                    Y = (VV(m).Y + VV(m + 1).Y) * 0.5 + rtesto * 0.5
                    If VV(m).Y > VV(m + 1).Y Then
                        CAD.dwLine(VV(m).x, VV(m).Y, VV(m).x, VV(m + 1).Y, System.Drawing.ColorTranslator.FromOle(QBColor(7)))
                        X1 = VV(m).x - CAD.TextWidth(St, AltezzaTesti2)
                    Else
                        CAD.dwLine(VV(m + 1).x, VV(m + 1).Y, VV(m + 1).x, VV(m).Y, System.Drawing.ColorTranslator.FromOle(QBColor(7)))
                        X1 = VV(m + 1).x
                    End If
                    Y1 = Y
                    CAD.dwPrint(St, X1, Y1, AltezzaTesti2, 0, Color.Black)
                End If
                ' Width labels go on a horizontal line at the lower vertex's elevation, one text
                ' height below it and ending at the midpoint. For the same segment: a line at y=2
                ' from 0 to 3 and text at y=1.6 ending at x=1.5.
                If Math.Abs(VV(m).x - VV(m + 1).x) > 0.1 Then
                    Dim st As String
                    st = VB6Replacer.Format(Math.Abs(VV(m).x - VV(m + 1).x), aq.gk(95667))
                    X = (VV(m).x + VV(m + 1).x) * 0.5
                    If VV(m).Y > VV(m + 1).Y Then
                        CAD.dwLine(VV(m).x, VV(m + 1).Y, VV(m + 1).x, VV(m + 1).Y, System.Drawing.ColorTranslator.FromOle(QBColor(7)))
                        Y1 = VV(m + 1).Y - rtesto
                    Else
                        CAD.dwLine(VV(m).x, VV(m).Y, VV(m + 1).x, VV(m).Y, System.Drawing.ColorTranslator.FromOle(QBColor(7)))
                        Y1 = VV(m).Y - rtesto
                    End If
                    X1 = X - CAD.TextWidth(st, AltezzaTesti2)
                    CAD.dwPrint(st, X1, Y1, AltezzaTesti2, 0, Color.Black)
                End If
            Next m
        End If
        Dim miny As Single
        Dim maxy As Single
        ' Seeded at ±32000 and narrowed by the loop. miny sets the table position and maxy the
        ' title position.
        miny = 32000
        maxy = -32000
        For m = 1 To UBound(VV)
            If VV(m).Y < miny Then miny = VV(m).Y
            If VV(m).Y > maxy Then maxy = VV(m).Y
        Next m
        ' Collects z=1 vertices into PuntiRef, leaving index 0 zero-filled. Row yc is 1 unit below
        ' the lowest vertex, and rows yr and yb are one and two sample-text widths below it.
        If VistaCartiglio Then
            Dim PuntiRef() As Coord
            Dim perx As Single
            ReDim PuntiRef(0)
            For m = 1 To Nve
                If VV(m).z = 1 Then
                    Nve_Temp = Nve_Temp + 1
                    ReDim Preserve PuntiRef(Nve_Temp)
                    PuntiRef(Nve_Temp) = VV(m)
                End If
            Next m
            Dim numpunti As Short
            numpunti = UBound(PuntiRef)
            Dim yc As Double
            yc = miny - 1
            Dim dy As Double
            Dim yr As Double
            Dim yb As Double
            Dim hpr As Double
            dy = CAD.TextWidth(aq.gk(95672), AltezzaTesti2)
            hpr = CAD.TextHeight(aq.gk(95672), AltezzaTesti2)
            yr = yc - dy
            yb = yc - 2 * dy
            CAD.dwLine(VV(1).x, yc, VV(Nve).x, yc, System.Drawing.ColorTranslator.FromOle(GridColorvap))
            CAD.dwLine(VV(1).x, yr, VV(Nve).x, yr, System.Drawing.ColorTranslator.FromOle(GridColorvap))

            CAD.dwLine(VV(1).x, yb, VV(Nve).x, yb, System.Drawing.ColorTranslator.FromOle(GridColorvap))
            Dim xc As Double
            xc = VV(1).x - CAD.TextWidth(Lr(50598, "") & aq.gk(95682), AltezzaTesti2)
            Y1 = yc - dy * 0.5 + hpr * 0.5
            CAD.dwPrint(Lr(50599, ""), xc, Y1, AltezzaTesti2, 0, Color.Black)
            CAD.dwPrint(Lr(50598, ""), xc, (yr + yb) * 0.5 + hpr * 0.5, AltezzaTesti2, 0, Color.Black)
            For m = 1 To numpunti
                CAD.dwLine(PuntiRef(m).x, PuntiRef(m).Y, PuntiRef(m).x, yc, System.Drawing.ColorTranslator.FromOle(GridColorvap))
                ' Skips an elevation label within 0.2 of the previous point. For m=1 the
                ' comparison is against PuntiRef(0) at x=0, so the first label shows only when its
                ' x is greater than 0.2.
                If PuntiRef(m).x - PuntiRef(m - 1).x > 0.2 Then
                    Dim St As String
                    St = aq.gk(95645) & VB6Replacer.Format(PuntiRef(m).Y, aq.gk(95667))
                    CAD.dwPrint(St, PuntiRef(m).x, yr, AltezzaTesti2, 90, Color.Black)
                End If
                ' Prints the spacing to the next reference point, centred between rows yr and yb.
                If m < numpunti Then
                    perx = (PuntiRef(m + 1).x - PuntiRef(m).x)
                    xc = PuntiRef(m).x + perx * 0.5
                    Dim St As String
                    St = VB6Replacer.Format(perx, aq.gk(95667))
                    CAD.dwPrint(St, xc, (yr + yb) * 0.5, AltezzaTesti2, 0, Color.Black)
                End If
            Next m
        End If

        If VistaTitolo Then
            If Len(Title) > 0 Then
                Dim xt As Double
                Dim yt As Double
                ' The width is measured at single height but the title prints at double height, so
                ' the offset is about half the printed width and roughly centres it over the
                ' section.
                xt = (VV(1).x + VV(Nve).x) / 2 - CAD.TextWidth(Title, AltezzaTesti2)
                yt = maxy + CAD.TextHeight(AltezzaTesti2) * 2
                CAD.dwPrint(Title, xt, yt, AltezzaTesti2 * 2, 0, Color.Black)
            End If
        End If
        ' Draws a horizontal level from .xl to .Xr at height .Ym for each check entry of the
        ' current section that matches one of two values. The first of those values is drawn at
        ' width 2, and the colour comes from the tr entry with the same index.
        If UBound(VV) > 2 And PTool <> StatoPulsantiL.INSERISCI Then
            For i As Short = 1 To UBound(Bacino(1).SezioniChiusura(SezCorrente).Sezione.Qverifica)
                With Bacino(1).SezioniChiusura(SezCorrente).Sezione.Qverifica(i)
                    If .Verifica = aq.gk(95700) Or .Verifica = aq.gk(95702) Then
                        GridColorvap = Bacino(1).DatiGen.tr(i).Colore
                        CAD.DrawWidth = 1
                        If .Verifica = aq.gk(95700) Then CAD.DrawWidth = 2
                        Dim xs As Double = .xl
                        Dim xr As Double = .Xr
                        X1 = .Ym
                        CAD.dwLine(xs, X1, xr, X1, System.Drawing.ColorTranslator.FromOle(GridColorvap))
                    End If
                End With
            Next i
        End If
        ' Resets the line width so later drawing is not thickened.
        CAD.DrawWidth = 1
    End Sub
    Sub Zoomcenter(Optional ByRef estensioni As Short = 0)
        ' estensioni 0 uses the VV bounds, 1 (or an empty VV) uses Xp1..Yp2, and 2 uses the union
        ' of both.
        If UBound(VV) = 0 Or estensioni = 1 Then
            MinXL = Xp1
            MaxXL = Xp2
            MinYL = Yp1
            MaxYL = Yp2
        Else
            Maxmin(VV, MaxXL, MaxYL, MinXL, MinYL)
            If estensioni = 2 Then
                MinXL = System.Math.Min(MinXL, Xp1)
                MaxXL = System.Math.Max(MaxXL, Xp2)
                MinYL = System.Math.Min(MinYL, Yp1)
                MaxYL = System.Math.Max(MaxYL, Yp2)
            End If
        End If
        ' Adds 1 unit of margin left, right and below and 5 above. Example: x 0..20 and y 100..110
        ' become -1..21 and 99..115.
        MinXL = MinXL - 1
        MaxXL = MaxXL + 1
        MinYL = MinYL - 1
        MaxYL = MaxYL + 5

        dExt.Min.x = MinXL
        dExt.Min.Y = MinYL
        dExt.Min.z = 0
        dExt.Max.x = MaxXL
        dExt.Max.Y = MaxYL
        dExt.Max.z = 0

        ' Applies the dExt extents just filled in.
        SetupDTMExtents()

    End Sub

End Class
