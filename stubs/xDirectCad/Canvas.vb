' Stand-in for the maker's CAD library (Geostru.xDirectCad): the Canvas control. It shows its
' DirectCAD drawing and the temporary objects, zooms (commands, wheel, window) and raises the
' control's mouse and key events to the form.
Imports Geostru.xDirectCad.GeoStruCad
Imports Geostru.xDirectCad.GeoStruCad.Objects

Namespace Geostru.xDirectCad
    Public Class Canvas
        Inherits UserControl

        Friend Doc As DirectCAD
        Private ReadOnly temp As New List(Of GCadObjBase)
        Private press As Point, band As Rectangle
        ' VB6 state set by Vb6CadFunctions_Module (DrawMode, AutoRedraw); kept as values.
        Friend DrawModeValue As Integer = 13
        Friend AutoRedrawValue As Boolean = True

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
            Call New DirectCAD().Init(Me)
        End Sub

        Public ReadOnly Property ActiveDocument As DirectCAD
            Get
                Return Doc
            End Get
        End Property

        Public Property License As String = ""
        Public Property Trial As Boolean
        ' True: the wheel zooms at the mouse.
        Public Property AllowMouseFunct As Boolean = True
        Public Property AngleDistance As String = ""
        Public Property DrawColor As Color = Color.Black
        Public Property DrawSmoothingMode As SmoothingMode = SmoothingMode.HighSpeed
        Public Property GuideLines As Boolean
        ' True: the next drag with the left button draws a window and zooms on it.
        Public Property ZoomRWindow As Boolean

        Private mDrawStyle As Integer
        ' VB6 DrawStyle of the lines drawn from now on (0 solid, 1 dash, 2 dot, ...).
        Public Property DrawStyle As Integer
            Get
                Return mDrawStyle
            End Get
            Set(value As Integer)
                mDrawStyle = value
                Doc.Style = DirectCAD.Vb6Dash(value)
            End Set
        End Property

        Public Sub ZoomAll()
            Doc.Zoom(DirectCAD.CmdViewing.AllViewing)
        End Sub

        Public Sub ZoomIn()
            Doc.ZoomAt(2, ClientSize.Width / 2, ClientSize.Height / 2)
        End Sub

        Public Sub ZoomOut()
            Doc.ZoomAt(0.5, ClientSize.Width / 2, ClientSize.Height / 2)
        End Sub

        Public Sub ZoomLast()
            Doc.ZoomLast()
        End Sub

        ' Temporary objects (rubber bands, previews) shown over the drawing until the next ones.
        Public Sub dwTempObject(obj As GCadObjBase)
            temp.Clear()
            If obj IsNot Nothing Then temp.Add(obj)
            Invalidate()
        End Sub

        Public Sub dwTempObject(objs As IEnumerable(Of GCadObjBase))
            temp.Clear()
            temp.AddRange(objs)
            Invalidate()
        End Sub

        Public Sub dwTempLines(lines As IEnumerable(Of GCadObjBase))
            dwTempObject(lines)
        End Sub

        Friend Sub ClearTemp()
            temp.Clear()
            Invalidate()
        End Sub

        ' The part of the drawing the canvas shows now, drawn on a w x h bitmap.
        Public Function GetBitmapCurrentView(w As Integer, h As Integer) As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, w), Math.Max(1, h))
            Using g = Graphics.FromImage(bmp)
                g.Clear(BackColor)
                g.SmoothingMode = DrawSmoothingMode
                Doc.Render(g, DirectCAD.FitView(Doc.VisibleWindow(), New RectangleF(0, 0, bmp.Width, bmp.Height)))
            End Using
            Return bmp
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics, v = Doc.View()
            g.SmoothingMode = DrawSmoothingMode
            Doc.Render(g, v)
            For Each o In temp
                o.Draw(g, v)
            Next
            If band.Width > 0 Then
                Using p As New Pen(Color.Black) With {.DashStyle = DashStyle.Dash}
                    g.DrawRectangle(p, band)
                End Using
            End If
            If Doc.ShowRulers Then DrawRulers(g, v)
        End Sub

        ' Bands along the top and left edges with the drawing's coordinates.
        Private Sub DrawRulers(g As Graphics, v As CadView)
            Const t = 16
            Dim raw = 70 / v.Scale, p10 = Math.Pow(10, Math.Floor(Math.Log10(raw))), stp = p10 * 10
            For Each m In {1, 2, 5}
                If m * p10 >= raw Then stp = m * p10 : Exit For
            Next
            g.SmoothingMode = SmoothingMode.HighSpeed
            Using b As New SolidBrush(Color.FromArgb(235, 235, 235)), p As New Pen(Color.Gray)
                g.FillRectangle(b, 0, 0, ClientSize.Width, t)
                g.FillRectangle(b, 0, 0, t, ClientSize.Height)
                For x = Math.Ceiling(Doc.xPixToPt(t) / stp) * stp To Doc.xPixToPt(ClientSize.Width) Step stp
                    g.DrawLine(p, v.X(x), t - 5, v.X(x), t)
                    DirectCAD.PaintText(g, x.ToString("G6"), v.X(x) + 2, t - 4, 10, 0, Color.Black, "Arial", FontStyle.Regular)
                Next
                For y = Math.Ceiling(Doc.yPixToPt(ClientSize.Height) / stp) * stp To Doc.yPixToPt(t) Step stp
                    g.DrawLine(p, t - 5, v.Y(y), t, v.Y(y))
                    DirectCAD.PaintText(g, y.ToString("G6"), t - 4, v.Y(y) - 2, 10, 90, Color.Black, "Arial", FontStyle.Regular)
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            press = e.Location
            band = Rectangle.Empty
            Doc.EndDynamic()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If ZoomRWindow AndAlso e.Button = MouseButtons.Left Then
                band = Rectangle.FromLTRB(Math.Min(press.X, e.X), Math.Min(press.Y, e.Y), Math.Max(press.X, e.X), Math.Max(press.Y, e.Y))
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If ZoomRWindow AndAlso e.Button = MouseButtons.Left AndAlso band.Width > 3 AndAlso band.Height > 3 Then
                Doc.SetView(Doc.xPixToPt(band.Left), Doc.yPixToPt(band.Bottom), Doc.xPixToPt(band.Right), Doc.yPixToPt(band.Top))
                ZoomRWindow = False
            End If
            band = Rectangle.Empty
            Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If AllowMouseFunct AndAlso e.Delta <> 0 Then Doc.ZoomAt(Math.Pow(1.25, e.Delta / 120), e.X, e.Y)
            MyBase.OnMouseWheel(e)
        End Sub
    End Class
End Namespace
