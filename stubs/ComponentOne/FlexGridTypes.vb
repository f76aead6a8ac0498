' Stand-in for the ComponentOne FlexGrid helper types (C1.Win.FlexGrid: rows, columns, styles, events
' and enums) that cannot be had here. Written from the program's callers; see C1FlexGrid.vb.

Namespace C1.Win.FlexGrid.Util.BaseControls
    Public Enum BorderStyleEnum
        None
        FixedSingle
        Fixed3D
        Light3D
    End Enum
End Namespace

Namespace C1.Win.FlexGrid

    Public Enum AllowDraggingEnum
        None
        Columns
        Rows
        Both
    End Enum

    Public Enum AllowMergingEnum
        ''' <summary>
        ''' Only None and Free exist here. The library's AllowMergingEnum also has modes such as
        ''' RestrictRows, RestrictCols, RestrictAll, FixedOnly and Spill.
        ''' </summary>
        None
        Free
    End Enum

    Public Enum AllowSortingEnum
        None
        SingleColumn
    End Enum

    ''' <summary>Check box of a cell: Checked is 1, as the callers compare it.</summary>
    Public Enum CheckEnum
        ''' <summary>
        ''' CheckEnum here has only None, Checked and Unchecked. The library's CheckEnum also has
        ''' TSChecked, TSUnchecked and TSGrayed, which no cell of this stub can hold.
        ''' </summary>
        None = 0
        Checked = 1
        Unchecked = 2
    End Enum

    <Flags>
    Public Enum PrintGridFlags
        None = 0
        ShowPageSetupDialog = 1
        ShowPreviewDialog = 2
    End Enum

    Public Enum ShowButtonsEnum
        WhenEditing
        Always
    End Enum

    Public Enum TextAlignEnum
        LeftTop
        LeftCenter
        LeftBottom
        CenterTop
        CenterCenter
        CenterBottom
        RightTop
        RightCenter
        RightBottom
        GeneralTop
        GeneralCenter
        GeneralBottom
    End Enum

    Public Enum XmlOptions
        None
        All
    End Enum

    Public Delegate Sub RowColEventHandler(sender As Object, e As RowColEventArgs)
    Public Delegate Sub KeyEditEventHandler(sender As Object, e As KeyEditEventArgs)

    Public Class RowColEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Property Cancel As Boolean
    End Class

    Public Class KeyEditEventArgs
        Inherits KeyEventArgs
        Public Sub New(row As Integer, col As Integer, keyData As Keys)
            MyBase.New(keyData)
            Me.Row = row
            Me.Col = col
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
    End Class

    ''' <summary>Look of a cell; an empty colour or no font means "the grid's own".</summary>
    Public Class CellStyle
        Friend Grid As C1FlexGrid
        Private _back, _fore As Color
        Private _font As Font
        Private _wrap As Boolean
        Friend Sub New(grid As C1FlexGrid, name As String)
            Me.Grid = grid
            Me.Name = name
        End Sub
        Public ReadOnly Property Name As String
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : Grid?.Invalidate()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : Grid?.Invalidate()
            End Set
        End Property
        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value : Grid?.Invalidate()
            End Set
        End Property
        Public Property WordWrap As Boolean
            Get
                Return _wrap
            End Get
            Set(value As Boolean)
                _wrap = value : Grid?.Invalidate()
            End Set
        End Property
        Friend Function Copy() As CellStyle
            Return New CellStyle(Grid, "") With {._back = _back, ._fore = _fore, ._font = _font, ._wrap = _wrap}
        End Function
    End Class

    Public Class CellStyleCollection
        Private ReadOnly grid As C1FlexGrid
        Private ReadOnly styles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        Friend Sub New(grid As C1FlexGrid)
            Me.grid = grid
            ' Only the Normal style is made. The library's grid starts with built-in styles such
            ' as Fixed, Highlight and Focus, but here the indexer gives Nothing for those names
            ' until Add creates them.
            Add("Normal")
        End Sub
        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Return If(styles.ContainsKey(name), styles(name), Nothing)
            End Get
        End Property
        ''' <summary>Gives the style of that name, making it when there is none.</summary>
        Public Function Add(name As String) As CellStyle
            If Not styles.ContainsKey(name) Then styles(name) = New CellStyle(grid, name)
            Return styles(name)
        End Function
    End Class

    Public Class GridTree
        Public Property LineColor As Color
    End Class

    ''' <summary>What rows and columns share.</summary>
    Public Class RowCol
        Friend ReadOnly Grid As C1FlexGrid
        Private _visible As Boolean = True
        Friend Align As TextAlignEnum?
        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Grid.LayoutChanged()
            End Set
        End Property
        Public Property AllowEditing As Boolean = True
        Public Property AllowMerging As Boolean
        ''' <summary>"a|b|c" a list to pick from, "|a|b" the same but also typed, "..." or "|..." a cell button.</summary>
        Public Property ComboList As String = ""
        ''' <summary>The cell holds a key of this map and shows its value.</summary>
        Public Property DataMap As IDictionary
        Public Property TextAlign As TextAlignEnum
            Get
                Return If(Align, TextAlignEnum.GeneralCenter)
            End Get
            Set(value As TextAlignEnum)
                Align = value : Grid.Invalidate()
            End Set
        End Property
    End Class

    Public Class Row
        Inherits RowCol
        Private _height As Integer = -1
        ''' <summary>The row's cells by column.</summary>
        Friend ReadOnly Cells As New Dictionary(Of Integer, CellData)
        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid)
        End Sub
        ''' <summary>-1 is the grid's default size.</summary>
        Public Property Height As Integer
            Get
                Return _height
            End Get
            Set(value As Integer)
                _height = value : Grid.LayoutChanged()
            End Set
        End Property
    End Class

    Public Class Column
        Inherits RowCol
        Private _width As Integer = -1
        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid)
        End Sub
        ''' <summary>-1 is the grid's default size.</summary>
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Grid.LayoutChanged()
            End Set
        End Property
    End Class

    Friend Class CellData
        Public Value As Object
        Public Check As CheckEnum
        Public Style As CellStyle
    End Class

    Public Class RowCollection
        Private ReadOnly grid As C1FlexGrid
        Friend ReadOnly List As New List(Of Row)
        Private _fixed As Integer = 1
        Private _size As Integer = 19
        Friend Sub New(grid As C1FlexGrid)
            Me.grid = grid
        End Sub
        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If value < List.Count Then List.RemoveRange(value, List.Count - value)
                While List.Count < value
                    List.Add(New Row(grid))
                End While
                grid.CountChanged()
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return List(index)
            End Get
        End Property
        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(value As Integer)
                _fixed = Math.Max(0, value) : grid.FixedChanged()
            End Set
        End Property
        Public Property DefaultSize As Integer
            Get
                Return _size
            End Get
            Set(value As Integer)
                _size = value : grid.LayoutChanged()
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly grid As C1FlexGrid
        Friend ReadOnly List As New List(Of Column)
        Private _fixed As Integer = 1
        Friend DefaultSize As Integer = 85
        Friend Sub New(grid As C1FlexGrid)
            Me.grid = grid
        End Sub
        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If value < List.Count Then
                    List.RemoveRange(value, List.Count - value)
                    For Each r In grid.Rows.List
                        For Each c In r.Cells.Keys.Where(Function(k) k >= value).ToList()
                            r.Cells.Remove(c)
                        Next
                    Next
                End If
                While List.Count < value
                    List.Add(New Column(grid))
                End While
                grid.CountChanged()
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return List(index)
            End Get
        End Property
        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(value As Integer)
                _fixed = Math.Max(0, value) : grid.FixedChanged()
            End Set
        End Property
    End Class

    ''' <summary>A block of cells, for styling several cells at once.</summary>
    Public Class CellRange
        Private ReadOnly grid As C1FlexGrid
        Private ReadOnly r1, c1, r2, c2 As Integer
        Friend Sub New(grid As C1FlexGrid, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            Me.grid = grid
            r1 = Math.Min(row1, row2) : r2 = Math.Max(row1, row2)
            c1 = Math.Min(col1, col2) : c2 = Math.Max(col1, col2)
        End Sub
        ''' <summary>A new style, copied from the first cell's own, given to every cell of the range.</summary>
        Public ReadOnly Property StyleNew As CellStyle
            Get
                Dim own = grid.GetCellStyle(r1, c1)
                Dim s = If(own IsNot Nothing, own.Copy(), New CellStyle(grid, ""))
                For r = r1 To r2
                    For c = c1 To c2
                        grid.Cell(r, c, True).Style = s
                    Next
                Next
                grid.Invalidate()
                Return s
            End Get
        End Property
    End Class

End Namespace
