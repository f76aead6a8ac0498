' Stand-in for the ComponentOne ribbon items and their collections (C1.Win.RibbonItem, RibbonButton,
' RibbonToggleButton, RibbonComboBox, RibbonTextBox, RibbonGroup, RibbonTab, RibbonApplicationMenu,
' RibbonQat, ...), which cannot be had here. Written from the program's callers. The items are shown
' by C1Ribbon and C1StatusBar (RibbonControls.vb).
Imports C1.Framework

Namespace C1.Win.Ribbon

    ''' <summary>Whatever holds items: told when one of them changes, so that it is shown again.</summary>
    Friend Interface IRibbonOwner
        Sub ItemChanged()
    End Interface

    Public Enum ContextualTabColor
        None
        Red
        Green
        Blue
        Yellow
    End Enum

    Public Enum RibbonComboBoxStyle
        DropDown
        DropDownList
    End Enum

    Public Class RibbonItem
        Inherits Component
        Implements IRibbonOwner

        Public Event Click As EventHandler
        Public Event MouseEnter As EventHandler
        Friend Owner As IRibbonOwner
        Private _text As String = "", _enabled As Boolean = True, _visible As Boolean = True
        Private _small, _large As Image

        Public Property Name As String
        Public Property Tag As Object
        Public Property ToolTip As String
        Public ReadOnly Property IconSet As New C1IconSet()
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                If value Is Nothing Then value = ""
                If value = _text Then Return
                _text = value
                TextSet()
                OnChanged()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                If _enabled = value Then Return
                _enabled = value : OnChanged()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value : OnChanged()
            End Set
        End Property
        ''' <summary>Set, or else the smallest icon of IconSet.</summary>
        Public Property SmallImage As Image
            Get
                Return If(_small, IconSet.Best(16))
            End Get
            Set(value As Image)
                _small = value : OnChanged()
            End Set
        End Property
        ''' <summary>Set, or else the largest icon of IconSet.</summary>
        Public Property LargeImage As Image
            Get
                Return If(_large, IconSet.Best())
            End Get
            Set(value As Image)
                _large = value : OnChanged()
            End Set
        End Property

        ''' <summary>Enabled, and not in a disabled group.</summary>
        Friend ReadOnly Property Usable As Boolean
            Get
                Return _enabled AndAlso Not (TypeOf Owner Is RibbonGroup AndAlso Not DirectCast(Owner, RibbonGroup).Enabled)
            End Get
        End Property
        Friend Overridable Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
        Friend Sub RaiseMouseEnter()
            RaiseEvent MouseEnter(Me, EventArgs.Empty)
        End Sub
        Friend Overridable Sub TextSet()
        End Sub
        ''' <summary>The control that shows this item itself (text and combo boxes), or Nothing.</summary>
        Friend Overridable ReadOnly Property HostControl As Control
            Get
                Return Nothing
            End Get
        End Property
        ''' <summary>Sub-items shown in a drop-down menu, or Nothing.</summary>
        Friend Overridable ReadOnly Property MenuItems As RibbonItemCollection
            Get
                Return Nothing
            End Get
        End Property
        ''' <summary>The control at the top of the chain of owners.</summary>
        Friend ReadOnly Property Host As IRibbonOwner
            Get
                Dim o = Owner
                While TypeOf o Is RibbonItem
                    o = DirectCast(o, RibbonItem).Owner
                End While
                Return o
            End Get
        End Property
        Friend Sub OnChanged()
            Owner?.ItemChanged()
        End Sub
        Private Sub ItemChanged() Implements IRibbonOwner.ItemChanged
            OnChanged()
        End Sub
    End Class

    ''' <summary>Items that tell their owner when they come, change or go.</summary>
    Public Class RibbonCollectionBase(Of T As RibbonItem)
        Inherits Collection(Of T)
        Private ReadOnly owner As IRibbonOwner
        Friend Sub New(owner As IRibbonOwner)
            Me.owner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            item.Owner = owner
            owner?.ItemChanged()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            item.Owner = owner
            owner?.ItemChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            owner?.ItemChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner?.ItemChanged()
        End Sub
    End Class

    Public Class RibbonItemCollection
        Inherits RibbonCollectionBase(Of RibbonItem)
        Friend Sub New(owner As IRibbonOwner)
            MyBase.New(owner)
        End Sub
        ''' <summary>Adds a button showing the text.</summary>
        Public Overloads Function Add(text As String) As RibbonItem
            Dim b As New RibbonButton(text)
            Add(b)
            Return b
        End Function
    End Class

    Public Class RibbonTabCollection
        Inherits RibbonCollectionBase(Of RibbonTab)
        Friend Sub New(owner As IRibbonOwner)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class RibbonGroupCollection
        Inherits RibbonCollectionBase(Of RibbonGroup)
        Friend Sub New(owner As IRibbonOwner)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class RibbonContextualTabGroupCollection
        Inherits RibbonCollectionBase(Of RibbonContextualTabGroup)
        Friend Sub New(owner As IRibbonOwner)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class RibbonButton
        Inherits RibbonItem
        Public Sub New()
        End Sub
        Public Sub New(text As String)
            Me.Text = text
        End Sub
    End Class

    ''' <summary>Pressed flips on each click, before Click is raised.</summary>
    Public Class RibbonToggleButton
        Inherits RibbonItem
        Private _pressed As Boolean
        Public Property Pressed As Boolean
            Get
                Return _pressed
            End Get
            Set(value As Boolean)
                If _pressed = value Then Return
                _pressed = value : OnChanged()
            End Set
        End Property
        Friend Overrides Sub PerformClick()
            Pressed = Not Pressed
            MyBase.PerformClick()
        End Sub
    End Class

    ''' <summary>
    ''' In this stub a check box has no checked state: it has no Checked property and no
    ''' CheckedChanged event, and a click only raises Click. The ComponentOne RibbonCheckBox has
    ''' both.
    ''' </summary>
    Public Class RibbonCheckBox
        Inherits RibbonItem
    End Class

    ''' <summary>
    ''' In this stub the numeric box holds no number: it has no Value, Minimum or Maximum. The
    ''' ComponentOne RibbonNumericBox exposes all three.
    ''' </summary>
    Public Class RibbonNumericBox
        Inherits RibbonItem
    End Class

    Public Class RibbonSeparator
        Inherits RibbonItem
    End Class

    Public Class RibbonLabel
        Inherits RibbonItem
        Public Property MinTextWidth As Integer
    End Class

    ''' <summary>A line of a list (the application menu's right pane) showing another item.</summary>
    Public Class RibbonListItem
        Inherits RibbonItem
        Public Sub New(item As RibbonItem)
            Me.Item = item
            Text = item?.Text
        End Sub
        Friend ReadOnly Property Item As RibbonItem
    End Class

    Public Class RibbonMenu
        Inherits RibbonItem
        Public Sub New()
            Items = New RibbonItemCollection(Me)
        End Sub
        Public ReadOnly Property Items As RibbonItemCollection
        Friend Overrides ReadOnly Property MenuItems As RibbonItemCollection
            Get
                Return Items
            End Get
        End Property
    End Class

    Public Class RibbonSplitButton
        Inherits RibbonItem
        Public Sub New()
            Items = New RibbonItemCollection(Me)
        End Sub
        Public ReadOnly Property Items As RibbonItemCollection
        Friend Overrides ReadOnly Property MenuItems As RibbonItemCollection
            Get
                Return Items
            End Get
        End Property
    End Class

    ''' <summary>A combo box: Items shown by their Text; Click is raised when the user picks one.</summary>
    Public Class RibbonComboBox
        Inherits RibbonItem
        Implements IRibbonOwner
        Public Event SelectedIndexChanged As EventHandler
        Private _index As Integer = -1, _label As String = "", _style As RibbonComboBoxStyle
        Private _combo As ComboBox, _syncing As Boolean

        Public Sub New()
            Items = New RibbonItemCollection(Me)
        End Sub
        Public ReadOnly Property Items As RibbonItemCollection
        Public Property Label As String
            Get
                Return _label
            End Get
            Set(value As String)
                _label = If(value, "") : OnChanged()
            End Set
        End Property
        Public Property DropDownStyle As RibbonComboBoxStyle
            Get
                Return _style
            End Get
            Set(value As RibbonComboBoxStyle)
                _style = value
                If _combo IsNot Nothing Then _combo.DropDownStyle = If(value = RibbonComboBoxStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property
        Public Property SelectedIndex As Integer
            Get
                Return _index
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= Items.Count Then Throw New ArgumentOutOfRangeException(NameOf(SelectedIndex))
                If value = _index Then Return
                _index = value
                If _combo IsNot Nothing AndAlso _combo.SelectedIndex <> value Then _syncing = True : _combo.SelectedIndex = value : _syncing = False
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property SelectedItem As RibbonItem
            Get
                Return If(_index >= 0 AndAlso _index < Items.Count, Items(_index), Nothing)
            End Get
            Set(value As RibbonItem)
                SelectedIndex = Items.IndexOf(value)
            End Set
        End Property

        Friend Overrides ReadOnly Property HostControl As Control
            Get
                If _combo Is Nothing Then
                    _combo = New ComboBox With {.Width = 130}
                    DropDownStyle = _style
                    FillCombo()
                    AddHandler _combo.SelectedIndexChanged, Sub() If Not _syncing Then SelectedIndex = _combo.SelectedIndex
                    AddHandler _combo.SelectionChangeCommitted, Sub() If Enabled Then PerformClick()
                End If
                Return _combo
            End Get
        End Property

        Private Sub FillCombo()
            If _combo Is Nothing Then Return
            _syncing = True
            _combo.Items.Clear()
            _combo.Items.AddRange(Items.Select(Function(i) CObj(i.Text)).ToArray())
            _combo.SelectedIndex = If(_index < _combo.Items.Count, _index, -1)
            _syncing = False
        End Sub

        Private Sub ItemsChanged() Implements IRibbonOwner.ItemChanged
            If _index >= Items.Count Then _index = -1
            FillCombo()
            OnChanged()
        End Sub
    End Class

    ''' <summary>A text box the user types into; KeyPress and TextChanged come from it.</summary>
    Public Class RibbonTextBox
        Inherits RibbonItem
        Public Event KeyPress As KeyPressEventHandler
        Public Event TextChanged As EventHandler
        Private _box As TextBox
        Public Property TextAreaWidth As Integer = 120

        Friend Overrides ReadOnly Property HostControl As Control
            Get
                If _box Is Nothing Then
                    _box = New TextBox With {.Text = Text}
                    AddHandler _box.TextChanged, Sub() Text = _box.Text
                    AddHandler _box.KeyPress, Sub(s, e) RaiseEvent KeyPress(Me, e)
                End If
                Return _box
            End Get
        End Property
        Friend Overrides Sub TextSet()
            If _box IsNot Nothing AndAlso _box.Text <> Text Then _box.Text = Text
            RaiseEvent TextChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RibbonGroup
        Inherits RibbonItem
        Public Sub New()
            Items = New RibbonItemCollection(Me)
        End Sub
        Public ReadOnly Property Items As RibbonItemCollection
    End Class

    Public Class RibbonTab
        Inherits RibbonItem
        Public Sub New()
            Groups = New RibbonGroupCollection(Me)
        End Sub
        Public ReadOnly Property Groups As RibbonGroupCollection
        ''' <summary>The tab shown by its ribbon.</summary>
        Public Property Selected As Boolean
            Get
                Dim rb = TryCast(Host, C1Ribbon)
                Return rb IsNot Nothing AndAlso rb.SelectedTab Is Me
            End Get
            Set(value As Boolean)
                Dim rb = TryCast(Host, C1Ribbon)
                If value AndAlso rb IsNot Nothing Then rb.SelectedTab = Me
            End Set
        End Property
    End Class

    Public Class RibbonContextualTabGroup
        Inherits RibbonItem
        Public Sub New()
            Tabs = New RibbonTabCollection(Me)
        End Sub
        Public ReadOnly Property Tabs As RibbonTabCollection
        Public Property Color As ContextualTabColor
    End Class

    ''' <summary>The menu under the ribbon's first button: DropDown is raised before it opens.</summary>
    Public Class RibbonApplicationMenu
        Inherits RibbonItem
        Public Event DropDown As EventHandler
        Public Sub New()
            LeftPaneItems = New RibbonItemCollection(Me)
            RightPaneItems = New RibbonItemCollection(Me)
            BottomPaneItems = New RibbonItemCollection(Me)
        End Sub
        Public ReadOnly Property LeftPaneItems As RibbonItemCollection
        Public ReadOnly Property RightPaneItems As RibbonItemCollection
        Public ReadOnly Property BottomPaneItems As RibbonItemCollection
        Friend Sub RaiseDropDown()
            RaiseEvent DropDown(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RibbonToolBarBase
        Inherits RibbonItem
        Public Sub New()
            Items = New RibbonItemCollection(Me)
        End Sub
        Public ReadOnly Property Items As RibbonItemCollection
    End Class

    Public Class RibbonQat
        Inherits RibbonToolBarBase
        Public Property MenuVisible As Boolean = True
    End Class

    Public Class RibbonTopToolBar
        Inherits RibbonToolBarBase
    End Class

    Public Class RibbonBottomToolBar
        Inherits RibbonToolBarBase
    End Class

    Public Class RibbonConfigToolBar
        Inherits RibbonToolBarBase
    End Class

End Namespace
