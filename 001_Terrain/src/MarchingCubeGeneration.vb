''' <summary>
''' Extracts a triangle surface from a 3D grid of scalar samples at a threshold, one cube of eight
''' neighbouring samples at a time. GenerateTriangles walks every cube, builds an 8-bit case index
''' from which corners exceed the threshold, and hands non-trivial cases to GenerateCubeTriangle.
''' That method has GeneratePruseciky place interpolated points on the crossed edges, then
''' SetTriangle appends one triangle per triple from the case table. The case tables are loaded from
''' a file once and kept in static arrays. A run resets the triangle count and the module-level
''' capacity flag before filling the output array from slot 1.
''' </summary>
Module MarchingCubeGeneration
    ''' <summary>
    ''' Holds three vertices; Initialize must run before P is written, because VBFixedArray only
    ''' describes the size and does not allocate the array.
    ''' </summary>
    Structure MC_Triangle
        <VBFixedArray(2)> Dim P() As Coord
        Sub Initialize()
            ReDim P(0 To 2)
        End Sub
    End Structure


    ''' <summary>
    ''' Eight corner samples of one cube; GenerateTriangles fills value with corners 0 to 3 at the
    ''' lower z layer and 4 to 7 at the upper one, counter-clockwise from (i, j).
    ''' </summary>
    Structure GRIDCEL
        <VBFixedArray(8 - 1)> Dim P() As Coord
        <VBFixedArray(8 - 1)> Dim value() As Double
        Sub Initialize()
            ReDim P(0 To 7)
            ReDim value(0 To 7)
        End Sub
    End Structure
    ''' <summary>
    ''' Slots 0 to 400000 exist, but SetTriangle fills from index 1 and stops at 400000, so slot 0
    ''' is left unwritten.
    ''' </summary>
    Public Triangles(400000) As MC_Triangle
    Public NumberOfTriangles As Integer
    ''' <summary>
    ''' Reset at the start of every GenerateTriangles run, so the capacity message appears at most
    ''' once per run.
    ''' </summary>
    Private CapacityFull As Boolean
    ''' <summary>
    ''' Strictly greater than: a sample equal to Limit counts as below it.
    ''' </summary>
    Private Function CheckLimit(ByRef Limit As Double, ByRef value As Double) As Short
        If value > Limit Then
            CheckLimit = 1
        Else
            CheckLimit = 0
        End If
    End Function
    ''' <summary>
    ''' Returns the fraction of the edge from corner A where the value reaches Limit; for A = 3, b =
    ''' -1, Limit = 0 the result is 3 / 4 = 0.75.
    ''' </summary>
    Private Function Interpolace(ByRef A As Double, ByRef b As Double, ByRef Limit As Double) As Double
        Interpolace = (A - Limit) / (A - b)
    End Function
    ''' <summary>
    ''' Pruseciky indices 1 to 12 match edge numbers; only the edges listed for this case are
    ''' written, and the others keep whatever the caller's array already held.
    ''' </summary>
    Private Sub GeneratePruseciky(ByRef Pruseciky As Coord(), ByRef StartPoint As Coord, ByRef EdgeTopology As Object, ByRef grid As GRIDCEL, ByRef Limit As Double, ByRef VoxelDescription As Object, ByRef Index As Short)
        Dim i, j As Short

        ' Entry 0 of the edge row is the number of crossed edges, and entries 1 to j are their
        ' edge numbers.
        j = EdgeTopology(Index, 0)

        For i = 1 To j
            Select Case EdgeTopology(Index, i)
                Case 1
                    ' Edges 1 to 4 lie on the lower z face, 5 to 8 repeat them on the upper face,
                    ' and 9 to 12 are the vertical edges; each fraction is scaled by the spacing
                    ' along that edge's axis.
                    Pruseciky(1).X = StartPoint.X + VoxelDescription(7) * Interpolace(grid.value(0), grid.value(1), Limit)
                    Pruseciky(1).Y = StartPoint.Y
                    Pruseciky(1).z = StartPoint.z
                Case 2
                    Pruseciky(2).X = StartPoint.X + VoxelDescription(7)
                    Pruseciky(2).Y = StartPoint.Y + VoxelDescription(8) * Interpolace(grid.value(1), grid.value(2), Limit)
                    Pruseciky(2).z = StartPoint.z
                Case 3
                    Pruseciky(3).X = StartPoint.X + VoxelDescription(7) * Interpolace(grid.value(3), grid.value(2), Limit)
                    Pruseciky(3).Y = StartPoint.Y + VoxelDescription(8)
                    Pruseciky(3).z = StartPoint.z
                Case 4
                    Pruseciky(4).X = StartPoint.X
                    Pruseciky(4).Y = StartPoint.Y + VoxelDescription(8) * Interpolace(grid.value(0), grid.value(3), Limit)
                    Pruseciky(4).z = StartPoint.z
                Case 5
                    Pruseciky(5).X = StartPoint.X + VoxelDescription(7) * Interpolace(grid.value(4), grid.value(5), Limit)
                    Pruseciky(5).Y = StartPoint.Y
                    Pruseciky(5).z = StartPoint.z + VoxelDescription(9)
                Case 6
                    Pruseciky(6).X = StartPoint.X + VoxelDescription(7)
                    Pruseciky(6).Y = StartPoint.Y + VoxelDescription(8) * Interpolace(grid.value(5), grid.value(6), Limit)
                    Pruseciky(6).z = StartPoint.z + VoxelDescription(9)
                Case 7
                    Pruseciky(7).X = StartPoint.X + VoxelDescription(7) * Interpolace(grid.value(7), grid.value(6), Limit)
                    Pruseciky(7).Y = StartPoint.Y + VoxelDescription(8)
                    Pruseciky(7).z = StartPoint.z + VoxelDescription(9)
                Case 8
                    Pruseciky(8).X = StartPoint.X
                    Pruseciky(8).Y = StartPoint.Y + VoxelDescription(8) * Interpolace(grid.value(4), grid.value(7), Limit)
                    Pruseciky(8).z = StartPoint.z + VoxelDescription(9)
                Case 9
                    Pruseciky(9).X = StartPoint.X
                    Pruseciky(9).Y = StartPoint.Y
                    Pruseciky(9).z = StartPoint.z + VoxelDescription(9) * Interpolace(grid.value(0), grid.value(4), Limit)
                Case 10
                    Pruseciky(10).X = StartPoint.X + VoxelDescription(7)
                    Pruseciky(10).Y = StartPoint.Y
                    Pruseciky(10).z = StartPoint.z + VoxelDescription(9) * Interpolace(grid.value(1), grid.value(5), Limit)
                Case 11
                    Pruseciky(11).X = StartPoint.X
                    Pruseciky(11).Y = StartPoint.Y + VoxelDescription(8)
                    Pruseciky(11).z = StartPoint.z + VoxelDescription(9) * Interpolace(grid.value(3), grid.value(7), Limit)
                Case 12
                    Pruseciky(12).X = StartPoint.X + VoxelDescription(7)
                    Pruseciky(12).Y = StartPoint.Y + VoxelDescription(8)
                    Pruseciky(12).z = StartPoint.z + VoxelDescription(9) * Interpolace(grid.value(2), grid.value(6), Limit)
            End Select
        Next
    End Sub
    ''' <summary>
    ''' VoxelDescription entries 1 to 3 act as sample counts per axis, 4 to 6 as the coordinate
    ''' offset and 7 to 9 as the spacing. Voxel must accept indices up to those counts, because each
    ''' cube reads its i + 1, j + 1 and k + 1 neighbours.
    ''' </summary>
    Public Sub GenerateTriangles(ByRef VoxelDescription As Object, ByRef Voxel As Object, ByRef Limit As Double, ByRef Triangles() As MC_Triangle, ByRef NumberOfTriangles As Integer)
        Dim grid As GRIDCEL
        Dim StartPoint As Coord
        Dim Index As Short
        Dim i, j, k, n As Short
        Dim Stack(8) As Short
        Static TrinagleTopology(255, 30) As Short
        Static EdgeTopology(255, 12) As Short
        Static TopologyReadFromFile As Boolean

        grid.Initialize()
        ' Static tables survive between calls, so the file is read only on the first call.
        If TopologyReadFromFile = False Then Call ReadMarchingTopology(TrinagleTopology, EdgeTopology) : TopologyReadFromFile = True
        NumberOfTriangles = 0
        CapacityFull = False

        ' Counts of 3 give i = 1 and 2, covering the cubes between samples 1-2 and 2-3, so sample
        ' 1 maps to the offset.
        For i = 1 To VoxelDescription(1) - 1
            For j = 1 To VoxelDescription(2) - 1
                For k = 1 To VoxelDescription(3) - 1
                    StartPoint.X = (i - 1) * VoxelDescription(7) + VoxelDescription(4)
                    StartPoint.Y = (j - 1) * VoxelDescription(8) + VoxelDescription(5)
                    StartPoint.z = (k - 1) * VoxelDescription(9) + VoxelDescription(6)
                    grid.value(0) = Voxel(i, j, k)
                    grid.value(1) = Voxel(i + 1, j, k)
                    grid.value(2) = Voxel(i + 1, j + 1, k)
                    grid.value(3) = Voxel(i, j + 1, k)
                    grid.value(4) = Voxel(i, j, k + 1)
                    grid.value(5) = Voxel(i + 1, j, k + 1)
                    grid.value(6) = Voxel(i + 1, j + 1, k + 1)
                    grid.value(7) = Voxel(i, j + 1, k + 1)
                    For n = 1 To 8
                        Stack(n) = CheckLimit(Limit, grid.value(n - 1))
                    Next
                    ' Corner n - 1 contributes 2 ^ (n - 1) when above Limit; if only corners 0 and
                    ' 1 are above, Index = 1 + 2 = 3.
                    Index = Stack(1) + Stack(2) * 2 + Stack(3) * 4 + Stack(4) * 8 + Stack(5) * 16 + Stack(6) * 32 + Stack(7) * 64 + Stack(8) * 128
                    ' 0 means every corner is below and 255 means every corner is above, so no
                    ' edge is crossed and the cube yields nothing.
                    If Index = 0 Or Index = 255 Then GoTo NextCube
                    Call GenerateCubeTriangle(Index, StartPoint, grid, Triangles, NumberOfTriangles, TrinagleTopology, EdgeTopology, Limit, VoxelDescription)
NextCube:
                Next
            Next
        Next

    End Sub

    Private Sub GenerateCubeTriangle(ByRef Index As Short, ByRef StartPoint As Coord, ByRef grid As GRIDCEL, ByRef Triangles() As MC_Triangle, ByRef NumberOfTriangles As Integer, ByRef TriangleTopology As Object, ByRef EdgeTopology As Object, ByRef Limit As Double, ByRef VoxelDescription As Object)
        ' Allocated fresh for each cube, so points from an earlier cube cannot leak into this one.
        Dim Pruseciky(12) As Coord
        Dim j, k As Short
        If Index = 0 Or Index = 255 Then Exit Sub
        Call GeneratePruseciky(Pruseciky, StartPoint, EdgeTopology, grid, Limit, VoxelDescription, Index)
        ' Entry 0 of the triangle row holds the triangle count, and triangle j uses entries 3j-2
        ' to 3j as edge numbers; for j = 2, k = 3 selects entries 4, 5 and 6.
        For j = 1 To TriangleTopology(Index, 0)
            k = (j - 1) * 3
            Call SetTriangle(NumberOfTriangles, Triangles, TriangleTopology(Index, k + 1), TriangleTopology(Index, k + 2), TriangleTopology(Index, k + 3), Pruseciky)
        Next
    End Sub
    Public Sub SetTriangle(ByRef NumberOfTriangles As Integer, ByRef Triangles() As MC_Triangle, ByRef b1 As Short, ByRef b2 As Short, ByRef b3 As Short, ByRef Pruseciky() As Coord)
        ' When the array is full, further triangles are dropped while the count stays at 400000.
        If NumberOfTriangles >= 400000 Then
            If Not CapacityFull Then
                CapacityFull = True
                MsgBox("Maximum capacity of triangles")
                Stop
            End If
            Exit Sub
        End If
        NumberOfTriangles = NumberOfTriangles + 1
        ' Gives each stored triangle its own vertex array before the three edge points are
        ' assigned.
        Triangles(NumberOfTriangles).Initialize()
        Triangles(NumberOfTriangles).P(0) = Pruseciky(b1)
        Triangles(NumberOfTriangles).P(1) = Pruseciky(b2)
        Triangles(NumberOfTriangles).P(2) = Pruseciky(b3)
    End Sub
    ''' <summary>
    ''' Each of the 256 case records is read in a fixed order: 9 values, 13 edge-table entries
    ''' (count then edges), 31 triangle-table entries (count then up to 10 triples), and a closing
    ''' marker.
    ''' </summary>
    Private Sub ReadMarchingTopology(ByRef TriangleToplogy As Object, ByRef EdgeTopology As Object)
        Dim i, j As Short
        Dim tmp As Short
        Dim Topologie(255, 8) As Short
        ' File number 1 is fixed, so no other code may hold that number open while the tables
        ' load.
        FileOpen(1, My.Application.Info.DirectoryPath & "\Algorithms\Marching.bin", OpenMode.Input)
        For i = 0 To 255
            For j = 0 To 8
                Input(1, tmp)
                Topologie(i, j) = tmp
            Next
            For j = 0 To 12
                Input(1, tmp)
                EdgeTopology(i, j) = tmp
            Next
            For j = 0 To 30
                Input(1, tmp)
                TriangleToplogy(i, j) = tmp
            Next
            ' Every record must end with -99, which keeps a misaligned read from passing unnoticed
            ' into the next case.
            Input(1, tmp)
            If tmp <> -99 Then Stop
        Next
        FileClose(1)
    End Sub
End Module
