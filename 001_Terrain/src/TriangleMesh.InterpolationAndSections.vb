Partial Public Class TriangleMesh

    ''' <summary>
    ''' Height of the mesh at (X, Y), from the plane of the first triangle that holds the point in
    ''' plan. Outside the mesh DefaultZ is returned.
    ''' </summary>
    Public Function InterpolateZ(ByRef X As Double, ByRef Y As Double, ByRef DefaultZ As Double) As Double
        Dim i As Integer = TriangleAt(X, Y)
        If i > 0 Then
            InterpolateZ = GetZ(i, X, Y)
        Else
            InterpolateZ = DefaultZ
        End If
    End Function

    ''' <summary>
    ''' Height at (X, Y) on the plane of triangle FaceIndex.
    ''' </summary>
    Private Function GetZ(ByRef FaceIndex As Integer, ByRef X As Double, ByRef Y As Double) As Double
        With Tr(FaceIndex)
            GetZ = GetZFromPlane(X, Y, .A.X, .A.Y, .A.z, .b.X, .b.Y, .b.z, .C.X, .C.Y, .C.z)
        End With
    End Function

    ''' <summary>
    ''' True when (X, Y) lies inside triangle i in plan or on its border (within mZero).
    ''' </summary>
    Private Function PointInsideTriangle(ByRef i As Integer, ByRef X As Double, ByRef Y As Double) As Boolean
        Dim d1, d2, d3, L As Double
        With Tr(i)
            If X < Min(.A.X, Min(.b.X, .C.X)) - mZero Or X > Max(.A.X, Max(.b.X, .C.X)) + mZero Then Exit Function
            If Y < Min(.A.Y, Min(.b.Y, .C.Y)) - mZero Or Y > Max(.A.Y, Max(.b.Y, .C.Y)) + mZero Then Exit Function
            ' Each side's cross product, divided by the side's length, is the signed distance of the
            ' point from that side.
            L = dist(.A.X, .A.Y, .b.X, .b.Y) : If L = 0 Then Exit Function
            d1 = ((.b.X - .A.X) * (Y - .A.Y) - (.b.Y - .A.Y) * (X - .A.X)) / L
            L = dist(.b.X, .b.Y, .C.X, .C.Y) : If L = 0 Then Exit Function
            d2 = ((.C.X - .b.X) * (Y - .b.Y) - (.C.Y - .b.Y) * (X - .b.X)) / L
            L = dist(.C.X, .C.Y, .A.X, .A.Y) : If L = 0 Then Exit Function
            d3 = ((.A.X - .C.X) * (Y - .C.Y) - (.A.Y - .C.Y) * (X - .C.X)) / L
        End With
        PointInsideTriangle = (d1 >= -mZero And d2 >= -mZero And d3 >= -mZero) Or (d1 <= mZero And d2 <= mZero And d3 <= mZero)
    End Function

    ''' <summary>
    ''' Removes triangle Index; the later ones move down by one with their properties. The
    ''' vertices stay (Reindex or RemoveUnusedPoints drop the unused ones).
    ''' </summary>
    Public Sub RemoveTriangle(ByRef Index As Integer)
        Dim i As Integer
        If Index <= 0 Or Index > TriangleCount Then Exit Sub
        For i = Index To TriangleCount - 1
            Tr(i) = Tr(i + 1)
        Next
        RemoveProperty(Index)
        TriangleCount = TriangleCount - 1
        ReDim Preserve Tr(TriangleCount)
    End Sub

    ''' <summary>
    ''' Appends the points and triangles (with colour and group) of Other. With ReindexAfter the
    ''' shared vertices are then joined by Reindex.
    ''' </summary>
    Public Sub MergeTriangleMesh(ByRef Other As TriangleMesh, ByRef ReindexAfter As Boolean)
        Dim i As Integer, p0 As Integer, t0 As Integer
        If Other Is Nothing Then Exit Sub
        p0 = PointCount
        t0 = TriangleCount
        For i = 1 To Other.PointCount
            AddPoint(Other.Vert(i).X, Other.Vert(i).Y, Other.Vert(i).z, 0)
        Next
        TriangleCount = t0 + Other.TriangleCount
        ReDim Preserve Tr(TriangleCount)
        For i = 1 To Other.TriangleCount
            Tr(t0 + i) = Other.Tr(i)
            Tr(t0 + i).A.t = Other.Tr(i).A.t + p0
            Tr(t0 + i).b.t = Other.Tr(i).b.t + p0
            Tr(t0 + i).C.t = Other.Tr(i).C.t + p0
            AssignBox3D(Bx, Tr(t0 + i).A)
            AssignBox3D(Bx, Tr(t0 + i).b)
            AssignBox3D(Bx, Tr(t0 + i).C)
        Next
        If ReindexAfter Then Reindex()
    End Sub

    ''' <summary>
    ''' Reverses the order of the corners of triangle i, which turns its normal over.
    ''' </summary>
    Public Sub InvertTriangleOrientation(ByRef i As Integer)
        Dim c As Coord
        If i <= 0 Or i > TriangleCount Then Exit Sub
        c = Tr(i).b
        Tr(i).b = Tr(i).C
        Tr(i).C = c
    End Sub

    ''' <summary>
    ''' Path laid on the mesh: its vertices and, with AddEdgeCrossings, the points where it crosses
    ''' the triangles' sides, in order along the path, each with the mesh height (the path's own
    ''' height outside the mesh).
    ''' </summary>
    Public Function GetCrossSection(ByRef Path As PointList, ByRef AddEdgeCrossings As Boolean) As PointList
        Dim Ret As New PointList
        Dim p1, p2, q1, q2, c As Coord
        Dim i, k, e As Integer, xi, yi, f As Double
        Dim Cut As New SortedList(Of Double, Coord)
        Ret.Model = Path.Model
        For i = 1 To Path.Count
            Path.GetPoint(i, p1.X, p1.Y, p1.z, 0)
            Cut.Clear()
            Cut(0) = p1
            If AddEdgeCrossings And i < Path.Count Then
                Path.GetPoint(i + 1, p2.X, p2.Y, p2.z, 0)
                For k = 1 To TriangleCount
                    For e = 0 To 2
                        q1 = If(e = 0, Tr(k).A, If(e = 1, Tr(k).b, Tr(k).C))
                        q2 = If(e = 0, Tr(k).b, If(e = 1, Tr(k).C, Tr(k).A))
                        If SEGMENT_INTERSECT(p1.X, p1.Y, p2.X, p2.Y, q1.X, q1.Y, q2.X, q2.Y) Then
                            If Not LINE_INTERSECTION(p1.X, p1.Y, p2.X, p2.Y, q1.X, q1.Y, q2.X, q2.Y, xi, yi) Then
                                c.X = xi : c.Y = yi
                                f = cdist(p1, c) / cdist(p1, p2)
                                If f > 0 And f < 1 Then Cut(f) = c
                            End If
                        End If
                    Next
                Next
            End If
            For Each c In Cut.Values
                c.z = InterpolateZ(c.X, c.Y, c.z)
                Ret.GetPoint(Ret.Count, p2.X, p2.Y, p2.z, 0)
                If Ret.Count = 0 OrElse cdist(p2, c) > mZero Then Ret.AddVertex(c.X, c.Y, c.z, 0)
            Next
        Next
        GetCrossSection = Ret
    End Function

    ''' <summary>
    ''' Drops class property Index; the later ones move down by one.
    ''' </summary>
    Private Sub RemoveProperty(ByRef Index As Integer)
        Dim j As Integer
        If Index > ngrp Then Exit Sub
        For j = Index To ngrp - 1
            grp(j) = grp(j + 1)
        Next j
        ngrp = ngrp - 1
    End Sub

    ''' <summary>
    ''' Crossing of the path (x1, y1)-(x2, y2) with a level of Levels at height zLiv, the one
    ''' nearest to (x1, y1). When there is one, n goes up by one and LS(n) gets its height, point
    ''' and the level's direction there (radians, turned to read left to right; DirEst tells whether
    ''' the level runs eastward there). LS holds two crossings at most.
    ''' </summary>
    Private Sub GoSub_FindInt(ByRef iLiv As Integer, ByRef zLiv As Double, ByRef DirEst As Boolean,
                              ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double,
                              ByRef pM As Coord, ByRef n As Integer, ByRef LS() As label_type, ByRef Levels As Collection)
        Dim j As Integer, Best As Double = BIG, d As Double
        Dim a, b As Coord, Lv As PointList, Found As Boolean, Ang As Double
        If n >= UBound(LS) Then Exit Sub
        For iLiv = 1 To Levels.Count
            Lv = Levels(iLiv)
            If Math.Abs(Lv.Elevation - zLiv) < mZero Then
                For j = 1 To Lv.Count - 1
                    Lv.GetPoint(j, a.X, a.Y, a.z, 0)
                    Lv.GetPoint(j + 1, b.X, b.Y, b.z, 0)
                    If SEGMENT_INTERSECT(x1, y1, x2, y2, a.X, a.Y, b.X, b.Y) Then
                        If Not LINE_INTERSECTION(x1, y1, x2, y2, a.X, a.Y, b.X, b.Y, pM.X, pM.Y) Then
                            d = dist(x1, y1, pM.X, pM.Y)
                            If d < Best Then
                                Best = d : Found = True
                                LS(n + 1).Quota = zLiv
                                LS(n + 1).Pt = pM
                                LS(n + 1).Pt.z = zLiv
                                Ang = atan2(b.Y - a.Y, b.X - a.X)
                                DirEst = Math.Abs(Ang) <= PI_2
                                If Not DirEst Then Ang = Ang - Math.Sign(Ang) * Pi
                                LS(n + 1).Angle = Ang
                            End If
                        End If
                    End If
                Next
            End If
        Next
        If Found Then n = n + 1
    End Sub

    ''' <summary>
    ''' Slope line from A2, the end of segment A1-A2 of one level, square to that segment on the
    ''' side where the level at height DeltaZ (LstLiv row IndexPrec) is nearest: pA = A2, pB the
    ''' crossing with that level, pC the crossing with the level of row iLiv1 going on square to the
    ''' level at pB. The line (pA, pB[, pC]) is added to SL as a polyline; with no level reached
    ''' nothing is added.
    ''' </summary>
    Private Sub GoSub_GetPerpend(ByRef pM As Coord, ByRef pB As Coord, ByRef A1 As Coord, ByRef A2 As Coord,
                                 ByRef LstLiv(,) As Double, ByRef DirEst As Boolean, ByRef DeltaZ As Double,
                                 ByRef pA As Coord, ByRef SL As Collection, ByRef IndexPrec As Integer,
                                 ByRef iLiv1 As Integer, ByRef pC As Coord, ByRef Levels As Collection)
        Dim L As Double, Line As PointList, Dir As Coord, zLiv As Double
        L = cdist(A1, A2)
        If L = 0 Then Exit Sub
        ' A1-A2 lies on the level of the row just below IndexPrec (the rows are sorted by
        ' elevation). Past that level's end, or after a repeated last point (which leaves A2 at the
        ' origin), A2 is not on the level and no line starts there.
        zLiv = LstLiv(IndexPrec - 1, 1)
        If Not OnLevel(A2, zLiv, Levels) Then Exit Sub
        pA = A2 : pA.z = zLiv
        pM.X = -(A2.Y - A1.Y) / L : pM.Y = (A2.X - A1.X) / L
        Dir = pM
        If Not RayToLevel(pA, pM, LstLiv(IndexPrec, 1), Levels, pB, Dir) Then Exit Sub
        ' DirEst tells whether the line left on the left of A1-A2.
        DirEst = pM.X * (A1.Y - A2.Y) <= pM.Y * (A1.X - A2.X)
        Line = New PointList
        Line.Model = Triangulator.cEnumModel.tdPolyline
        Line.AddVertex(pA.X, pA.Y, pA.z, 0)
        Line.AddVertex(pB.X, pB.Y, DeltaZ, 0)
        ' Dir is the level's direction at pB; the line goes on square to it, away from pA.
        pM.X = -Dir.Y : pM.Y = Dir.X
        If pM.X * (pB.X - pA.X) + pM.Y * (pB.Y - pA.Y) < 0 Then pM.X = -pM.X : pM.Y = -pM.Y
        If RayOnLevel(pB, pM, LstLiv(iLiv1, 1), Levels, pC, Dir) Then Line.AddVertex(pC.X, pC.Y, LstLiv(iLiv1, 1), 0)
        SL.Add(Line)
    End Sub

    ''' <summary>
    ''' True when P lies in plan on a segment of a level at height z (within mZero).
    ''' </summary>
    Private Function OnLevel(ByRef P As Coord, ByVal z As Double, ByRef Levels As Collection) As Boolean
        Dim i, j As Integer, Lv As PointList, a, b As Coord
        For i = 1 To Levels.Count
            Lv = Levels(i)
            If Math.Abs(Lv.Elevation - z) < mZero Then
                For j = 1 To Lv.Count - 1
                    Lv.GetPoint(j, a.X, a.Y, a.z, 0)
                    Lv.GetPoint(j + 1, b.X, b.Y, b.z, 0)
                    If cdist(a, P) + cdist(P, b) - cdist(a, b) < mZero Then OnLevel = True
                Next
            End If
        Next
    End Function

    ''' <summary>
    ''' Nearest crossing, either way along the line through P with direction u, with a level at
    ''' height z; Dir gets the level's unit direction there.
    ''' </summary>
    Private Function RayToLevel(ByRef P As Coord, ByRef u As Coord, ByVal z As Double, ByRef Levels As Collection, ByRef Hit As Coord, ByRef Dir As Coord) As Boolean
        Dim Back As Coord, HitB As Coord, DirB As Coord, a As Boolean, b As Boolean
        Back.X = -u.X : Back.Y = -u.Y
        a = RayOnLevel(P, u, z, Levels, Hit, Dir)
        b = RayOnLevel(P, Back, z, Levels, HitB, DirB)
        If b And (Not a OrElse cdist(P, HitB) < cdist(P, Hit)) Then Hit = HitB : Dir = DirB : u = Back
        RayToLevel = a Or b
    End Function

    ''' <summary>
    ''' Nearest crossing ahead of P along the unit direction u with a level at height z.
    ''' </summary>
    Private Function RayOnLevel(ByRef P As Coord, ByRef u As Coord, ByVal z As Double, ByRef Levels As Collection, ByRef Hit As Coord, ByRef Dir As Coord) As Boolean
        Dim i, j As Integer, Lv As PointList, a, b As Coord, den, t, s, Best As Double
        Best = BIG
        For i = 1 To Levels.Count
            Lv = Levels(i)
            If Math.Abs(Lv.Elevation - z) < mZero Then
                For j = 1 To Lv.Count - 1
                    Lv.GetPoint(j, a.X, a.Y, a.z, 0)
                    Lv.GetPoint(j + 1, b.X, b.Y, b.z, 0)
                    den = u.X * (b.Y - a.Y) - u.Y * (b.X - a.X)
                    If den <> 0 Then
                        ' t runs along the ray, s along the level's segment (0 to 1).
                        t = ((a.X - P.X) * (b.Y - a.Y) - (a.Y - P.Y) * (b.X - a.X)) / den
                        s = ((a.X - P.X) * u.Y - (a.Y - P.Y) * u.X) / den
                        If t > mZero And t < Best And s >= 0 And s <= 1 Then
                            Best = t
                            Hit.X = P.X + t * u.X : Hit.Y = P.Y + t * u.Y : Hit.z = z
                            Dir.X = (b.X - a.X) / cdist(a, b) : Dir.Y = (b.Y - a.Y) / cdist(a, b)
                        End If
                    End If
                Next
            End If
        Next
        RayOnLevel = Best < BIG
    End Function

    ''' <summary>
    ''' Adds every two-point line of pc1 (made by TriangleIntersectTriangle2D) to MR; cp1 is the
    ''' number of lines in MR.
    ''' </summary>
    Private Sub GoSub_AddLines(ByRef pc1 As Collection, ByRef cLin As Integer, ByRef S1 As Coord, ByRef S2 As Coord, ByRef cp1 As Integer, ByRef MR() As rkMLine)
        Dim pl As PointList
        For cLin = 1 To pc1.Count
            pl = pc1(cLin)
            pl.GetPoint(1, S1.X, S1.Y, S1.z, 0)
            pl.GetPoint(2, S2.X, S2.Y, S2.z, 0)
            cp1 = cp1 + 1
            ReDim Preserve MR(cp1)
            MR(cp1).v1 = S1
            MR(cp1).v2 = S2
            MR(cp1).Flag = 0
        Next
    End Sub

End Class
