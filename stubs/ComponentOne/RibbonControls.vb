' Stand-in for the ComponentOne ribbon and status bar controls (C1.Win.Ribbon.C1Ribbon, C1StatusBar),
' which cannot be had here. Painted WinForms controls: the ribbon shows its application menu button,
' quick-access items, tabs (contextual ones coloured) and the selected tab's groups and items; the
' status bar shows its left and right panes. Clicking an item raises its Click; menus, split buttons
' and the application menu open as drop-down menus; text and combo boxes are real controls.
' Written from the program's callers.

Namespace C1.Win.Ribbon

    ''' <summary>Where an item is shown, and whether large (image over text).</summary>
    Friend Class Hit
        Friend Rect As Rectangle, Item As RibbonItem, Large As Boolean
    End Class

    ''' <summary>Lays out, paints and hit-tests a set of ribbon items on a control.</summary>
    Friend Class ItemSurface
        Private ReadOnly host As Control
        Friend ReadOnly Hits As New List(Of Hit)
        Friend Hot As RibbonItem
        Private ReadOnly tip As New ToolTip()
        Private ReadOnly shown As New HashSet(Of Control)

        Friend Sub New(host As Control)
            Me.host = host
        End Sub

        Friend Sub Clear()
            Hits.Clear()
            shown.Clear()
        End Sub

        ''' <summary>Width of an item: large ones show a 32 pixel image over the text, small ones a 16
        ''' pixel image beside it.</summary>
        Friend Function Measure(item As RibbonItem, large As Boolean) As Integer
            Dim tw = TextRenderer.MeasureText(item.Text, host.Font).Width
            Select Case True
                Case TypeOf item Is RibbonSeparator : Return 7
                Case TypeOf item Is RibbonLabel : Return Math.Max(DirectCast(item, RibbonLabel).MinTextWidth, tw + 6)
                Case TypeOf item Is RibbonTextBox : Return DirectCast(item, RibbonTextBox).TextAreaWidth + 6
                Case TypeOf item Is RibbonComboBox
                    Return Math.Max(item.HostControl.Width, TextRenderer.MeasureText(DirectCast(item, RibbonComboBox).Label, host.Font).Width) + 6
                Case large : Return Math.Min(110, Math.Max(44, tw + 12))
                Case Else : Return tw + If(item.SmallImage IsNot Nothing, 24, 10)
            End Select
        End Function

        ''' <summary>Places the item, or its own control, in rect.</summary>
        Friend Sub Place(item As RibbonItem, rect As Rectangle, large As Boolean)
            Hits.Add(New Hit With {.Rect = rect, .Item = item, .Large = large})
            Dim hc = item.HostControl
            If hc Is Nothing Then Return
            If Not host.Controls.Contains(hc) Then host.Controls.Add(hc)
            Dim top = If(TypeOf item Is RibbonComboBox AndAlso large, rect.Top + 22, rect.Top + (rect.Height - hc.Height) \ 2)
            hc.SetBounds(rect.Left + 3, top, rect.Width - 6, hc.Height)
            hc.Enabled = item.Usable
            hc.Visible = True
            shown.Add(hc)
        End Sub

        ''' <summary>Hides the item controls that the last layout did not place.</summary>
        Friend Sub HideUnplaced()
            For Each c As Control In host.Controls
                If Not shown.Contains(c) Then c.Visible = False
            Next
        End Sub

        Friend Sub Paint(g As Graphics)
            For Each h In Hits
                If TypeOf h.Item Is RibbonTab OrElse TypeOf h.Item Is RibbonGroup OrElse TypeOf h.Item Is RibbonApplicationMenu Then Continue For
                DrawItem(g, h.Item, h.Rect, h.Large)
            Next
        End Sub

        Private Sub DrawItem(g As Graphics, item As RibbonItem, r As Rectangle, large As Boolean)
            Dim fore = If(item.Usable, SystemColors.ControlText, SystemColors.GrayText)
            If TypeOf item Is RibbonSeparator Then
                g.DrawLine(SystemPens.ControlDark, r.Left + 3, r.Top + 4, r.Left + 3, r.Bottom - 4)
                Return
            End If
            If TypeOf item Is RibbonComboBox Then
                If large Then TextRenderer.DrawText(g, DirectCast(item, RibbonComboBox).Label, host.Font, New Rectangle(r.Left + 3, r.Top + 3, r.Width, 18), fore, TextFormatFlags.Left)
                Return
            End If
            If TypeOf item Is RibbonTextBox Then Return
            Dim pressed = TypeOf item Is RibbonToggleButton AndAlso DirectCast(item, RibbonToggleButton).Pressed
            If pressed OrElse (item Is Hot AndAlso item.Usable AndAlso Not TypeOf item Is RibbonLabel) Then
                Using b As New SolidBrush(If(pressed, Color.FromArgb(180, 210, 240), Color.FromArgb(225, 238, 250)))
                    g.FillRectangle(b, r.Left + 1, r.Top + 1, r.Width - 2, r.Height - 2)
                End Using
                g.DrawRectangle(If(pressed, SystemPens.Highlight, SystemPens.ActiveBorder), r.Left + 1, r.Top + 1, r.Width - 3, r.Height - 3)
            End If
            Dim img = If(large, item.LargeImage, If(item.SmallImage, item.LargeImage))
            Dim flags = TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine Or TextFormatFlags.VerticalCenter
            Dim textRect As Rectangle
            If large Then
                If img IsNot Nothing Then DrawImage(g, img, New Rectangle(r.Left + (r.Width - 32) \ 2, r.Top + 4, 32, 32), item.Usable)
                textRect = New Rectangle(r.Left + 2, r.Top + 38, r.Width - 4, 18)
                flags = flags Or TextFormatFlags.HorizontalCenter
            Else
                Dim x = r.Left + 4
                If img IsNot Nothing AndAlso Not TypeOf item Is RibbonLabel Then
                    ' A narrow place (the quick-access bar) shows the image alone.
                    If r.Width < 26 Then x = r.Left + (r.Width - 16) \ 2
                    DrawImage(g, img, New Rectangle(x, r.Top + (r.Height - 16) \ 2, 16, 16), item.Usable)
                    If r.Width < 26 Then Return
                    x += 20
                End If
                textRect = New Rectangle(x, r.Top, r.Right - x - 2, r.Height)
            End If
            TextRenderer.DrawText(g, item.Text, host.Font, textRect, fore, flags)
            If item.MenuItems IsNot Nothing Then ControlPaint.DrawComboButton(g, New Rectangle(r.Right - 11, r.Bottom - 12, 10, 10), ButtonState.Flat)
        End Sub

        Private Shared Sub DrawImage(g As Graphics, img As Image, r As Rectangle, enabled As Boolean)
            If enabled Then
                g.DrawImage(img, r)
            Else
                Using bmp As New Bitmap(img, r.Size)
                    ControlPaint.DrawImageDisabled(g, bmp, r.Left, r.Top, Color.Transparent)
                End Using
            End If
        End Sub

        Friend Function ItemAt(p As Point) As Hit
            Return If(Hits.LastOrDefault(Function(h) h.Rect.Contains(p)), New Hit())
        End Function

        ''' <summary>Hover: repaints, raises the item's MouseEnter and shows its tool tip.</summary>
        Friend Sub MouseMoved(p As Point)
            Dim item = ItemAt(p).Item
            If item Is Hot Then Return
            Hot = item
            host.Invalidate()
            If item Is Nothing Then tip.SetToolTip(host, Nothing) : Return
            tip.SetToolTip(host, item.ToolTip)
            item.RaiseMouseEnter()
        End Sub

        ''' <summary>What a click on the item does: a menu opens, anything else raises Click.</summary>
        Friend Sub Activate(item As RibbonItem, rect As Rectangle)
            If item Is Nothing OrElse Not item.Usable OrElse item.HostControl IsNot Nothing Then Return
            If TypeOf item Is RibbonSeparator OrElse TypeOf item Is RibbonLabel Then Return
            Dim am = TryCast(item, RibbonApplicationMenu)
            If am IsNot Nothing Then
                am.RaiseDropDown()
                ' The application menu opens here as one flat drop-down list, with its left, right
                ' and bottom panes joined by separators. The library shows it as a panel with its
                ' panes side by side.
                Dim all As New List(Of RibbonItem)(am.LeftPaneItems)
                If am.RightPaneItems.Count > 0 Then all.Add(New RibbonSeparator()) : all.AddRange(am.RightPaneItems)
                If am.BottomPaneItems.Count > 0 Then all.Add(New RibbonSeparator()) : all.AddRange(am.BottomPaneItems)
                ShowMenu(all, rect)
            ElseIf item.MenuItems IsNot Nothing Then
                ShowMenu(item.MenuItems, rect)
            Else
                item.PerformClick()
            End If
            host.Invalidate()
        End Sub

        Private Sub ShowMenu(items As IEnumerable(Of RibbonItem), rect As Rectangle)
            Dim menu As New ContextMenuStrip()
            Fill(menu.Items, items)
            AddHandler menu.Closed, Sub() host.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(host, New Point(rect.Left, rect.Bottom))
        End Sub

        Private Shared Sub Fill(target As ToolStripItemCollection, items As IEnumerable(Of RibbonItem))
            For Each it In items.Where(Function(i) i.Visible).ToList()
                If TypeOf it Is RibbonSeparator Then
                    target.Add(New ToolStripSeparator())
                    Continue For
                End If
                Dim mi As New ToolStripMenuItem(it.Text, If(it.SmallImage, it.LargeImage)) With {.Enabled = it.Enabled, .ToolTipText = it.ToolTip}
                If TypeOf it Is RibbonToggleButton Then mi.Checked = DirectCast(it, RibbonToggleButton).Pressed
                If it.MenuItems IsNot Nothing Then
                    Fill(mi.DropDownItems, it.MenuItems)
                Else
                    Dim target2 = it
                    AddHandler mi.Click, Sub() target2.PerformClick()
                End If
                target.Add(mi)
            Next
        End Sub
    End Class

    Public Class C1Ribbon
        Inherits Control
        Implements ISupportInitialize, IRibbonOwner

        Private Const HeaderHeight As Integer = 24, CaptionHeight As Integer = 18
        Private ReadOnly surface As ItemSurface
        Private _selected As RibbonTab
        Private _appMenu As RibbonApplicationMenu
        Private _qat As RibbonQat, _config As RibbonConfigToolBar, _top As RibbonTopToolBar, _bottom As RibbonBottomToolBar
        Private _dirty As Boolean = True
        Private ReadOnly menuButton As New RibbonApplicationMenu()

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            surface = New ItemSurface(Me)
            Tabs = New RibbonTabCollection(Me)
            ContextualTabGroups = New RibbonContextualTabGroupCollection(Me)
            ApplicationMenuHolder = New RibbonApplicationMenu()
            QatHolder = New RibbonQat()
            ConfigToolBarHolder = New RibbonConfigToolBar()
            TopToolBarHolder = New RibbonTopToolBar()
            BottomToolBarHolder = New RibbonBottomToolBar()
            Dock = DockStyle.Top
            Height = 120
            BackColor = Color.FromArgb(245, 246, 247)
        End Sub

        Public ReadOnly Property Tabs As RibbonTabCollection
        Public ReadOnly Property ContextualTabGroups As RibbonContextualTabGroupCollection
        Public ReadOnly Property ApplicationMenu As RibbonApplicationMenu
            Get
                Return _appMenu
            End Get
        End Property
        Public Property ApplicationMenuHolder As RibbonApplicationMenu
            Get
                Return _appMenu
            End Get
            Set(value As RibbonApplicationMenu)
                _appMenu = value : Attach(value)
            End Set
        End Property
        Public ReadOnly Property Qat As RibbonQat
            Get
                Return _qat
            End Get
        End Property
        Public Property QatHolder As RibbonQat
            Get
                Return _qat
            End Get
            Set(value As RibbonQat)
                _qat = value : Attach(value)
            End Set
        End Property
        Public ReadOnly Property ConfigToolBar As RibbonConfigToolBar
            Get
                Return _config
            End Get
        End Property
        Public Property ConfigToolBarHolder As RibbonConfigToolBar
            Get
                Return _config
            End Get
            Set(value As RibbonConfigToolBar)
                _config = value : Attach(value)
            End Set
        End Property
        Public Property TopToolBarHolder As RibbonTopToolBar
            Get
                Return _top
            End Get
            Set(value As RibbonTopToolBar)
                _top = value : Attach(value)
            End Set
        End Property
        Public Property BottomToolBarHolder As RibbonBottomToolBar
            Get
                Return _bottom
            End Get
            Set(value As RibbonBottomToolBar)
                _bottom = value : Attach(value)
            End Set
        End Property

        Private Sub Attach(item As RibbonItem)
            If item IsNot Nothing Then item.Owner = Me
            ItemChanged()
        End Sub

        ''' <summary>The tabs shown: the visible ones, then those of the visible contextual groups.</summary>
        Private Function ShownTabs() As List(Of KeyValuePair(Of RibbonTab, RibbonContextualTabGroup))
            Dim res = Tabs.Where(Function(t) t.Visible).Select(Function(t) New KeyValuePair(Of RibbonTab, RibbonContextualTabGroup)(t, Nothing)).ToList()
            For Each cg In ContextualTabGroups.Where(Function(g) g.Visible)
                res.AddRange(cg.Tabs.Where(Function(t) t.Visible).Select(Function(t) New KeyValuePair(Of RibbonTab, RibbonContextualTabGroup)(t, cg)))
            Next
            Return res
        End Function

        Friend Property SelectedTab As RibbonTab
            Get
                Dim shown = ShownTabs()
                If _selected Is Nothing OrElse Not shown.Any(Function(p) p.Key Is _selected) Then
                    _selected = shown.Select(Function(p) p.Key).FirstOrDefault()
                End If
                Return _selected
            End Get
            Set(value As RibbonTab)
                _selected = value : ItemChanged()
            End Set
        End Property

        Friend Sub ItemChanged() Implements IRibbonOwner.ItemChanged
            If InvokeRequired Then BeginInvoke(New MethodInvoker(AddressOf ItemChanged)) : Return
            _dirty = True
            Invalidate()
        End Sub

        Private ReadOnly tabColors As New Dictionary(Of RibbonTab, Color)

        Private Sub DoLayout()
            _dirty = False
            surface.Clear()
            tabColors.Clear()
            Dim x = 2
            surface.Place(menuButton, New Rectangle(x, 1, 36, HeaderHeight - 2), False)
            x += 40
            If _qat IsNot Nothing Then
                For Each it In _qat.Items.Where(Function(i) i.Visible)
                    Dim w = If(it.SmallImage IsNot Nothing OrElse it.LargeImage IsNot Nothing, 22, surface.Measure(it, False))
                    surface.Place(it, New Rectangle(x, 1, w, HeaderHeight - 2), False)
                    x += w + 1
                Next
                x += 8
            End If
            For Each p In ShownTabs()
                Dim w = TextRenderer.MeasureText(p.Key.Text, Font).Width + 16
                surface.Hits.Add(New Hit With {.Rect = New Rectangle(x, 2, w, HeaderHeight - 2), .Item = p.Key})
                If p.Value IsNot Nothing Then tabColors(p.Key) = ContextColor(p.Value.Color)
                x += w + 2
            Next
            If _config IsNot Nothing Then
                Dim rx = Width - 2
                For Each it In _config.Items.Where(Function(i) i.Visible).Reverse()
                    Dim w = surface.Measure(it, False)
                    rx -= w
                    surface.Place(it, New Rectangle(rx, 1, w, HeaderHeight - 2), False)
                Next
            End If
            Dim tab = SelectedTab
            If tab IsNot Nothing Then
                x = 4
                Dim top = HeaderHeight + 2, h = Height - HeaderHeight - CaptionHeight - 4
                ' Each group is laid out in a single row at full width, and every item is placed
                ' large. The library stacks small items and shrinks or collapses groups when the
                ' ribbon is too narrow. Here, items past the right edge are simply cut off.
                For Each grp In tab.Groups.Where(Function(g) g.Visible)
                    Dim gx = x, at = surface.Hits.Count
                    For Each it In grp.Items.Where(Function(i) i.Visible)
                        Dim w = surface.Measure(it, True)
                        surface.Place(it, New Rectangle(x, top, w, h), True)
                        x += w
                    Next
                    x = Math.Max(x, gx + TextRenderer.MeasureText(grp.Text, Font).Width + 8) + 4
                    ' Before its items, so that a hit test finds the item first.
                    surface.Hits.Insert(at, New Hit With {.Rect = New Rectangle(gx, top, x - gx, h + CaptionHeight), .Item = grp})
                    x += 2
                Next
            End If
            surface.HideUnplaced()
        End Sub

        Private Shared Function ContextColor(c As ContextualTabColor) As Color
            Select Case c
                Case ContextualTabColor.Red : Return Color.IndianRed
                Case ContextualTabColor.Green : Return Color.SeaGreen
                Case ContextualTabColor.Blue : Return Color.SteelBlue
                Case ContextualTabColor.Yellow : Return Color.Goldenrod
                Case Else : Return SystemColors.ControlDark
            End Select
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If _dirty Then DoLayout()
            Dim g = e.Graphics
            g.Clear(SystemColors.Control)
            g.FillRectangle(New SolidBrush(BackColor), 0, HeaderHeight, Width, Height - HeaderHeight)
            g.DrawLine(SystemPens.ControlDark, 0, HeaderHeight, Width, HeaderHeight)
            g.DrawLine(SystemPens.ControlDark, 0, Height - 1, Width, Height - 1)
            ' The application menu button: three bars, or its icon.
            Dim mb = surface.Hits(0).Rect
            Dim icon = If(_appMenu?.SmallImage, Nothing)
            g.FillRectangle(If(surface.Hot Is menuButton, Brushes.SteelBlue, Brushes.RoyalBlue), mb)
            If icon IsNot Nothing Then
                g.DrawImage(icon, New Rectangle(mb.Left + (mb.Width - 16) \ 2, mb.Top + (mb.Height - 16) \ 2, 16, 16))
            Else
                For i = 0 To 2
                    g.FillRectangle(Brushes.White, mb.Left + 10, mb.Top + 6 + i * 4, mb.Width - 20, 2)
                Next
            End If
            For Each h In surface.Hits
                Dim t = TryCast(h.Item, RibbonTab)
                If t IsNot Nothing Then
                    Dim r = h.Rect
                    If tabColors.ContainsKey(t) Then
                        Using b As New SolidBrush(tabColors(t))
                            g.FillRectangle(b, r.Left, 0, r.Width, 3)
                        End Using
                    End If
                    If t Is _selected Then
                        g.FillRectangle(New SolidBrush(BackColor), r.Left, r.Top + 1, r.Width, r.Height)
                        g.DrawLines(SystemPens.ControlDark, {New Point(r.Left, r.Bottom), New Point(r.Left, r.Top + 1), New Point(r.Right, r.Top + 1), New Point(r.Right, r.Bottom)})
                    ElseIf t Is surface.Hot Then
                        g.FillRectangle(Brushes.AliceBlue, r.Left + 1, r.Top + 2, r.Width - 2, r.Height - 3)
                    End If
                    TextRenderer.DrawText(g, t.Text, Font, r, If(t.Enabled, SystemColors.ControlText, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If
                Dim grp = TryCast(h.Item, RibbonGroup)
                If grp IsNot Nothing Then
                    Dim r = h.Rect
                    TextRenderer.DrawText(g, grp.Text, Font, New Rectangle(r.Left, r.Bottom - CaptionHeight, r.Width, CaptionHeight), SystemColors.GrayText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    g.DrawLine(SystemPens.ControlDark, r.Right + 1, r.Top + 2, r.Right + 1, r.Bottom - 2)
                End If
            Next
            surface.Paint(g)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            _dirty = True
            MyBase.OnResize(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If _dirty Then DoLayout()
            surface.MouseMoved(e.Location)
            MyBase.OnMouseMove(e)
        End Sub
        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            surface.MouseMoved(New Point(-1, -1))
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If _dirty Then DoLayout()
            If e.Button = MouseButtons.Left Then
                Dim h = surface.ItemAt(e.Location)
                If h.Item Is menuButton Then
                    surface.Activate(_appMenu, h.Rect)
                ElseIf TypeOf h.Item Is RibbonTab Then
                    If h.Item.Enabled Then SelectedTab = DirectCast(h.Item, RibbonTab)
                ElseIf Not TypeOf h.Item Is RibbonGroup Then
                    surface.Activate(h.Item, h.Rect)
                End If
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ItemChanged()
        End Sub
    End Class

    Public Class C1StatusBar
        Inherits Control
        Implements ISupportInitialize, IRibbonOwner

        Private ReadOnly surface As ItemSurface
        Private _dirty As Boolean = True

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            surface = New ItemSurface(Me)
            LeftPaneItems = New RibbonItemCollection(Me)
            RightPaneItems = New RibbonItemCollection(Me)
            Dock = DockStyle.Bottom
            Height = 24
        End Sub

        Public ReadOnly Property LeftPaneItems As RibbonItemCollection
        Public ReadOnly Property RightPaneItems As RibbonItemCollection

        Friend Sub ItemChanged() Implements IRibbonOwner.ItemChanged
            If InvokeRequired Then BeginInvoke(New MethodInvoker(AddressOf ItemChanged)) : Return
            _dirty = True
            Invalidate()
        End Sub

        Private Sub DoLayout()
            _dirty = False
            surface.Clear()
            Dim x = 2
            For Each it In LeftPaneItems.Where(Function(i) i.Visible)
                Dim w = surface.Measure(it, False)
                surface.Place(it, New Rectangle(x, 1, w, Height - 2), False)
                x += w + 2
            Next
            x = Width - 2
            For Each it In RightPaneItems.Where(Function(i) i.Visible).Reverse()
                Dim w = surface.Measure(it, False)
                x -= w
                surface.Place(it, New Rectangle(x, 1, w, Height - 2), False)
                x -= 2
            Next
            surface.HideUnplaced()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If _dirty Then DoLayout()
            e.Graphics.Clear(SystemColors.Control)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, Width, 0)
            surface.Paint(e.Graphics)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            _dirty = True
            MyBase.OnResize(e)
        End Sub
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If _dirty Then DoLayout()
            surface.MouseMoved(e.Location)
            MyBase.OnMouseMove(e)
        End Sub
        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            surface.MouseMoved(New Point(-1, -1))
            MyBase.OnMouseLeave(e)
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If _dirty Then DoLayout()
            If e.Button = MouseButtons.Left Then
                Dim h = surface.ItemAt(e.Location)
                surface.Activate(h.Item, h.Rect)
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ItemChanged()
        End Sub
    End Class

End Namespace
