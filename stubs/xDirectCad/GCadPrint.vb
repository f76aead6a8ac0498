' Stand-in for the maker's CAD library (Geostru.xDirectCad): GCadPrint, the print preview of a
' DirectCAD drawing. The whole drawing is fitted into the page margins; the page is shown as an
' image drawn by the same PrintPage handler (so it shows with no printer installed) and printed
' through the framework's printing (PrintDocument, PrintDialog, PageSetupDialog).
Imports Geostru.xDirectCad.GeoStruCad
Imports Geostru.xDirectCad.PrintValues

Namespace Geostru.xDirectCad.PrintValues
    Public Enum DrawMeasureUnits
        UNT_MILLIMETERS
    End Enum

    ' 0 (the default) is portrait.
    Public Enum DrawingPosition
        ORT_Landscape = 1
    End Enum
End Namespace

Namespace Geostru.xDirectCad
    Public Class GCadPrint
        Inherits Form

        Public Class GCadPrintSettings
            Public ReadOnly Language As String
            Public ReadOnly Units As DrawMeasureUnits
            Public ReadOnly Position As DrawingPosition
            ' The four numbers the long form is given, kept as they come.
            Public ReadOnly Values As Double() = {}

            Public Sub New(language As String)
                Me.Language = language
            End Sub

            Public Sub New(language As String, units As DrawMeasureUnits, a As Double, b As Double, position As DrawingPosition, c As Double, d As Double)
                Me.Language = language
                Me.Units = units
                Me.Position = position
                Values = {a, b, c, d}
            End Sub
        End Class

        Private ReadOnly drawing As DirectCAD, landscape As Boolean
        Private ReadOnly document As New PrintDocument
        Private ReadOnly page As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom, .BackColor = Color.Gray}

        Public Sub New(drawing As DirectCAD, settings As GCadPrintSettings)
            Me.drawing = drawing
            Text = "Print preview"
            Size = New Size(900, 700)
            StartPosition = FormStartPosition.CenterParent
            landscape = settings.Position = DrawingPosition.ORT_Landscape
            document.DefaultPageSettings.Landscape = landscape
            AddHandler document.PrintPage, AddressOf PrintPage
            Dim bar As New ToolStrip With {.Dock = DockStyle.Top}
            bar.Items.Add("Print...", Nothing, AddressOf PrintClick)
            bar.Items.Add("Page setup...", Nothing, AddressOf SetupClick)
            bar.Items.Add("Close", Nothing, Sub() Close())
            Controls.Add(page)
            Controls.Add(bar)
            ShowPage()
        End Sub

        ' Draws the page (1/100 inch a pixel) as PrintPage prints it; with no printer installed the
        ' page is an A4 sheet with 1 inch margins.
        Private Sub ShowPage()
            Dim ps = document.DefaultPageSettings, b As Rectangle, m As Margins
            If PrinterSettings.InstalledPrinters.Count > 0 Then
                b = ps.Bounds : m = ps.Margins
            Else
                b = If(landscape, New Rectangle(0, 0, 1169, 827), New Rectangle(0, 0, 827, 1169)) : m = New Margins(100, 100, 100, 100)
            End If
            Dim bmp As New Bitmap(Math.Max(b.Width, 1), Math.Max(b.Height, 1))
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                PrintPage(document, New PrintPageEventArgs(g, Rectangle.FromLTRB(m.Left, m.Top, b.Width - m.Right, b.Height - m.Bottom), b, ps))
            End Using
            If page.Image IsNot Nothing Then page.Image.Dispose()
            page.Image = bmp
        End Sub

        ' Fits all the drawing's objects into the page margins.
        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim w = drawing.Extents()
            If w IsNot Nothing Then
                e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                drawing.Render(e.Graphics, DirectCAD.FitView(w, e.MarginBounds))
            End If
            e.HasMorePages = False
        End Sub

        Private Sub PrintClick(sender As Object, e As EventArgs)
            Using d As New PrintDialog With {.Document = document, .UseEXDialog = True}
                If d.ShowDialog(Me) = DialogResult.OK Then document.Print()
            End Using
        End Sub

        Private Sub SetupClick(sender As Object, e As EventArgs)
            Using d As New PageSetupDialog With {.Document = document}
                If d.ShowDialog(Me) = DialogResult.OK Then ShowPage()
            End Using
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                document.Dispose()
                If page.Image IsNot Nothing Then page.Image.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
