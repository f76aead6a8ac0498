' Stand-in for the maker's report library (Geostru.Report.ClassPrintReport): writes formatted
' paragraphs, tab stops and tables into a TXTextControl.TextControl, keeps the bookmarks and their
' index, and shows the report window (bookmark tree beside the text, Save as RTF, Print, Print preview).
Imports TXTextControl

Namespace Geostru.Report
    Public Class ClassPrintReport
        Public Enum EnumAlign
            align_left
            align_center
            align_right
        End Enum

        Private Class Bookmark
            Friend Text As String, Indent, Block As Integer
        End Class

        Private ReadOnly _tx As TextControl
        Private ReadOnly _index As New List(Of Bookmark)
        Private _tabs As Single() = {}, _tabTypes As TabType() = {}
        Private _form As Form, _split As SplitContainer, _tree As TreeView
        Private _bookmarksVisible As Boolean = True

        ' A report of its own, shown by showForm.
        Public Sub New()
            Me.New(New TextControl With {.Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericSansSerif, 10)})
        End Sub

        ' A report written into a text control of the caller's form.
        Public Sub New(tx As TextControl)
            _tx = tx
        End Sub

        Public Property SelectedLanguage As String

        Public Property BarraSegnalibriVisibile As Boolean
            Get
                Return _bookmarksVisible
            End Get
            Set(value As Boolean)
                _bookmarksVisible = value
                If _split IsNot Nothing Then _split.Panel1Collapsed = Not value
            End Set
        End Property

        Public Function getTxTextControl() As TextControl
            Return _tx
        End Function

        Public Sub IndiceClear()
            _index.Clear()
            If _tree IsNot Nothing Then _tree.Nodes.Clear()
        End Sub

        ' Replaces the text with an RTF (or plain text) file.
        Public Sub LoadDoc(fileName As String)
            Dim content = File.ReadAllText(fileName, Text.Encoding.Default)
            _tx.Text = ""
            If content.TrimStart().StartsWith("{\rtf", StringComparison.Ordinal) Then
                _tx.AppendRtf(content)
            Else
                For Each line In content.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                    _tx.AddParagraph(line, Nothing, _tx.ForeColor, HorizontalAlignment.Left, Nothing, Nothing)
                Next
            End If
        End Sub

        ' Tab stops (positions in centimetres, from index 1) for the paragraphs written after.
        Public Sub setTabs(tabs As Double(), types As TabType())
            Dim stops As New List(Of Single), kinds As New List(Of TabType)
            For i As Integer = 0 To tabs.Length - 1
                If tabs(i) <= 0 Then Continue For
                stops.Add(CSng(tabs(i)))
                kinds.Add(If(i < types.Length AndAlso [Enum].IsDefined(GetType(TabType), types(i)), types(i), TabType.LeftTab))
            Next
            _tabs = stops.ToArray() : _tabTypes = kinds.ToArray()
        End Sub

        ' One paragraph: alignment 1 left, 2 right, 3 centre; an empty font name and a size of 0 keep
        ' the text control's font and size. flag: no use of it was seen (callers pass False).
        Public Sub Write(text As String, align As Integer, bold As Boolean, flag As Boolean, fontName As String, color As Color, size As Integer)
            Dim alignment = If(align = 2 OrElse align = 3, CType(align, HorizontalAlignment), HorizontalAlignment.Left)
            _tx.AddParagraph(text, _tx.GetFont(fontName, size, bold), color, alignment, _tabs, _tabTypes)
        End Sub

        ' A table of the cells m(1..rows, 1..cols); row 1 is the heading row with its own colours.
        Public Sub PrintMatrix2(m As String(,), align As EnumAlign(,), headerBack As Color, headerFore As Color, back As Color, fore As Color, border As Boolean, ByRef tableId As Integer)
            Dim rows = m.GetUpperBound(0), cols = m.GetUpperBound(1)
            If Not _tx.Tables.Add(rows, cols) Then Return
            Dim t = _tx.Tables.GetItem(0)
            For r As Integer = 1 To rows
                For c As Integer = 1 To cols
                    Dim cell = t.Cells.GetItem(r, c)
                    cell.Text = If(m(r, c), "")
                    Dim a = If(r <= align.GetUpperBound(0) AndAlso c <= align.GetUpperBound(1), align(r, c), EnumAlign.align_left)
                    cell.Alignment = If(a = EnumAlign.align_center, HorizontalAlignment.Center, If(a = EnumAlign.align_right, HorizontalAlignment.Right, HorizontalAlignment.Left))
                    cell.BackColor = If(r = 1, headerBack, back)
                    cell.ForeColor = If(r = 1, headerFore, fore)
                    If border Then
                        With cell.CellFormat
                            .TopBorderWidth = 1 : .BottomBorderWidth = 1 : .LeftBorderWidth = 1 : .RightBorderWidth = 1
                        End With
                    End If
                Next
            Next
            tableId = t.Id
        End Sub

        ' A bookmark at the current end of the text; indent is its level in the index.
        Public Sub InsertBookMark(text As String, indent As Integer, inIndex As Boolean)
            If inIndex Then _index.Add(New Bookmark With {.Text = text, .Indent = indent, .Block = _tx.Blocks.Count})
        End Sub

        ' Writes the index (one indented line per bookmark) at the current end of the text.
        Public Sub StampaIndiceVeloce()
            For Each b In _index
                _tx.AddParagraph(New String(" "c, 4 * Math.Max(0, b.Indent)) & b.Text, Nothing, _tx.ForeColor, HorizontalAlignment.Left, Nothing, Nothing)
            Next
        End Sub

        ' Loads the bookmarks into the report window's tree; a node shows its place in the text.
        Public Sub CaricaTV()
            If _tree Is Nothing Then Return
            _tree.BeginUpdate()
            _tree.Nodes.Clear()
            Dim parents As New List(Of TreeNode)
            For Each b In _index
                Dim level = Math.Max(0, Math.Min(b.Indent, parents.Count))
                Dim node As New TreeNode(b.Text) With {.Tag = b.Block}
                If level = 0 Then _tree.Nodes.Add(node) Else parents(level - 1).Nodes.Add(node)
                If parents.Count > level Then parents.RemoveRange(level, parents.Count - level)
                parents.Add(node)
            Next
            _tree.ExpandAll()
            _tree.EndUpdate()
        End Sub

        Public Sub showForm(state As FormWindowState)
            If _form Is Nothing OrElse _form.IsDisposed Then
                _form = New Form With {.Text = "Report", .Size = New Size(900, 700), .StartPosition = FormStartPosition.CenterScreen}
                _tree = New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
                AddHandler _tree.AfterSelect, Sub(s, e) _tx.ScrollToBlock(CInt(e.Node.Tag))
                _split = New SplitContainer With {.Dock = DockStyle.Fill, .Panel1Collapsed = Not _bookmarksVisible}
                _split.Panel1.Controls.Add(_tree)
                _split.Panel2.Controls.Add(_tx)
                Dim bar As New ToolStrip
                bar.Items.Add("Save as RTF...", Nothing, Sub() SaveAs())
                bar.Items.Add("Print...", Nothing, Sub() Print())
                bar.Items.Add("Print preview", Nothing, Sub() Preview())
                _form.Controls.Add(_split)
                _form.Controls.Add(bar)
                _split.SplitterDistance = 220
            End If
            _form.WindowState = state
            _form.Show()
            _form.Activate()
        End Sub

        Private Sub SaveAs()
            Using dlg As New SaveFileDialog With {.Filter = "RTF (*.rtf)|*.rtf", .DefaultExt = "rtf"}
                If dlg.ShowDialog(_form) = DialogResult.OK Then File.WriteAllText(dlg.FileName, _tx.ToRtf(), Text.Encoding.ASCII)
            End Using
        End Sub

        ' Both need a printer: without one the framework's message is shown.
        Private Sub Print()
            Try
                Using doc As PrintDocument = _tx.CreatePrintDocument(), dlg As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                    If dlg.ShowDialog(_form) = DialogResult.OK Then doc.Print()
                End Using
            Catch ex As InvalidPrinterException
                MessageBox.Show(_form, ex.Message, _form.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        Private Sub Preview()
            Try
                Using doc As PrintDocument = _tx.CreatePrintDocument(), dlg As New PrintPreviewDialog With {.Document = doc, .Width = 800, .Height = 700}
                    dlg.ShowDialog(_form)
                End Using
            Catch ex As InvalidPrinterException
                MessageBox.Show(_form, ex.Message, _form.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub
    End Class
End Namespace
