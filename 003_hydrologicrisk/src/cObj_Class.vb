' A drawing object: a type string, position and size, font and colour, layer flags and a 1-based
' list of vertices. Hit tests (circle, vertex pick, segment crossing, point in polygon) act only
' when ClassType matches a given type, and otherwise return False or 0. SaveToBinary and
' LoadFromBinary write and read one record of 19 fields in a fixed order through an already open
' file number; the vertices and the layer fields are not part of that record. The properties near
' the end are extra names for the same fields.
Imports hydrologicrisk.Module_Grafica

Class cObj_Class
    Public ClassType As String
    Public Model As Integer
    Public LinkedMesh As String 'Serve a poter collegare una linea od un punto ad una superficie (trabocchi od altro..)
    Public IsPrivate As Boolean
    Public Text As String
    Public XPos As Double
    Public YPos As Double
    Public Width As Double
    Public Height As Double
    Public ScaX As Double
    Public ScaY As Double
    Public BMP_ShowEdge As Boolean
    Public BMP_OriginalRatio As Double
    Public BMP_Stretch As Integer
    Public Layer As String
    Public LayerVisible As Short
    Public LayerLocked As Short
    Public FontName As String
    Public FontSize As Single
    Public Color As Integer
    Public FillColor As Integer
    Public bitmap As String
    Public Selected As Boolean
    ''' <summary>
    ''' Slot 0 is never filled; vertices live in slots 1 to vCount.
    ''' </summary>
    Private vert() As Coord
    Public vCount As Integer
    Public DrawStyle As Integer
    Public DrawWidth As Integer
    Public LineMode As Integer
    Public ArrowPos As Integer
    ''' <summary>
    ''' Each call grows the array by one with ReDim Preserve, so its upper bound stays equal to
    ''' vCount. After three calls vertices sit in vert(1) to vert(3).
    ''' </summary>
    Public Sub AddVert(ByRef x As Double, ByRef Y As Double)
        vCount = vCount + 1
        ReDim Preserve vert(vCount)
        vert(vCount).x = x
        vert(vCount).y = Y
    End Sub

    ''' <summary>
    ''' An index outside 1 to vCount is ignored without any error.
    ''' </summary>
    Public Sub ChangeVert(ByRef i As Integer, ByRef x As Double, ByRef Y As Double)
        If Not (i < 1 Or i > vCount) Then
            vert(i).x = x
            vert(i).y = Y
        End If
    End Sub
    ''' <summary>
    ''' For the matching type, vert(1) is the centre and Width the radius; any other type returns
    ''' False.
    ''' </summary>
    Public Function IsInCircle(ByRef x As Double, ByRef Y As Double) As Boolean
        If ClassType = gk(22345) Then

            IsInCircle = Dist(x, Y, vert(1).x, vert(1).y) <= Width

        End If
    End Function
    ''' <summary>
    ''' FilePut writes the whole array as one record to file number n; the slot order here must
    ''' match LoadFromBinary exactly, or every field after the first difference loads into the wrong
    ''' member.
    ''' </summary>
    Public Sub SaveToBinary(ByRef File As String, ByRef n As Short)
        Dim RecV(18) As Form_Disegno.local_stream_type

        RecV(0).value = Model
        RecV(1).value = ClassType
        RecV(2).value = Text
        RecV(3).value = XPos
        RecV(4).value = YPos
        RecV(5).value = Width
        RecV(6).value = Height
        RecV(7).value = FontName
        RecV(8).value = FontSize
        RecV(9).value = Color
        RecV(10).value = FillColor
        RecV(11).value = bitmap
        RecV(12).value = DrawStyle
        RecV(13).value = DrawWidth
        RecV(14).value = LineMode
        RecV(15).value = ArrowPos
        RecV(16).value = ScaX
        RecV(17).value = ScaY
        RecV(18).value = BMP_Stretch

        FilePut(n, RecV)

    End Sub
    Public Sub LoadFromBinary(ByRef File As String, ByRef n As Short)
        Dim RecV(18) As Form_Disegno.local_stream_type

        ' FileGet reads the same 19-slot layout, and each assignment converts the stored value
        ' back to its field's type.
        FileGet(n, RecV)

        Model = RecV(0).value
        ClassType = RecV(1).value
        Text = RecV(2).value
        XPos = RecV(3).value
        YPos = RecV(4).value
        Width = RecV(5).value
        Height = RecV(6).value
        FontName = RecV(7).value
        FontSize = RecV(8).value
        Color = RecV(9).value
        FillColor = RecV(10).value
        bitmap = RecV(11).value
        DrawStyle = RecV(12).value
        DrawWidth = RecV(13).value
        LineMode = RecV(14).value
        ArrowPos = RecV(15).value
        ScaX = RecV(16).value
        ScaY = RecV(17).value
        BMP_Stretch = RecV(18).value

    End Sub

    ''' <summary>
    ''' Out of range, x and Y are left untouched, so the caller keeps whatever values it passed in.
    ''' </summary>
    Public Sub GetVert(ByRef i As Integer, ByRef x As Double, ByRef Y As Double)
        If Not (i < 1 Or i > vCount) Then
            x = vert(i).x
            Y = vert(i).y
        End If
    End Sub

    ''' <summary>
    ''' Tests a square of half-width tol around each vertex and returns the first match, or 0 when
    ''' none. A vertex at (10, 10) with tol 0.5 gives the box 9.5 to 10.5 on both axes, so (10.4,
    ''' 9.6) returns that vertex.
    ''' </summary>
    Public Function GetVertAt(ByRef x As Double, ByRef Y As Double, ByRef tol As Double) As Integer
        Dim i As Integer, to1 As Double, sb As Box_Struct
        to1 = tol
        For i = 1 To vCount
            With sb
                .Min.x = vert(i).x - to1
                .Max.x = vert(i).x + to1
                .Min.y = vert(i).y - to1
                .Max.y = vert(i).y + to1
            End With
            If (x >= sb.Min.x And x <= sb.Max.x) And (Y >= sb.Min.y And Y <= sb.Max.y) Then
                GetVertAt = i
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Checks the edges between consecutive vertices; for the closed type it also checks the edge
    ''' from the last vertex back to the first. With four vertices that is edges 1-2, 2-3 and 3-4,
    ''' plus 4-1 when closed.
    ''' </summary>
    Public Function Intersect(ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double) As Boolean
        Dim i As Integer, co As New Cad_cMath
        For i = 1 To vCount - 1
            If co.CheckIntersection(vert(i).x, vert(i).y, vert(i + 1).x, vert(i + 1).y, x1, y1, x2, y2) Then
                Intersect = True
                co = Nothing
                Exit Function
            End If
        Next
        If ClassType = gk(22220) Then
            If co.CheckIntersection(vert(vCount).x, vert(vCount).y, vert(1).x, vert(1).y, x1, y1, x2, y2) Then Intersect = True
            co = Nothing
        Else
            co = Nothing
        End If

    End Function

    ''' <summary>
    ''' After the loop i equals vCount + 1, so vertex 1 is copied again into that slot to close the
    ''' ring. A triangle gives px(1) to px(4) with px(4) = px(1), and InsidePoly receives a count of
    ''' 4.
    ''' </summary>
    Public Function PointInPoly(ByRef x As Double, ByRef Y As Double) As Boolean
        Dim px() As Double, py() As Double, i As Integer
        Dim co As New Cad_cMath
        If ClassType = gk(22063) Then
            ReDim px(vCount + 1)
            ReDim py(vCount + 1)

            For i = 1 To vCount
                px(i) = vert(i).x
                py(i) = vert(i).y
            Next
            px(i) = vert(1).x
            py(i) = vert(1).y
            PointInPoly = co.InsidePoly(px, py, vCount + 1, x, Y)
            co = Nothing
        End If

    End Function

    ''' <summary>
    ''' Defaults: font size 8, line width 1, style 0 and a visible layer.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        FontName = gk(21910)
        FontSize = 8
        DrawWidth = 1
        DrawStyle = 0
        LayerVisible = 1
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' The names under which the drawing window reaches these fields: Type and otype are the
    ''' class type; Sel and Seleziona the selection; xOffset, yOffset and WholeHeight the text box;
    ''' x1, y1 the origin and x2, y2 the size of a box.
    ''' </summary>
    Public Property [Type] As String
        Get
            Return ClassType
        End Get
        Set(value As String)
            ClassType = value
        End Set
    End Property
    Public Property otype As String
        Get
            Return ClassType
        End Get
        Set(value As String)
            ClassType = value
        End Set
    End Property
    Public Property Sel As Boolean
        Get
            Return Selected
        End Get
        Set(value As Boolean)
            Selected = value
        End Set
    End Property
    Public Property Seleziona As Boolean
        Get
            Return Selected
        End Get
        Set(value As Boolean)
            Selected = value
        End Set
    End Property
    Public Property xOffset As Double
        Get
            Return XPos
        End Get
        Set(value As Double)
            XPos = value
        End Set
    End Property
    Public Property yOffset As Double
        Get
            Return YPos
        End Get
        Set(value As Double)
            YPos = value
        End Set
    End Property
    Public Property WholeHeight As Double
        Get
            Return Height
        End Get
        Set(value As Double)
            Height = value
        End Set
    End Property
    Public Property x1 As Double
        Get
            Return XPos
        End Get
        Set(value As Double)
            XPos = value
        End Set
    End Property
    Public Property y1 As Double
        Get
            Return YPos
        End Get
        Set(value As Double)
            YPos = value
        End Set
    End Property
    Public Property x2 As Double
        Get
            Return Width
        End Get
        Set(value As Double)
            Width = value
        End Set
    End Property
    Public Property y2 As Double
        Get
            Return Height
        End Get
        Set(value As Double)
            Height = value
        End Set
    End Property
    ''' <summary>Corner of the text box taken by a resize (1 to 4), 0 when none.</summary>
    Public SelectedCorner As Integer
    Public RotationAngle As Single

    ''' <summary>Moves the object and its vertices by (dx, dy).</summary>
    Public Sub Translate(ByVal dx As Double, ByVal dy As Double, ByVal dz As Double)
        ' The anchor moves with the vertices, so text or box position stays aligned with the
        ' shape; each vertex's z also takes dz.
        XPos += dx
        YPos += dy
        For i As Integer = 1 To vCount
            vert(i).x += dx
            vert(i).Y += dy
            vert(i).z += dz
        Next
    End Sub
    Public Sub ChangePoint(ByVal i As Integer, ByVal x As Double, ByVal Y As Double)
        ' Passes its values on to ChangeVert, so the same 1 to vCount range check applies.
        ChangeVert(i, x, Y)
    End Sub
    Public Sub Save(ByRef File As String, ByRef n As Short)
        ' Writes the same record as SaveToBinary, so it reads back with LoadFromBinary.
        SaveToBinary(File, n)
    End Sub
End Class
