' Reworks the mesh held in Vert and Tr and derives contour output from it. BSPSurface fits a
' cCubicSurface grid seeded from InterpolateZ, then either returns it as a new TriangleMesh with
' two triangles per cell or uses it to reset the z of this mesh's vertices. Smooth refits each
' vertex's neighbourhood on a small local grid. Both rely on GenerateEdgeList, which pairs
' triangle edges by their corners' t values, and on each vertex's t being its index in Vert, which
' is what AddPoint assigns by default. InterpolateCurveLevel steps z by a fixed offset and calls
' IntersezioneTriangolo_Piano for each level, then runs Toglievuote, Cercacatene and
' Organizzacatene; Organizzacatene turns each cc entry into a PointList in Levels.
Option Explicit On


Imports System.Runtime.InteropServices
Imports Dormeto.RegisterTfile
Imports Dormeto.Status
Imports Dormeto.Terrain
Imports Dormeto.curve


Partial Public Class TriangleMesh



     'Vertici DELLA TRIANGOLAZIONE


     'TRIANGOLI DELLA TRIANGOLAZIONE


    'isoipse

    ' Lati

    ''' <summary>
    ''' Applica algoritmo di Smooth alla mesh corrente
    ''' </summary>
    Private Sub Smooth()
        Dim a As Integer
        Dim b As Integer
        Dim p1 As Coord
        Dim d As Double = 0
        Dim v As rPointTree()
        Dim found As Boolean
        Dim i As Integer, V2 As Coord, j As Integer, k As Integer, cpt2() As Coord, idx As Integer, NCPT2 As Integer
        Dim X1 As Double, Y1 As Double, z1 As Double, dmin As Double
        Dim tp As cCubicSurface
        Dim BB2 As Box3D

        ' Edges are built first so that each vertex can reach the triangles around it through
        ' TriIdx and eShared.
        GenerateEdgeList()
        ' v(i) lists the edges that touch vertex index i. Edge endpoints are corner t values, so
        ' they index v directly, and an endpoint of 0 is skipped. The inner search stops an edge
        ' from being listed twice for the same vertex.
        ReDim v(PointCount)
        For b = 1 To EdgeCount
            i = edges(b).A
            j = edges(b).B
            If i Then
                found = False
                For k = 1 To v(i).n
                    If v(i).idx(k).X = b Then
                        found = True : Exit For
                    End If
                Next
                If Not found Then
                    v(i).n = v(i).n + 1
                    ReDim Preserve v(i).idx(v(i).n)
                    v(i).idx(v(i).n).X = b
                End If
            End If
            If j Then
                found = False
                For k = 1 To v(j).n
                    If v(j).idx(k).X = b Then
                        found = True : Exit For
                    End If
                Next
                If Not found Then
                    v(j).n = v(j).n + 1
                    ReDim Preserve v(j).idx(v(j).n)
                    v(j).idx(v(j).n).X = b
                End If
            End If
        Next b


        ' Loop all points
        For i = 1 To PointCount
            ' Accumulate all points referring to the points' neighbourhood.
            BB2 = InitBox3D()
            ' Vertex i is added first, so the neighbourhood list always has at least one point.
            ' Every corner of the triangles on both sides of each incident edge is then added
            ' unless ComparePoint matches it to Vert(i), so a corner shared by several of these
            ' triangles is added once per triangle. BB2 grows from those triangle corners only.
            NCPT2 = 0
            V2 = Vert(i)
            AddKnot(NCPT2, cpt2, V2)
            ' spara i punti collegati a i
            For j = 1 To v(i).n
                ' eShared holds the triangle on the other side of the edge, as paired by
                ' GenerateEdgeList; a value of 0 or less means there is no such triangle and it is
                ' skipped.
                a = edges(v(i).idx(j).X).TriIdx
                b = edges(v(i).idx(j).X).eShared
                ' corrente
                If a > 0 Then
                    V2 = Tr(a).A
                    If Not ComparePoint(V2, Vert(i)) Then AddKnot(NCPT2, cpt2, V2)
                    V2 = Tr(a).B
                    If Not ComparePoint(V2, Vert(i)) Then AddKnot(NCPT2, cpt2, V2)
                    V2 = Tr(a).C
                    If Not ComparePoint(V2, Vert(i)) Then AddKnot(NCPT2, cpt2, V2)
                    AssignBox3D(BB2, Tr(a).A)
                    AssignBox3D(BB2, Tr(a).B)
                    AssignBox3D(BB2, Tr(a).C)
                End If
                ' successivo
                If b > 0 Then
                    V2 = Tr(b).A
                    If Not ComparePoint(V2, Vert(i)) Then AddKnot(NCPT2, cpt2, V2)
                    V2 = Tr(b).B
                    If Not ComparePoint(V2, Vert(i)) Then AddKnot(NCPT2, cpt2, V2)
                    V2 = Tr(b).C
                    If Not ComparePoint(V2, Vert(i)) Then AddKnot(NCPT2, cpt2, V2)
                    AssignBox3D(BB2, Tr(b).A)
                    AssignBox3D(BB2, Tr(b).B)
                    AssignBox3D(BB2, Tr(b).C)
                End If
            Next j

            X1 = BB2.Max.X - BB2.Min.X
            Y1 = BB2.Max.Y - BB2.Min.Y
            z1 = BB2.Max.z - BB2.Min.z
            ' The local cell size is a fifth of the largest box extent. For extents 10, 8 and 3, d
            ' is 10 and CellSize is 2.
            dmin = Max(X1, Y1)
            d = Max(dmin, z1)
            tp = New cCubicSurface
            tp.CellSize = d / 5
            tp.nSPLKnots = 6
            tp.SetGridSize(BB2.Min.X, BB2.Min.Y, BB2.Min.z, BB2.Max.X, BB2.Max.Y, BB2.Max.z)
            tp.Init()
            ' test all nodes of the neighbourhood.
            For k = 1 To tp.KnotsCount
                ' Each knot is replaced by the nearest neighbourhood point by 3D distance, x and y
                ' included, so the knots take the points' own coordinates rather than their grid
                ' positions.
                tp.GetKnot(k, V2.X, V2.Y, V2.z)
                ' find nearest CPT2.
                d = 1.0E+30
                idx = 0
                For j = 1 To NCPT2
                    dmin = dist3(V2.X, V2.Y, V2.z, cpt2(j).X, cpt2(j).Y, cpt2(j).z)
                    If dmin < d Then
                        d = dmin
                        idx = j
                    End If
                Next j
                ' interpolate value.
                If Not idx = 0 Then
                    V2 = cpt2(idx)
                End If
                tp.SetKnot(k, V2.X, V2.Y, V2.z)
            Next k
            ' The box floor is passed as the base level, in the same way that BSPSurface passes
            ' Bx.Min.z.
            tp.SPlineSurface(BB2.Min.z)
            ' project all points to the surface.
            For k = 1 To NCPT2
                ' Each neighbourhood point takes the z of the closest node by 3D distance,
                ' searching the whole mx by my_Renamed grid. X1 starts at the point's own z, so
                ' that z is kept unless some node is closer than 1e30. Y1 and z1 are reused here
                ' as loop counters.
                V2 = cpt2(k)
                d = 1.0E+30
                X1 = V2.z
                For Y1 = 1 To tp.my_Renamed
                    For z1 = 1 To tp.mx
                        tp.GetNode(z1, Y1, p1.X, p1.Y, p1.z)
                        dmin = dist3(V2.X, V2.Y, V2.z, p1.X, p1.Y, p1.z)
                        If dmin < d Then
                            d = dmin
                            X1 = p1.z
                        End If
                    Next z1
                Next Y1
                cpt2(k).z = X1
            Next k
            ' Reconstruct new point state.
            For k = 1 To NCPT2
                ' Points are written back through t, which must be the point's index in Vert.
                ' Vertices are processed in order, so later neighbourhoods already see the moved
                ' points.
                Vert(cpt2(k).t) = cpt2(k)
            Next k
            ' loop per tutti i triangoli interessati
            For j = 1 To v(i).n
                ' Triangle corners carry their own coordinates, so each triangle around vertex i
                ' re-reads its corners from Vert through t to follow the moved points.
                a = edges(v(i).idx(j).X).TriIdx
                b = edges(v(i).idx(j).X).eShared
                ' corrente
                If a > 0 Then
                    Tr(a).A = Vert(Tr(a).A.t)
                    Tr(a).B = Vert(Tr(a).B.t)
                    Tr(a).C = Vert(Tr(a).C.t)
                End If
                ' successivo
                If b > 0 Then
                    Tr(b).A = Vert(Tr(b).A.t)
                    Tr(b).B = Vert(Tr(b).B.t)
                    Tr(b).C = Vert(Tr(b).C.t)
                End If
            Next j

        Next i
    End Sub

    ''' <summary>
    ''' Appends p1 to a 1-based list and grows it by one on each call. Index 0 is left unused, and
    ''' ncpt always ends equal to the upper bound.
    ''' </summary>
    Private Sub AddKnot(ByRef ncpt As Integer, ByRef cpt() As Coord, ByRef p1 As Coord)
        ncpt = ncpt + 1
        ReDim Preserve cpt(ncpt)
        cpt(ncpt) = p1
    End Sub


    ''' <summary>
    ''' With SmoothCurrentTriangleSet, the grid only resets this mesh's vertex z and the function
    ''' returns Nothing; otherwise it returns the new mesh. Bad input also returns Nothing, with
    ''' ecMissingData. A failed SPlineSurface returns Nothing as well, but LastErrorCode stays
    ''' ecNoErrors.
    ''' </summary>
    Public Function BSPSurface(ByRef CellSize As Double, Optional ByRef Accuracy As Integer = 100, Optional ByRef SmoothCurrentTriangleSet As Boolean = False, Optional ByRef CutToBoundary As Boolean = False) As TriangleMesh
        Dim KK As cCubicSurface
        Dim p As Coord, TMP As TriangleMesh
        Dim i As Integer, j As Integer, k As Integer, kk1 As Integer, kk2 As Integer, kk3 As Integer, kk4 As Integer, m1 As Integer
        Dim Triangle(3) As Coord
        Dim BBox As Box3D
        Dim pt As New PointList
        KK = New cCubicSurface
        TMP = New TriangleMesh

        LastErrorCode = Triangulator.cExitCodes.ecNoErrors 'OK
        ' check sanity checks.
        If TriangleCount = 0 Or Accuracy <= 0 Or CellSize <= 0 Then
            LastErrorCode = Triangulator.cExitCodes.ecMissingData
            Exit Function
        End If
        ' Create Section.
        KK.CellSize = CellSize : KK.nSPLKnots = Accuracy
        KK.SetGridSize(Bx.Min.X, Bx.Min.Y, Bx.Min.z, Bx.Max.X, Bx.Max.Y, Bx.Max.z)
        KK.Init()
        ' Initialize all knots to the correct
        ' values origining from the fast triangulated
        ' result. This speed up the millionth's convergence
        ' to <50 iterations.
        For i = 1 To KK.KnotsCount
            KK.GetKnot(i, p.X, p.Y, p.z)
            ' Knots start from this mesh's own InterpolateZ. A result of exactly 0 is treated as
            ' no value and replaced by the box floor.
            p.z = InterpolateZ(p.X, p.Y, 0)
            If p.z = 0 Then p.z = Bx.Min.z
            KK.SetKnot(i, p.X, p.Y, p.z)
        Next i
        KK.SPlineSurface(Bx.Min.z)
        ' Go and rendering...
        If KK.LastErrorCode = 0 Then
            ' Each cell between nodes (j,k) and (j+1,k+1) is split on its diagonal into
            ' (j,k),(j+1,k),(j+1,k+1) and (j,k),(j+1,k+1),(j,k+1). A 4 by 3 node grid gives 3 by 2
            ' cells and 12 triangles.
            For k = 1 To KK.my_Renamed - 1
                kk3 = k : kk4 = k + 1
                For j = 1 To KK.mx - 1
                    kk1 = j : kk2 = j + 1
                    ' Triangle #1
                    m1 = 1 : KK.GetNode(kk1, kk3, Triangle(m1).X, Triangle(m1).Y, Triangle(m1).z)
                    m1 = 2 : KK.GetNode(kk2, kk3, Triangle(m1).X, Triangle(m1).Y, Triangle(m1).z)
                    m1 = 3 : KK.GetNode(kk2, kk4, Triangle(m1).X, Triangle(m1).Y, Triangle(m1).z)
                    ' p, i and BBox are only scratch here, because AddSquare overwrites them
                    ' through ByRef.
                    AddSquare(CutToBoundary, BBox, p.X, p.Y, p.z, i, Triangle, TMP, pt)


                    ' Triangle #2
                    m1 = 1 : KK.GetNode(kk1, kk3, Triangle(m1).X, Triangle(m1).Y, Triangle(m1).z)
                    m1 = 2 : KK.GetNode(kk2, kk4, Triangle(m1).X, Triangle(m1).Y, Triangle(m1).z)
                    m1 = 3 : KK.GetNode(kk1, kk4, Triangle(m1).X, Triangle(m1).Y, Triangle(m1).z)
                    AddSquare(CutToBoundary, BBox, p.X, p.Y, p.z, i, Triangle, TMP, pt)


                Next j
            Next k
            ' Correct all triangles and return the final
            ' result.
            TMP.Reindex()
            ' Remove all points overlapping the interpolated
            ' surface.
            If SmoothCurrentTriangleSet Then
                ' Each vertex of this mesh takes the new surface's z at its x and y, then every
                ' triangle re-reads its corners from Vert through t. BSPSurface is never assigned
                ' in this branch.
                For i = 1 To PointCount
                    Vert(i).z = TMP.InterpolateZ(Vert(i).X, Vert(i).Y, 0)
                Next i
                For i = 1 To TriangleCount
                    Tr(i).A = Vert(Tr(i).A.t)
                    Tr(i).B = Vert(Tr(i).B.t)
                    Tr(i).C = Vert(Tr(i).C.t)
                Next i

                TMP = Nothing : KK = Nothing : TMP = Nothing : pt = Nothing
            Else
                BSPSurface = TMP
                KK = Nothing : TMP = Nothing : pt = Nothing
            End If
        End If

    End Function


    ''' <summary>
    ''' Gestione Aggiunta punto a triangolazione
    ''' </summary>
    ''' <param name="cutToBoundary">Flag se limitato al box</param>
    ''' <param name="b2">Box generico</param>
    ''' <param name="x">X</param>
    ''' <param name="y">Y</param>
    ''' <param name="z">Z</param>
    ''' <param name="k">Counter</param>
    ''' <param name="Triangle">Triangolo</param>
    ''' <param name="TMP">TriangolazioneTemporanea</param>
    ''' <param name="pt">Punto</param>
    Private Sub AddSquare(ByRef cutToBoundary As Boolean, ByRef b2 As Box3D, ByRef x As Double, ByRef y As Double, ByRef z As Double, ByRef k As Integer, ByRef Triangle() As Coord, ByRef TMP As TriangleMesh, ByRef pt As PointList)

        ' With cutToBoundary, the triangle is kept only when this mesh's InterpolateZ at the
        ' centre of the triangle's xy box is nonzero. x, y, z, k and b2 are all overwritten, and
        ' the caller sees the new values.
        If cutToBoundary Then
            b2 = InitBox3D()
            z = 0
            For k = 1 To 3
                AssignBox3D(b2, Triangle(k))
            Next k
            x = b2.Min.X + (b2.Max.X - b2.Min.X) * 0.5
            y = b2.Min.Y + (b2.Max.Y - b2.Min.Y) * 0.5
            z = InterpolateZ(x, y, 0)
            If z = 0 Then Exit Sub
        End If

        ' add current triangle to the TriangulatedMesh structure.
        TMP.AddTriangle(Triangle(3).X, Triangle(3).Y, Triangle(3).z, 0, Triangle(2).X, Triangle(2).Y, Triangle(2).z, 0, Triangle(1).X, Triangle(1).Y, Triangle(1).z, 0)
        ' The triangle's corners go in reverse order, 3, 2, 1, with t 0. A corner becomes a point
        ' of TMP only when pt.FindPoint with tolerance 0.001 returns 0, so nodes shared by
        ' neighbouring cells are stored once, and AddPoint gives each one its own index as t.
        For k = 1 To 3
            If pt.FindPoint(Triangle(k).X, Triangle(k).Y, 0.001, Triangle(k).z) = 0 Then
                pt.AddVertex(Triangle(k).X, Triangle(k).Y, Triangle(k).z, 0)
                TMP.AddPoint(Triangle(k).X, Triangle(k).Y, Triangle(k).z, 0)
            End If
        Next k
    End Sub


    ''' <summary>
    ''' Sets Bez(1) and Bez(2) between cor(J2) and cor(J2+1) of cc(J1). Each coordinate moves inward
    ''' from its end by the segment's extent on that axis divided by Taglio, Bez(1) from the start
    ''' and Bez(2) from the end. From (0,0) to (4,2) with Taglio 4, V1 is 1 and V2 is 0.5, giving
    ''' Bez(1) (1,0.5) and Bez(2) (3,1.5); with Taglio 2, both fall at (2,1). J2+1 must be a valid
    ''' cor index.
    ''' </summary>
    Private Sub Spezza(ByRef J1 As Integer, ByRef J2 As Integer)
        Dim V1 As Double, V2 As Double
        V1 = Math.Abs(cc(J1).cor(J2).X - cc(J1).cor(J2 + 1).X) / Taglio
        V2 = Math.Abs(cc(J1).cor(J2).Y - cc(J1).cor(J2 + 1).Y) / Taglio
        If cc(J1).cor(J2).X < cc(J1).cor(J2 + 1).X Then
            Bez(1).X = cc(J1).cor(J2).X + V1
            Bez(2).X = cc(J1).cor(J2 + 1).X - V1
        Else
            Bez(2).X = cc(J1).cor(J2 + 1).X + V1
            Bez(1).X = cc(J1).cor(J2).X - V1
        End If
        If cc(J1).cor(J2).Y > cc(J1).cor(J2 + 1).Y Then
            Bez(1).Y = cc(J1).cor(J2).Y - V2
            Bez(2).Y = cc(J1).cor(J2 + 1).Y + V2
        Else
            Bez(1).Y = cc(J1).cor(J2).Y + V2
            Bez(2).Y = cc(J1).cor(J2 + 1).Y - V2
        End If
    End Sub


    ''' <summary>
    ''' A t of 0 means the new index is used as t, which is what Smooth and BSPSurface expect when
    ''' they look up Vert by t. Bx is widened to include the point.
    ''' </summary>
    Public Sub AddPoint(ByRef X As Double, ByRef Y As Double, ByRef z As Double, Optional ByRef t As Double = 0)

        ' compute new coordinates and t
        PointCount = PointCount + 1
        ReDim Preserve Vert(PointCount)
        Vert(PointCount).X = X
        Vert(PointCount).Y = Y
        Vert(PointCount).z = z
        If t <> 0 Then
            Vert(PointCount).t = t
        Else
            Vert(PointCount).t = PointCount
        End If

        ' re-evaluate the box point
        AssignBox3D(Bx, Vert(PointCount))
    End Sub

    Public Sub GetPoint(ByRef idx As Integer, ByRef X As Double, ByRef Y As Double, ByRef z As Double, Optional ByRef t As Double = 0)
        ' Outputs are set only for idx from 1 to PointCount; otherwise they keep the caller's
        ' values.
        If idx <= PointCount And Not idx <= 0 Then
            X = Vert(idx).X : Y = Vert(idx).Y : z = Vert(idx).z : t = Vert(idx).t
        End If
    End Sub


    Public Sub AddTriangle(ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, ByRef i1 As Integer, ByRef x2 As Double, ByRef y2 As Double, ByRef z2 As Double, ByRef i2 As Integer, ByRef x3 As Double, ByRef y3 As Double, ByRef z3 As Double, ByRef i3 As Integer)
        ' When IsDemo returns True, no triangle is added, and only LastErrorCode records this.
        If IsDemo() Then
            LastErrorCode = Triangulator.cExitCodes.ecProtectionError
            Exit Sub
        End If
        ' Corners are stored as given, with their t values. Vert, Bx and edges are not updated
        ' here.
        TriangleCount = TriangleCount + 1
        ReDim Preserve Tr(TriangleCount)
        Tr(TriangleCount).A.X = x1
        Tr(TriangleCount).A.Y = y1
        Tr(TriangleCount).A.z = z1
        Tr(TriangleCount).A.t = i1

        Tr(TriangleCount).B.X = x2
        Tr(TriangleCount).B.Y = y2
        Tr(TriangleCount).B.z = z2
        Tr(TriangleCount).B.t = i2

        Tr(TriangleCount).C.X = x3
        Tr(TriangleCount).C.Y = y3
        Tr(TriangleCount).C.z = z3
        Tr(TriangleCount).C.t = i3
    End Sub


    Public Sub GetTriangle(ByRef idx As Integer, ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, ByRef x2 As Double, ByRef y2 As Double, ByRef z2 As Double, ByRef x3 As Double, ByRef y3 As Double, ByRef z3 As Double)
        ' Outputs change only when idx does not exceed TriangleCount. Corner t values are not
        ' returned.
        If idx <= TriangleCount Then
            x1 = Tr(idx).A.X
            y1 = Tr(idx).A.Y
            z1 = Tr(idx).A.z
            x2 = Tr(idx).B.X
            y2 = Tr(idx).B.Y
            z2 = Tr(idx).B.z
            x3 = Tr(idx).C.X
            y3 = Tr(idx).C.Y
            z3 = Tr(idx).C.z
        End If
    End Sub

    ''' <summary>
    ''' Returns Levels as filled by Organizzacatene, or Nothing when the z range gives no step or
    ''' the user aborts. On Error Resume Next lets the method continue past any failing statement.
    ''' </summary>
    Public Function InterpolateCurveLevel(ByRef OffSet As Double, ByRef zStart As Double, Optional ByRef Smooth As Integer = 2, Optional ByRef ResultFormat As clCurveMode = clCurveMode.CL_PLAIN) As Collection
        Dim i As Double, aq As Integer, sp As Integer, j As Integer, prc As Integer, ZQ As Double


        ' RR restarts with one slot and gains one more per level. The extra last slot is what
        ' Toglievuote's final shrink removes.
        ReDim RR(1)
        On Error Resume Next
        LastErrorCode = Triangulator.cExitCodes.ecNoErrors 'OK
        CurveMode = ResultFormat

        ' Removing item 1 Count times empties Levels, because the loop bound is read once at the
        ' start.
        For j = 1 To Levels.Count
            Levels.Remove(1)
        Next j
        ' Set Smoothing
        Taglio = Smooth
        ' Check ZStart, if defined im user, use defined value or end.
        If zStart = -999 Then
            ZQ = Bx.Min.z
        Else
            ZQ = zStart
        End If
        ' Compute All Levels up to the max.
        ' Check overflow.
        sp = (Bx.Max.z - ZQ) / OffSet
        If sp = 0 Then Exit Function
        For i = ZQ To Bx.Max.z Step OffSet
            aq = aq + 1
            prc = (aq / (sp + 1)) * 100
            If prc > 100 Then prc = 100
            Teller.SendEvents(prc, True)
            ' check for sync events
            If AbortProc Then
                ' abort evento requested.
                AbortProc = False
                ' AbortProc is cleared so that the next run is not stopped at once. Nothing is
                ' returned, and Levels has already been emptied.
                LastErrorCode = Triangulator.cExitCodes.ecInterruptByUser
                Exit Function
            End If
            IntersezioneTriangolo_Piano(i)
            ReDim Preserve RR(UBound(RR) + 1)
        Next i
        Teller.SendEvents(100, False)
        ' Build Lines
        If aq = 0 Then
            Exit Function
        End If
        ' Toglievuote first drops RR entries without an L array. RR is released after Cercacatene,
        ' and then Organizzacatene fills Levels from cc.
        Toglievuote()
        Cercacatene()
        RR = Nothing
        Organizzacatene()
        Teller.SendEvents(100, False)
        InterpolateCurveLevel = Levels
    End Function


    ''' <summary>
    ''' Rebuilds edges from scratch, three per triangle (A-B, B-C, C-A), using corner t values. It
    ''' then pairs each edge with one matching edge of a different triangle, in either direction,
    ''' and stores each one's TriIdx in the other's eShared. Every edge is compared with every
    ''' other, so 100 triangles give 300 edges and up to 90,000 checks. An edge with no partner, or
    ''' a third edge on the same corners, keeps its default eShared.
    ''' </summary>
    Public Sub GenerateEdgeList()
        Dim b As Integer
        Dim p1 As Integer
        Dim p2 As Integer
        EdgeCount = 0


        ' edges is 1-based with three slots per triangle. AddEdge writes without growing the
        ' array, so this size is the limit.
        ReDim edges(TriangleCount * 3)
        For b = 1 To TriangleCount
            With Tr(b)
                With .A
                    p1 = .t
                End With
            End With

            With Tr(b)
                With .B
                    p2 = .t
                End With
            End With

            AddEdge(EdgeCount, edges, p1, p2, b)
            With Tr(b)
                With .B
                    p1 = .t
                End With
            End With
            With Tr(b)
                With .C
                    p2 = .t
                End With
            End With
            AddEdge(EdgeCount, edges, p1, p2, b)
            With Tr(b)
                With .C
                    p1 = .t
                End With
            End With
            With Tr(b)
                With .A
                    p2 = .t
                End With
            End With

            AddEdge(EdgeCount, edges, p1, p2, b)
        Next b
        For b = 1 To EdgeCount
            If Not edges(b).Done Then
                Dim l As Integer
                For l = 1 To EdgeCount
                    If Not edges(l).Done Then
                        If Not edges(l).TriIdx = edges(b).TriIdx Then
                            If (edges(l).A = edges(b).A And edges(l).B = edges(b).B) Or (edges(l).A = edges(b).B And edges(l).B = edges(b).A) Then
                                edges(b).eShared = edges(l).TriIdx
                                edges(l).eShared = edges(b).TriIdx
                                edges(b).Done = True
                                edges(l).Done = True
                                Exit For
                            End If
                        End If
                    End If
                Next l
            End If
        Next b
    End Sub


    ''' <summary>
    ''' Writes at index edgeCount+1 without resizing, so the caller must have sized edges
    ''' beforehand.
    ''' </summary>
    Private Sub AddEdge(ByRef edgeCount As Integer, ByRef edges() As rVor, ByRef a As Integer, ByRef b As Integer, ByRef i As Integer)
        edgeCount = edgeCount + 1
        edges(edgeCount).A = a
        edges(edgeCount).B = b
        edges(edgeCount).TriIdx = i
    End Sub


    ''' <summary>
    ''' Removes RR entries whose L array is missing. UBound on a missing L raises an error, and the
    ''' handler at L1 shifts the later entries down over entry j, shortens RR by one and resumes at
    ''' L0, which rescans from 1. When a full pass succeeds, the last slot of RR, which the scan
    ''' never checks, is dropped.
    ''' </summary>
    Private Sub Toglievuote()
        On Error GoTo L1
L0:
        Dim j As Integer
        Dim B() As Rami
        For j = 1 To UBound(RR) - 1
            Dim diss As Integer = UBound(RR(j).L)
        Next j
        ReDim Preserve RR(UBound(RR) - 1)
        Exit Sub
L1:
        ' B holds a copy of RR so that entries j+1 onward can move down one place.
        ReDim B(UBound(RR))
        Array.Copy(RR, B, B.Length)
        Dim asd As Integer
        For asd = j To RR.GetUpperBound(0) - 1
            RR(asd) = B(asd + 1)
        Next asd
        ReDim Preserve RR(UBound(RR) - 1)
        Resume L0
    End Sub

    ''' <summary>
    ''' An entry is marked closed (chiusa 1) when its first and last cor points match exactly in x
    ''' and y, and this is judged before duplicates are removed. Equal consecutive points are then
    ''' removed, followed by entries with fewer than two points. Each remaining entry becomes a
    ''' PointList at elevation Quota.
    ''' </summary>
    Private Sub Organizzacatene()
        Dim X As Integer, AB As Integer, CD As Integer, DE As Integer, Z As Integer, POE() As XY, Q As Double, lungh As Integer
        Dim Pz As PointList
        Pz = New PointList

        X = UBound(cc)
        For AB = 1 To X
            CD = UBound(cc(AB).cor)
            If cc(AB).cor(1).X = cc(AB).cor(CD).X And cc(AB).cor(1).Y = cc(AB).cor(CD).Y Then cc(AB).chiusa = 1 Else cc(AB).chiusa = 0
        Next AB

        For AB = 1 To X
            CD = UBound(cc(AB).cor)
            ' Walking backwards keeps the indices still to be visited valid after EliminaCOR
            ' removes a point; the EliminaCC loop below does the same.
            For DE = CD To 2 Step -1
                Z = DE - 1
                If cc(AB).cor(DE).X = cc(AB).cor(Z).X And cc(AB).cor(DE).Y = cc(AB).cor(Z).Y Then EliminaCOR(AB, DE)
            Next DE
        Next AB

        For AB = X To 1 Step -1
            CD = UBound(cc(AB).cor)
            If CD < 2 Then EliminaCC(AB)
        Next AB

        ' The count is re-read because EliminaCC may have shortened cc.
        X = UBound(cc)
        For AB = 1 To X
            CD = UBound(cc(AB).cor)
            Q = cc(AB).Quota

            ' An entry with two points becomes a straight two-vertex PointList, and Spezza is not
            ' used.
            If CD < 3 Then
                ReDim POE(1)
                POE(0) = cc(AB).cor(1)
                POE(1) = cc(AB).cor(2)
                Pz = New PointList
                Pz.Model = Triangulator.cEnumModel.tdCurveLevel : Pz.Elevation = Q
                lungh = UBound(POE)
                For Z = 0 To lungh
                    Pz.AddVertex(POE(Z).X, POE(Z).Y, Q, 0)
                Next Z

                Levels.Add(Pz)
                Pz = Nothing

            Else
                ' POE holds three entries per segment plus two. For CD 4, segments 1 to 3 fill
                ' POE(0..10): segment 1 writes 0 and 1, segment 2 writes 2 to 4 at Z = (DE-2)*3+2,
                ' and the last segment writes 5 to 10. A middle segment stores its start point,
                ' then Bez(1) and Bez(2) from Spezza.
                ReDim POE(3* (CD - 1) + 1)


                For DE = 1 To CD - 1
                    Z = (DE - 2) * 3 + 2
                    Spezza(AB, DE)
                    ' The first segment writes only POE(0) and POE(1): Bez(1) and Bez(2) for a
                    ' closed entry, or the start point and Bez(2) for an open one.
                    If cc(AB).chiusa = 1 And DE = 1 Then
                        POE(0) = Bez(1)
                        POE(1) = Bez(2)
                    ElseIf cc(AB).chiusa = 0 And DE = 1 Then
                        POE(0) = cc(AB).cor(DE)
                        POE(1) = Bez(2)
                    ElseIf cc(AB).chiusa = 1 And DE = CD - 1 Then

                        ' The last segment also writes the end point, then repeats POE(0) twice
                        ' for a closed entry or the end point twice for an open one. This fills
                        ' POE exactly to its upper bound.
                        POE(Z) = cc(AB).cor(DE)
                        POE(Z + 1) = Bez(1)
                        POE(Z + 2) = Bez(2)
                        POE(Z + 3) = cc(AB).cor(CD)
                        POE(Z + 4) = POE(0)
                        POE(Z + 5) = POE(0)
                    ElseIf cc(AB).chiusa = 0 And DE = CD - 1 Then

                        POE(Z) = cc(AB).cor(DE)
                        POE(Z + 1) = Bez(1)
                        POE(Z + 2) = Bez(2)
                        POE(Z + 3) = cc(AB).cor(DE + 1)
                        POE(Z + 4) = cc(AB).cor(DE + 1)
                        POE(Z + 5) = cc(AB).cor(DE + 1)
                    ElseIf DE > 1 And DE < CD - 1 Then
                        POE(Z) = cc(AB).cor(DE)
                        POE(Z + 1) = Bez(1)
                        POE(Z + 2) = Bez(2)

                    End If
                Next DE

                Pz = New PointList
                Pz.Model = Triangulator.cEnumModel.tdCurveLevel : Pz.Elevation = Q

                ' CL_PLAIN outputs every POE entry as a vertex, control points included. Any other
                ' mode passes POE to BSPLine, and the PointList it returns replaces Pz.
                If CurveMode = clCurveMode.CL_PLAIN Then
                    lungh = UBound(POE)
                    For Z = 0 To lungh
                        Pz.AddVertex(POE(Z).X, POE(Z).Y, Q, 0)
                    Next Z
                Else
                    lungh = UBound(POE)
                    Pz = BSPLine(POE, lungh, Q)
                End If

                Levels.Add(Pz)
                Pz = Nothing

            End If

        Next AB

    End Sub

    ''' <summary>
    ''' Removes entry indice by shifting the later entries down and shortening cc. With at most one
    ''' entry, cc becomes Nothing. On Error GoTo 0 turns off error handling in this procedure, so
    ''' errors pass to the caller.
    ''' </summary>
    Private Sub EliminaCC(ByRef indice As Integer)
        Dim j As Integer, z As Integer
        On Error GoTo 0
        If UBound(cc) <= 1 Then
            cc = Nothing : Exit Sub
        End If
        If UBound(cc) = indice Then
            ReDim Preserve cc(UBound(cc) - 1) : Exit Sub
        End If
        z = UBound(cc)
        For j = indice To z - 1
            cc(j) = cc(j + 1)
        Next j
        z = z - 1
        ReDim Preserve cc(z)

    End Sub


End Class
