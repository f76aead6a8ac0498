''' <summary>
''' Geometry of triangles and planes in space.
''' </summary>
Module modGeometria

    ''' <summary>
    ''' Segment where triangle 1 and triangle 2 cross. Returns 1 and the segment's ends in
    ''' (xI1, yI1, zI1) - (xI2, yI2, zI2) when they cross along a segment of some length; returns 0
    ''' and leaves the ends unchanged when they are apart, touch at one point only or lie in one
    ''' plane. Code comes back as 0 for a crossing, 1 for coplanar triangles and 2 otherwise.
    ''' </summary>
    Public Function Int_Triangle_Triangle(ByRef t1x1 As Double, ByRef t1y1 As Double, ByRef t1z1 As Double,
                                          ByRef t1x2 As Double, ByRef t1y2 As Double, ByRef t1z2 As Double,
                                          ByRef t1x3 As Double, ByRef t1y3 As Double, ByRef t1z3 As Double,
                                          ByRef t2x1 As Double, ByRef t2y1 As Double, ByRef t2z1 As Double,
                                          ByRef t2x2 As Double, ByRef t2y2 As Double, ByRef t2z2 As Double,
                                          ByRef t2x3 As Double, ByRef t2y3 As Double, ByRef t2z3 As Double,
                                          ByRef xI1 As Double, ByRef yI1 As Double, ByRef zI1 As Double,
                                          ByRef xI2 As Double, ByRef yI2 As Double, ByRef zI2 As Double,
                                          ByRef Code As Integer) As Integer
        Dim T1() As Coord = {NewCoord(t1x1, t1y1, t1z1), NewCoord(t1x2, t1y2, t1z2), NewCoord(t1x3, t1y3, t1z3)}
        Dim T2() As Coord = {NewCoord(t2x1, t2y1, t2z1), NewCoord(t2x2, t2y2, t2z2), NewCoord(t2x3, t2y3, t2z3)}
        Dim A1, B1, A2, B2, d As Coord
        Dim s(3) As Double, lo As Double, hi As Double, PLo As Coord, PHi As Coord

        Code = 2
        Select Case CutByPlane(T1, T2, A1, B1)
            Case 0 : Return 0
            Case -1 : Code = 1 : Return 0
        End Select
        If CutByPlane(T2, T1, A2, B2) <> 1 Then Return 0

        ' Both cuts lie on the line where the two planes meet; their overlap along it is the answer.
        d = CrossProduct(Minus(T1(1), T1(0)), Minus(T1(2), T1(0)))
        d = CrossProduct(d, CrossProduct(Minus(T2(1), T2(0)), Minus(T2(2), T2(0))))
        s(0) = DotProduct(d, A1) : s(1) = DotProduct(d, B1)
        s(2) = DotProduct(d, A2) : s(3) = DotProduct(d, B2)
        If Math.Min(s(0), s(1)) >= Math.Min(s(2), s(3)) Then
            lo = Math.Min(s(0), s(1)) : PLo = If(s(0) <= s(1), A1, B1)
        Else
            lo = Math.Min(s(2), s(3)) : PLo = If(s(2) <= s(3), A2, B2)
        End If
        If Math.Max(s(0), s(1)) <= Math.Max(s(2), s(3)) Then
            hi = Math.Max(s(0), s(1)) : PHi = If(s(0) >= s(1), A1, B1)
        Else
            hi = Math.Max(s(2), s(3)) : PHi = If(s(2) >= s(3), A2, B2)
        End If
        If hi <= lo OrElse cdist3(PLo, PHi) < 0.000001 Then Return 0

        xI1 = PLo.X : yI1 = PLo.Y : zI1 = PLo.z
        xI2 = PHi.X : yI2 = PHi.Y : zI2 = PHi.z
        Code = 0
        Return 1
    End Function

    ''' <summary>
    ''' Where triangle T meets the plane of triangle P: 1 with the piece from A to B (one point when
    ''' T only touches it), 0 when T lies on one side and -1 when T lies in the plane.
    ''' </summary>
    Private Function CutByPlane(ByRef T() As Coord, ByRef P() As Coord, ByRef A As Coord, ByRef B As Coord) As Integer
        Dim n As Coord = CrossProduct(Minus(P(1), P(0)), Minus(P(2), P(0)))
        Dim dv(2) As Double, i As Integer, j As Integer, k As Integer
        Dim Tol As Double = 0.000000001 * Math.Sqrt(DotProduct(n, n)) * (1 + cdist3(T(0), P(0)))
        Dim Pts(3) As Coord
        For i = 0 To 2
            dv(i) = DotProduct(n, Minus(T(i), P(0)))
            If Math.Abs(dv(i)) < Tol Then dv(i) = 0
        Next
        If dv(0) = 0 And dv(1) = 0 And dv(2) = 0 Then Return -1
        If (dv(0) > 0 And dv(1) > 0 And dv(2) > 0) Or (dv(0) < 0 And dv(1) < 0 And dv(2) < 0) Then Return 0
        For i = 0 To 2
            j = (i + 1) Mod 3
            If dv(i) = 0 Then
                Pts(k) = T(i) : k += 1
            ElseIf dv(j) <> 0 And Math.Sign(dv(i)) <> Math.Sign(dv(j)) Then
                Pts(k) = Plus(T(i), Scale(Minus(T(j), T(i)), dv(i) / (dv(i) - dv(j)))) : k += 1
            End If
        Next
        If k = 0 Then Return 0
        A = Pts(0)
        B = Pts(k - 1)
        Return 1
    End Function

    ''' <summary>
    ''' Area of the triangle in space.
    ''' </summary>
    Public Sub triangle_area_3d(ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double,
                                ByRef x2 As Double, ByRef y2 As Double, ByRef z2 As Double,
                                ByRef x3 As Double, ByRef y3 As Double, ByRef z3 As Double, ByRef Area As Double)
        Dim n As Coord = CrossProduct(NewCoord(x2 - x1, y2 - y1, z2 - z1), NewCoord(x3 - x1, y3 - y1, z3 - z1))
        Area = 0.5 * Math.Sqrt(DotProduct(n, n))
    End Sub

    ''' <summary>
    ''' The plane through three points as a x + b y + c z + d = 0, (a, b, c) being the normal
    ''' (P2 - P1) x (P3 - P1).
    ''' </summary>
    Public Sub plane_exp2imp_3d(ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double,
                                ByRef x2 As Double, ByRef y2 As Double, ByRef z2 As Double,
                                ByRef x3 As Double, ByRef y3 As Double, ByRef z3 As Double,
                                ByRef a As Double, ByRef b As Double, ByRef c As Double, ByRef d As Double)
        Dim n As Coord = CrossProduct(NewCoord(x2 - x1, y2 - y1, z2 - z1), NewCoord(x3 - x1, y3 - y1, z3 - z1))
        a = n.X : b = n.Y : c = n.z
        d = -(a * x1 + b * y1 + c * z1)
    End Sub

    ''' <summary>
    ''' Volume between the triangle A B C and the heights zpA, zpB, zpC below its corners: the plan
    ''' area times the mean of z - zp. Positive where the triangle lies above (cut), negative where
    ''' it lies below (fill).
    ''' </summary>
    Public Function VolumeTroncoPrismaTriang(ByRef xA As Double, ByRef yA As Double, ByRef zA As Double, ByRef zpA As Double,
                                             ByRef xB As Double, ByRef yB As Double, ByRef zB As Double, ByRef zpB As Double,
                                             ByRef xC As Double, ByRef yC As Double, ByRef zC As Double, ByRef zpC As Double) As Double
        Dim PlanArea As Double = Math.Abs((xB - xA) * (yC - yA) - (xC - xA) * (yB - yA)) / 2
        VolumeTroncoPrismaTriang = PlanArea * ((zA - zpA) + (zB - zpB) + (zC - zpC)) / 3
    End Function

    Private Function NewCoord(ByVal X As Double, ByVal Y As Double, ByVal z As Double) As Coord
        NewCoord.X = X : NewCoord.Y = Y : NewCoord.z = z
    End Function

    Private Function Minus(ByVal A As Coord, ByVal B As Coord) As Coord
        Minus = NewCoord(A.X - B.X, A.Y - B.Y, A.z - B.z)
    End Function

    Private Function Plus(ByVal A As Coord, ByVal B As Coord) As Coord
        Plus = NewCoord(A.X + B.X, A.Y + B.Y, A.z + B.z)
    End Function

    Private Function Scale(ByVal A As Coord, ByVal f As Double) As Coord
        Scale = NewCoord(A.X * f, A.Y * f, A.z * f)
    End Function

End Module
