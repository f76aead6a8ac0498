' Stand-in for the maker's CAD library (Geostru.xDirectCad): the drawing document DirectCAD.
' Not the CAD system: it keeps the drawing's objects, their view (world units to pixels), paints
' them with GDI+ and writes them to a DXF file.
Imports Geostru.xDirectCad.GeoStruCad.Objects

Namespace Geostru.xDirectCad.GeoStruCad
    Public Class DirectCAD
        Public Enum CmdViewing
            AllViewing
        End Enum

        Friend Shared DefaultCad As DirectCAD
        Friend Canvas As Canvas
        Friend Functions As Geostru.Utility.Vb6CadFunctions
        Friend ReadOnly Items As New List(Of GCadObjBase)
        Friend Style As DashStyle = DashStyle.Solid
        Friend ReadOnly Pool As New Dictionary(Of String, Image)(StringComparer.OrdinalIgnoreCase)
        ' The view: the world point (cx, cy) sits at the middle of the canvas, scale pixels a unit.
        Private cx, cy As Double, scale As Double = 1
        Private last As Double(), box As Double(), margins As Padding = New Padding(5)
        Private dynBase As Double(), dynY As Single
        Private mFont As New Font("Arial", 8.0!)
        Private mBack As Color = Color.White

        Public Property DrawWidth As Integer = 1
        Public Property OnDraw As Boolean
        Public Property ForeColor As Color = Color.Black
        Public Property PrinterOn As Boolean
        Public Property ZoomCaptureExtents As Boolean
        Public Property BufferState As String = ""
        Public Property License As String = ""

        Private mRulers As Boolean
        Public Property ShowRulers As Boolean
            Get
                Return mRulers
            End Get
            Set(value As Boolean)
                mRulers = value
                Repaint()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return If(Canvas Is Nothing, mBack, Canvas.BackColor)
            End Get
            Set(value As Color)
                mBack = value
                If Canvas IsNot Nothing Then Canvas.BackColor = value
            End Set
        End Property

        Public ReadOnly Property FontDefault As Font
            Get
                Return mFont
            End Get
        End Property

        Public Sub Init(canvas As Canvas)
            Me.Canvas = canvas
            canvas.Doc = Me
            Repaint()
        End Sub

        Public Sub SetAsDefaultCad()
            DefaultCad = Me
        End Sub

        Public Sub ChangeDefaultFont(name As String, size As Single, size2 As Single, bold As Boolean, italic As Boolean)
            mFont = New Font(name, If(size > 0, size, 8.0!), If(bold, FontStyle.Bold, FontStyle.Regular) Or If(italic, FontStyle.Italic, FontStyle.Regular))
        End Sub

        Friend Sub Repaint()
            If Canvas IsNot Nothing Then Canvas.Invalidate()
        End Sub

#Region "Objects"
        Private Function Add(Of T As GCadObjBase)(o As T, c As Color) As T
            o.Color = c
            o.Width = DrawWidth
            Items.Add(o)
            Repaint()
            Return o
        End Function

        Public Function GetObjectList() As List(Of GCadObjBase)
            Return Items
        End Function

        Public Sub Cls()
            Items.Clear()
            If Canvas IsNot Nothing Then Canvas.ClearTemp()
            Repaint()
        End Sub

        Public Sub RemoveLastObject()
            If Items.Count > 0 Then Items.RemoveAt(Items.Count - 1)
            Repaint()
        End Sub

        Public Sub DrawAll()
            If Canvas IsNot Nothing Then Canvas.Refresh()
        End Sub

        Public Function dwLine(x1 As Double, y1 As Double, x2 As Double, y2 As Double, color As Color, Optional dash As DashStyle = DashStyle.Solid) As GCadLine
            Return Add(New GCadLine With {.X1 = x1, .Y1 = y1, .X2 = x2, .Y2 = y2, .Style = dash}, color)
        End Function

        ' Points 0 to n - 1 of x and y; the polygon is closed and filled with fill.
        Public Function dwPolyGon(x() As Double, y() As Double, n As Integer, border As Color, fill As Color, Optional name As String = "") As GCadPoligon
            Dim p = AddPoly(x, y, 0, n, border, fill, True)
            If Not String.IsNullOrEmpty(name) Then p.Layer = name
            Return p
        End Function

        Public Function dwPolyLine(x() As Double, y() As Double, n As Integer, color As Color) As GCadPoligon
            Return AddPoly(x, y, 0, n, color, Color.Transparent, False)
        End Function

        Friend Function AddPoly(x() As Double, y() As Double, first As Integer, n As Integer, c As Color, fill As Color, closed As Boolean) As GCadPoligon
            Dim p = MakePoly(x, y, first, n, c, closed)
            p.Fill = fill
            Items.Add(p)
            Repaint()
            Return p
        End Function

        ' A polygon of the n points of x and y from index first on, not added to the drawing.
        Friend Function MakePoly(x() As Double, y() As Double, first As Integer, n As Integer, c As Color, closed As Boolean) As GCadPoligon
            n = Math.Max(0, Math.Min(n, Math.Min(x.Length, y.Length) - first))
            Dim p As New GCadPoligon With {.Closed = closed, .Style = Style, .Color = c, .Width = DrawWidth}
            ReDim p.X(n - 1), p.Y(n - 1)
            Array.Copy(x, first, p.X, 0, n)
            Array.Copy(y, first, p.Y, 0, n)
            Return p
        End Function

        Public Function dwRect(x1 As Double, y1 As Double, x2 As Double, y2 As Double, border As Color, fill As Color, Optional mode As Integer = 0) As GCadPoligon
            Return dwPolyGon({x1, x1, x2, x2}, {y1, y2, y2, y1}, 4, border, fill)
        End Function

        Public Function dwCircle(x As Double, y As Double, r As Double, border As Color, fill As Color) As GCadObjBase
            Return Add(New GCadCircle With {.X = x, .Y = y, .R = r, .Fill = fill, .Style = Style}, border)
        End Function

        Public Function dwPoint(x As Double, y As Double, color As Color, size As Double, Optional aspect As GCadPoint.ShapeAspect = GCadPoint.ShapeAspect.ptCircle, Optional isWidthPixel As Boolean = False) As GCadPoint
            Return Add(New GCadPoint(x, y, 0) With {.Size = size, .Aspect = aspect, .IsWidthPixel = isWidthPixel}, color)
        End Function

        ' size: text height in drawing units, 0 for the default font; angle in degrees.
        Public Function dwPrint(text As String, x As Double, y As Double, Optional size As Double = 0, Optional angle As Double = 0, Optional color As Color = Nothing) As GCadObjBase
            Return Add(New GCadText With {.Text = text, .X = x, .Y = y, .Size = size, .Angle = angle, .Font = mFont}, If(color.IsEmpty, ForeColor, color))
        End Function

        Public Function dwPrintToRect(text As String, x1 As Single, y1 As Single, x2 As Single, y2 As Single, font As Font, color As Color, align As Integer, mode As Integer) As GCadPrintToRect
            Return Add(New GCadPrintToRect With {.Text = text, .X1 = x1, .Y1 = y1, .X2 = x2, .Y2 = y2, .Font = font}, color)
        End Function

        Public Function dwDim(x1 As Double, y1 As Double, x2 As Double, y2 As Double, type As EnumQuoteType, offset As Double, arrow As Double, color As Color) As GCadDim
            Return Add(New GCadDim With {.X1 = x1, .Y1 = y1, .X2 = x2, .Y2 = y2, .Kind = type, .Offset = offset, .Arrow = arrow}, color)
        End Function

        ' picture: an Image or the name of an image file. A width or height of 0 is set to the
        ' image's size in pixels, as drawing units.
        Public Function dwPicture(x As Double, y As Double, picture As Object, ByRef w As Double, ByRef h As Double, stretch As Integer, a As Object, b As Object, c As Object, flag As Boolean) As GCadObjBase
            Dim img = TryCast(picture, Image)
            Dim file = TryCast(picture, String)
            If img Is Nothing AndAlso Not String.IsNullOrEmpty(file) Then
                If Not Pool.TryGetValue(file, img) AndAlso IO.File.Exists(file) Then
                    img = Image.FromFile(file)
                    Pool(file) = img
                End If
            End If
            If img Is Nothing Then Return Nothing
            If w <= 0 Then w = img.Width
            If h <= 0 Then h = img.Height
            Return Add(New GCadPicture With {.X = x, .Y = y, .W = w, .H = h, .Image = img}, Color.Black)
        End Function
#End Region

#Region "Text"
        Private Shared ReadOnly measure As Graphics = Graphics.FromImage(New Bitmap(1, 1))

        ' Draws s with its base line starting at pixel (px, py), em pixels high, turned by angle
        ' degrees counterclockwise.
        Friend Shared Sub PaintText(g As Graphics, s As String, px As Single, py As Single, em As Double, angle As Double, c As Color, family As String, style As FontStyle)
            If String.IsNullOrEmpty(s) OrElse em < 1 OrElse em > 4000 OrElse c.A = 0 Then Return
            Using f As New Font(family, CSng(em), style, GraphicsUnit.World), b As New SolidBrush(c)
                Dim ascent = f.Size * f.FontFamily.GetCellAscent(style) / f.FontFamily.GetEmHeight(style)
                Dim st = g.Save()
                g.TranslateTransform(px, py)
                g.RotateTransform(CSng(-angle))
                g.DrawString(s, f, b, 0, -ascent, StringFormat.GenericTypographic)
                g.Restore(st)
            End Using
        End Sub

        ' Height in drawing units of a text of the given size (0: the default font in this view).
        Private Function Units(size As Double) As Double
            Return If(size > 0, size, mFont.Size * 96 / 72 / scale)
        End Function

        Public Function TextWidth(text As String, size As Double) As Double
            If String.IsNullOrEmpty(text) Then Return 0
            Using f As New Font(mFont.FontFamily, 100, mFont.Style, GraphicsUnit.World)
                SyncLock measure
                    Return measure.MeasureString(text, f, PointF.Empty, StringFormat.GenericTypographic).Width * Units(size) / 100
                End SyncLock
            End Using
        End Function

        Public Function TextHeight(text As String, size As Double) As Double
            Return Units(size)
        End Function

        Public Function TextHeight(size As Double) As Double
            Return Units(size)
        End Function
#End Region

#Region "View"
        Private Function ClientSize() As Size
            If Canvas IsNot Nothing AndAlso Canvas.ClientSize.Width > 0 AndAlso Canvas.ClientSize.Height > 0 Then Return Canvas.ClientSize
            Return New Size(800, 600)
        End Function

        Friend Function View() As CadView
            Dim s = ClientSize()
            Return New CadView(scale, s.Width / 2 - cx * scale, s.Height / 2 + cy * scale)
        End Function

        Public Function xPixToPt(pix As Double) As Double
            Return cx + (pix - ClientSize().Width / 2) / scale
        End Function

        Public Function yPixToPt(pix As Double) As Double
            Return cy - (pix - ClientSize().Height / 2) / scale
        End Function

        Public Function xToPix(x As Double) As Single
            Return View().X(x)
        End Function

        Public Function yToPix(y As Double) As Single
            Return View().Y(y)
        End Function

        Private Sub SaveLast()
            last = {cx, cy, scale}
            dynBase = Nothing
        End Sub

        ' Puts the world box into the pixel rectangle r, keeping the proportions.
        Private Sub Fit(x1 As Double, y1 As Double, x2 As Double, y2 As Double, r As Rectangle)
            Dim w = Math.Abs(x2 - x1), h = Math.Abs(y2 - y1)
            If w > 0 OrElse h > 0 Then
                scale = Math.Min(If(w > 0, Math.Max(r.Width, 1) / w, Double.MaxValue), If(h > 0, Math.Max(r.Height, 1) / h, Double.MaxValue))
            End If
            Dim s = ClientSize()
            cx = (x1 + x2) / 2 - (r.X + r.Width / 2 - s.Width / 2) / scale
            cy = (y1 + y2) / 2 + (r.Y + r.Height / 2 - s.Height / 2) / scale
            Repaint()
        End Sub

        Private Function ViewPortRect() As Rectangle
            Dim s = ClientSize()
            Dim r = If(mRulers, 16, 0)
            Return Rectangle.FromLTRB(margins.Left + r, margins.Top + r, s.Width - margins.Right, s.Height - margins.Bottom)
        End Function

        ' The window of the drawing (world units) shown by SetViewPort.
        Public Sub SetBoxWindow(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
            box = {x1, y1, x2, y2}
            SaveLast()
            Fit(x1, y1, x2, y2, ViewPortRect())
        End Sub

        Public Sub SetView(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
            SetBoxWindow(x1, y1, x2, y2)
        End Sub

        ' The part of the canvas (pixels) the window goes into; kept as margins when it is resized.
        Public Sub SetBoxViewPort(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
            Dim s = ClientSize()
            margins = New Padding(CInt(Math.Min(x1, x2)), CInt(Math.Min(y1, y2)), CInt(s.Width - Math.Max(x1, x2)), CInt(s.Height - Math.Max(y1, y2)))
        End Sub

        Public Sub SetViewPort()
            If box IsNot Nothing Then Fit(box(0), box(1), box(2), box(3), ViewPortRect())
        End Sub

        ' World box around all objects, or Nothing when there are none.
        Friend Function Extents() As Double()
            Dim e As Double() = Nothing
            For Each o In Items
                Dim k = o.Knots()
                For i = 0 To k.Length - 2 Step 2
                    If Double.IsNaN(k(i)) OrElse Double.IsNaN(k(i + 1)) OrElse Double.IsInfinity(k(i)) OrElse Double.IsInfinity(k(i + 1)) Then Continue For
                    If e Is Nothing Then e = {k(i), k(i + 1), k(i), k(i + 1)}
                    e(0) = Math.Min(e(0), k(i)) : e(1) = Math.Min(e(1), k(i + 1))
                    e(2) = Math.Max(e(2), k(i)) : e(3) = Math.Max(e(3), k(i + 1))
                Next
            Next
            Return e
        End Function

        ' AllViewing: all objects, or the window when there are none.
        Public Sub Zoom(mode As CmdViewing)
            Dim e = If(Extents(), box)
            If e Is Nothing Then Return
            SaveLast()
            Fit(e(0), e(1), e(2), e(3), ViewPortRect())
        End Sub

        ' Zooms by factor (more than 1 enlarges) keeping the world point under pixel (px, py).
        Friend Sub ZoomAt(factor As Double, px As Double, py As Double, Optional keepLast As Boolean = True)
            If keepLast Then SaveLast()
            Dim wx = xPixToPt(px), wy = yPixToPt(py), s = ClientSize()
            scale = Math.Max(1.0E-12, Math.Min(1.0E+12, scale * factor))
            cx = wx - (px - s.Width / 2) / scale
            cy = wy + (py - s.Height / 2) / scale
            Repaint()
        End Sub

        Friend Sub ZoomLast()
            If last Is Nothing Then Return
            Dim now = {cx, cy, scale}
            cx = last(0) : cy = last(1) : scale = last(2)
            last = now
            Repaint()
        End Sub

        ' Moves the drawing with the mouse from pixel (x1, y1) to (x2, y2).
        Public Sub DinamicPAN(x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            cx -= (x2 - x1) / scale
            cy += (y2 - y1) / scale
            Repaint()
        End Sub

        ' Zooms by the mouse's vertical move from pixel row y1 (where the drag began) to y2: up
        ' enlarges, 100 pixels twice; measured from the view the drag began with.
        Public Sub DinamicZoom(y1 As Single, y2 As Single)
            If dynBase Is Nothing OrElse dynY <> y1 Then
                SaveLast()
                dynBase = {cx, cy, scale}
                dynY = y1
            End If
            cx = dynBase(0) : cy = dynBase(1) : scale = dynBase(2)
            Dim s = ClientSize()
            ZoomAt(Math.Pow(2, (y1 - y2) / 100), s.Width / 2, s.Height / 2, False)
        End Sub

        Friend Sub EndDynamic()
            dynBase = Nothing
        End Sub

        ' The view that puts the world box w into the pixel rectangle r.
        Friend Shared Function FitView(w As Double(), r As RectangleF) As CadView
            Dim dx = Math.Max(w(2) - w(0), 1.0E-09), dy = Math.Max(w(3) - w(1), 1.0E-09)
            Dim s = Math.Min(r.Width / dx, r.Height / dy)
            Return New CadView(s, r.X + r.Width / 2 - (w(0) + w(2)) / 2 * s, r.Y + r.Height / 2 + (w(1) + w(3)) / 2 * s)
        End Function

        ' The world box that the canvas shows now.
        Friend Function VisibleWindow() As Double()
            Dim s = ClientSize()
            Return {xPixToPt(0), yPixToPt(s.Height), xPixToPt(s.Width), yPixToPt(0)}
        End Function

        Friend Sub Render(g As Graphics, v As CadView)
            For Each o In Items
                o.Draw(g, v)
            Next
        End Sub

        ' True when a vertex of some object is within tolerance pixels of pixel (x, y).
        Friend Function IsKnot(x As Double, y As Double, tolerance As Double) As Boolean
            Dim v = View()
            For Each o In Items
                Dim k = o.Knots()
                For i = 0 To k.Length - 2 Step 2
                    If Math.Abs(v.X(k(i)) - x) <= tolerance AndAlso Math.Abs(v.Y(k(i + 1)) - y) <= tolerance Then Return True
                Next
            Next
            Return False
        End Function

        ' VB6 DrawStyle: 0 solid, 1 dash, 2 dot, 3 dash-dot, 4 dash-dot-dot.
        Friend Shared Function Vb6Dash(drawStyle As Integer) As DashStyle
            Select Case drawStyle
                Case 1 : Return DashStyle.Dash
                Case 2 : Return DashStyle.Dot
                Case 3 : Return DashStyle.DashDot
                Case 4 : Return DashStyle.DashDotDot
                Case Else : Return DashStyle.Solid
            End Select
        End Function
#End Region

#Region "DXF"
        ' Writes the drawing to a DXF file (AutoCAD R12 text, Windows-1252); asks for the file when none is given.
        Public Sub DXFExportGUI(Optional fileName As String = "")
            If String.IsNullOrEmpty(fileName) Then
                Using d As New SaveFileDialog With {.Filter = "DXF (*.dxf)|*.dxf", .DefaultExt = "dxf"}
                    If d.ShowDialog() <> DialogResult.OK Then Return
                    fileName = d.FileName
                End Using
            End If
            Dim w As New DxfWriter With {.Scale = scale}
            Dim e = If(Extents(), New Double() {0, 0, 0, 0})
            w.Pair(0, "SECTION") : w.Pair(2, "HEADER")
            w.Pair(9, "$ACADVER") : w.Pair(1, "AC1009")
            w.Pair(9, "$DWGCODEPAGE") : w.Pair(3, "ANSI_1252")
            w.Pair(9, "$EXTMIN") : w.Xyz(10, e(0), e(1), 0)
            w.Pair(9, "$EXTMAX") : w.Xyz(10, e(2), e(3), 0)
            w.Pair(0, "ENDSEC") : w.Pair(0, "SECTION") : w.Pair(2, "ENTITIES")
            For Each o In Items
                o.WriteDxf(w)
            Next
            w.Pair(0, "ENDSEC") : w.Pair(0, "EOF")
            IO.File.WriteAllText(fileName, w.Sb.ToString(), System.Text.Encoding.GetEncoding(1252))
        End Sub
#End Region
    End Class

    ' World units to pixels: x' = OffX + x * Scale, y' = OffY - y * Scale (y grows upwards).
    Friend Class CadView
        Friend ReadOnly Scale, OffX, OffY As Double
        Friend Sub New(scale As Double, offX As Double, offY As Double)
            Me.Scale = scale : Me.OffX = offX : Me.OffY = offY
        End Sub
        Friend Function X(wx As Double) As Single
            Return CSng(Math.Max(-1000000.0, Math.Min(1000000.0, OffX + wx * Scale)))
        End Function
        Friend Function Y(wy As Double) As Single
            Return CSng(Math.Max(-1000000.0, Math.Min(1000000.0, OffY - wy * Scale)))
        End Function
        Friend Function Pt(wx As Double, wy As Double) As PointF
            Return New PointF(X(wx), Y(wy))
        End Function
    End Class

    ' DXF group code / value pairs.
    Friend Class DxfWriter
        Friend ReadOnly Sb As New System.Text.StringBuilder
        Friend Scale As Double = 1
        Private Shared ReadOnly Aci As Color() = {Color.Black, Color.Red, Color.Yellow, Color.Lime, Color.Cyan, Color.Blue, Color.Magenta, Color.White, Color.Gray, Color.Silver}

        Friend Sub Pair(code As Integer, value As String)
            Sb.Append(code.ToString().PadLeft(3)).Append(vbCrLf).Append(value).Append(vbCrLf)
        End Sub

        Friend Sub Num(code As Integer, v As Double)
            Pair(code, v.ToString("0.0#########", CultureInfo.InvariantCulture))
        End Sub

        Friend Sub Xyz(code As Integer, x As Double, y As Double, z As Double)
            Num(code, x) : Num(code + 10, y) : Num(code + 20, z)
        End Sub

        ' Starts an entity on the object's layer with the nearest AutoCAD colour (7 for black).
        Friend Sub Start(type As String, o As GCadObjBase, Optional c As Color = Nothing)
            If c.IsEmpty Then c = o.Color
            Dim best = 7, d = Integer.MaxValue
            For i = 1 To Aci.Length - 1
                Dim e = (CInt(c.R) - Aci(i).R) ^ 2 + (CInt(c.G) - Aci(i).G) ^ 2 + (CInt(c.B) - Aci(i).B) ^ 2
                If e < d Then d = CInt(e) : best = i
            Next
            If c.R + CInt(c.G) + c.B < 96 Then best = 7
            Pair(0, type) : Pair(8, If(String.IsNullOrEmpty(o.Layer), "0", o.Layer)) : Pair(62, best.ToString())
        End Sub

        Friend Sub Line(o As GCadObjBase, x1 As Double, y1 As Double, x2 As Double, y2 As Double)
            Start("LINE", o) : Xyz(10, x1, y1, 0) : Xyz(11, x2, y2, 0)
        End Sub

        Friend Sub Poly(o As GCadObjBase, x As Double(), y As Double(), closed As Boolean, c As Color)
            If x.Length = 0 Then Return
            Start("POLYLINE", o, c) : Pair(66, "1") : Xyz(10, 0, 0, 0) : Pair(70, If(closed, "1", "0"))
            For i = 0 To x.Length - 1
                Start("VERTEX", o, c) : Xyz(10, x(i), y(i), 0)
            Next
            Start("SEQEND", o, c)
        End Sub

        Friend Sub Text(o As GCadObjBase, s As String, x As Double, y As Double, h As Double, angle As Double)
            If String.IsNullOrEmpty(s) Then Return
            Start("TEXT", o) : Xyz(10, x, y, 0) : Num(40, h) : Pair(1, s.Replace(vbCr, " ").Replace(vbLf, " ")) : Num(50, angle)
        End Sub
    End Class
End Namespace
