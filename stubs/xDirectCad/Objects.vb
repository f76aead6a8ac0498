' Stand-in for the maker's CAD library (Geostru.xDirectCad): the drawing objects (GCad*) that
' DirectCAD keeps. Each one paints itself with GDI+ in world coordinates and writes itself to DXF.

Namespace Geostru.xDirectCad.GeoStruCad.Objects
    Public Enum EnumQuoteType
        Normal
        Parallel
        Lineare
    End Enum

    ' 0 (the default) puts an arrow at both ends of a dimension; precedente only at its second point.
    Public Enum EnumSymbolPos
        precedente = 1
    End Enum

    Public MustInherit Class GCadObjBase
        Friend Color As Color = Color.Black
        Friend Width As Single = 1
        Friend Style As DashStyle = DashStyle.Solid
        Friend Layer As String = "0"
        Friend MustOverride Sub Draw(g As Graphics, v As CadView)
        ' World points as x0, y0, x1, y1, ...: the extents and the knots (vertices) of the object.
        Friend MustOverride Function Knots() As Double()
        Friend MustOverride Sub WriteDxf(d As DxfWriter)

        Friend Function MakePen(Optional c As Color = Nothing) As Pen
            Dim p As New Pen(If(c.IsEmpty, Color, c), Math.Max(Width, 1)) With {.DashStyle = Style}
            Return p
        End Function
    End Class

    Public Class GCadLine
        Inherits GCadObjBase
        Friend X1, Y1, X2, Y2 As Double
        Friend Overrides Sub Draw(g As Graphics, v As CadView)
            If Color.A = 0 Then Return
            Using p = MakePen()
                g.DrawLine(p, v.Pt(X1, Y1), v.Pt(X2, Y2))
            End Using
        End Sub
        Friend Overrides Function Knots() As Double()
            Return {X1, Y1, X2, Y2}
        End Function
        Friend Overrides Sub WriteDxf(d As DxfWriter)
            d.Line(Me, X1, Y1, X2, Y2)
        End Sub
    End Class

    Public Class GCadPoligon
        Inherits GCadObjBase
        Friend X(), Y() As Double
        Friend Fill As Color = Color.Transparent
        Friend Closed As Boolean
        ' Percent of see-through of the fill: 0 opaque, 100 invisible.
        Public Property Transparency As Integer

        Public Property BorderStyle As DashStyle
            Get
                Return Style
            End Get
            Set(value As DashStyle)
                Style = value
            End Set
        End Property

        Public Sub ClosePolygon()
            Closed = True
        End Sub

        Friend Overrides Sub Draw(g As Graphics, v As CadView)
            If X.Length < 2 Then Return
            Dim pts(X.Length - 1) As PointF
            For i = 0 To X.Length - 1
                pts(i) = v.Pt(X(i), Y(i))
            Next
            If Closed AndAlso Fill.A > 0 AndAlso X.Length > 2 Then
                Dim a = CInt(Fill.A * (100 - Math.Max(0, Math.Min(100, Transparency))) / 100)
                Using b As New SolidBrush(Color.FromArgb(a, Fill))
                    g.FillPolygon(b, pts)
                End Using
            End If
            If Color.A = 0 Then Return
            Using p = MakePen()
                If Closed Then g.DrawPolygon(p, pts) Else g.DrawLines(p, pts)
            End Using
        End Sub
        Friend Overrides Function Knots() As Double()
            Dim k(2 * X.Length - 1) As Double
            For i = 0 To X.Length - 1
                k(2 * i) = X(i) : k(2 * i + 1) = Y(i)
            Next
            Return k
        End Function
        Friend Overrides Sub WriteDxf(d As DxfWriter)
            d.Poly(Me, X, Y, Closed, If(Color.A = 0, Fill, Color))
        End Sub
    End Class

    Public Class GCadPoint
        Inherits GCadObjBase
        Public Enum ShapeAspect
            point
            cross
            circle
            ptCircle
            square
            triangle_down
        End Enum
        Public Property x As Double
        Public Property y As Double
        Public Property z As Double
        Public Property Aspect As ShapeAspect = ShapeAspect.ptCircle
        ' True: Size is in screen pixels and does not follow the zoom; False: in drawing units.
        Public Property IsWidthPixel As Boolean
        Friend Size As Double = 1

        Public Sub New(x As Double, y As Double, z As Double)
            Me.x = x : Me.y = y : Me.z = z
        End Sub

        Friend Overrides Sub Draw(g As Graphics, v As CadView)
            Dim c = v.Pt(x, y)
            Dim r = CSng(Math.Min(Math.Max(If(IsWidthPixel, Size, Size * v.Scale), 2), 4000) / 2)
            Using p = MakePen(), b As New SolidBrush(Color)
                p.DashStyle = DashStyle.Solid
                Select Case Aspect
                    Case ShapeAspect.point
                        g.FillRectangle(b, c.X - r / 2, c.Y - r / 2, r, r)
                    Case ShapeAspect.cross
                        g.DrawLine(p, c.X - r, c.Y, c.X + r, c.Y)
                        g.DrawLine(p, c.X, c.Y - r, c.X, c.Y + r)
                    Case ShapeAspect.circle
                        g.DrawEllipse(p, c.X - r, c.Y - r, 2 * r, 2 * r)
                    Case ShapeAspect.square
                        g.DrawRectangle(p, c.X - r, c.Y - r, 2 * r, 2 * r)
                    Case ShapeAspect.triangle_down
                        g.DrawPolygon(p, {New PointF(c.X - r, c.Y - r), New PointF(c.X + r, c.Y - r), New PointF(c.X, c.Y + r)})
                    Case Else
                        g.FillEllipse(b, c.X - r, c.Y - r, 2 * r, 2 * r)
                End Select
            End Using
        End Sub
        Friend Overrides Function Knots() As Double()
            Return {x, y}
        End Function
        Friend Overrides Sub WriteDxf(d As DxfWriter)
            d.Start("POINT", Me)
            d.Xyz(10, x, y, z)
        End Sub
    End Class

    ' A dimension between two points: extension lines, a dimension line moved by Offset, arrows
    ' of size Arrow (at most a third of the line) and the text (the measured length when not set).
    Public Class GCadDim
        Inherits GCadObjBase
        Friend X1, Y1, X2, Y2, Offset, Arrow As Double
        Friend Kind As EnumQuoteType
        Public Property Text As String
        Public Property DimSymbolPos As EnumSymbolPos

        ' A (x, y), B (x, y) of the dimension line and the measured length.
        Private Function Geometry() As Double()
            Dim dx = X2 - X1, dy = Y2 - Y1
            If Kind = EnumQuoteType.Lineare Then
                If Math.Abs(dx) >= Math.Abs(dy) Then
                    Dim y0 = Math.Max(Y1, Y2) + Offset
                    Return {X1, y0, X2, y0, Math.Abs(dx)}
                End If
                Dim x0 = Math.Max(X1, X2) + Offset
                Return {x0, Y1, x0, Y2, Math.Abs(dy)}
            End If
            Dim l = Math.Sqrt(dx * dx + dy * dy)
            Dim nx = If(l > 0, -dy / l, 0), ny = If(l > 0, dx / l, 0)
            Return {X1 + nx * Offset, Y1 + ny * Offset, X2 + nx * Offset, Y2 + ny * Offset, l}
        End Function

        Private Function Label(m As Double) As String
            Return If(Text, m.ToString("0.00"))
        End Function

        Friend Overrides Sub Draw(g As Graphics, v As CadView)
            Dim q = Geometry()
            Dim a = v.Pt(q(0), q(1)), b = v.Pt(q(2), q(3))
            Using p = MakePen(), br As New SolidBrush(Color)
                g.DrawLine(p, v.Pt(X1, Y1), a)
                g.DrawLine(p, v.Pt(X2, Y2), b)
                g.DrawLine(p, a, b)
                Dim s = CSng(Math.Min(Arrow, q(4) / 3) * v.Scale)
                DrawArrow(g, br, a, b, s)
                If DimSymbolPos <> EnumSymbolPos.precedente Then DrawArrow(g, br, b, a, s)
                Dim ang = Math.Atan2(-(b.Y - a.Y), b.X - a.X) * 180 / Math.PI
                If ang > 90 Then ang -= 180
                If ang <= -90 Then ang += 180
                DirectCAD.PaintText(g, Label(q(4)), (a.X + b.X) / 2, (a.Y + b.Y) / 2 - 2, 12, ang, Color, "Arial", FontStyle.Regular)
            End Using
        End Sub

        ' A filled arrowhead at tip, pointing away from tail.
        Private Shared Sub DrawArrow(g As Graphics, br As Brush, tail As PointF, tip As PointF, s As Single)
            Dim dx = tip.X - tail.X, dy = tip.Y - tail.Y, l = CSng(Math.Sqrt(dx * dx + dy * dy))
            If l = 0 OrElse s < 1 Then Return
            dx /= l : dy /= l
            Dim bx = tip.X - dx * s, by = tip.Y - dy * s
            g.FillPolygon(br, {tip, New PointF(bx - dy * s / 3, by + dx * s / 3), New PointF(bx + dy * s / 3, by - dx * s / 3)})
        End Sub

        Friend Overrides Function Knots() As Double()
            Dim q = Geometry()
            Return {X1, Y1, X2, Y2, q(0), q(1), q(2), q(3)}
        End Function
        Friend Overrides Sub WriteDxf(d As DxfWriter)
            Dim q = Geometry()
            d.Line(Me, X1, Y1, q(0), q(1))
            d.Line(Me, X2, Y2, q(2), q(3))
            d.Line(Me, q(0), q(1), q(2), q(3))
            Dim ang = Math.Atan2(q(3) - q(1), q(2) - q(0)) * 180 / Math.PI
            If ang > 90 Then ang -= 180
            If ang <= -90 Then ang += 180
            d.Text(Me, Label(q(4)), (q(0) + q(2)) / 2, (q(1) + q(3)) / 2, 12 / d.Scale, ang)
        End Sub
    End Class

    ' Text written with dwPrint: (X, Y) is the left end of the base line, Size the height in
    ' drawing units (0: the default font at its size in pixels), Angle in degrees.
    Friend Class GCadText
        Inherits GCadObjBase
        Friend Text As String
        Friend X, Y, Size, Angle As Double
        Friend Font As Font
        Private Function Pixels(v As CadView) As Double
            Return If(Size > 0, Size * v.Scale, Font.Size * 96 / 72)
        End Function
        Friend Overrides Sub Draw(g As Graphics, v As CadView)
            Dim p = v.Pt(X, Y)
            DirectCAD.PaintText(g, Text, p.X, p.Y, Pixels(v), Angle, Color, Font.Name, Font.Style)
        End Sub
        Friend Overrides Function Knots() As Double()
            Return {X, Y}
        End Function
        Friend Overrides Sub WriteDxf(d As DxfWriter)
            d.Text(Me, Text, X, Y, If(Size > 0, Size, Font.Size * 96 / 72 / d.Scale), Angle)
        End Sub
    End Class

    ' Text wrapped in the box (X1, Y1) top left to (X2, Y2) bottom right; Font.Size is the height
    ' in drawing units.
    Public Class GCadPrintToRect
        Inherits GCadObjBase
        Friend Text As String
        Friend X1, Y1, X2, Y2 As Double
        Friend Font As Font
        Public Property showBorder As Boolean

        Friend Overrides Sub Draw(g As Graphics, v As CadView)
            Dim a = v.Pt(Math.Min(X1, X2), Math.Max(Y1, Y2)), b = v.Pt(Math.Max(X1, X2), Math.Min(Y1, Y2))
            Dim r = RectangleF.FromLTRB(a.X, a.Y, b.X, b.Y)
            If showBorder Then
                Using p = MakePen()
                    g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
            Dim em = CSng(Font.Size * v.Scale)
            If String.IsNullOrEmpty(Text) OrElse em < 1 OrElse em > 4000 Then Return
            Using f As New Font(Font.FontFamily, em, Font.Style, GraphicsUnit.World), br As New SolidBrush(Color)
                g.DrawString(Text, f, br, r)
            End Using
        End Sub
        Friend Overrides Function Knots() As Double()
            Return {X1, Y1, X2, Y1, X2, Y2, X1, Y2}
        End Function
        Friend Overrides Sub WriteDxf(d As DxfWriter)
            If showBorder Then d.Poly(Me, {X1, X2, X2, X1}, {Y1, Y1, Y2, Y2}, True, Color)
            Dim h = Font.Size, y = Math.Max(Y1, Y2)
            For Each s In (If(Text, "")).Split({vbCrLf, vbLf}, StringSplitOptions.None)
                y -= h * 1.2
                d.Text(Me, s, Math.Min(X1, X2), y, h, 0)
            Next
        End Sub
    End Class

    Friend Class GCadCircle
        Inherits GCadObjBase
        Friend X, Y, R As Double
        Friend Fill As Color
        Friend Overrides Sub Draw(g As Graphics, v As CadView)
            Dim c = v.Pt(X, Y), rp = CSng(Math.Max(R * v.Scale, 0.5))
            If Fill.A > 0 Then
                Using b As New SolidBrush(Fill)
                    g.FillEllipse(b, c.X - rp, c.Y - rp, 2 * rp, 2 * rp)
                End Using
            End If
            If Color.A = 0 Then Return
            Using p = MakePen()
                g.DrawEllipse(p, c.X - rp, c.Y - rp, 2 * rp, 2 * rp)
            End Using
        End Sub
        Friend Overrides Function Knots() As Double()
            Return {X - R, Y - R, X + R, Y + R}
        End Function
        Friend Overrides Sub WriteDxf(d As DxfWriter)
            d.Start("CIRCLE", Me, If(Color.A = 0, Fill, Color))
            d.Xyz(10, X, Y, 0)
            d.Num(40, R)
        End Sub
    End Class

    ' An image stretched over the box from (X, Y) bottom left, W wide and H high.
    Friend Class GCadPicture
        Inherits GCadObjBase
        Friend X, Y, W, H As Double
        Friend Image As Image
        Friend Overrides Sub Draw(g As Graphics, v As CadView)
            Dim a = v.Pt(X, Y + H), b = v.Pt(X + W, Y)
            g.DrawImage(Image, RectangleF.FromLTRB(a.X, a.Y, b.X, b.Y))
        End Sub
        Friend Overrides Function Knots() As Double()
            Return {X, Y, X + W, Y + H}
        End Function
        Friend Overrides Sub WriteDxf(d As DxfWriter)
        End Sub
    End Class
End Namespace
