' Stores quadrilaterals as four corners each and turns them into output: GetTriangleMesh splits
' every quad into two triangles and builds a TriangleMesh with a de-duplicated point set, while
' SaveToTXT writes the quads as text lines with texture coordinates. AddQuad appends to the
' 1-based Quads array and passes every corner to AssignBox3D with the box Bx, which the
' constructor starts from InitBox3D. SaveToTXT centres and shifts its output using Bx, so all
' quads should be added before saving.
Imports System.Runtime.InteropServices

<ProgId("QuadMesh_NET.QuadMesh")> _
Public Class QuadMesh
    Public Model As Triangulator.cEnumModel
    ''' <summary>
    ''' 1-based: entries 1 to QuadCount are in use and index 0 stays empty, because AddQuad resizes
    ''' the array with ReDim Preserve to exactly QuadCount.
    ''' </summary>
    Private Quads() As rQuad
    Public QuadCount As Integer
    ''' <summary>
    ''' Box built from every corner passed through AddQuad; SaveToTXT takes its X/Y centre and its
    ''' minimum Z.
    ''' </summary>
    Private Bx As Box3D
    Public Function GetTriangleMesh() As TriangleMesh
        Dim tm As New TriangleMesh
        Dim i As Integer
        Dim t As Coord, p0 As Coord, p1 As Coord, P2 As Coord
        Dim ptAdded As New PointList
        With Me
            ' Each quad is split along its v1–v3 diagonal into (v1, v2, v3) and (v3, v4, v1), so
            ' the corners must be given in ring order for the two halves to cover the quad.
            For i = 1 To .QuadCount
                With .Quads(i)
                    p0 = .v1
                    p1 = .V2
                    P2 = .V3
                    GoSub_AddTri(ptAdded, p0, p1, P2, tm)
                    p0 = .v3
                    p1 = .V4
                    P2 = .v1
                    GoSub_AddTri(ptAdded, p0, p1, P2, tm)
                End With

            Next
        End With

        ' Points go into the mesh only after all triangles are in, one per distinct X/Y position
        ' collected by GoSub_AddTri, and Reindex runs last.
        For i = 1 To ptAdded.Count
            ptAdded.GetPoint(i, p0.X, p0.Y, p0.Z, 0)
            tm.AddPoint(p0.X, p0.Y, p0.Z, 0)
        Next
        tm.Reindex()

        GetTriangleMesh = tm
        tm = Nothing
        ptAdded = Nothing
    End Function
    ''' <summary>
    ''' A corner is recorded in pt only when FindPoint, with tolerance 0.001 on X and Y, returns 0,
    ''' so two corners differing only in Z keep the first Z seen; the triangle itself is always
    ''' added with its exact corners.
    ''' </summary>
    Private Sub GoSub_AddTri(ByRef pt As PointList, ByRef p1 As Coord, ByRef p2 As Coord, ByRef p3 As Coord, ByRef tm As TriangleMesh)
        With pt
            If .FindPoint(p1.X, p1.Y, 0.001, 0) = 0 Then .AddVertex(p1.X, p1.Y, p1.Z, 0)
            If .FindPoint(p2.X, p2.Y, 0.001, 0) = 0 Then .AddVertex(p2.X, p2.Y, p2.Z, 0)
            If .FindPoint(p3.X, p3.Y, 0.001, 0) = 0 Then .AddVertex(p3.X, p3.Y, p3.Z, 0)
        End With
        With tm
            .AddTriangle(p1.X, p1.Y, p1.Z, 0, p2.X, p2.Y, p2.Z, 0, p3.X, p3.Y, p3.Z, 0)
        End With
    End Sub
    Public Sub SaveToTXT(ByRef File As String, ByRef ScaleTo As Double, ByRef TextureName As String)

        Dim add As Double
        Dim i As Integer, n As Integer
        Dim p(3) As Coord
        Dim t(4) As Coord, Tr(5) As Coord
        Dim c As Coord, f As Integer

        ' ScaleTo is ByRef, so a zero passed in a variable is changed to 1 for the caller as well.
        If ScaleTo = 0 Then ScaleTo = 1
        InitBox3D()
        f = FreeFile()
        FileOpen(f, File, OpenMode.Output)
        With Me
            Dim text As String = TextureName
            ' Header line with the marker, the quad count and the texture name; WriteLine
            ' separates fields with commas and quotes strings.
            WriteLine(f, "UNCONNECTEDFACES", .QuadCount, text)
            ' X and Y are centred on the middle of Bx, while Z below is measured from Bx.Min.Z, so
            ' the lowest corner lands on z = 0.
            c.X = .Bx.Min.X + (.Bx.Max.X - .Bx.Min.X) * 0.5
            c.Y = .Bx.Min.Y + (.Bx.Max.Y - .Bx.Min.Y) * 0.5
            c.Z = .Bx.Min.Z + (.Bx.Max.Z - .Bx.Min.Z) * 0.5
            For i = 1 To .QuadCount
                Tr(1) = .Quads(i).v1
                Tr(2) = .Quads(i).v2
                Tr(3) = .Quads(i).v3
                Tr(4) = .Quads(i).v4
                ' The fifth entry repeats v1 to close the ring; ComputeTextureCoordinate gets a
                ' count of 4 and fills t from the untransformed corners, because it runs before
                ' the loop below.
                Tr(5) = .Quads(i).v1
                ComputeTextureCoordinate(Tr, 4, .Bx, t)
                ' Example: Bx X from 10 to 30 gives c.X = 20, so X = 25 with ScaleTo 2 becomes 10;
                ' with Bx.Min.Z = 5, Z = 8 becomes 6.
                For n = 1 To 4
                    Tr(n).X = (Tr(n).X - c.X) * ScaleTo
                    Tr(n).Y = (Tr(n).Y - c.Y) * ScaleTo
                    Tr(n).Z = (Tr(n).Z - .Bx.Min.Z) * ScaleTo
                Next n
                ' One line per quad: the four transformed corners as X, Y, Z, then the texture
                ' pairs t(1) to t(4).
                WriteLine(f, Tr(1).X, Tr(1).Y, Tr(1).Z, Tr(2).X, Tr(2).Y, Tr(2).Z, Tr(3).X, Tr(3).Y, Tr(3).Z, Tr(4).X, Tr(4).Y, Tr(4).Z, t(1).X, t(1).Y, t(2).X, t(2).Y, t(3).X, t(3).Y, t(4).X, t(4).Y)
            Next i
        End With
        FileClose(f)
    End Sub
    Public Sub AddQuad(ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, _
                       ByRef x2 As Double, ByRef y2 As Double, ByRef z2 As Double, _
                       ByRef x3 As Double, ByRef y3 As Double, ByRef z3 As Double, _
                       ByRef x4 As Double, ByRef y4 As Double, ByRef z4 As Double)

        With Me
            ' Grows the array by one slot per call, keeping Quads sized to QuadCount.
            QuadCount = QuadCount + 1
            ReDim Preserve Quads(QuadCount)
            With Quads(QuadCount)
                .v1.X = x1
                .v1.Y = y1
                .v1.Z = z1
                .V2.X = x2
                .V2.Y = y2
                .V2.Z = z2
                .V3.X = x3
                .V3.Y = y3
                .V3.Z = z3
                .V4.X = x4
                .V4.Y = y4
                .V4.Z = z4
                ' Each corner is also passed to AssignBox3D with Bx, the box SaveToTXT later
                ' centres on.
                Call AssignBox3D(Bx, .v1)
                Call AssignBox3D(Bx, .V2)
                Call AssignBox3D(Bx, .v3)
                Call AssignBox3D(Bx, .V4)
            End With
        End With
    End Sub
    Public Sub GetQuad(ByRef idx As Integer, _
                       ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, _
                       ByRef x2 As Double, ByRef y2 As Double, ByRef z2 As Double, _
                       ByRef x3 As Double, ByRef y3 As Double, ByRef z3 As Double, _
                       ByRef x4 As Double, ByRef y4 As Double, ByRef z4 As Double)

        With Me
            ' Index 0 and indexes above QuadCount return at once and leave every output argument
            ' as it was.
            If idx = 0 Or idx > .QuadCount Then Exit Sub
            With .Quads(idx)
                x1 = .v1.X
                y1 = .v1.Y
                z1 = .v1.Z
                x2 = .V2.X
                y2 = .V2.Y
                z2 = .V2.Z
                x3 = .V3.X
                y3 = .V3.Y
                z3 = .V3.Z
                x4 = .V4.X
                y4 = .V4.Y
                z4 = .V4.Z
            End With
        End With
    End Sub

    Private Sub Class_Initialize_Renamed()

        ' Bx starts from the box returned by InitBox3D before any quad is added.
        Bx = InitBox3D()

    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

End Class
