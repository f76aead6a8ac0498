' Stand-in for the WinForms chart (System.Windows.Forms.DataVisualization.Charting), whose Mono
' build throws NotImplementedException for what the program calls. Draws line series on the first
' chart area's axes (linear or logarithmic, with titles and label format), the chart's titles and a
' legend; Printing.PrintPaint draws the same into any Graphics. Written from the program's callers.

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' This stub has only Point and Line, and Line's value is 1. The real SeriesChartType has many
    ''' more types, and there Line is 3, so a number stored for a type does not mean the same type
    ''' in both.
    ''' </summary>
    Public Enum SeriesChartType
        Point
        Line
    End Enum

    ''' <summary>A collection that repaints its chart when it changes.</summary>
    Public Class ChartCollection(Of T)
        Inherits Collection(Of T)
        Private ReadOnly chart As Chart
        Friend Sub New(chart As Chart)
            Me.chart = chart
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item) : chart.Invalidate()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : chart.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : chart.Invalidate()
        End Sub
    End Class

    Public Class TitleCollection
        Inherits ChartCollection(Of Title)
        Friend Sub New(chart As Chart)
            MyBase.New(chart)
        End Sub
        Public Overloads Function Add(text As String) As Title
            Dim t As New Title With {.Text = text}
            Add(t)
            Return t
        End Function
    End Class

    Public Class Title
        Public Property Text As String = ""
        Public Property Font As Font = New Font(FontFamily.GenericSansSerif, 8.0F)
    End Class

    Public Class Legend
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Property Name As String = ""
    End Class

    Public Class LabelStyle
        ''' <summary>A .NET number format for the axis labels; empty is the general format.</summary>
        Public Property Format As String = ""
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As Font = New Font(FontFamily.GenericSansSerif, 8.0F)
        Public Property IsLogarithmic As Boolean
        Public ReadOnly Property LabelStyle As New LabelStyle()
    End Class

    Public Class ChartArea
        Public ReadOnly Property AxisX As New Axis()
        Public ReadOnly Property AxisY As New Axis()
    End Class

    Public Class DataPoint
        Public Sub New(x As Double, y As Double)
            XValue = x : YValue = y
        End Sub
        Public ReadOnly Property XValue As Double
        Public ReadOnly Property YValue As Double
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        ''' <summary>Adds the point and gives its index.</summary>
        Public Function AddXY(xValue As Double, yValue As Double) As Integer
            Add(New DataPoint(xValue, yValue))
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String = ""
        ''' <summary>
        ''' New series are lines in this stub. A real Series starts as Column, which this stub has
        ''' no type for and does not draw.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public ReadOnly Property Points As New DataPointCollection()
        Public Property Legend As String = ""
        Public Property IsVisibleInLegend As Boolean = True
        Public Property LegendText As String = ""
    End Class

    Public Class PrintingManager
        Private ReadOnly chart As Chart
        Friend Sub New(chart As Chart)
            Me.chart = chart
        End Sub
        ''' <summary>Draws the chart into the rectangle of the given Graphics.</summary>
        Public Sub PrintPaint(graphics As Graphics, position As Rectangle)
            chart.Draw(graphics, position)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Series colours come from this fixed list, picked by the series' index and wrapping after
        ''' ten. The real chart takes them from its Palette setting (BrightPastel by default) or
        ''' from each series' Color, which this stub does not have.
        ''' </summary>
        Private Shared ReadOnly Palette As Color() = {Color.RoyalBlue, Color.OrangeRed, Color.SeaGreen, Color.DarkViolet, Color.Goldenrod,
            Color.DeepSkyBlue, Color.Crimson, Color.OliveDrab, Color.SaddleBrown, Color.DarkSlateGray}

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            ChartAreas = New ChartCollection(Of ChartArea)(Me)
            Series = New ChartCollection(Of Series)(Me)
            Titles = New TitleCollection(Me)
            Legends = New ChartCollection(Of Legend)(Me)
            Printing = New PrintingManager(Me)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property ChartAreas As ChartCollection(Of ChartArea)
        Public ReadOnly Property Series As ChartCollection(Of Series)
        Public ReadOnly Property Titles As TitleCollection
        Public ReadOnly Property Legends As ChartCollection(Of Legend)
        Public ReadOnly Property Printing As PrintingManager

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>Titles on top, legend on the right, then the first area's axes with every series.</summary>
        Friend Sub Draw(g As Graphics, bounds As Rectangle)
            Using b As New SolidBrush(BackColor)
                g.FillRectangle(b, bounds)
            End Using
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim top = bounds.Top + 4
            For Each t In Titles
                Dim sz = g.MeasureString(t.Text, t.Font)
                g.DrawString(t.Text, t.Font, Brushes.Black, bounds.Left + (bounds.Width - sz.Width) / 2, top)
                top += CInt(sz.Height) + 2
            Next
            If ChartAreas.Count = 0 Then Return
            Dim area = ChartAreas(0)
            Dim plot = Rectangle.FromLTRB(bounds.Left + 10, top + 6, bounds.Right - 10, bounds.Bottom - 8)

            ' Legend: one line per series shown in it, at the right.
            Dim shown = Series.Where(Function(s) s.IsVisibleInLegend AndAlso Legends.Count > 0).ToList()
            ' Every series with IsVisibleInLegend goes into one box as soon as any legend exists.
            ' Series.Legend and Legend.Name are never compared, whereas the real chart lists a
            ' series only in the legend it names.
            If shown.Count > 0 Then
                Dim texts = shown.Select(Function(s) If(s.LegendText <> "", s.LegendText, s.Name)).ToList()
                Dim lw = CInt(texts.Max(Function(t) g.MeasureString(t, Font).Width)) + 34
                Dim lh = CInt(Font.GetHeight(g)) + 4
                Dim lr As New Rectangle(plot.Right - lw, plot.Top, lw, lh * texts.Count + 6)
                g.DrawRectangle(Pens.Gray, lr)
                For i = 0 To texts.Count - 1
                    Dim y = lr.Top + 3 + i * lh + lh \ 2
                    Using p As New Pen(Palette(Series.IndexOf(shown(i)) Mod Palette.Length), 2)
                        g.DrawLine(p, lr.Left + 4, y, lr.Left + 24, y)
                    End Using
                    g.DrawString(texts(i), Font, Brushes.Black, lr.Left + 28, y - lh \ 2 + 2)
                Next
                plot.Width -= lw + 8
            End If

            ' Axis titles and room for the labels.
            Dim fmtX = area.AxisX.LabelStyle.Format, fmtY = area.AxisY.LabelStyle.Format
            Dim pts = Series.SelectMany(Function(s) s.Points).ToList()
            Dim xr = Range(pts.Select(Function(p) p.XValue), area.AxisX.IsLogarithmic)
            Dim yr = Range(pts.Select(Function(p) p.YValue), area.AxisY.IsLogarithmic)
            Dim xt = Ticks(xr, area.AxisX.IsLogarithmic), yt = Ticks(yr, area.AxisY.IsLogarithmic)
            Dim labelH = CInt(Font.GetHeight(g))
            Dim yLabelW = CInt(yt.Select(Function(v) g.MeasureString(Label(v, fmtY), Font).Width).DefaultIfEmpty(0).Max())
            If area.AxisY.Title <> "" Then
                Dim th = g.MeasureString(area.AxisY.Title, area.AxisY.TitleFont)
                Dim state = g.Save()
                g.TranslateTransform(plot.Left, plot.Top + plot.Height / 2 + th.Width / 2)
                g.RotateTransform(-90)
                g.DrawString(area.AxisY.Title, area.AxisY.TitleFont, Brushes.Black, 0, 0)
                g.Restore(state)
                plot.X += CInt(th.Height) + 2 : plot.Width -= CInt(th.Height) + 2
            End If
            If area.AxisX.Title <> "" Then
                Dim th = g.MeasureString(area.AxisX.Title, area.AxisX.TitleFont)
                g.DrawString(area.AxisX.Title, area.AxisX.TitleFont, Brushes.Black, plot.Left + (plot.Width - th.Width) / 2, plot.Bottom - th.Height)
                plot.Height -= CInt(th.Height) + 2
            End If
            plot = Rectangle.FromLTRB(plot.Left + yLabelW + 6, plot.Top + labelH \ 2, plot.Right - 8, plot.Bottom - labelH - 4)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return

            Dim mapX = Function(v As Double) plot.Left + CSng((ToAxis(v, area.AxisX.IsLogarithmic) - xr.Item1) / (xr.Item2 - xr.Item1) * plot.Width)
            Dim mapY = Function(v As Double) plot.Bottom - CSng((ToAxis(v, area.AxisY.IsLogarithmic) - yr.Item1) / (yr.Item2 - yr.Item1) * plot.Height)
            ' Grid lines and labels.
            For Each v In xt
                Dim x = mapX(v)
                g.DrawLine(Pens.Gainsboro, x, plot.Top, x, plot.Bottom)
                Dim s = Label(v, fmtX), w = g.MeasureString(s, Font).Width
                g.DrawString(s, Font, Brushes.Black, x - w / 2, plot.Bottom + 3)
            Next
            For Each v In yt
                Dim y = mapY(v)
                g.DrawLine(Pens.Gainsboro, plot.Left, y, plot.Right, y)
                Dim s = Label(v, fmtY), w = g.MeasureString(s, Font).Width
                g.DrawString(s, Font, Brushes.Black, plot.Left - w - 3, y - labelH / 2)
            Next
            g.DrawRectangle(Pens.Black, plot)

            ' Series: points off a logarithmic axis (zero or below) are left out.
            Dim clip = g.Clip
            g.SetClip(plot, Drawing2D.CombineMode.Intersect)
            For i = 0 To Series.Count - 1
                Dim s = Series(i)
                ' On a logarithmic axis, points at zero or below are dropped from drawing here and
                ' the rest of the series is still drawn. The real chart throws an exception
                ' instead when a logarithmic axis meets such values.
                Dim ps = s.Points.Where(Function(p) (p.XValue > 0 OrElse Not area.AxisX.IsLogarithmic) AndAlso (p.YValue > 0 OrElse Not area.AxisY.IsLogarithmic)).
                    Select(Function(p) New PointF(mapX(p.XValue), mapY(p.YValue))).ToArray()
                Using pen As New Pen(Palette(i Mod Palette.Length), 2)
                    If s.ChartType = SeriesChartType.Line AndAlso ps.Length > 1 Then
                        g.DrawLines(pen, ps)
                    Else
                        For Each p In ps
                            g.DrawEllipse(pen, p.X - 2, p.Y - 2, 4, 4)
                        Next
                    End If
                End Using
            Next
            g.Clip = clip
        End Sub

        Private Shared Function ToAxis(v As Double, isLog As Boolean) As Double
            Return If(isLog, Math.Log10(v), v)
        End Function

        ''' <summary>The axis range on its own scale: whole decades when logarithmic, else round steps.</summary>
        Private Shared Function Range(values As IEnumerable(Of Double), isLog As Boolean) As Tuple(Of Double, Double)
            Dim vs = values.Where(Function(v) Not Double.IsNaN(v) AndAlso Not Double.IsInfinity(v) AndAlso (v > 0 OrElse Not isLog)).Select(Function(v) ToAxis(v, isLog)).ToList()
            If vs.Count = 0 Then Return Tuple.Create(0.0, 1.0)
            Dim lo = vs.Min(), hi = vs.Max()
            If isLog Then
                lo = Math.Floor(lo) : hi = Math.Ceiling(hi)
            Else
                If lo > 0 Then lo = 0
                Dim st = NiceStep(hi - lo)
                lo = Math.Floor(lo / st) * st : hi = Math.Ceiling(hi / st) * st
            End If
            If hi <= lo Then hi = lo + 1
            Return Tuple.Create(lo, hi)
        End Function

        Private Shared Function NiceStep(span As Double) As Double
            If span <= 0 Then Return 1
            Dim raw = span / 6, mag = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            For Each m In {1.0, 2.0, 5.0, 10.0}
                If raw <= m * mag Then Return m * mag
            Next
            Return 10 * mag
        End Function

        ''' <summary>Tick values (not scaled): each decade when logarithmic, else round steps.</summary>
        Private Shared Function Ticks(r As Tuple(Of Double, Double), isLog As Boolean) As List(Of Double)
            Dim res As New List(Of Double)
            If isLog Then
                For e = CInt(r.Item1) To CInt(r.Item2)
                    res.Add(Math.Pow(10, e))
                Next
            Else
                Dim st = NiceStep(r.Item2 - r.Item1)
                For i = 0 To CInt(Math.Round((r.Item2 - r.Item1) / st))
                    res.Add(r.Item1 + i * st)
                Next
            End If
            Return res
        End Function

        Private Shared Function Label(v As Double, format As String) As String
            Return If(String.IsNullOrEmpty(format), Math.Round(v, 10).ToString(), v.ToString(format))
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class

End Namespace
