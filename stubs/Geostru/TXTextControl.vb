' Stand-in for TX Text Control (namespace TXTextControl), the text control the program's reports are
' written into. The document is a list of paragraphs (font, colour, alignment, tab stops) and tables
' (cells with text, colours, alignment and borders); the control paints it, selects and copies whole
' paragraphs and tables, prints it page by page through System.Drawing.Printing with the page margins,
' headers and footers, and writes and reads it as RTF. Only the members the program calls are public.

Namespace TXTextControl
    ''' <summary>
    ''' Keeps the document as one ordered list of blocks, each a paragraph or a table, and the
    ''' screen layout, block selection, printing and RTF writing all walk that list. Adding a table
    ''' through Tables also appends a table block through the collection's callback, and every
    ''' change goes through Changed, which drops the cached layout and the selection. Measure reuses
    ''' Draw with painting switched off, so screen heights and printed page breaks come from the
    ''' same code. AppendRtf reads RTF back into the same list through AddParagraph and Tables.Add.
    ''' </summary>
    Public Enum EditMode
        Edit
        ReadAndSelect
    End Enum

    Public Enum HeaderFooterType
        Header = 1
        Footer = 2
        FirstPageHeader = 4
        FirstPageFooter = 8
    End Enum

    Public Enum HorizontalAlignment
        Left = 1
        Right = 2
        Center = 3
    End Enum

    ' Tab stop kinds: the program passes them as numbers 1 and 2.
    Public Enum TabType
        LeftTab = 1
        RightTab = 2
        CenterTab = 3
    End Enum

    ' Page margins in hundredths of an inch (the unit of System.Drawing.Printing.Margins).
    Public Class PageMargins
        Public Property Top As Double = 100
        Public Property Bottom As Double = 100
        Public Property Left As Double = 100
        Public Property Right As Double = 100
    End Class

    Public Class ParagraphFormat
        Public Property Alignment As HorizontalAlignment = HorizontalAlignment.Left
    End Class

    ' The input position in a header or footer: a caret (nothing selected) before which text goes.
    Public Class Selection
        Private ReadOnly _owner As HeaderFooter
        Private _start As Integer

        Friend Sub New(owner As HeaderFooter)
            _owner = owner
        End Sub

        Public Property Start As Integer
            Get
                Return _start
            End Get
            Set(value As Integer)
                _start = Math.Max(0, Math.Min(value, _owner.Text.Length))
            End Set
        End Property

        ' Reads the selected text (none: the selection is a caret); writing inserts at the caret.
        Public Property Text As String
            Get
                Return String.Empty
            End Get
            Set(value As String)
                value = If(value, "")
                _owner.Text = _owner.Text.Insert(_start, value)
                _start += value.Length
            End Set
        End Property

        Public ReadOnly Property ParagraphFormat As ParagraphFormat
            Get
                Return _owner.Format
            End Get
        End Property
    End Class

    Public Class TableCellFormat
        Public Property TopBorderWidth As Integer
        Public Property BottomBorderWidth As Integer
        Friend LeftBorderWidth, RightBorderWidth As Integer
    End Class

    Public Class TableCell
        Public Property Text As String = ""
        Public ReadOnly Property CellFormat As New TableCellFormat
        Friend Alignment As HorizontalAlignment = HorizontalAlignment.Left
        Friend BackColor As Color = Color.Empty
        Friend ForeColor As Color = Color.Black
    End Class

    ' Cells by row and column, both counted from 1.
    Public Class TableCellCollection
        Private ReadOnly _cells(,) As TableCell

        Friend Sub New(rows As Integer, cols As Integer)
            ReDim _cells(rows, cols)
            For r As Integer = 1 To rows
                For c As Integer = 1 To cols
                    _cells(r, c) = New TableCell
                Next
            Next
        End Sub

        Public Function GetItem(row As Integer, col As Integer) As TableCell
            Return _cells(row, col)
        End Function
    End Class

    Public Class Table
        Friend ReadOnly Id, Rows, Columns As Integer
        Friend ReadOnly Owner As TableCollection
        Private ReadOnly _cells As TableCellCollection

        Friend Sub New(owner As TableCollection, id As Integer, rows As Integer, cols As Integer)
            Me.Owner = owner : Me.Id = id : Me.Rows = rows : Columns = cols
            _cells = New TableCellCollection(rows, cols)
        End Sub

        Public ReadOnly Property Cells As TableCellCollection
            Get
                Return _cells
            End Get
        End Property

        Friend Function RowText(r As Integer) As String
            Return String.Join(vbTab, Enumerable.Range(1, Columns).Select(Function(c) _cells.GetItem(r, c).Text))
        End Function
    End Class

    ' Tables by id (from 1); id 0 is the table added last.
    Public Class TableBaseCollection
        Friend ReadOnly Items As New List(Of Table)

        Public Function GetItem(id As Integer) As Table
            If id = 0 Then Return Items.LastOrDefault()
            Return Items.Find(Function(t) t.Id = id)
        End Function
    End Class

    Public Class TableCollection
        Inherits TableBaseCollection
        Private ReadOnly _added As Action(Of Table)
        Private _lastId As Integer

        Friend Sub New(added As Action(Of Table))
            _added = added
        End Sub

        ' Unprinted grid lines shown on screen around cells that have no border.
        Public Property GridLines As Boolean = True

        Public Function Add(rows As Integer, cols As Integer) As Boolean
            If rows < 1 OrElse cols < 1 Then Return False
            _lastId += 1
            Dim t As New Table(Me, _lastId, rows, cols)
            Items.Add(t)
            If _added IsNot Nothing Then _added(t)
            Return True
        End Function
    End Class

    Public Class PageNumberField
        Friend ReadOnly StartNumber As Integer

        ''' <summary>
        ''' The number format argument is ignored, so page numbers always come out as plain decimal
        ''' digits, unlike TX Text Control, which formats them in the number format given.
        ''' </summary>
        Public Sub New(startNumber As Integer, numberFormat As Integer)
            Me.StartNumber = startNumber
        End Sub

        ''' <summary>
        ''' Editable is only stored and never read here, so it changes nothing, whereas in TX Text
        ''' Control it decides whether the user may edit the field's text.
        ''' </summary>
        Public Property Editable As Boolean = True
        Public Property DoubledInputPosition As Boolean
    End Class

    Public Class PageNumberFieldCollection
        Friend ReadOnly Items As New List(Of PageNumberField)

        Public Function Add(field As PageNumberField) As Boolean
            Items.Add(field)
            Return True
        End Function
    End Class

    ' A header or footer: its tables, its text and its page numbers, printed in the page margin.
    Public Class HeaderFooter
        Friend Text As String = ""
        Friend ReadOnly Format As New ParagraphFormat
        Private ReadOnly _selection As Selection
        Private ReadOnly _tables As New TableCollection(Nothing)
        Private ReadOnly _pageNumbers As New PageNumberFieldCollection

        Friend Sub New()
            _selection = New Selection(Me)
        End Sub

        Public ReadOnly Property Selection As Selection
            Get
                Return _selection
            End Get
        End Property

        Public ReadOnly Property Tables As TableCollection
            Get
                Return _tables
            End Get
        End Property

        Public ReadOnly Property PageNumberFields As PageNumberFieldCollection
            Get
                Return _pageNumbers
            End Get
        End Property

        ' The lines printed on the given page (counted from 1); page 0 leaves out the page numbers.
        Friend Function Lines(page As Integer) As String
            Dim all As New List(Of String)
            For Each t In _tables.Items
                For r As Integer = 1 To t.Rows
                    all.Add(t.RowText(r).Replace(vbTab, "  "))
                Next
            Next
            If Text <> "" Then all.Add(Text)
            For Each p In If(page > 0, _pageNumbers.Items, New List(Of PageNumberField))
                all.Add((p.StartNumber + page - 1).ToString(CultureInfo.InvariantCulture))
            Next
            Return String.Join(vbLf, all)
        End Function
    End Class

    Public Class HeaderFooterCollection
        Private ReadOnly _items As New Dictionary(Of HeaderFooterType, HeaderFooter)

        Public Function Add(type As HeaderFooterType) As Boolean
            If _items.ContainsKey(type) Then Return False
            _items.Add(type, New HeaderFooter)
            Return True
        End Function

        Public Function GetItem(type As HeaderFooterType) As HeaderFooter
            Dim item As HeaderFooter = Nothing
            _items.TryGetValue(type, item)
            Return item
        End Function

        Friend Function ForPage(page As Integer, header As Boolean) As HeaderFooter
            Dim item As HeaderFooter = Nothing
            If page = 1 Then item = GetItem(If(header, HeaderFooterType.FirstPageHeader, HeaderFooterType.FirstPageFooter))
            Return If(item, GetItem(If(header, HeaderFooterType.Header, HeaderFooterType.Footer)))
        End Function
    End Class

    ' One paragraph (Text) or one table (Table) of the document.
    Friend Class Block
        Friend Text As String
        Friend Table As Table
        Friend Font As Font
        Friend Color As Color = Color.Black
        Friend Alignment As HorizontalAlignment = HorizontalAlignment.Left
        Friend Tabs As Single() = {}          ' tab stop positions in centimetres
        Friend TabTypes As TabType() = {}

        Friend ReadOnly Property PlainText As String
            Get
                If Table Is Nothing Then Return Text.Replace(vbLf, vbCrLf)
                Return String.Join(vbCrLf, Enumerable.Range(1, Table.Rows).Select(Function(r) Table.RowText(r)))
            End Get
        End Property
    End Class

    Public Class TextControl
        Inherits ScrollableControl

        Private Const Pad As Integer = 8, CellPad As Single = 3
        Private _blocks As List(Of Block)
        Private _tables As TableCollection
        Private ReadOnly _fonts As New Dictionary(Of String, Font)
        Private ReadOnly _tops As New List(Of Single)
        Private _layoutWidth As Integer = -1
        Private _selFirst As Integer = -1, _selLast As Integer = -1, _anchor As Integer = -1

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            AutoScroll = True
        End Sub

        Public ReadOnly Property PageMargins As New PageMargins
        Public ReadOnly Property HeadersAndFooters As New HeaderFooterCollection
        ' The printer that prints the document (the default printer when it names none installed).
        Public Property FormattingPrinter As String
        Public Property UserNames As String()
        ' Either mode lets the user select and copy; the document is written by the program only.
        Public Property EditMode As EditMode = EditMode.Edit

        Friend ReadOnly Property Blocks As List(Of Block)
            Get
                If _blocks Is Nothing Then _blocks = New List(Of Block)
                Return _blocks
            End Get
        End Property

        Friend ReadOnly Property Tables As TableCollection
            Get
                If _tables Is Nothing Then _tables = New TableCollection(Sub(t) AddBlock(New Block With {.Table = t}))
                Return _tables
            End Get
        End Property

        ' The document's text: paragraphs and table rows one a line, cells separated by tabs. Setting it
        ' replaces the document with the given text.
        Public Overrides Property Text As String
            Get
                Return String.Join(vbCrLf, Blocks.Select(Function(b) b.PlainText))
            End Get
            Set(value As String)
                Blocks.Clear()
                Tables.Items.Clear()
                If Not String.IsNullOrEmpty(value) Then AddParagraph(value, Nothing, ForeColor, HorizontalAlignment.Left, Nothing, Nothing)
                Changed()
            End Set
        End Property

        Public Sub SelectAll()
            _selFirst = 0 : _selLast = Blocks.Count - 1
            Invalidate()
        End Sub

        ' Puts the selected paragraphs and tables on the clipboard as text and as RTF.
        Public Sub Copy()
            If _selFirst < 0 OrElse _selLast < _selFirst OrElse _selLast >= Blocks.Count Then Return
            Dim part = Blocks.GetRange(_selFirst, _selLast - _selFirst + 1)
            Dim data As New DataObject
            data.SetData(DataFormats.UnicodeText, String.Join(vbCrLf, part.Select(Function(b) b.PlainText)))
            data.SetData(DataFormats.Rtf, ToRtf(part))
            Clipboard.SetDataObject(data, True)
        End Sub

        Friend Function GetFont(name As String, size As Single, bold As Boolean) As Font
            If String.IsNullOrEmpty(name) Then name = Font.FontFamily.Name
            If size <= 0 Then size = Font.SizeInPoints
            Dim key = name & "|" & size.ToString(CultureInfo.InvariantCulture) & "|" & bold.ToString()
            Dim f As Font = Nothing
            If Not _fonts.TryGetValue(key, f) Then
                f = New Font(name, size, If(bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Point)
                _fonts.Add(key, f)
            End If
            Return f
        End Function

        Friend Sub AddParagraph(text As String, font As Font, color As Color, alignment As HorizontalAlignment, tabs As Single(), tabTypes As TabType())
            AddBlock(New Block With {.Text = If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), .Font = font, .Color = color,
                                .Alignment = alignment, .Tabs = If(tabs, {}), .TabTypes = If(tabTypes, {})})
        End Sub

        Private Sub AddBlock(b As Block)
            Blocks.Add(b)
            Changed()
        End Sub

        Private Sub Changed()
            _layoutWidth = -1
            _selFirst = -1 : _selLast = -1
            Invalidate()
        End Sub

        Friend Sub ScrollToBlock(index As Integer)
            Using g = CreateGraphics()
                LayoutBlocks(g)
            End Using
            If index >= 0 AndAlso index < _tops.Count Then AutoScrollPosition = New Point(0, CInt(_tops(index)))
        End Sub

#Region "Layout and painting"
        ' Screen layout: the top of every block and, last, the end of the document.
        Private Sub LayoutBlocks(g As Graphics)
            If _layoutWidth = ClientSize.Width Then Return
            _tops.Clear()
            Dim y As Single = Pad
            For Each b In Blocks
                _tops.Add(y)
                y += Measure(g, b, TextWidth, g.DpiX)
            Next
            _tops.Add(y)
            _layoutWidth = ClientSize.Width
            AutoScrollMinSize = New Size(0, CInt(y) + Pad)
        End Sub

        Private ReadOnly Property TextWidth As Single
            Get
                ' Room is kept for the vertical scroll bar, which Mono's client size includes.
                Return Math.Max(50, ClientSize.Width - 2 * Pad - SystemInformation.VerticalScrollBarWidth)
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            LayoutBlocks(g)
            Dim scroll = AutoScrollPosition.Y
            For i As Integer = 0 To Blocks.Count - 1
                Dim top = _tops(i) + scroll, bottom = _tops(i + 1) + scroll
                If bottom < e.ClipRectangle.Top OrElse top > e.ClipRectangle.Bottom Then Continue For
                If i >= _selFirst AndAlso i <= _selLast Then
                    Using mark As New SolidBrush(Color.FromArgb(70, SystemColors.Highlight))
                        g.FillRectangle(mark, Pad, top, TextWidth, bottom - top)
                    End Using
                End If
                Draw(g, Blocks(i), Pad, top, TextWidth, g.DpiX, True)
            Next
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            _layoutWidth = -1
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            _layoutWidth = -1
        End Sub

        Private Function BlockAt(y As Integer) As Integer
            Dim docY = y - AutoScrollPosition.Y
            For i As Integer = 0 To Blocks.Count - 1
                If docY < _tops(i + 1) Then Return i
            Next
            Return Blocks.Count - 1
        End Function

        ' A click selects a paragraph or table; dragging or Shift+click extends the selection.
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            If e.Button = MouseButtons.Left AndAlso Blocks.Count > 0 Then
                Dim i = BlockAt(e.Y)
                If (ModifierKeys And Keys.Shift) = 0 OrElse _anchor < 0 Then _anchor = i
                _selFirst = Math.Min(_anchor, i) : _selLast = Math.Max(_anchor, i)
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If e.Button = MouseButtons.Left AndAlso _anchor >= 0 AndAlso Blocks.Count > 0 Then
                Dim i = BlockAt(e.Y)
                _selFirst = Math.Min(_anchor, i) : _selLast = Math.Max(_anchor, i)
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            AutoScrollPosition = New Point(0, Math.Max(0, -AutoScrollPosition.Y - e.Delta))
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.Control AndAlso e.KeyCode = Keys.A Then SelectAll()
            If e.Control AndAlso (e.KeyCode = Keys.C OrElse e.KeyCode = Keys.Insert) Then Copy()
            MyBase.OnKeyDown(e)
        End Sub

        ' Height of a block laid out in the given width; perInch converts centimetre tab stops.
        Private Function Measure(g As Graphics, b As Block, width As Single, perInch As Single) As Single
            Return Draw(g, b, 0, 0, width, perInch, False)
        End Function

        Private Function Draw(g As Graphics, b As Block, x As Single, y As Single, width As Single, perInch As Single, paint As Boolean) As Single
            If b.Table IsNot Nothing Then
                Dim w = ColumnWidths(g, b.Table, width)
                Dim h As Single = 0
                For r As Integer = 1 To b.Table.Rows
                    Dim rh = RowHeight(g, b.Table, r, w)
                    If paint Then DrawRow(g, b.Table, r, w, x, y + h, rh, True)
                    h += rh
                Next
                Return h
            End If
            Return DrawParagraph(g, b, x, y, width, perInch, paint)
        End Function

        Private Function DrawParagraph(g As Graphics, b As Block, x As Single, y As Single, width As Single, perInch As Single, paint As Boolean) As Single
            Dim f = If(b.Font, Font)
            Dim lineHeight = f.GetHeight(perInch)
            Using brush As New SolidBrush(b.Color)
                If Not b.Text.Contains(vbTab) Then
                    Using sf As New StringFormat With {.Alignment = Align(b.Alignment)}
                        Dim h = If(b.Text = "", lineHeight, g.MeasureString(b.Text, f, CInt(width), sf).Height)
                        If paint Then g.DrawString(b.Text, f, brush, New RectangleF(x, y, width, h + 1), sf)
                        Return h
                    End Using
                End If
                ' Tabbed lines are laid out segment by segment on the tab stops (every 1.25 cm past the last).
                Dim lines = b.Text.Split(CChar(vbLf))
                If paint Then
                    Dim perCm = perInch / 2.54F
                    For n As Integer = 0 To lines.Length - 1
                        Dim pos As Single = 0
                        Dim segments = lines(n).Split(CChar(vbTab))
                        For s As Integer = 0 To segments.Length - 1
                            Dim segWidth = g.MeasureString(segments(s), f, PointF.Empty, StringFormat.GenericTypographic).Width
                            If s > 0 Then
                                Dim stop_ As Single = -1, kind = TabType.LeftTab
                                For k As Integer = 0 To b.Tabs.Length - 1
                                    If b.Tabs(k) * perCm > pos Then stop_ = b.Tabs(k) * perCm : kind = b.TabTypes(k) : Exit For
                                Next
                                If stop_ < 0 Then stop_ = (Math.Floor(pos / (1.25F * perCm)) + 1) * 1.25F * perCm
                                pos = If(kind = TabType.RightTab, Math.Max(pos, stop_ - segWidth),
                                         If(kind = TabType.CenterTab, Math.Max(pos, stop_ - segWidth / 2), stop_))
                            End If
                            If x + pos < x + width Then g.DrawString(segments(s), f, brush, x + pos, y + n * lineHeight, StringFormat.GenericTypographic)
                            pos += segWidth
                        Next
                    Next
                End If
                Return lines.Length * lineHeight
            End Using
        End Function

        ' Column widths (index from 1) fitted to the cells' text and shrunk to the width if wider.
        Private Function ColumnWidths(g As Graphics, t As Table, width As Single) As Single()
            Dim w(t.Columns) As Single
            For c As Integer = 1 To t.Columns
                For r As Integer = 1 To t.Rows
                    w(c) = Math.Max(w(c), g.MeasureString(t.Cells.GetItem(r, c).Text, Font).Width + 2 * CellPad)
                Next
            Next
            Dim total = w.Sum()
            If total > width Then
                For c As Integer = 1 To t.Columns
                    w(c) *= width / total
                Next
            End If
            Return w
        End Function

        Private Function RowHeight(g As Graphics, t As Table, r As Integer, w As Single()) As Single
            Dim h = Font.GetHeight(g)
            For c As Integer = 1 To t.Columns
                h = Math.Max(h, g.MeasureString(t.Cells.GetItem(r, c).Text, Font, CInt(Math.Max(1, w(c) - 2 * CellPad))).Height)
            Next
            Return h + 2 * CellPad
        End Function

        Private Sub DrawRow(g As Graphics, t As Table, r As Integer, w As Single(), x As Single, y As Single, h As Single, screen As Boolean)
            Dim gridLines = screen AndAlso t.Owner.GridLines
            For c As Integer = 1 To t.Columns
                Dim cell = t.Cells.GetItem(r, c), f = cell.CellFormat
                Dim rect As New RectangleF(x, y, w(c), h)
                If Not cell.BackColor.IsEmpty Then
                    Using back As New SolidBrush(cell.BackColor)
                        g.FillRectangle(back, rect)
                    End Using
                End If
                Using sf As New StringFormat With {.Alignment = Align(cell.Alignment)},
                      fore As New SolidBrush(cell.ForeColor)
                    g.DrawString(cell.Text, Font, fore, New RectangleF(x + CellPad, y + CellPad, w(c) - 2 * CellPad, h - 2 * CellPad), sf)
                End Using
                If f.TopBorderWidth + f.BottomBorderWidth + f.LeftBorderWidth + f.RightBorderWidth = 0 Then
                    If gridLines Then g.DrawRectangle(Pens.LightGray, rect.X, rect.Y, rect.Width, rect.Height)
                Else
                    Border(g, f.TopBorderWidth, rect.Left, rect.Top, rect.Right, rect.Top)
                    Border(g, f.BottomBorderWidth, rect.Left, rect.Bottom, rect.Right, rect.Bottom)
                    Border(g, f.LeftBorderWidth, rect.Left, rect.Top, rect.Left, rect.Bottom)
                    Border(g, f.RightBorderWidth, rect.Right, rect.Top, rect.Right, rect.Bottom)
                End If
                x += w(c)
            Next
        End Sub

        Private Shared Function Align(a As HorizontalAlignment) As StringAlignment
            Return If(a = HorizontalAlignment.Center, StringAlignment.Center, If(a = HorizontalAlignment.Right, StringAlignment.Far, StringAlignment.Near))
        End Function

        Private Shared Sub Border(g As Graphics, width As Integer, x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            If width <= 0 Then Return
            Using p As New Pen(Color.Black, width)
                g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub
#End Region

#Region "Printing"
        ' A print document of the whole text: page margins, headers and footers, tables broken between rows.
        Friend Function CreatePrintDocument() As PrintDocument
            Dim doc As New PrintDocument
            If PrinterSettings.InstalledPrinters.Cast(Of String).Contains(FormattingPrinter) Then doc.PrinterSettings.PrinterName = FormattingPrinter
            doc.DefaultPageSettings.Margins = New Margins(CInt(PageMargins.Left), CInt(PageMargins.Right), CInt(PageMargins.Top), CInt(PageMargins.Bottom))
            Dim index, row, page As Integer
            AddHandler doc.BeginPrint, Sub()
                                           index = 0 : row = 1 : page = 0
                                       End Sub
            AddHandler doc.PrintPage,
                Sub(sender As Object, e As PrintPageEventArgs)
                    page += 1
                    Dim g = e.Graphics, area As RectangleF = e.MarginBounds
                    ' Mono puts text on a printer's page in points whatever the page unit: each printed page is drawn in
                    ' points scaled to hundredths of an inch.
                    If Not doc.PrintController.IsPreview Then g.PageUnit = GraphicsUnit.Point : g.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
                    PrintHeaderFooter(g, HeadersAndFooters.ForPage(page, True), page, area, True)
                    PrintHeaderFooter(g, HeadersAndFooters.ForPage(page, False), page, area, False)
                    Dim y = area.Top
                    While index < Blocks.Count
                        Dim b = Blocks(index)
                        If b.Table Is Nothing Then
                            Dim h = Measure(g, b, area.Width, 100)
                            If y + h > area.Bottom AndAlso y > area.Top Then Exit While
                            Draw(g, b, area.Left, y, area.Width, 100, True)
                            y += h
                        Else
                            Dim w = ColumnWidths(g, b.Table, area.Width)
                            While row <= b.Table.Rows
                                Dim h = RowHeight(g, b.Table, row, w)
                                If y + h > area.Bottom AndAlso y > area.Top Then Exit While
                                DrawRow(g, b.Table, row, w, area.Left, y, h, False)
                                y += h : row += 1
                            End While
                            If row <= b.Table.Rows Then Exit While
                            row = 1
                        End If
                        index += 1
                    End While
                    e.HasMorePages = index < Blocks.Count
                End Sub
            Return doc
        End Function

        Private Sub PrintHeaderFooter(g As Graphics, item As HeaderFooter, page As Integer, area As RectangleF, header As Boolean)
            If item Is Nothing Then Return
            Dim text = item.Lines(page)
            If text = "" Then Return
            Using sf As New StringFormat With {.Alignment = Align(item.Format.Alignment)}
                Dim h = g.MeasureString(text, Font, CInt(area.Width), sf).Height
                g.DrawString(text, Font, Brushes.Black, New RectangleF(area.Left, If(header, area.Top - h - 10, area.Bottom + 10), area.Width, h + 1), sf)
            End Using
        End Sub
#End Region

#Region "RTF"
        ' The whole document, or the given blocks, as RTF (page margins, headers and footers, paragraphs, tables).
        Friend Function ToRtf(Optional part As List(Of Block) = Nothing) As String
            Dim fonts As New List(Of String) From {Font.FontFamily.Name}
            Dim colors As New List(Of Color) From {Color.Black}
            Dim body As New StringBuilder
            Dim twips = Function(v As Double) CInt(v * 14.4).ToString(CultureInfo.InvariantCulture)
            Dim colorIndex = Function(c As Color) As Integer
                                 Dim i = colors.FindIndex(Function(x) x.ToArgb() = c.ToArgb())
                                 If i < 0 Then colors.Add(c) : i = colors.Count - 1
                                 Return i + 1
                             End Function
            Dim fontIndex = Function(f As Font) As Integer
                                Dim i = fonts.IndexOf(f.FontFamily.Name)
                                If i < 0 Then fonts.Add(f.FontFamily.Name) : i = fonts.Count - 1
                                Return i
                            End Function
            Dim align = Function(a As HorizontalAlignment) If(a = HorizontalAlignment.Center, "\qc", If(a = HorizontalAlignment.Right, "\qr", "\ql"))
            If part Is Nothing Then
                part = Blocks
                body.Append("\margl" & twips(PageMargins.Left) & "\margr" & twips(PageMargins.Right) & "\margt" & twips(PageMargins.Top) & "\margb" & twips(PageMargins.Bottom))
                If HeadersAndFooters.GetItem(HeaderFooterType.FirstPageHeader) IsNot Nothing OrElse HeadersAndFooters.GetItem(HeaderFooterType.FirstPageFooter) IsNot Nothing Then body.Append("\titlepg")
                Dim kinds = {HeaderFooterType.Header, HeaderFooterType.Footer, HeaderFooterType.FirstPageHeader, HeaderFooterType.FirstPageFooter}
                Dim names = {"header", "footer", "headerf", "footerf"}
                For k As Integer = 0 To 3
                    Dim item = HeadersAndFooters.GetItem(kinds(k))
                    If item Is Nothing Then Continue For
                    Dim text = item.Lines(0)
                    body.Append("{\" & names(k) & "\pard" & align(item.Format.Alignment) & " " & Escape(text))
                    If item.PageNumberFields.Items.Count > 0 Then body.Append(If(text = "", "", "\line ") & "{\field{\*\fldinst PAGE}{\fldrslt 1}}")
                    body.Append("\par}")
                Next
                body.AppendLine()
            End If
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                For Each b In part
                    If b.Table Is Nothing Then
                        Dim f = If(b.Font, Font)
                        body.Append("\pard" & align(b.Alignment))
                        For k As Integer = 0 To b.Tabs.Length - 1
                            body.Append(If(b.TabTypes(k) = TabType.RightTab, "\tqr", If(b.TabTypes(k) = TabType.CenterTab, "\tqc", "")) & "\tx" & twips(b.Tabs(k) / 2.54 * 100))
                        Next
                        body.Append("\f" & fontIndex(f) & "\fs" & CInt(f.SizeInPoints * 2) & If(f.Bold, "\b", "\b0") & "\cf" & colorIndex(b.Color) & " " & Escape(b.Text) & "\par" & vbCrLf)
                        Continue For
                    End If
                    Dim t = b.Table
                    Dim w = ColumnWidths(g, t, Single.MaxValue)
                    Dim fi = fontIndex(Font), fs = CInt(Font.SizeInPoints * 2)
                    For r As Integer = 1 To t.Rows
                        body.Append("\trowd\trgaph" & twips(CellPad / g.DpiX * 100))
                        Dim right As Double = 0
                        For c As Integer = 1 To t.Columns
                            Dim cell = t.Cells.GetItem(r, c), cf = cell.CellFormat
                            Dim widths = {cf.TopBorderWidth, cf.LeftBorderWidth, cf.BottomBorderWidth, cf.RightBorderWidth}
                            For k As Integer = 0 To 3
                                If widths(k) > 0 Then body.Append("\clbrdr" & "tlbr"(k) & "\brdrs\brdrw" & widths(k) * 15)
                            Next
                            If Not cell.BackColor.IsEmpty Then body.Append("\clcbpat" & colorIndex(cell.BackColor))
                            right += w(c) / g.DpiX * 100
                            body.Append("\cellx" & twips(right))
                        Next
                        For c As Integer = 1 To t.Columns
                            Dim cell = t.Cells.GetItem(r, c)
                            body.Append("\pard\intbl" & align(cell.Alignment) & "\f" & fi & "\fs" & fs & "\b0\cf" & colorIndex(cell.ForeColor) & " " & Escape(cell.Text) & "\cell")
                        Next
                        body.Append("\row" & vbCrLf)
                    Next
                    body.Append("\pard" & vbCrLf)
                Next
            End Using
            Dim head As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl")
            For i As Integer = 0 To fonts.Count - 1
                head.Append("{\f" & i & " " & Escape(fonts(i)) & ";}")
            Next
            head.Append("}{\colortbl;")
            For Each c In colors
                head.Append("\red" & c.R & "\green" & c.G & "\blue" & c.B & ";")
            Next
            head.Append("}" & vbCrLf)
            Return head.ToString() & body.ToString() & "}"
        End Function

        Private Shared Function Escape(s As String) As String
            Dim sb As New StringBuilder
            For Each ch In If(s, "")
                Select Case ch
                    Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(ch)
                    Case ControlChars.Tab : sb.Append("\tab ")
                    Case ControlChars.Lf : sb.Append("\line ")
                    Case Else
                        If AscW(ch) < 128 Then sb.Append(ch) Else sb.Append("\u" & CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0)) & "?")
                End Select
            Next
            Return sb.ToString()
        End Function

        ' Appends an RTF document's paragraphs (bold, size, colour, alignment) and tables; other groups are skipped.
        Friend Sub AppendRtf(rtf As String)
            Dim colors As New List(Of Color), rgb(2) As Integer
            Dim text As New StringBuilder, cells As New List(Of String), rows As New List(Of List(Of String))
            Dim bold As Boolean, size As Single = 0, fore As Color = ForeColor, alignment = HorizontalAlignment.Left, inTable As Boolean
            Dim stack As New Stack(Of Object())
            Dim skipDepth = -1, inColors = False, depth = 0, i = 0, skipChars = 0
            Dim endTable = Sub()
                               If rows.Count = 0 Then Return
                               Dim cols = rows.Max(Function(rr) rr.Count)
                               If Tables.Add(rows.Count, cols) Then
                                   Dim t = Tables.GetItem(0)
                                   For r As Integer = 0 To rows.Count - 1
                                       For c As Integer = 0 To rows(r).Count - 1
                                           t.Cells.GetItem(r + 1, c + 1).Text = rows(r)(c)
                                       Next
                                   Next
                               End If
                               rows.Clear()
                           End Sub
            Dim addText = Sub(s As String)
                              If skipDepth >= 0 Then Return
                              If skipChars > 0 Then skipChars -= 1 : Return
                              text.Append(s)
                          End Sub
            While i < rtf.Length
                Dim ch = rtf(i)
                i += 1
                Select Case ch
                    Case "{"c
                        stack.Push(New Object() {bold, size, fore, inColors})
                        depth += 1
                    Case "}"c
                        If depth = skipDepth Then skipDepth = -1
                        depth -= 1
                        If stack.Count > 0 Then
                            Dim st = stack.Pop()
                            bold = CBool(st(0)) : size = CSng(st(1)) : fore = CType(st(2), Color) : inColors = CBool(st(3))
                        End If
                    Case ControlChars.Cr, ControlChars.Lf
                    Case "\"c
                        If i >= rtf.Length Then Exit While
                        Dim c0 = rtf(i)
                        If Not Char.IsLetter(c0) Then
                            i += 1
                            Select Case c0
                                Case "'"c
                                    addText(Encoding.GetEncoding(1252).GetString({Convert.ToByte(rtf.Substring(i, 2), 16)}))
                                    i += 2
                                Case "*"c : If skipDepth < 0 Then skipDepth = depth
                                Case "~"c : addText(" ")
                                Case "\"c, "{"c, "}"c : addText(c0)
                            End Select
                            Continue While
                        End If
                        Dim start = i
                        While i < rtf.Length AndAlso Char.IsLetter(rtf(i))
                            i += 1
                        End While
                        Dim word = rtf.Substring(start, i - start)
                        start = i
                        If i < rtf.Length AndAlso (rtf(i) = "-"c OrElse Char.IsDigit(rtf(i))) Then
                            i += 1
                            While i < rtf.Length AndAlso Char.IsDigit(rtf(i))
                                i += 1
                            End While
                        End If
                        Dim hasArg = i > start, arg = If(hasArg, CInt(rtf.Substring(start, i - start)), 0)
                        If i < rtf.Length AndAlso rtf(i) = " "c Then i += 1
                        If skipDepth >= 0 Then Continue While
                        Select Case word
                            Case "fonttbl", "stylesheet", "info", "pict", "header", "footer", "headerf", "footerf", "headerl", "headerr",
                                 "footerl", "footerr", "fldinst", "listtable", "listoverridetable", "object", "filetbl", "revtbl"
                                skipDepth = depth
                            Case "colortbl" : inColors = True
                            Case "red" : rgb(0) = arg
                            Case "green" : rgb(1) = arg
                            Case "blue" : rgb(2) = arg
                            Case "par"
                                If inTable Then
                                    text.Append(vbLf)
                                Else
                                    endTable()
                                    AddParagraph(text.ToString(), GetFont(Nothing, size, bold), fore, alignment, Nothing, Nothing)
                                    text.Clear()
                                End If
                            Case "line" : addText(vbLf)
                            Case "tab" : addText(vbTab)
                            Case "u" : addText(ChrW(If(arg < 0, arg + 65536, arg))) : skipChars = 1
                            Case "pard" : alignment = HorizontalAlignment.Left : inTable = False
                            Case "intbl" : inTable = True
                            Case "cell" : cells.Add(text.ToString().TrimEnd(CChar(vbLf))) : text.Clear()
                            Case "row" : rows.Add(New List(Of String)(cells)) : cells.Clear()
                            Case "ql" : alignment = HorizontalAlignment.Left
                            Case "qr" : alignment = HorizontalAlignment.Right
                            Case "qc" : alignment = HorizontalAlignment.Center
                            Case "b" : bold = Not hasArg OrElse arg <> 0
                            Case "plain" : bold = False : size = 0
                            Case "fs" : size = arg / 2.0F
                            Case "cf" : fore = If(arg < colors.Count, colors(arg), ForeColor)
                        End Select
                    Case Else
                        If inColors AndAlso skipDepth < 0 Then
                            If ch = ";"c Then colors.Add(Color.FromArgb(rgb(0), rgb(1), rgb(2))) : Array.Clear(rgb, 0, 3)
                        ElseIf skipDepth < 0 Then
                            addText(ch)
                        End If
                End Select
            End While
            endTable()
            If text.Length > 0 Then AddParagraph(text.ToString(), GetFont(Nothing, size, bold), fore, alignment, Nothing, Nothing)
        End Sub
#End Region
    End Class
End Namespace
