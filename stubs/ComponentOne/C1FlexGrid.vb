' Stand-in for the ComponentOne FlexGrid control (C1.Win.FlexGrid.C1FlexGrid), which cannot be had
' here. A painted WinForms control with fixed and scrollable rows and columns, a text box or combo
' box editor, check boxes, cell buttons, merged header cells, selection, printing and XML export.
' Written from the program's callers (and its Flex_* helpers); only the members they use.

Namespace C1.Win.FlexGrid

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Public Event AfterEdit As RowColEventHandler
        Public Event BeforeEdit As RowColEventHandler
        Public Event CellButtonClick As RowColEventHandler
        Public Event SetupEditor As RowColEventHandler
        Public Event MouseEnterCell As RowColEventHandler
        Public Event ComboCloseUp As RowColEventHandler
        Public Event KeyDownEdit As KeyEditEventHandler

        Private _row, _col, _rowSel, _colSel As Integer
        Private _topRow, _leftCol As Integer
        Private _mouseRow As Integer = -1, _mouseCol As Integer = -1
        Private _editor As Control, _editRow, _editCol As Integer
        Private ReadOnly _text As New EditBox()
        Private ReadOnly _combo As New EditCombo()
        Private ReadOnly _vs As New VScrollBar(), _hs As New HScrollBar()
        ' Whether each bar is to be shown; a bar's own Visible stays False until the grid is.
        Private _vsOn, _hsOn As Boolean
        Private _dragging As Boolean
        Private _columnInfo As String = ""

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            Rows = New RowCollection(Me)
            Cols = New ColumnCollection(Me)
            Styles = New CellStyleCollection(Me)
            BackColor = SystemColors.Window
            For Each ed As Control In {_text, _combo}
                ed.Visible = False
                Controls.Add(ed)
                AddHandler ed.KeyDown, AddressOf EditorKeyDown
                AddHandler ed.LostFocus, Sub() If Not _combo.DroppedDown Then FinishEditing(False)
            Next
            _text.BorderStyle = Windows.Forms.BorderStyle.None
            AddHandler _combo.DropDownClosed, AddressOf ComboClosed
            _vs.Dock = DockStyle.Right : _hs.Dock = DockStyle.Bottom
            _vs.Visible = False : _hs.Visible = False
            Controls.Add(_vs) : Controls.Add(_hs)
            AddHandler _vs.ValueChanged, Sub() TopRow = _vs.Value
            AddHandler _hs.ValueChanged, Sub() LeftCol = _hs.Value
            Rows.Count = 50
            Cols.Count = 10
            _row = 1 : _col = 1 : _rowSel = 1 : _colSel = 1 : _topRow = 1 : _leftCol = 1
        End Sub

#Region "Properties"
        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Cols As ColumnCollection
        Public ReadOnly Property Styles As CellStyleCollection
        Public ReadOnly Property Tree As New GridTree()
        Public Property AllowEditing As Boolean = True
        Public Property AllowMerging As AllowMergingEnum
        ''' <summary>
        ''' AllowDragging, AllowSorting and ShowButtons are only stored in this stub. Clicking a
        ''' header never sorts, columns can't be dragged, and a cell's button shows on the cursor
        ''' cell whatever ShowButtons says. The real grid acts on each of these settings.
        ''' </summary>
        Public Property AllowDragging As AllowDraggingEnum
        Public Property AllowSorting As AllowSortingEnum
        Public Property ShowButtons As ShowButtonsEnum
        ''' <summary>Kept as given: the styles it names are the grid's own defaults here.</summary>
        Public Property StyleInfo As String
        Private _border As Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.Fixed3D
        Public Property BorderStyle As Util.BaseControls.BorderStyleEnum
            Get
                Return _border
            End Get
            Set(value As Util.BaseControls.BorderStyleEnum)
                _border = value : Invalidate()
            End Set
        End Property
        Private _extend As Boolean
        Public Property ExtendLastCol As Boolean
            Get
                Return _extend
            End Get
            Set(value As Boolean)
                _extend = value : LayoutChanged()
            End Set
        End Property

        ''' <summary>"count,..,..,..,..,width,Columns:n{Width:w;Caption:"text";Visible:False;}...": the
        ''' column count, default width and each column's width, caption and visibility are applied.</summary>
        Public Property ColumnInfo As String
            Get
                Return _columnInfo
            End Get
            Set(value As String)
                _columnInfo = value
                If value Is Nothing OrElse Not value.Contains(",") Then Return
                Dim parts = value.Split(New String() {"Columns:"}, 2, StringSplitOptions.None)
                Dim head = parts(0).Split(","c)
                Dim n As Integer
                If Integer.TryParse(head(0), n) Then Cols.Count = n
                If head.Length > 5 AndAlso Integer.TryParse(head(5), n) AndAlso n > 0 Then Cols.DefaultSize = n
                If parts.Length < 2 Then Return
                For Each m As Global.System.Text.RegularExpressions.Match In Global.System.Text.RegularExpressions.Regex.Matches(parts(1), "(\d+)\{([^}]*)\}")
                    Dim c = CInt(m.Groups(1).Value)
                    If c >= Cols.Count Then Continue For
                    For Each p In m.Groups(2).Value.Split(";"c)
                        Dim kv = p.Split({":"c}, 2)
                        If kv.Length < 2 Then Continue For
                        Dim v = kv(1).TrimStart("="c).Trim().Trim(""""c)
                        ' Only width, visible and caption are read from a column entry here; any
                        ' other key in it is skipped. The real grid restores every column setting
                        ' that the ColumnInfo string holds.
                        Select Case kv(0).Trim().ToLowerInvariant()
                            Case "width" : Cols(c).Width = CInt(Val(v))
                            Case "visible" : Cols(c).Visible = Not v.Equals("False", StringComparison.OrdinalIgnoreCase)
                            Case "caption" : If Rows.Fixed > 0 AndAlso Rows.Count > 0 Then Me(0, c) = v
                        End Select
                    Next
                Next
            End Set
        End Property

        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(value As Integer)
                [Select](value, _col)
            End Set
        End Property
        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(value As Integer)
                [Select](_row, value)
            End Set
        End Property
        Public Property RowSel As Integer
            Get
                Return _rowSel
            End Get
            Set(value As Integer)
                [Select](_row, _col, value, _colSel)
            End Set
        End Property
        Public Property ColSel As Integer
            Get
                Return _colSel
            End Get
            Set(value As Integer)
                [Select](_row, _col, _rowSel, value)
            End Set
        End Property
        ''' <summary>The first scrollable row shown.</summary>
        Public Property TopRow As Integer
            Get
                Return _topRow
            End Get
            Set(value As Integer)
                ' No further than the last rows filling the view.
                value = Math.Max(Rows.Fixed, Math.Min(value, If(_vs.Visible, _vs.Maximum - _vs.LargeChange + 1, Rows.Fixed)))
                If value = _topRow Then Return
                FinishEditing(False)
                _topRow = value
                If _vs.Visible AndAlso value >= _vs.Minimum AndAlso value <= _vs.Maximum Then _vs.Value = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' LeftCol is private in this stub, so callers can't scroll the columns with it. The real
        ''' grid exposes LeftCol publicly, next to TopRow.
        ''' </summary>
        Private Property LeftCol As Integer
            Get
                Return _leftCol
            End Get
            Set(value As Integer)
                value = Math.Max(Cols.Fixed, Math.Min(value, If(_hs.Visible, _hs.Maximum - _hs.LargeChange + 1, Cols.Fixed)))
                If value = _leftCol Then Return
                FinishEditing(False)
                _leftCol = value
                If _hs.Visible AndAlso value >= _hs.Minimum AndAlso value <= _hs.Maximum Then _hs.Value = value
                Invalidate()
            End Set
        End Property
        Public ReadOnly Property MouseRow As Integer
            Get
                Return _mouseRow
            End Get
        End Property
        Public ReadOnly Property MouseCol As Integer
            Get
                Return _mouseCol
            End Get
        End Property
        ''' <summary>The control editing the current cell, or Nothing.</summary>
        Public ReadOnly Property Editor As Control
            Get
                Return _editor
            End Get
        End Property
        Public ReadOnly Property ScrollBarsVisible As ScrollBars
            Get
                Return If(_vsOn, ScrollBars.Vertical, ScrollBars.None) Or If(_hsOn, ScrollBars.Horizontal, ScrollBars.None)
            End Get
        End Property
#End Region

#Region "Cells"
        Friend Function Cell(r As Integer, c As Integer, create As Boolean) As CellData
            If r < 0 OrElse r >= Rows.Count OrElse c < 0 OrElse c >= Cols.Count Then
                If create Then Throw New IndexOutOfRangeException("Cell (" & r & ", " & c & ") is outside the grid.")
                Return Nothing
            End If
            Dim d As CellData = Nothing
            If Not Rows.List(r).Cells.TryGetValue(c, d) AndAlso create Then
                d = New CellData()
                Rows.List(r).Cells(c) = d
            End If
            Return d
        End Function

        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Dim d = Cell(row, col, False)
                If d Is Nothing AndAlso (row < 0 OrElse row >= Rows.Count OrElse col < 0 OrElse col >= Cols.Count) Then
                    Throw New IndexOutOfRangeException("Cell (" & row & ", " & col & ") is outside the grid.")
                End If
                Return d?.Value
            End Get
            Set(value As Object)
                Cell(row, col, True).Value = value
                If _editor IsNot Nothing AndAlso row = _editRow AndAlso col = _editCol Then _editor.Text = GetDataDisplay(row, col)
                Invalidate()
            End Set
        End Property

        ''' <summary>The text the cell shows: the mapped value of a DataMap, else the value as text.</summary>
        Public Function GetDataDisplay(row As Integer, col As Integer) As String
            Dim v = Me(row, col)
            If v Is Nothing Then Return ""
            Dim map = MapOf(row, col)
            If map IsNot Nothing Then
                If map.Contains(v) Then Return CStr(map(v))
                For Each de As DictionaryEntry In map
                    If CStr(de.Key) = CStr(v) Then Return CStr(de.Value)
                Next
            End If
            Return If(TypeOf v Is String, CStr(v), v.ToString())
        End Function

        Public Function GetCellCheck(row As Integer, col As Integer) As CheckEnum
            Return If(Cell(row, col, False)?.Check, CheckEnum.None)
        End Function
        Public Sub SetCellCheck(row As Integer, col As Integer, check As CheckEnum)
            Cell(row, col, True).Check = check
            Invalidate()
        End Sub
        ''' <summary>The cell's own style, or Nothing when it has none.</summary>
        Public Function GetCellStyle(row As Integer, col As Integer) As CellStyle
            Return Cell(row, col, False)?.Style
        End Function
        Public Function GetCellRange(row As Integer, col As Integer) As CellRange
            Return New CellRange(Me, row, col, row, col)
        End Function
        Public Function GetCellRange(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer) As CellRange
            Return New CellRange(Me, row1, col1, row2, col2)
        End Function

        Private Function MapOf(r As Integer, c As Integer) As IDictionary
            Return If(Rows(r).DataMap, Cols(c).DataMap)
        End Function
        Private Function ListOf(r As Integer, c As Integer) As String
            Dim s = Rows(r).ComboList
            Return If(String.IsNullOrEmpty(s), If(Cols(c).ComboList, ""), s)
        End Function
        Private Function IsButtonCell(r As Integer, c As Integer) As Boolean
            Dim s = ListOf(r, c)
            Return s = "..." OrElse s = "|..."
        End Function
        Private Function HasButton(r As Integer, c As Integer) As Boolean
            Return CanEdit(r, c) AndAlso (ListOf(r, c) <> "" OrElse MapOf(r, c) IsNot Nothing)
        End Function
        Private Function CanEdit(r As Integer, c As Integer) As Boolean
            Return r >= Rows.Fixed AndAlso c >= Cols.Fixed AndAlso r < Rows.Count AndAlso c < Cols.Count AndAlso
                AllowEditing AndAlso Rows(r).AllowEditing AndAlso Cols(c).AllowEditing
        End Function
#End Region

#Region "Layout"
        Friend Sub CountChanged()
            _row = Math.Min(_row, Rows.Count - 1) : _rowSel = Math.Min(_rowSel, Rows.Count - 1)
            _col = Math.Min(_col, Cols.Count - 1) : _colSel = Math.Min(_colSel, Cols.Count - 1)
            _topRow = Math.Max(Rows.Fixed, Math.Min(_topRow, Rows.Count - 1))
            _leftCol = Math.Max(Cols.Fixed, Math.Min(_leftCol, Cols.Count - 1))
            LayoutChanged()
        End Sub

        ''' <summary>New fixed rows or columns: the view goes back to the first scrollable ones.</summary>
        Friend Sub FixedChanged()
            _topRow = Rows.Fixed : _leftCol = Cols.Fixed
            CountChanged()
        End Sub

        Friend Sub LayoutChanged()
            If Rows Is Nothing OrElse Cols Is Nothing Then Return
            For pass = 1 To 2
                _vsOn = SetBar(_vs, Rows.Count, Rows.Fixed, AddressOf RowSize, AreaSize.Height, _topRow)
                _hsOn = SetBar(_hs, Cols.Count, Cols.Fixed, AddressOf ColSize, AreaSize.Width, _leftCol)
            Next
            _topRow = If(_vs.Visible, Math.Min(_topRow, _vs.Maximum - _vs.LargeChange + 1), Rows.Fixed)
            _leftCol = If(_hs.Visible, Math.Min(_leftCol, _hs.Maximum - _hs.LargeChange + 1), Cols.Fixed)
            If _vs.Visible Then _vs.Value = _topRow
            If _hs.Visible Then _hs.Value = _leftCol
            Invalidate()
        End Sub

        Private Function SetBar(bar As ScrollBar, count As Integer, fixedN As Integer, size As Func(Of Integer, Integer), room As Integer, first As Integer) As Boolean
            Dim fixedSum = 0, total = 0, fit = 0
            For i = 0 To count - 1
                If i < fixedN Then fixedSum += size(i) Else total += size(i)
            Next
            Dim avail = room - fixedSum, acc = 0
            For i = count - 1 To fixedN Step -1
                acc += size(i)
                If acc > avail Then Exit For
                fit += 1
            Next
            SetBar = total > avail AndAlso count > fixedN
            bar.Visible = SetBar
            If Not SetBar Then Exit Function
            bar.Minimum = fixedN
            bar.Maximum = count - 1
            bar.LargeChange = Math.Max(1, fit)
            bar.SmallChange = 1
            bar.Value = Math.Max(fixedN, Math.Min(first, count - 1))
        End Function

        Private ReadOnly Property AreaSize As Size
            Get
                Return New Size(ClientSize.Width - If(_vs.Visible, _vs.Width, 0), ClientSize.Height - If(_hs.Visible, _hs.Height, 0))
            End Get
        End Property

        Private Function RowSize(r As Integer) As Integer
            Dim rw = Rows.List(r)
            Return If(Not rw.Visible, 0, If(rw.Height >= 0, rw.Height, Rows.DefaultSize))
        End Function
        Private Function ColSize(c As Integer) As Integer
            Dim cl = Cols.List(c)
            Return If(Not cl.Visible, 0, If(cl.Width >= 0, cl.Width, Cols.DefaultSize))
        End Function

        ''' <summary>Shown rows or columns as {index, position, size}: the fixed ones, then from first on
        ''' until limit.</summary>
        Private Function Spans(count As Integer, fixedN As Integer, first As Integer, limit As Integer, size As Func(Of Integer, Integer)) As List(Of Integer())
            Dim res As New List(Of Integer()), pos = 0
            For i = 0 To count - 1
                If i >= fixedN AndAlso i < first Then Continue For
                If pos >= limit Then Exit For
                Dim s = size(i)
                If s > 0 Then res.Add({i, pos, s}) : pos += s
            Next
            Return res
        End Function
        Private Function RowSpans(first As Integer, limit As Integer) As List(Of Integer())
            Return Spans(Rows.Count, Rows.Fixed, first, limit, AddressOf RowSize)
        End Function
        Private Function ColSpans(first As Integer, limit As Integer) As List(Of Integer())
            Dim res = Spans(Cols.Count, Cols.Fixed, first, limit, AddressOf ColSize)
            If _extend AndAlso res.Count > 0 Then
                Dim last = res(res.Count - 1)
                Dim lastVisible = Enumerable.Range(0, Cols.Count).LastOrDefault(Function(c) ColSize(c) > 0)
                If last(0) = lastVisible AndAlso last(1) + last(2) < limit Then last(2) = limit - last(1)
            End If
            Return res
        End Function

        Private Function CellBounds(r As Integer, c As Integer) As Rectangle
            Dim rs = RowSpans(_topRow, AreaSize.Height).FirstOrDefault(Function(s) s(0) = r)
            Dim cs = ColSpans(_leftCol, AreaSize.Width).FirstOrDefault(Function(s) s(0) = c)
            If rs Is Nothing OrElse cs Is Nothing Then Return Rectangle.Empty
            Return New Rectangle(cs(1), rs(1), cs(2), rs(2))
        End Function

        Private Function HitTest(p As Point, ByRef r As Integer, ByRef c As Integer) As Boolean
            r = -1 : c = -1
            Dim a = AreaSize
            If p.X >= a.Width OrElse p.Y >= a.Height Then Return False
            For Each s In RowSpans(_topRow, a.Height)
                If p.Y >= s(1) AndAlso p.Y < s(1) + s(2) Then r = s(0)
            Next
            For Each s In ColSpans(_leftCol, a.Width)
                If p.X >= s(1) AndAlso p.X < s(1) + s(2) Then c = s(0)
            Next
            If r < 0 OrElse c < 0 Then r = -1 : c = -1
            Return r >= 0
        End Function

        Private Sub EnsureVisible(r As Integer, c As Integer)
            Dim a = AreaSize, before As Integer
            If a.Width <= 0 OrElse a.Height <= 0 Then Return
            If r >= Rows.Fixed AndAlso r < Rows.Count Then
                If r < _topRow Then TopRow = r
                Do While _topRow < r AndAlso Not RowSpans(_topRow, a.Height).Any(Function(s) s(0) = r AndAlso s(1) + s(2) <= a.Height)
                    before = _topRow : TopRow = _topRow + 1
                    If _topRow = before Then Exit Do
                Loop
            End If
            If c >= Cols.Fixed AndAlso c < Cols.Count Then
                If c < _leftCol Then LeftCol = c
                Do While _leftCol < c AndAlso Not ColSpans(_leftCol, a.Width).Any(Function(s) s(0) = c AndAlso s(1) + s(2) <= a.Width)
                    before = _leftCol : LeftCol = _leftCol + 1
                    If _leftCol = before Then Exit Do
                Loop
            End If
        End Sub

        ''' <summary>Resizes the row to the height its texts need at the columns' widths.</summary>
        Public Sub AutoSizeRow(row As Integer)
            Dim h = Rows.DefaultSize
            Dim wrap = Styles("Normal").WordWrap
            Using g = CreateGraphics()
                For c = 0 To Cols.Count - 1
                    Dim t = GetDataDisplay(row, c)
                    If t = "" OrElse ColSize(c) = 0 Then Continue For
                    Dim sz = If(wrap, g.MeasureString(t, CellFont(row, c), Math.Max(1, ColSize(c) - 4)), g.MeasureString(t, CellFont(row, c)))
                    h = Math.Max(h, CInt(Math.Ceiling(sz.Height)) + 4)
                Next
            End Using
            Rows(row).Height = h
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            FinishEditing(False)
            LayoutChanged()
            MyBase.OnResize(e)
        End Sub
#End Region

#Region "Painting"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim a = AreaSize
            e.Graphics.Clear(BackColor)
            PaintCells(e.Graphics, RowSpans(_topRow, a.Height), ColSpans(_leftCol, a.Width), False)
            If _vs.Visible AndAlso _hs.Visible Then e.Graphics.FillRectangle(SystemBrushes.Control, a.Width, a.Height, _vs.Width, _hs.Height)
            ' Every border style other than None is drawn here as the same flat one-pixel line.
            ' The real grid draws each BorderStyle its own way, for example with a sunken edge for
            ' Fixed3D.
            If _border <> Util.BaseControls.BorderStyleEnum.None Then
                e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            End If
        End Sub

        Private Function CellFont(r As Integer, c As Integer) As Font
            Return If(Cell(r, c, False)?.Style?.Font, If(Styles("Normal").Font, Font))
        End Function

        Private Sub PaintCells(g As Graphics, rs As List(Of Integer()), cs As List(Of Integer()), printing As Boolean)
            For Each rsp In rs
                Dim r = rsp(0), i = 0
                While i < cs.Count
                    Dim rect As New Rectangle(cs(i)(1), rsp(1), cs(i)(2), rsp(2))
                    Dim j = i + 1
                    ' Free merging joins neighbouring cells of a merging row that show the same text.
                    If AllowMerging <> AllowMergingEnum.None AndAlso Rows(r).AllowMerging Then
                        ' Whatever AllowMerging value other than None is set, this stub only joins
                        ' cells side by side in a row whose AllowMerging is on. The real grid also
                        ' merges down columns and gives each AllowMergingEnum value its own rule.
                        Dim t = GetDataDisplay(r, cs(i)(0))
                        While j < cs.Count AndAlso t <> "" AndAlso GetDataDisplay(r, cs(j)(0)) = t
                            rect.Width += cs(j)(2) : j += 1
                        End While
                    End If
                    DrawCell(g, r, cs(i)(0), rect, printing)
                    i = j
                End While
            Next
        End Sub

        Private Sub DrawCell(g As Graphics, r As Integer, c As Integer, rect As Rectangle, printing As Boolean)
            Dim d = Cell(r, c, False)
            Dim st = d?.Style, normal = Styles("Normal")
            Dim isFixed = r < Rows.Fixed OrElse c < Cols.Fixed
            Dim isCursor = Not printing AndAlso r = _row AndAlso c = _col
            Dim selected = Not printing AndAlso r >= Math.Min(_row, _rowSel) AndAlso r <= Math.Max(_row, _rowSel) AndAlso
                c >= Math.Min(_col, _colSel) AndAlso c <= Math.Max(_col, _colSel)
            Dim back As Color
            If st IsNot Nothing AndAlso Not st.BackColor.IsEmpty Then
                back = st.BackColor
            ElseIf isFixed Then
                back = SystemColors.Control
            ElseIf selected AndAlso Not isCursor Then
                ' Selected cells other than the cursor cell get this fixed light blue in this
                ' stub. The real grid takes the colour from its Highlight style, which by default
                ' uses the system highlight colour.
                back = Color.FromArgb(204, 228, 247)
            Else
                back = If(normal.BackColor.IsEmpty, BackColor, normal.BackColor)
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rect)
            End Using
            Using p As New Pen(If(isFixed, SystemColors.ControlDark, Color.FromArgb(218, 220, 221)))
                g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            End Using
            Dim tr = Rectangle.Inflate(rect, -2, -1)
            If d IsNot Nothing AndAlso d.Check <> CheckEnum.None Then
                Dim box As New Rectangle(rect.Left + 3, rect.Top + (rect.Height - 13) \ 2, 13, 13)
                ControlPaint.DrawCheckBox(g, box, If(d.Check = CheckEnum.Checked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                tr = New Rectangle(box.Right + 3, tr.Top, Math.Max(0, tr.Right - box.Right - 3), tr.Height)
            End If
            If isCursor AndAlso HasButton(r, c) Then
                Dim br = ButtonRect(rect)
                If IsButtonCell(r, c) Then
                    ControlPaint.DrawButton(g, br, ButtonState.Normal)
                    TextRenderer.DrawText(g, "...", Font, br, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Else
                    ControlPaint.DrawComboButton(g, br, ButtonState.Normal)
                End If
                tr.Width = Math.Max(0, br.Left - tr.Left)
            End If
            Dim text = GetDataDisplay(r, c)
            If text <> "" Then
                Dim fore = If(st IsNot Nothing AndAlso Not st.ForeColor.IsEmpty, st.ForeColor, If(normal.ForeColor.IsEmpty, ForeColor, normal.ForeColor))
                Dim align = If(Rows(r).Align, If(Cols(c).Align, TextAlignEnum.GeneralCenter))
                Using sf As New StringFormat(), fb As New SolidBrush(fore)
                    Dim h = CInt(align) \ 3, v = CInt(align) Mod 3
                    If h = 3 Then h = If(IsNumeric(Item(r, c)), 2, 0)
                    sf.Alignment = CType(h, StringAlignment)
                    sf.LineAlignment = CType(v, StringAlignment)
                    sf.Trimming = StringTrimming.EllipsisCharacter
                    If Not (normal.WordWrap OrElse (st IsNot Nothing AndAlso st.WordWrap)) Then sf.FormatFlags = StringFormatFlags.NoWrap
                    g.DrawString(text, CellFont(r, c), fb, tr, sf)
                End Using
            End If
            If isCursor AndAlso Not isFixed Then
                Using p As New Pen(If(Focused OrElse ContainsFocus, SystemColors.Highlight, SystemColors.ControlDark), 2)
                    g.DrawRectangle(p, rect.Left + 1, rect.Top + 1, rect.Width - 3, rect.Height - 3)
                End Using
            End If
        End Sub

        Private Shared Function ButtonRect(cellRect As Rectangle) As Rectangle
            Return New Rectangle(cellRect.Right - 18, cellRect.Top + 1, 17, cellRect.Height - 2)
        End Function

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            Invalidate() : MyBase.OnGotFocus(e)
        End Sub
        Protected Overrides Sub OnLostFocus(e As EventArgs)
            Invalidate() : MyBase.OnLostFocus(e)
        End Sub
#End Region

#Region "Selection"
        Public Overloads Sub [Select](row As Integer, col As Integer)
            [Select](row, col, row, col)
        End Sub
        Public Overloads Sub [Select](row As Integer, col As Integer, rowSel As Integer, colSel As Integer)
            FinishEditing(False)
            _row = Clamp(row, Rows.Count) : _col = Clamp(col, Cols.Count)
            _rowSel = Clamp(rowSel, Rows.Count) : _colSel = Clamp(colSel, Cols.Count)
            EnsureVisible(_row, _col)
            Invalidate()
        End Sub
        Private Shared Function Clamp(v As Integer, count As Integer) As Integer
            Return Math.Max(-1, Math.Min(v, count - 1))
        End Function

        ''' <summary>The next shown row or column from i by step, staying within the scrollable ones.</summary>
        Private Function StepTo(i As Integer, stepBy As Integer, fixedN As Integer, count As Integer, size As Func(Of Integer, Integer)) As Integer
            Dim dirn = Math.Sign(stepBy), n = Math.Abs(stepBy), res = i, k = i
            While n > 0
                k += dirn
                If k < fixedN OrElse k >= count Then Exit While
                If size(k) > 0 Then res = k : n -= 1
            End While
            Return res
        End Function

        Private Sub MoveCursor(dr As Integer, dc As Integer, extend As Boolean)
            Dim fromR = If(extend, _rowSel, _row), fromC = If(extend, _colSel, _col)
            Dim r = If(dr = 0, fromR, StepTo(fromR, dr, Rows.Fixed, Rows.Count, AddressOf RowSize))
            Dim c = If(dc = 0, fromC, StepTo(fromC, dc, Cols.Fixed, Cols.Count, AddressOf ColSize))
            If extend Then
                _rowSel = r : _colSel = c
                EnsureVisible(r, c)
                Invalidate()
            Else
                [Select](r, c)
            End If
        End Sub
#End Region

#Region "Keyboard and mouse"
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Dim r0 = _row, c0 = _col
            MyBase.OnKeyDown(e)
            ' A handler that handled the key or moved the cursor itself takes the place of the grid's move.
            If e.Handled OrElse _row <> r0 OrElse _col <> c0 Then Return
            Dim page = Math.Max(1, RowSpans(_topRow, AreaSize.Height).Count - Rows.Fixed - 1)
            Select Case e.KeyCode
                Case Keys.Up : MoveCursor(-1, 0, e.Shift)
                Case Keys.Down : MoveCursor(1, 0, e.Shift)
                Case Keys.Left : MoveCursor(0, -1, e.Shift)
                Case Keys.Right : MoveCursor(0, 1, e.Shift)
                Case Keys.PageUp : MoveCursor(-page, 0, e.Shift)
                Case Keys.PageDown : MoveCursor(page, 0, e.Shift)
                Case Keys.Home : MoveCursor(0, -Cols.Count, e.Shift)
                Case Keys.End : MoveCursor(0, Cols.Count, e.Shift)
                Case Keys.Enter : MoveCursor(1, 0, False)
                Case Keys.F2 : StartEditing(Nothing, False)
                Case Keys.F4 : StartEditing(Nothing, True)
                Case Keys.Space
                    If _row >= 0 AndAlso _col >= 0 AndAlso GetCellCheck(_row, _col) <> CheckEnum.None Then ToggleCheck(_row, _col) : e.Handled = True
                Case Else : Return
            End Select
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse _row < 0 OrElse _col < 0 Then Return
            If e.KeyChar = " "c AndAlso GetCellCheck(_row, _col) <> CheckEnum.None Then Return
            StartEditing(e.KeyChar.ToString(), False)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim hadFocus = Focused OrElse ContainsFocus
            If Not hadFocus Then Focus()
            FinishEditing(False)
            Dim r, c As Integer
            If e.Button = MouseButtons.Left AndAlso HitTest(e.Location, r, c) AndAlso r >= Rows.Fixed AndAlso c >= Cols.Fixed Then
                If (ModifierKeys And Keys.Shift) <> 0 Then
                    [Select](_row, _col, r, c)
                Else
                    Dim wasCursor = hadFocus AndAlso r = _row AndAlso c = _col AndAlso _rowSel = r AndAlso _colSel = c
                    [Select](r, c)
                    _dragging = True
                    Dim rect = CellBounds(r, c)
                    If GetCellCheck(r, c) <> CheckEnum.None AndAlso e.X < rect.Left + 18 Then
                        ToggleCheck(r, c)
                    ElseIf HasButton(r, c) AndAlso ButtonRect(rect).Contains(e.Location) Then
                        ButtonClicked(r, c)
                    ElseIf wasCursor Then
                        StartEditing(Nothing, False)
                    End If
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            Dim r, c As Integer
            HitTest(e.Location, r, c)
            If r <> _mouseRow OrElse c <> _mouseCol Then
                _mouseRow = r : _mouseCol = c
                If r >= 0 Then RaiseEvent MouseEnterCell(Me, New RowColEventArgs(r, c))
            End If
            If _dragging AndAlso e.Button = MouseButtons.Left AndAlso r >= Rows.Fixed AndAlso c >= Cols.Fixed AndAlso (r <> _rowSel OrElse c <> _colSel) Then
                _rowSel = r : _colSel = c
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            _dragging = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _mouseRow = -1 : _mouseCol = -1
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If _vs.Visible Then TopRow = _topRow - Math.Sign(e.Delta) * 3
            MyBase.OnMouseWheel(e)
        End Sub
#End Region

#Region "Editing"
        Private Sub ToggleCheck(r As Integer, c As Integer)
            If Not CanEdit(r, c) Then Return
            Dim ev As New RowColEventArgs(r, c)
            RaiseEvent BeforeEdit(Me, ev)
            If ev.Cancel Then Return
            SetCellCheck(r, c, If(GetCellCheck(r, c) = CheckEnum.Checked, CheckEnum.Unchecked, CheckEnum.Checked))
            RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
        End Sub

        Private Sub ButtonClicked(r As Integer, c As Integer)
            If IsButtonCell(r, c) Then
                RaiseEvent CellButtonClick(Me, New RowColEventArgs(r, c))
            Else
                StartEditing(Nothing, True)
            End If
        End Sub

        ''' <summary>Opens the editor on the current cell: a text box, or a combo box for a list or map.</summary>
        Private Sub StartEditing(initial As String, dropDown As Boolean)
            Dim r = _row, c = _col
            If _editor IsNot Nothing OrElse Not CanEdit(r, c) Then Return
            If GetCellCheck(r, c) <> CheckEnum.None Then ToggleCheck(r, c) : Return
            Dim list = ListOf(r, c), map = MapOf(r, c)
            If list = "..." Then RaiseEvent CellButtonClick(Me, New RowColEventArgs(r, c)) : Return
            Dim ev As New RowColEventArgs(r, c)
            RaiseEvent BeforeEdit(Me, ev)
            If ev.Cancel Then Return
            EnsureVisible(r, c)
            Dim rect = CellBounds(r, c)
            Dim display = GetDataDisplay(r, c)
            If map IsNot Nothing OrElse (list <> "" AndAlso list <> "|...") Then
                _combo.Items.Clear()
                If map IsNot Nothing Then
                    For Each de As DictionaryEntry In map
                        _combo.Items.Add(CStr(de.Value))
                    Next
                Else
                    _combo.Items.AddRange(list.TrimStart("|"c).Split("|"c))
                End If
                _combo.DropDownStyle = If(map Is Nothing AndAlso list.StartsWith("|"), ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                _combo.SelectedIndex = _combo.Items.IndexOf(display)
                If _combo.DropDownStyle = ComboBoxStyle.DropDown Then _combo.Text = If(initial, display)
                _editor = _combo
            Else
                If list = "|..." Then rect.Width -= 18
                _text.Text = If(initial, display)
                _editor = _text
            End If
            _editRow = r : _editCol = c
            _editor.Font = CellFont(r, c)
            _editor.Bounds = New Rectangle(rect.Left + 1, rect.Top + 1, Math.Max(10, rect.Width - 2), Math.Max(10, rect.Height - 2))
            RaiseEvent SetupEditor(Me, New RowColEventArgs(r, c))
            If _editor Is Nothing Then Return
            _editor.Visible = True
            _editor.Focus()
            If _editor Is _text Then
                If initial Is Nothing Then _text.SelectAll() Else _text.SelectionStart = _text.TextLength
            ElseIf dropDown Then
                _combo.DroppedDown = True
            End If
        End Sub

        ''' <summary>Closes the editor, writing its value into the cell unless cancelled, then AfterEdit.</summary>
        Private Sub FinishEditing(cancel As Boolean)
            If _editor Is Nothing Then Return
            Dim ed = _editor, r = _editRow, c = _editCol
            _editor = Nothing
            ' No ValidateEdit event is raised before the value is written, so a handler can't
            ' reject or change the entry here. The real grid raises ValidateEdit and keeps the
            ' editor open when it is cancelled.
            If Not cancel AndAlso r < Rows.Count AndAlso c < Cols.Count Then
                Dim map = MapOf(r, c)
                If ed Is _combo AndAlso map IsNot Nothing Then
                    Dim i = 0
                    For Each de As DictionaryEntry In map
                        If i = _combo.SelectedIndex Then Cell(r, c, True).Value = de.Key
                        i += 1
                    Next
                ElseIf ed Is _combo AndAlso _combo.DropDownStyle = ComboBoxStyle.DropDownList Then
                    If _combo.SelectedIndex >= 0 Then Cell(r, c, True).Value = CStr(_combo.SelectedItem)
                Else
                    ' The text box's text is stored as a String. The real grid first converts it
                    ' to the column's DataType when one is set.
                    Cell(r, c, True).Value = ed.Text
                End If
            End If
            Dim hadFocus = ed.ContainsFocus
            ed.Visible = False
            If hadFocus Then Focus()
            Invalidate()
            If Not cancel Then RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
        End Sub

        Private Sub ComboClosed(sender As Object, e As EventArgs)
            If _editor IsNot _combo Then Return
            Dim r = _editRow, c = _editCol
            BeginInvoke(New MethodInvoker(Sub()
                                              FinishEditing(False)
                                              RaiseEvent ComboCloseUp(Me, New RowColEventArgs(r, c))
                                          End Sub))
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            If _editor Is Nothing Then Return
            Dim ke As New KeyEditEventArgs(_editRow, _editCol, e.KeyData)
            RaiseEvent KeyDownEdit(Me, ke)
            ' A handler that moved the cursor has already closed the editor.
            If ke.Handled OrElse _editor Is Nothing Then e.Handled = True : e.SuppressKeyPress = True : Return
            Dim dr = 0, dc = 0
            Select Case e.KeyCode
                Case Keys.Escape : FinishEditing(True)
                Case Keys.Enter : FinishEditing(False) : dr = 1
                Case Keys.Tab : FinishEditing(False) : dc = If(e.Shift, -1, 1)
                Case Keys.Up, Keys.Down
                    If _editor Is _combo Then Return
                    FinishEditing(False) : dr = If(e.KeyCode = Keys.Up, -1, 1)
                Case Else : Return
            End Select
            e.Handled = True : e.SuppressKeyPress = True
            If dr <> 0 OrElse dc <> 0 Then MoveCursor(dr, dc, False)
        End Sub

        ''' <summary>Editor controls that keep Enter, Tab, Escape and the arrows for the grid's handling.</summary>
        Private Class EditBox
            Inherits TextBox
            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Return IsEditKey(keyData) OrElse MyBase.IsInputKey(keyData)
            End Function
        End Class
        Private Class EditCombo
            Inherits ComboBox
            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Return IsEditKey(keyData) OrElse MyBase.IsInputKey(keyData)
            End Function
        End Class
        Private Shared Function IsEditKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter, Keys.Tab, Keys.Escape, Keys.Up, Keys.Down
                    Return True
            End Select
            Return False
        End Function
#End Region

#Region "Print and export"
        ''' <summary>Prints every row, with the fixed rows at the top of each page.</summary>
        Public Function PrintGrid(docName As String, flags As PrintGridFlags) As Boolean
            FinishEditing(False)
            Using doc As New PrintDocument()
                doc.DocumentName = docName
                Dim nextRow = Rows.Fixed
                AddHandler doc.BeginPrint, Sub() nextRow = Rows.Fixed
                AddHandler doc.PrintPage,
                    Sub(s As Object, e As PrintPageEventArgs)
                        Dim mb = e.MarginBounds
                        Dim rs = RowSpans(nextRow, mb.Height)
                        ' The last row is left for the next page unless it is the only one.
                        If rs.Count > 1 AndAlso rs.Last()(1) + rs.Last()(2) > mb.Height AndAlso rs.Last()(0) >= Rows.Fixed AndAlso rs(rs.Count - 2)(0) >= Rows.Fixed Then rs.RemoveAt(rs.Count - 1)
                        e.Graphics.TranslateTransform(mb.Left, mb.Top)
                        e.Graphics.SetClip(New Rectangle(0, 0, mb.Width, mb.Height))
                        PaintCells(e.Graphics, rs, ColSpans(Cols.Fixed, mb.Width), True)
                        nextRow = If(rs.Count > 0, Math.Max(rs.Last()(0) + 1, nextRow + 1), Rows.Count)
                        e.HasMorePages = nextRow < Rows.Count
                    End Sub
                ' Only the page-setup and preview flags are read; ShowPrintDialog, FitToPage and
                ' FitToPageWidth have no effect here. Columns past the page's margin width are
                ' therefore left off the printout. The real grid honours those flags and can scale
                ' the grid to fit the page.
                If (flags And PrintGridFlags.ShowPageSetupDialog) <> 0 Then
                    Using d As New PageSetupDialog With {.Document = doc}
                        If d.ShowDialog(Me) <> DialogResult.OK Then Return False
                    End Using
                End If
                If (flags And PrintGridFlags.ShowPreviewDialog) <> 0 Then
                    Using p As New PrintPreviewDialog With {.Document = doc}
                        p.ShowDialog(Me)
                    End Using
                Else
                    doc.Print()
                End If
            End Using
            Return True
        End Function

        ''' <summary>Writes the grid's size and every filled cell (value, its type, check) as XML.</summary>
        Public Sub WriteXml(fileName As String, options As XmlOptions)
            ' The options argument is never read in this stub. The XML layout written is this
            ' stub's own: one Cell element per filled cell. The real grid's WriteXml uses the
            ' options to choose what to save, and its files are meant to be read back with
            ' ReadXml.
            Using w = Xml.XmlWriter.Create(fileName, New Xml.XmlWriterSettings With {.Indent = True})
                w.WriteStartElement("C1FlexGrid")
                w.WriteAttributeString("Rows", Rows.Count.ToString())
                w.WriteAttributeString("Cols", Cols.Count.ToString())
                w.WriteAttributeString("FixedRows", Rows.Fixed.ToString())
                w.WriteAttributeString("FixedCols", Cols.Fixed.ToString())
                For r = 0 To Rows.Count - 1
                    For Each kv In Rows(r).Cells.OrderBy(Function(x) x.Key)
                        If kv.Value.Value Is Nothing AndAlso kv.Value.Check = CheckEnum.None Then Continue For
                        w.WriteStartElement("Cell")
                        w.WriteAttributeString("Row", r.ToString())
                        w.WriteAttributeString("Col", kv.Key.ToString())
                        If kv.Value.Check <> CheckEnum.None Then w.WriteAttributeString("Check", kv.Value.Check.ToString())
                        If kv.Value.Value IsNot Nothing Then
                            w.WriteAttributeString("Type", kv.Value.Value.GetType().FullName)
                            w.WriteString(Convert.ToString(kv.Value.Value, Globalization.CultureInfo.InvariantCulture))
                        End If
                        w.WriteEndElement()
                    Next
                Next
                w.WriteEndElement()
            End Using
        End Sub
#End Region

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LayoutChanged()
        End Sub
    End Class

End Namespace
