' Holds a 1-based array of 3D vertices, Vert(1..Count), which can be scattered points, a line or a
' closed outline according to Model, together with a bounding box, per-vertex property groups and
' class-level key/value properties. AddVertex is the usual way in: it grows Vert, gives each
' vertex its position as t when no t is passed, and widens the box. Several methods that delete or
' move vertices then call UpdateBounds, which drops property groups flagged deleted and rebuilds
' the box. The vertex t field also marks deletions: -1 in Decimate, CheckForDuplicates and Reduce
' mode 1, and 1.0E+30 in Reduce modes 2 and 3. The other methods derive geometry from Vert (areas,
' planes, hulls, intersections, offsets, meshes) or move it to and from binary, text and DXF
' files, and Option Compare Text makes the string key lookups case-insensitive.
Option Compare Text

Imports System.Runtime.InteropServices

<ProgId("PointList_NET.PointList")>
Public Class PointList
    ''' <summary>
    ''' Vertices are stored from index 1; slot 0 is allocated but never read. Count, not the array's
    ''' upper bound, tells how many entries are live.
    ''' </summary>
    Dim Vert() As Coord
    ''' <summary>
    ''' Bounding box of the vertices, widened one vertex at a time by AddVertex and rebuilt from
    ''' scratch by UpdateBounds. MC sizes its grid from it, Reduce checks its tolerance against its
    ''' width and height, KrigeSet derives a default radius from it, and GetConvexHull falls back to
    ''' it.
    ''' </summary>
    Dim Bx As Box3D
    ''' <summary>
    ''' Property groups addressed by vertex index through PointProperty, ngrp of them in use from
    ''' index 1. A group flagged deleted stays in place until UpdateBounds shifts the later groups
    ''' down, so group indices keep matching vertex indices only when the vertices are compacted in
    ''' the same pass.
    ''' </summary>
    Dim grp() As attr_grp_type
    Dim ngrp As Integer
    ''' <summary>
    ''' Class-level key/value pairs read and written by ClassProperty, ncpr of them from index 1.
    ''' EsportaTxt writes them as text, and the binary formats store them after the groups.
    ''' </summary>
    Dim cProp() As attr_type
    Dim ncpr As Integer
    Public Model As Triangulator.cEnumModel
    Public Elevation As Double
    ''' <summary>
    ''' Number of live vertices. It is public, and InsertVertex, Decimate, Reduce, ResizePolyLine
    ''' and OffSet rewrite it directly, so it must stay equal to the number of filled slots in Vert.
    ''' </summary>
    Public Count As Integer
    ''' <summary>
    ''' Only Reduce resets this to ecNoErrors at the start; other methods set it on failure and
    ''' leave it unchanged on success.
    ''' </summary>
    Public LastErrorCode As Triangulator.cExitCodes
    Public Selected As Boolean
    Public Color As Integer
    Public Tag As Object
    ''' <summary>
    ''' Collects the parts of Me's edges inside PLPolygon and the parts of PLPolygon's edges inside
    ''' Me, then joins them with LinesToPointList. An edge with both ends inside is kept whole. One
    ''' with a single end inside is cut at the first crossing. One with both ends outside keeps the
    ''' span between its first and second crossings, and is left out when there is no second.
    ''' </summary>
    Public Function BooleanXOR(ByRef PLPolygon As PointList) As PointList
        Dim idx, idxC As Integer
        Dim VT(1), tmpPt As Coord
        Dim iBndry, jBndry As Boolean
        Dim NumberOfIntersection As Integer
        ' prto is 1-based like Vert and is filled through GetPoint so the second pass can walk
        ' PLPolygon's edges as plain coordinates. Its Z values come along, but only X and Y are
        ' tested.
        Dim prto(PLPolygon.Count) As Coord
        Dim mLin() As rkMLine
        Dim cLin As Integer
        For idx = 1 To PLPolygon.Count
            PLPolygon.GetPoint(idx, prto(idx).X, prto(idx).Y, prto(idx).Z)
        Next
        For idx = 1 To Me.Count - 1
            iBndry = False
            jBndry = False
            VT(0) = Vert(idx)
            VT(1) = Vert(idx + 1)
            ' A vertex within 0.001 of one of PLPolygon's vertices counts as inside outright, so
            ' corners shared by the two outlines do not depend on how IsPointInside treats its
            ' boundary.
            If PLPolygon.FindPoint(VT(0).X, VT(0).Y, 0.001) > 0 Then
                iBndry = True
            Else
                iBndry = PLPolygon.IsPointInside(VT(0).X, VT(0).Y)
            End If
            If PLPolygon.FindPoint(VT(1).X, VT(1).Y, 0.001) > 0 Then
                jBndry = True
            Else
                jBndry = PLPolygon.IsPointInside(VT(1).X, VT(1).Y)
            End If
            ' Each kept piece becomes one entry of mLin, which grows one slot at a time. The four
            ' branches cover both ends in, start in only, end in only, and neither in.
            If iBndry And jBndry Then
                cLin = cLin + 1
                ReDim Preserve mLin(cLin)
                mLin(cLin).v1 = VT(0)
                mLin(cLin).v2 = VT(1)
            ElseIf iBndry And Not jBndry Then
                ' The last argument asks for the first crossing met while walking PLPolygon's
                ' edges in stored order. When the edge crosses more than once, that is not
                ' necessarily the crossing nearest VT(0). Only X and Y of tmpPt are refreshed
                ' here.
                If PLPolygon.GetIntersectingPoint(VT(0).X, VT(0).Y, VT(1).X, VT(1).Y,
                                                 tmpPt.X, tmpPt.Y,, 0, 0, 1) Then
                    cLin = cLin + 1
                    ReDim Preserve mLin(cLin)
                    mLin(cLin).v1 = VT(0)
                    mLin(cLin).v2 = tmpPt
                End If
            ElseIf Not iBndry And jBndry Then
                If PLPolygon.GetIntersectingPoint(VT(0).X, VT(0).Y, VT(1).X, VT(1).Y,
                                          tmpPt.X, tmpPt.Y,, 0, 0, 1) Then
                    cLin = cLin + 1
                    ReDim Preserve mLin(cLin)
                    mLin(cLin).v1 = tmpPt
                    mLin(cLin).v2 = VT(1)
                End If
            Else
                ' The slot is claimed as soon as the first crossing is found. If no second
                ' crossing exists, cLin is stepped back so the half-filled slot is not counted,
                ' and the next piece overwrites it.
                If PLPolygon.GetIntersectingPoint(VT(0).X, VT(0).Y, VT(1).X, VT(1).Y,
                                          tmpPt.X, tmpPt.Y,, 0, 0, 1) Then
                    cLin = cLin + 1
                    ReDim Preserve mLin(cLin)
                    mLin(cLin).v1 = tmpPt
                    If PLPolygon.GetIntersectingPoint(VT(0).X, VT(0).Y, VT(1).X, VT(1).Y,
                                                    tmpPt.X, tmpPt.Y,, 0, 0, 2) Then
                        mLin(cLin).v2 = tmpPt
                    Else
                        cLin = cLin - 1
                    End If
                End If
            End If
        Next idx
        ' Second pass with the roles swapped: PLPolygon's edges are clipped against Me. There is
        ' no vertex-coincidence test here, so a PLPolygon vertex lying on Me's boundary is
        ' classified by IsPointInside alone.
        For idx = 1 To PLPolygon.Count - 1
            VT(0) = prto(idx)
            VT(1) = prto(idx + 1)
            iBndry = IsPointInside(VT(0).X, VT(0).Y)
            jBndry = IsPointInside(VT(1).X, VT(1).Y)
            If iBndry And jBndry Then
                cLin = cLin + 1
                ReDim Preserve mLin(cLin)
                mLin(cLin).v1 = VT(0)
                mLin(cLin).v2 = VT(1)
            ElseIf iBndry And Not jBndry Then
                If GetIntersectingPoint(VT(0).X, VT(0).Y, VT(1).X, VT(1).Y,
                                                 tmpPt.X, tmpPt.Y,, 0, 0, 1) Then
                    cLin = cLin + 1
                    ReDim Preserve mLin(cLin)
                    mLin(cLin).v1 = VT(0)
                    mLin(cLin).v2 = tmpPt
                End If
            ElseIf Not iBndry And jBndry Then
                If GetIntersectingPoint(VT(0).X, VT(0).Y, VT(1).X, VT(1).Y,
                                          tmpPt.X, tmpPt.Y,, 0, 0, 1) Then
                    cLin = cLin + 1
                    ReDim Preserve mLin(cLin)
                    mLin(cLin).v1 = tmpPt
                    mLin(cLin).v2 = VT(1)
                End If
            Else
                If GetIntersectingPoint(VT(0).X, VT(0).Y, VT(1).X, VT(1).Y,
                                          tmpPt.X, tmpPt.Y,, 0, 0, 1) Then
                    cLin = cLin + 1
                    ReDim Preserve mLin(cLin)
                    mLin(cLin).v1 = tmpPt
                    If GetIntersectingPoint(VT(0).X, VT(0).Y, VT(1).X, VT(1).Y,
                                                    tmpPt.X, tmpPt.Y,, 0, 0, 2) Then
                        mLin(cLin).v2 = tmpPt
                    Else
                        cLin = cLin - 1
                    End If
                End If
            End If
        Next idx
        ' mLin(1..cLin) holds the unordered segments from both passes, and LinesToPointList joins
        ' them into the result.
        BooleanXOR = LinesToPointList(mLin, cLin)
    End Function
    ''' <summary>
    ''' Returns a tdPoint list whose vertex i is Me's vertex i minus Pt's vertex i, component by
    ''' component. For example, (10, 5, 2) minus (7, 5, 3) gives (3, 0, -1). When the counts differ
    ''' nothing is assigned, and the result is Nothing.
    ''' </summary>
    Public Function ComparePointLists(ByRef Pt As PointList) As PointList
        Dim i As Integer
        Dim ret As New PointList
        If Me.Count = Pt.Count Then
            ret.Model = Triangulator.cEnumModel.tdPoint
            Dim cPT(Me.Count) As Coord
            For i = 1 To Me.Count
                Pt.GetPoint(i, cPT(i).X, cPT(i).Y, cPT(i).Z)
                cPT(i).X = Vert(i).X - cPT(i).X
                cPT(i).Y = Vert(i).Y - cPT(i).Y
                cPT(i).Z = Vert(i).Z - cPT(i).Z
                ret.AddVertex(cPT(i).X, cPT(i).Y, cPT(i).Z)
            Next i
            ComparePointLists = ret
            ' Clearing the local variable does not affect the list already assigned to the return
            ' value.
            ret = Nothing
        End If
    End Function
    ''' <summary>
    ''' Outputs the centroid in cx, cy, cz and the unit least-squares normal in vx, vy, vz.
    ''' vD(1..Count) receives each vertex's signed distance from the plane through the centroid. An
    ''' empty list returns with every output untouched.
    ''' </summary>
    Public Sub GetBestFitPlane(ByRef vD() As Double, ByRef cx As Double, ByRef cy As Double, ByRef cz As Double, ByRef vx As Double, ByRef vy As Double, ByRef vz As Double)
        Dim xmax, xmin, ymax, ymin As Integer
        Dim MaxD, MinD, maxD1, minD1 As Double
        Dim VertD As Short
        Dim i As Integer
        Dim v1, v2, p0, vLSP As Coord
        If Me.Count = 0 Then Exit Sub
        p0.X = 0
        p0.Y = 0
        p0.Z = 0
        For i = 1 To Me.Count
            p0.X = Vert(i).X + p0.X
            p0.Y = Vert(i).Y + p0.Y
            p0.Z = Vert(i).Z + p0.Z
        Next i
        p0.X = p0.X / Me.Count
        p0.Y = p0.Y / Me.Count
        p0.Z = p0.Z / Me.Count
        cx = p0.X
        cy = p0.Y
        cz = p0.Z
        ' Cross product of (Vert(1) - Vert(3)) and (Vert(2) - Vert(3)), so the list needs at least
        ' three vertices. Its only lasting effect is the test below: when the first three vertices
        ' are collinear its length is 0, and the routine leaves after setting just the centroid.
        v1.X = (Vert(1).Y - Vert(3).Y) * (Vert(2).Z - Vert(3).Z) - (Vert(2).Y - Vert(3).Y) * (Vert(1).Z - Vert(3).Z)
        v1.Y = (Vert(2).Z - Vert(3).Z) * (Vert(1).X - Vert(3).X) - (Vert(1).Z - Vert(3).Z) * (Vert(2).X - Vert(3).X)
        v1.Z = (Vert(1).X - Vert(3).X) * (Vert(2).Y - Vert(3).Y) - (Vert(2).X - Vert(3).X) * (Vert(1).Y - Vert(3).Y)
        Dim v As Double
        v = Math.Sqrt((v1.X ^ 2 + v1.Y ^ 2 + v1.Z ^ 2))
        If v <= 0 Then Exit Sub
        v2.X = v1.X / v
        v2.Y = -v1.Y / v
        v2.Z = v1.Z / v
        vx = v1.X
        vy = v1.Y
        vz = v1.Z
        ' The reported normal comes from the scatter of all the vertices, not from the first
        ' three.
        vLSP = LeastSquarePlane()
        vx = vLSP.X
        vy = vLSP.Y
        vz = vLSP.Z
        ReDim vD(Me.Count)
        For i = 1 To Me.Count
            ' Dot product of the unit normal with the vertex's offset from the centroid, which is
            ' its signed distance from the plane. For example, normal (0, 0, 1), centroid Z 10 and
            ' vertex Z 12 give 2, and a vertex on the other side gives a negative value.
            v1.X = vLSP.X * (Vert(i).X - p0.X)
            v1.Y = vLSP.Y * (Vert(i).Y - p0.Y)
            v1.Z = vLSP.Z * (Vert(i).Z - p0.Z)
            vD(i) = v1.X + v1.Y + v1.Z
        Next i
        MinD = vD(1)
        MaxD = vD(1)
        xmin = Vert(1).X
        ymin = Vert(1).Y
        xmax = Vert(1).X
        ymax = Vert(1).Y
        minD1 = vD(1)
        maxD1 = vD(1)
        For i = 1 To Me.Count
            If vD(i) < MinD Then
                MinD = vD(i)
            End If
            If vD(i) > MaxD Then
                MaxD = vD(i)
            End If
            If vD(i) > maxD1 Then
                maxD1 = vD(i)
            End If
            If vD(i) < minD1 Then
                minD1 = vD(i)
            End If
            If Vert(i).X < xmin Then
                xmin = Vert(i).X
                VertD = i
            End If
            If Vert(i).Y < ymin Then
                ymin = Vert(i).Y
                VertD = i
            End If
            If Vert(i).X > xmax Then
                xmax = Vert(i).X
                VertD = i
            End If
            If Vert(i).Y > ymax Then
                ymax = Vert(i).Y
                VertD = i
            End If
        Next i
    End Sub
    ''' <summary>
    ''' area is the absolute shoelace area of the XY outline, and MidElevation is the plain mean of
    ''' the vertex Z values. Vertices 1..Count are treated as a ring: after the consecutive edges,
    ''' the edge from the last vertex back to the first is added, which contributes 0 when the
    ''' outline already repeats its first vertex.
    ''' </summary>
    Public Sub GetSurfaceArea(ByRef area As Double, ByRef MidElevation As Double)
        Dim cc(2) As Coord
        Dim es As Double
        Dim nD As Double
        Dim se As Double
        Dim sn As Double
        Dim eo As Double
        Dim nO As Double
        Dim ep As Double
        Dim np As Double
        Dim dst As Double
        Dim perim As Double
        Dim i As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim sup As Double
        Dim tmpz As Double
        sup = 0
        perim = 0
        For i = 1 To Count - 1
            i1 = i
            i2 = i + 1
            GoSub_Calc(sup, i1, i2, es, nD, se, sn, eo, nO, ep, np, dst, perim)
        Next i
        i1 = Count
        i2 = 1
        GoSub_Calc(sup, i1, i2, es, nD, se, sn, eo, nO, ep, np, dst, perim)
        tmpz = 0
        For i = 1 To Count
            tmpz = tmpz + Vert(i).Z
        Next i
        MidElevation = tmpz / Count
        area = Math.Abs(sup)
    End Sub
    ''' <summary>
    ''' Adds one edge's trapezoid term, (y1 + y2)(x1 - x2) / 2, to sup. Summed over a ring this is
    ''' the signed area, positive for one winding and negative for the other, which is why
    ''' GetSurfaceArea takes the absolute value. For the unit square (0,0), (1,0), (1,1), (0,1),
    ''' only the edge from (1,1) to (0,1) contributes: (1 + 1)(1 - 0) / 2 = 1. The call also adds
    ''' the edge length to perim and updates the running sums se and sn.
    ''' </summary>
    Private Sub GoSub_Calc(ByRef sup As Double, ByRef i1 As Integer, ByRef i2 As Integer, ByRef es As Double, ByRef nD As Double,
                           ByRef se As Double, ByRef sn As Double, ByRef eo As Double, ByRef nO As Double, ByRef ep As Double,
                           ByRef np As Double, ByRef dst As Double, ByRef perim As Double)
        sup = sup + (Vert(i1).Y + Vert(i2).Y) * (Vert(i1).X - Vert(i2).X) / 2
        es = Vert(i1).X - Vert(i2).X
        nD = Vert(i1).Y - Vert(i2).Y
        se = se + es / 6 * (Vert(i1).Y ^ 2 + Vert(i1).Y * Vert(i2).Y + Vert(i2).Y ^ 2)
        sn = sn + nD / 6 * (Vert(i1).X ^ 2 + Vert(i1).X * Vert(i2).X + Vert(i2).X ^ 2)
        eo = Vert(i1).X
        nO = Vert(i1).Y
        ep = Vert(i2).X
        np = Vert(i2).Y
        dst = dist(eo, nO, ep, np)
        perim = perim + dst
    End Sub
    ''' <summary>
    ''' Centres the vertices on their mean and sums the symmetric 3x3 scatter matrix of dx, dy and
    ''' dz products into Z, using indices 1..3 with slot 0 unused. Jacobi fills ATWA from that
    ''' matrix, and the third column of ATWA, scaled to unit length, is returned as the plane
    ''' normal.
    ''' </summary>
    Private Function LeastSquarePlane() As Coord
        Dim vNormRT As Coord
        Dim ATWA(0 To 3, 0 To 3) As Double
        Dim Z(0 To 3, 0 To 3) As Double
        Dim x(0 To 3) As Double
        Dim u As Integer
        Dim v As Integer
        Dim i As Integer
        Dim dx As Double
        Dim dy As Double
        Dim dz As Double
        Dim dX_mean As Double
        Dim dY_mean As Double
        Dim dZ_mean As Double
        Dim ZA As Double
        Dim ZB As Double
        Dim ZC As Double
        Dim ZD As Double
        Dim XA As Double
        Dim XB As Double
        Dim XC As Double
        Dim XD As Double
        Dim YA As Double
        Dim YB As Double
        Dim YC As Double
        Dim YD As Double
        Dim RT As Double
        Dim RTX As Double
        Dim RTY As Double
        Dim c0 As Double
        Dim c1 As Double
        Dim c2 As Double
        Dim iteration As Double
        For u = 1 To 3
            For v = 1 To 3
                Z(u, v) = 0
                ATWA(u, v) = 0
            Next v
        Next u
        Dim i0 As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        For i = 1 To Me.Count
            dX_mean = dX_mean + Vert(i).X
            dY_mean = dY_mean + Vert(i).Y
            dZ_mean = dZ_mean + Vert(i).Z
        Next i
        dX_mean = dX_mean / Me.Count
        dY_mean = dY_mean / Me.Count
        dZ_mean = dZ_mean / Me.Count
        For i = 1 To Me.Count
            dx = Vert(i).X - dX_mean
            dy = Vert(i).Y - dY_mean
            dz = Vert(i).Z - dZ_mean
            Z(1, 1) = Z(1, 1) + (dx * dx)
            Z(2, 1) = Z(2, 1) + (dx * dy)
            Z(3, 1) = Z(3, 1) + (dx * dz)
            Z(1, 2) = Z(1, 2) + (dx * dy)
            Z(2, 2) = Z(2, 2) + (dy * dy)
            Z(3, 2) = Z(3, 2) + (dy * dz)
            Z(1, 3) = Z(1, 3) + (dx * dz)
            Z(2, 3) = Z(2, 3) + (dy * dz)
            Z(3, 3) = Z(3, 3) + (dz * dz)
        Next i
        x(1) = c0
        x(2) = c1
        x(3) = c2
        Jacobi(Z, x, ATWA, i0, i1)
        XA = ATWA(1, 1)
        YA = ATWA(2, 1)
        ZA = ATWA(3, 1)
        XB = ATWA(1, 2)
        YB = ATWA(2, 2)
        ZB = ATWA(3, 2)
        XC = ATWA(1, 3)
        YC = ATWA(2, 3)
        ZC = ATWA(3, 3)
        RT = Math.Sqrt((XA ^ 2 + YA ^ 2 + ZA ^ 2))
        RTX = Math.Sqrt((XB ^ 2 + YB ^ 2 + ZB ^ 2))
        RTY = Math.Sqrt((XC ^ 2 + YC ^ 2 + ZC ^ 2))
        ' Dividing by RTY, the length of that third column, makes the normal a unit vector.
        ' GetBestFitPlane relies on this when it reads dot products as distances.
        vNormRT.X = XC / RTY
        vNormRT.Y = YC / RTY
        vNormRT.Z = ZC / RTY
        LeastSquarePlane = vNormRT
    End Function
    ''' <summary>
    ''' Copies the outline's XY into tmpPt(1..Count) and appends the first vertex again, so Inside
    ''' always receives a closed ring, even when the outline already repeats its first vertex. Only
    ''' fg values above 1 are reported as inside.
    ''' </summary>
    Public Function IsPointInside(ByRef X As Double, ByRef Y As Double) As Boolean
        Dim tmpPt(Me.Count + 1) As XY
        Dim i As Integer
        Dim fg As Short
        For i = 1 To Me.Count
            tmpPt(i).X = Vert(i).X
            tmpPt(i).Y = Vert(i).Y
        Next i
        tmpPt(Count + 1) = tmpPt(1)
        Inside(tmpPt, Count + 1, X, Y, fg)
        IsPointInside = fg > 1
    End Function
    ''' <summary>
    ''' Samples a regular 3D grid of spacing Res, storing at each node its distance to the nearest
    ''' vertex. It then passes the grid to GenerateTriangles with an iso level just above the
    ''' smallest distance found and copies the triangles into a new TriangleMesh. Returns Nothing
    ''' when no triangle is produced.
    ''' </summary>
    Public Function MC(ByRef Res As Double) As TriangleMesh
        Dim nX, nY, nZ As Integer
        Dim MinD As Double
        Dim cPnt As Coord
        Dim Kw As Double
        Dim Rad As Double
        Dim MaxD As Double
        Dim dD As Double
        Dim Iso As Double
        Dim mx As Double
        Dim mn As Double
        Dim Sig As Double
        Dim Wt As Double
        Dim i, j, k As Short
        Dim tmpPt As Coord
        Dim Idx As Integer
        Dim NumberOfTriangle As Integer
        Dim NumberOfvertex As Integer
        Dim VTemp(0 To 11) As Double
        Dim XYZVal(,,) As Double
        Dim Triangle(400000) As MC_Triangle
        Dim Mesh As TriangleMesh

        ' Rad is the search radius of the distance field. It also sets the padding below: each
        ' side of the box moves out by |Res - Rad| / 2.
        Rad = 20

        ' Node counts come from the unpadded box, while node positions start at the padded
        ' minimum. For example, X from 0 to 100 with Res 10 gives nX = 11 and padding |10 - 20| /
        ' 2 = 5, so nodes sit at -5, 5, ..., 95.
        nX = CInt(Int((Bx.Max.X - Bx.Min.X) / Res) + 1)
        nY = CInt(Int((Bx.Max.Y - Bx.Min.Y) / Res) + 1)
        nZ = CInt(Int((Bx.Max.Z - Bx.Min.Z) / Res) + 1)


        ' VTemp is the parameter block handed to GenerateTriangles: slots 1-3 hold node counts,
        ' 4-6 the grid origin, 7-9 the spacing, and 10-11 the smallest and largest distance kept.
        ' Slot 0 is unused.
        VTemp(1) = nX
        VTemp(2) = nY
        VTemp(3) = nZ
        VTemp(7) = Res
        VTemp(8) = Res
        VTemp(9) = Res


        Dim GridBBox As Box3D
        GridBBox = Bx
        GridBBox.Min.X = GridBBox.Min.X - (Math.Abs(Res - Rad) * 0.5)
        GridBBox.Min.Y = GridBBox.Min.Y - (Math.Abs(Res - Rad) * 0.5)
        GridBBox.Min.Z -= (Math.Abs(Res - Rad) * 0.5)
        GridBBox.Max.X = GridBBox.Max.X + (Math.Abs(Res - Rad) * 0.5)
        GridBBox.Max.Y = GridBBox.Max.Y + (Math.Abs(Res - Rad) * 0.5)
        GridBBox.Max.Z += (Math.Abs(Res - Rad) * 0.5)
        ' The surface is placed on the grid that the field is sampled on.
        VTemp(4) = GridBBox.Min.X
        VTemp(5) = GridBBox.Min.Y
        VTemp(6) = GridBBox.Min.Z

        ' Indexed (X node, Y node, Z node) from 1. The loops below run j over X and i over Y,
        ' matching that order.
        ReDim XYZVal(nX, nY, nZ)
        MinD = 1.0E+30
        MaxD = -1.0E+30

        Randomize()
        For k = 1 To nZ
            cPnt.Z = GridBBox.Min.Z + Res * (k - 1)
            For j = 1 To nX
                cPnt.X = GridBBox.Min.X + Res * (j - 1)
                For i = 1 To nY
                    cPnt.Y = GridBBox.Min.Y + Res * (i - 1)
                    ' A node keeps the distance to its nearest vertex within Rad; nodes with none
                    ' stay 0. MinD and MaxD span the distances kept.
                    Sig = Rad
                    For Idx = 1 To Count
                        tmpPt = Vert(Idx)
                        dD = dist3(tmpPt.X, tmpPt.Y, tmpPt.Z, cPnt.X, cPnt.Y, cPnt.Z)
                        If dD < Sig Then
                            Sig = dD
                            XYZVal(j, i, k) = Sig
                        End If
                    Next Idx
                    If Sig < Rad Then
                        '/* localizzazione maxG */
                        If Sig > MaxD Then
                            MaxD = Sig
                        End If
                        If Sig < MinD Then
                            MinD = Sig
                        End If
                    End If
                Next i
            Next j
        Next k
        VTemp(10) = MinD
        VTemp(11) = MaxD
        ' The iso level sits 10% of the way from the smallest to the largest kept distance. For
        ' example, MinD 0.5 and MaxD 19.5 give 0.5 + 0.1 * 19 = 2.4. Nodes left at 0, with no
        ' vertex within Rad, lie below any such level.
        mx = MaxD - MinD
        mn = MinD + 0.1 * mx
        ' Triangle is a fixed buffer of 400000 entries, read back from index 1 up to
        ' NumberOfTriangle.
        GenerateTriangles(VTemp, XYZVal, mn, Triangle, NumberOfTriangle)
        If NumberOfTriangle Then
            Mesh = New TriangleMesh
            For Idx = 1 To NumberOfTriangle
                Mesh.AddTriangle(Triangle(Idx).P(0).X, Triangle(Idx).P(0).Y, Triangle(Idx).P(0).Z, 0, Triangle(Idx).P(1).X, Triangle(Idx).P(1).Y,
                                                             Triangle(Idx).P(1).Z, 0, Triangle(Idx).P(2).X, Triangle(Idx).P(2).Y,
                                                             Triangle(Idx).P(2).Z, 0)
            Next Idx
            Mesh.Reindex()
            MC = Mesh
        End If
    End Function

    ''' <summary>
    ''' Inserts (X, Y) with Z = zMean into the vertex sequence and returns True, using the X range
    ''' of the existing vertices to choose the place. A point left of every vertex is prepended and
    ''' one right of every vertex is appended; Y plays no part in that test. Otherwise it goes after
    ''' the start of the nearest edge, closer than MinRadius, whose Perpend3 point gives PntOnLine
    ''' result 2. If no edge qualifies, ecGeneralFailure is set and False is returned.
    ''' </summary>
    Public Function InsertVertex(ByRef X As Double, ByRef Y As Double, Optional ByRef MinRadius As Double = 1.0E+30,
                                 Optional ByRef zMean As Double = 0) As Boolean
        Dim maxD As Double = MinRadius
        Dim va, vb, vc As Coord, idx As Integer, i As Integer
        Dim Ai As Double
        Dim v0, vSt() As Coord
        Dim v1 As Coord
        vc.X = X
        vc.Y = Y
        Dim vMn, vMx As Coord
        Dim nPt As Integer

        vMn.X = 1.0E+30
        vMn.Y = 1.0E+30
        vMx.X = -1.0E+30
        vMx.Y = -1.0E+30
        nPt = Count

        For i = 1 To nPt
            If Vert(i).X < vMn.X Then
                vMn.X = Vert(i).X
            End If
            If Vert(i).X > vMx.X Then
                vMx.X = Vert(i).X
            End If
        Next
        ' With no vertices the minimum stays at 1.0E+30, so any ordinary X takes this branch and
        ' becomes the only vertex.
        If X < vMn.X Then
            ReDim vSt(nPt)
            'Memorizza l'input
            For i = 1 To nPt
                vSt(i) = Vert(i)
            Next i
            nPt = nPt + 1
            ' ReDim without Preserve clears Vert, which is why the old vertices were saved in vSt
            ' first. They come back shifted up by one, leaving slot 1 for the new point.
            ReDim Vert(nPt)
            '        Reinserisce i dati esistenti dal secondo punto in poi
            For i = 1 To nPt - 1
                Vert(i + 1) = vSt(i)
            Next i
            Vert(1).X = X
            Vert(1).Y = Y
            Vert(1).Z = zMean
            Count = nPt
            Return True
        ElseIf X > vMx.X Then
            nPt = nPt + 1
            ReDim Preserve Vert(nPt)
            Vert(nPt).X = X
            Vert(nPt).Y = Y
            Vert(nPt).Z = zMean
            Count = nPt
            Return True
        End If
        'Individua nella lista dei vertici del modello, quelli interessati alla
        'costruzione del poligono e determina il più vicino
        'idx conterra l'indice del punto
        For i = 1 To nPt - 1
            ' maxD starts at MinRadius, so only edges closer than that compete. Ties keep the
            ' earlier edge because the comparison is strict.
            v0 = Vert(i)
            v1 = Vert(i + 1)
            va = Perpend3(v0, v1, vc)
            'Controlla che il punto giaccia all'interno del segmento
            If PntOnLine(v0.X, v0.Y, v1.X, v1.Y, va.X, va.Y) = 2 Then
                'Distanza tra il punto selezionato e la proiezione
                Ai = dist(vc.X, vc.Y, va.X, va.Y)
                If Ai < maxD Then
                    vb = va
                    maxD = Ai
                    idx = i
                End If

            End If
        Next i

        If idx > 0 Then
            ReDim vSt(nPt)

            For i = 1 To nPt
                vSt(i) = Vert(i)
            Next i
            nPt = nPt + 1

            ' Vertices up to idx stay put and the rest move up one slot. They are read from the
            ' vSt copy, so the ascending loop never reads a slot it has already overwritten. For
            ' example, with idx 2 the new point becomes Vert(3), and old Vert(3..n) move to
            ' 4..n+1.
            ReDim Preserve Vert(nPt)

            For i = 1 To nPt - 1
                If i <= idx Then
                    Vert(i) = vSt(i)
                Else
                    Vert(i + 1) = vSt(i)
                End If
            Next i
            Vert(idx + 1).X = X
            Vert(idx + 1).Y = Y
            Vert(idx + 1).Z = zMean
            Count = nPt
            Return True
        End If

        LastErrorCode = Triangulator.cExitCodes.ecGeneralFailure
        Return False
    End Function

    ''' <summary>
    ''' Appends every vertex of Plist, with its t, when both lists share the same Model; property
    ''' groups are not copied. A Model mismatch sets ecWrongFormat and returns False.
    ''' </summary>
    Public Function MergePointList(ByRef Plist As PointList) As Boolean
        Dim n As Integer
        Dim X As Coord


        If Me.Model <> Plist.Model Then
            LastErrorCode = Triangulator.cExitCodes.ecWrongFormat
            Exit Function
        End If

        For n = 1 To Plist.Count
            Plist.GetPoint(n, X.X, X.Y, X.Z, X.t)
            Me.AddVertex(X.X, X.Y, X.Z, X.t)
        Next n
        ' AddVertex has already widened the box vertex by vertex; UpdateBounds also purges
        ' property groups flagged deleted.
        Me.UpdateBounds()
        Return True


    End Function
    ''' <summary>
    ''' Default property: list(Index, key) reads or writes the value stored under key in vertex
    ''' Index's group. Keys compare case-insensitively under Option Compare Text. Reading a missing
    ''' group or key returns Nothing.
    ''' </summary>
    Default Public Property PointProperty(ByVal Index As Integer, ByVal key As String) As Object
        Get
            If ngrp < Index Then Exit Property
            Dim i As Integer
            For i = 1 To grp(Index).np
                If grp(Index).prop(i).key = key Then
                    PointProperty = grp(Index).prop(i).value
                    Exit Property
                End If
            Next i
        End Get
        Set(ByVal Value As Object)
            Dim i, kpr As Integer
            'Verifica
            If Me.ngrp < Index Then
                ' Writing to an index beyond ngrp grows grp up to it and leaves any groups in
                ' between empty. For example, with ngrp 2, setting index 5 creates groups 3 and 4
                ' with no properties.
                Me.ngrp = Index
                ReDim Preserve Me.grp(Index)
            End If
            ' An existing key is overwritten in place; otherwise the pair is appended, so each key
            ' appears at most once per group.
            For i = 1 To Me.grp(Index).np
                If Me.grp(Index).prop(i).key = key Then
                    Me.grp(Index).prop(i).value = Value
                    Exit Property
                End If
            Next i
            kpr = Me.grp(Index).np + 1
            Me.grp(Index).np = kpr
            ReDim Preserve Me.grp(Index).prop(kpr)
            Me.grp(Index).prop(kpr).key = key
            Me.grp(Index).prop(kpr).value = Value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same lookup and append rules as PointProperty, applied to the single list cProp.
    ''' A missing key reads as Nothing.
    ''' </summary>
    Property ClassProperty(ByVal key As String) As Object
        Get
            Dim i As Integer
            If ncpr = 0 Then Exit Property
            'Properties class
            For i = 1 To ncpr
                If cProp(i).key = key Then
                    ClassProperty = cProp(i).value
                    Exit Property
                End If
            Next i
        End Get
        Set(ByVal Value As Object)
            Dim i As Integer

            'Verifica
            For i = 1 To ncpr
                If cProp(i).key = key Then
                    cProp(i).value = Value
                    Exit Property
                End If
            Next i
            ncpr = ncpr + 1
            ReDim Preserve cProp(ncpr)
            cProp(ncpr).key = key
            cProp(ncpr).value = Value
        End Set
    End Property
    ''' <summary>
    ''' Two vertices count as duplicates when both their X and their Y differ by less than Radius (a
    ''' square window, not a circle), and also their Z when VerifyZ is set. Without CheckAll it
    ''' returns 1 at the first such pair and 0 when none exists; with CheckAll it counts every pair.
    ''' </summary>
    Public Function CheckForDuplicates(ByRef Radius As Double, Optional ByRef VerifyZ As Boolean = False, Optional ByRef CheckAll As Boolean = False, Optional ByRef DupIndexes As String = "") As Integer
        Dim i As Integer, Idx As Integer
        Dim vCpy() As Coord
        Dim cnt As Integer
        Dim sDup As String

        If Not CheckAll Then
            For i = 1 To Count
                For Idx = i + 1 To Count
                    If Math.Abs(Vert(i).X - Vert(Idx).X) < Radius Then
                        If Math.Abs(Vert(i).Y - Vert(Idx).Y) < Radius Then
                            If VerifyZ Then
                                If Math.Abs(Vert(i).Z - Vert(Idx).Z) < Radius Then
                                    CheckForDuplicates = 1
                                    Exit Function
                                End If
                            Else
                                CheckForDuplicates = 1
                                Exit Function
                            End If
                        End If
                    End If
                Next Idx
            Next i
        Else
            'if the check all is true for each vertex found (double or more) all except one are flagged with t=-1
            'cnt will contain the number of double vertex found
            CopyArrayNET(Vert, vCpy)
            ' Marks are set on vCpy, and a vertex already marked is neither tested nor used as a
            ' reference. For example, if vertices 1, 3 and 4 all lie within Radius of each other,
            ' 3 and 4 are marked, giving a result of 2 and DupIndexes "3,4," with a trailing
            ' comma.
            For i = 1 To Count
                If vCpy(i).t <> -1 Then
                    For Idx = i + 1 To Count
                        If vCpy(Idx).t <> -1 Then
                            If Math.Abs(vCpy(i).X - vCpy(Idx).X) < Radius Then
                                If Math.Abs(vCpy(i).Y - vCpy(Idx).Y) < Radius Then
                                    If VerifyZ Then
                                        If Math.Abs(vCpy(i).Z - vCpy(Idx).Z) < Radius Then
                                            cnt = cnt + 1
                                            vCpy(Idx).t = -1
                                        End If
                                    Else
                                        cnt = cnt + 1
                                        vCpy(Idx).t = -1
                                    End If
                                End If
                            End If
                        End If
                    Next Idx
                End If
            Next i
            For i = 1 To Count
                If vCpy(i).t = -1 Then
                    sDup = sDup & i & ","
                End If
            Next i
            DupIndexes = sDup
            CheckForDuplicates = cnt

        End If
    End Function
    ''' <summary>
    ''' Kriging runs on this list through K_GetKriging. Its parameters are changed with KrigeSet and
    ''' read with KrigeGet, which write them through K_ChangeParameter and read them through
    ''' K_GetParameter.
    ''' </summary>
    Public Function GetKriging() As QuadMesh
        GetKriging = K_GetKriging(Me)
    End Function
    Public Sub KrigeGet(ByRef key As Triangulator.cKrigingConstants, Optional ByRef value As Object = Nothing)
        value = K_GetParameter(key)
    End Sub
    Public Sub KrigeSet(ByRef key As Triangulator.cKrigingConstants, Optional ByRef value As Object = Nothing)

        K_ChangeParameter(key, value)
        ' Key 0 also resets the maximum point radius to the XY diagonal of Bx: a box 300 by 400
        ' gives 500.
        If key = Triangulator.cKrigingConstants.KG_DEFAULT Then
            K_ChangeParameter(Triangulator.cKrigingConstants.KG_MaxPntRadius, Math.Sqrt((Bx.Max.X - Bx.Min.X) ^ 2 + (Bx.Max.Y - Bx.Min.Y) ^ 2))

        End If
    End Sub
    ''' <summary>
    ''' Merges clusters: each surviving vertex i flags every later surviving vertex within Radius on
    ''' X and on Y (and on Z when VerifyZ is set) with t = -1. The flagged vertices are then
    ''' dropped, and the number removed is returned. With KeepsAverage, i moves to the mean of
    ''' itself and the vertices it absorbed, and because zA starts as a copy of Vert(i) the survivor
    ''' keeps its t. For example, (0, 0, 10) and (0.5, 0, 12) with Radius 1 leave one vertex at
    ''' (0.25, 0, 11) and return 1.
    ''' </summary>
    Public Function Decimate(ByRef Radius As Double, Optional ByRef VerifyZ As Boolean = False, Optional ByRef KeepsAverage As Boolean = False) As Integer
        Dim i As Integer, Idx As Integer
        Dim vCpy() As Coord
        Dim cnt As Integer
        Dim n As Integer
        Dim zA As Coord

        'Must set t to -1 to all vertex which will be deleted!

        For i = 1 To Count
            ' Vertex i only absorbs later vertices, and the average is applied after its scan, so
            ' each window is anchored on the original position of i. A flagged vertex never
            ' becomes an anchor, and a vertex whose t is -1 on entry is dropped by the compaction
            ' below as well.
            If Vert(i).t <> -1 Then
                If KeepsAverage Then
                    n = 1
                    zA = Vert(i)
                End If
                For Idx = i + 1 To Count
                    If Vert(Idx).t <> -1 Then
                        If Math.Abs(Vert(i).X - Vert(Idx).X) < Radius Then
                            If Math.Abs(Vert(i).Y - Vert(Idx).Y) < Radius Then
                                If Not VerifyZ Then
                                    Vert(Idx).t = -1
                                    If KeepsAverage Then
                                        n = n + 1
                                        zA.X = zA.X + Vert(Idx).X
                                        zA.Y = zA.Y + Vert(Idx).Y
                                        zA.Z = zA.Z + Vert(Idx).Z
                                    End If
                                    ' The matching property group is flagged too, so the
                                    ' UpdateBounds call at the end removes it in step with the
                                    ' compacted vertices.
                                    If ngrp > 0 Then
                                        grp(Idx).deleted = True
                                    End If
                                Else
                                    If Math.Abs(Vert(i).Z - Vert(Idx).Z) < Radius Then
                                        Vert(Idx).t = -1
                                        If KeepsAverage Then
                                            n = n + 1
                                            zA.X = zA.X + Vert(Idx).X
                                            zA.Y = zA.Y + Vert(Idx).Y
                                            zA.Z = zA.Z + Vert(Idx).Z
                                        End If
                                        If ngrp > 0 Then
                                            grp(Idx).deleted = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next Idx
                If KeepsAverage And n > 1 Then
                    Vert(i).X = zA.X / n
                    Vert(i).Y = zA.Y / n
                    Vert(i).Z = zA.Z / n
                End If
            End If
        Next i
        ' Survivors are copied in their original order into vCpy(1..Idx), then written back over
        ' Vert.
        Idx = 0
        For i = 1 To Count
            If Vert(i).t <> -1 Then
                Idx = Idx + 1
                ReDim Preserve vCpy(Idx)
                vCpy(Idx) = Vert(i)
            End If
        Next i

        Decimate = Count - Idx

        Count = Idx
        ReDim Preserve Vert(Count)
        For i = 1 To Idx
            Vert(i) = vCpy(i)
        Next i
        Me.UpdateBounds()
    End Function
    ''' <summary>
    ''' Shifts the groups after Index down one slot and decrements ngrp; the array keeps its size
    ''' until UpdateBounds trims it. An Index above ngrp does nothing.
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
    ''' Only for tdPolyline. It adds up the edge lengths given by cdist until the total passes
    ''' |size|. That edge's end is moved by ResizeLine to the length tD - (tLength - |size|), and
    ''' every later vertex is dropped. For example, three edges of 10 and size 25 overshoot on edge
    ''' 3 by 5, so Vert(4) is placed 5 along from Vert(3) and Count becomes 4.
    ''' </summary>
    Public Sub ResizePolyLine(ByRef size As Double)
        Dim tD As Double
        Dim tLength As Double
        Dim i As Integer

        If Me.Model = Triangulator.cEnumModel.tdPolyline Then
            For i = 1 To Me.Count - 1
                tD = cdist(Me.Vert(i), Me.Vert(i + 1))
                tLength = tLength + tD
                If tLength > Math.Abs(size) Then
                    Me.Vert(i + 1) = ResizeLine(Me.Vert(i), Me.Vert(i + 1), tD - (tLength - Math.Abs(size)), 0)
                    Me.Count = i + 1
                    ReDim Preserve Me.Vert(Me.Count)
                    Exit Sub
                End If
            Next i
            ' Reached only when the whole line is no longer than |size|. The last edge then gets
            ' the length tD - (tLength - |size|), which lengthens it by the shortfall: a total of
            ' 30 with size 40 turns a last edge of 10 into 20.
            Me.Vert(Me.Count) = ResizeLine(Me.Vert(Me.Count - 1), Me.Vert(Me.Count), tD - (tLength - Math.Abs(size)), 0)
        End If

    End Sub
    ''' <summary>
    ''' ShrinkPoly works on the copy tmpPt. Vert is overwritten only when it reports success, so a
    ''' failed call leaves the vertices as they were.
    ''' </summary>
    Public Sub Shrink(ByRef size As Double)
        Dim i As Integer

        Dim tmpPt(Me.Count) As Coord

        For i = 1 To Me.Count
            tmpPt(i) = Vert(i)
        Next i

        If ShrinkPoly(tmpPt, Me.Count, size) Then
            For i = 1 To Me.Count
                Vert(i) = tmpPt(i)
            Next i
        End If
    End Sub
    Public Sub Translate(ByRef X As Double, ByRef Y As Double, ByRef Z As Double)
        Dim i As Integer
        For i = 1 To Me.Count
            Vert(i).X = Vert(i).X + X
            Vert(i).Y = Vert(i).Y + Y
            Vert(i).Z = Vert(i).Z + Z
        Next i
        ' Rebuilds the box from the moved vertices and purges property groups flagged deleted.
        UpdateBounds()
    End Sub
    ''' <summary>
    ''' Reverses the vertex order through a copy. Each vertex keeps its t, and property groups are
    ''' not reordered.
    ''' </summary>
    Public Sub InvertArray()
        Dim tmpV(Count) As Coord
        Dim i As Integer
        Dim k As Integer
        k = 0
        For i = Count To 1 Step -1
            k = k + 1
            tmpV(k) = Vert(i)
        Next i
        For i = 1 To Count
            Vert(i) = tmpV(i)
        Next i
        Erase tmpV
    End Sub
    ''' <summary>
    ''' Votes on the winding. For each vertex i up to Count - 1, Orientation is taken of the vectors
    ''' from Vert(i) to its next two vertices, wrapping to Vert(1) at the end; a positive result
    ''' counts toward counter-clockwise and anything else toward clockwise. Ties go to
    ''' counter-clockwise. For example, with Count 4 the triples are (1,2,3), (2,3,4) and (3,4,1).
    ''' </summary>
    Public Function IsCCWPoly() As Boolean
        Dim i0, i1, i2 As Integer
        Dim dxu, dyu, dxv, dyv As Double
        Dim i As Integer
        Dim ccwC As Integer
        Dim cwC As Integer
        For i = 1 To Me.Count - 1
            i0 = i
            i1 = i + 1
            i2 = i + 2
            If i + 1 = Me.Count Then i2 = 1
            dxu = Vert(i1).X - Vert(i0).X
            dyu = Vert(i1).Y - Vert(i0).Y
            dxv = Vert(i2).X - Vert(i0).X
            dyv = Vert(i2).Y - Vert(i0).Y
            If Orientation(dxu, dyu, dxv, dyv) > 0 Then
                ccwC = ccwC + 1
            Else
                cwC = cwC + 1
            End If
        Next i
        IsCCWPoly = ccwC >= cwC
    End Function
    ''' <summary>
    ''' Copies the vertices with their t values, the Model and both property stores. The properties
    ''' travel through props.tmp in the temp directory: WriteProperties writes it, ReadProperties
    ''' reads it back, and it is then deleted. Under On Error Resume Next a failed file step does
    ''' not stop the copy, and the clone may then lack properties. Color, Elevation, Tag and
    ''' Selected are not copied.
    ''' </summary>
    Public Function Clone() As PointList
        On Error Resume Next
        Dim i As Integer
        Dim ptl As New PointList
        For i = 1 To Me.Count
            ptl.AddVertex(Vert(i).X, Vert(i).Y, Vert(i).Z, Vert(i).t)
        Next i
        Dim s As String
        s = GetTempDir() & "\props.tmp"
        ptl.Model = Me.Model
        Me.WriteProperties(s)
        ptl.ReadProperties(s)
        Kill(s)
        Clone = ptl
        ptl = Nothing
    End Function
    ''' <summary>
    ''' Writes a text export: a row of three empty fields, one row per class property, a COLOR: row,
    ''' and one PT: row per vertex with X times Scx and Y times Scy (Z is not written). It ends with
    ''' an ENDPT row. An empty NomeFile writes nothing.
    ''' </summary>
    Public Sub EsportaTxt(ByRef NomeFile As String, ByRef Scx As Double, ByRef Scy As Double)
        Dim NumFil As Short
        Dim i As Short
        If Len(NomeFile) = 0 Then Exit Sub
        NumFil = FreeFile()
        FileOpen(NumFil, NomeFile, OpenMode.Output)
        WriteLine(NumFil, "", "", "")
        'Scrittura proprietà
        For i = 1 To ncpr
            WriteLine(NumFil, cProp(i).key, cProp(i).value, "")
        Next i
        WriteLine(NumFil, "COLOR:", Me.Color, "")
        For i = 1 To Count
            WriteLine(NumFil, "PT:", Vert(i).X * Scx, Vert(i).Y * Scy)
        Next i
        WriteLine(NumFil, "ENDPT", "", "")
        FileClose(NumFil)
FINE:
        FileClose(NumFil)
    End Sub
    ''' <summary>
    ''' Writes the list in the fixed order that LoadFromBinary reads back: Model, Bx, Tag, Color,
    ''' Elevation, Count, ngrp and ncpr, then the whole Vert array. grp and cProp follow only when
    ''' their counts are nonzero. Any existing file is deleted first, so no bytes from a longer
    ''' earlier save remain after the new data.
    ''' </summary>
    Public Sub SaveToBinary(ByRef File As String)
        Dim n As Integer
        On Error Resume Next
        If FileExists(File) Then
            Kill(File)
        End If
        On Error GoTo 0
        n = FreeFile()
        FileOpen(n, File, OpenMode.Binary)
        FilePut(n, Model)
        FilePut(n, Bx)
        FilePutObject(n, Tag)
        FilePut(n, Color)
        FilePut(n, Elevation)
        FilePut(n, Count)
        FilePut(n, ngrp)
        FilePut(n, ncpr)
        FilePut(n, Vert)
        If ngrp > 0 Then
            FilePut(n, grp)
        End If
        If ncpr > 0 Then
            FilePut(n, cProp)
        End If
        FileClose(n)
    End Sub
    Public Sub LoadFromBinary(ByRef File As String)
        Dim n As Integer, m As Integer
        ' A missing file sets ecMissingData and leaves the list untouched.
        If Not FileExists(File) Then
            LastErrorCode = Triangulator.cExitCodes.ecMissingData
            Exit Sub
        End If
        n = FreeFile()
        FileOpen(n, File, OpenMode.Binary)
        ' Fields in the order SaveToBinary writes them; each array is sized before it is read.
        FileGet(n, m)
        Model = m
        FileGet(n, Bx)
        FileGetObject(n, Tag)
        FileGet(n, Color)
        FileGet(n, Elevation)
        FileGet(n, Count)
        FileGet(n, ngrp)
        FileGet(n, ncpr)
        ReDim Vert(Count)
        FileGet(n, Vert)
        ReDim grp(ngrp)
        ReDim cProp(ncpr)
        If ngrp > 0 Then FileGet(n, grp)
        If ncpr > 0 Then FileGet(n, cProp)
        FileClose(n)
    End Sub
    ''' <summary>
    ''' Gift wrapping on X and Y. It starts at the leftmost vertex Bnd and keeps picking, from the
    ''' current vertex, the vertex with the smallest azimuth. Once the rightmost vertex ext is
    ''' reached, every azimuth is turned by half a turn, so the walk comes back along the other
    ''' side. The walk stops when Bnd is picked again, and the vertices are stored in the order
    ''' found with Bnd last. An empty list returns Nothing.
    ''' </summary>
    Public Function GetConvexHull() As PointList
        Dim d2bp, TmpValue, mig As Double
        Dim szAngle As Double
        Dim Px, Py As Double
        Dim NewV, Idx As Integer
        Dim Extr() As Integer
        Dim Nextv As Integer
        Dim Prev As Boolean
        Dim i, ext, Bnd, Nv As Integer
        Dim tmpPL As PointList
        If Me.Count = 0 Then Exit Function
        tmpPL = New PointList
        Prev = False
        Bnd = 1
        ext = 1
        ' The comparisons are strict, so on equal X the lowest index wins for both Bnd and ext.
        For i = 2 To Me.Count
            If Vert(i).X > Vert(ext).X Then
                ext = i
            End If
            If Vert(i).X < Vert(Bnd).X Then
                Bnd = i
            End If
        Next i
NEWSEG:
        NewV = Bnd
        ReDim Extr(1)
        Extr(1) = Bnd
Angles:
        'Starts the search of the next vertex
        mig = 100
        ' mig starts at 100, above any real azimuth (which stays below 2π) but below the 999 that
        ' GoSub_Azim gives a zero offset. A vertex at the same X and Y as NewV is therefore never
        ' chosen.
        For i = 1 To Me.Count
            If i <> NewV Then
                Px = Vert(i).X - Vert(NewV).X
                Py = Vert(i).Y - Vert(NewV).Y
                GoSub_Azim(Px, Py, szAngle)
                ' Example: an azimuth of π/4 becomes 5π/4 after ext, and 3π/2 becomes 5π/2, which
                ' wraps to π/2.
                If Prev Then
                    szAngle = szAngle + Math.PI
                    If szAngle >= 2 * Math.PI Then szAngle = szAngle - 2 * Math.PI
                End If
                If szAngle < mig Then
                    mig = szAngle
                    Nextv = i
                End If
            End If
        Next i
        Nv = Nv + 1
        ' Nv counts steps. More steps than vertices means the walk never returned to Bnd, and the
        ' bounding box is returned instead.
        If Nv > Me.Count Then GoTo BOXHULL
        ReDim Preserve Extr(Nv)
        Extr(Nv) = Nextv
        If Nextv = Bnd Then GoTo SEGCPL
        If Nextv = ext Then Prev = True
        NewV = Nextv
        GoTo Angles
SEGCPL:
        'Chiusura segmento trovato
        tmpPL.Model = Triangulator.cEnumModel.csHull
        For i = 1 To Nv
            Idx = Extr(i)
            tmpPL.AddVertex(Vert(Idx).X, Vert(Idx).Y, Vert(Idx).Z, Vert(Idx).t)
        Next i
        GetConvexHull = tmpPL
        tmpPL = Nothing
        Exit Function
' Fallback outline with Model csHull: the four XY corners of the box, all at the minimum Z.
BOXHULL:
        tmpPL.Model = Triangulator.cEnumModel.csHull
        tmpPL.AddVertex(Bx.Min.X, Bx.Min.Y, Bx.Min.Z)
        tmpPL.AddVertex(Bx.Min.X, Bx.Max.Y, Bx.Min.Z)
        tmpPL.AddVertex(Bx.Max.X, Bx.Max.Y, Bx.Min.Z)
        tmpPL.AddVertex(Bx.Max.X, Bx.Min.Y, Bx.Min.Z)
        GetConvexHull = tmpPL
        tmpPL = Nothing
    End Function
    ''' <summary>
    ''' Azimuth of (Px, Py) measured from the +Y axis toward +X, in [0, 2π). For example, (1, 1)
    ''' gives π/4, (1, -1) gives -π/4 + π = 3π/4, and (-1, 1) gives -π/4 + 2π = 7π/4. On the X axis
    ''' the value is set directly because Px / Py would divide by zero, and a zero vector gets 999,
    ''' above every real angle.
    ''' </summary>
    Private Sub GoSub_Azim(ByRef Px As Double, ByRef Py As Double, ByRef szAngle As Double)
        If Py = 0 Then
            If Px > 0 Then
                szAngle = Math.PI / 2.0
            End If
            If Px < 0 Then
                szAngle = 3 * Math.PI / 2.0
            End If
            If Px = 0 Then
                szAngle = 999.0
            End If
            Exit Sub
        End If
        szAngle = Math.Atan(Px / Py)
        If Py < 0 Then
            szAngle = szAngle + Math.PI
        End If
        If szAngle < 0 Then
            szAngle = szAngle + 2 * Math.PI
        End If
    End Sub
    ''' <summary>
    ''' Turns the vertex sequence into a closed band: the original vertices forward, the offset
    ''' vertices backward, then the first original vertex again, with Model set to tdPolyline. For
    ''' example, 3 vertices become 3 + 3 + 1 = 7. Points, polygons, holes, hulls, empty lists and a
    ''' zero Thickness are left alone.
    ''' </summary>
    Public Sub OffSet(ByRef Thickness As Double, Optional ByRef Mode As Integer = 0)
        Dim tmpOffset(), tmpPoly(), offPoly() As Coord
        Dim Count0, Count1 As Integer
        Dim a, b As Integer
        Dim i As Integer, j As Integer
        Dim MyRes As Double
        Dim bndArray As Coord
        If Me.Count = 0 Then Exit Sub
        If Model = Triangulator.cEnumModel.tdPoint Or
           Model = Triangulator.cEnumModel.tdPolygon Or
         Model = Triangulator.cEnumModel.csHole Or
         Model = Triangulator.cEnumModel.csHull Then Exit Sub
        MyRes = Thickness
        If MyRes = 0 Then Exit Sub
        ' The first pass drops each vertex within 0.05 in XY of the last kept one, so no two
        ' consecutive vertices passed to OffsetLine are closer than 0.05. Vert and Count are
        ' replaced by the thinned list.
        Count1 = 1
        ReDim tmpOffset(1)
        Dim prv As Coord
        prv = Vert(1)
        tmpOffset(1) = prv
        For j = 2 To Me.Count
            Dim nxt As Coord
            nxt = Vert(j)
            If dist(prv.X, prv.Y, nxt.X, nxt.Y) > 0.05 Then
                Count1 = Count1 + 1
                ReDim Preserve tmpOffset(Count1)
                tmpOffset(Count1) = nxt
                prv = nxt
            End If
        Next j
        ReDim Vert(Count1)
        For j = 1 To Count1
            Vert(j) = tmpOffset(j)
        Next j
        Erase tmpOffset
        Me.Count = Count1
        ReDim tmpPoly(Me.Count)
        For a = 1 To Me.Count
            tmpPoly(a) = Vert(a)
        Next a
        Erase tmpOffset

        MyRes = Thickness
        OffsetLine(Vert, CShort(Me.Count), tmpOffset, MyRes, 1)
        ReDim offPoly(Me.Count)
        For a = 1 To Me.Count
            ' An offset point with X or Y exactly 0 is replaced by the last accepted one, held in
            ' bndArray. If the first point is rejected, it becomes (0, 0, 0).
            If tmpOffset(a).X <> 0 And tmpOffset(a).Y <> 0 Then
                offPoly(a) = tmpOffset(a)
                bndArray = tmpOffset(a)
            Else
                offPoly(a) = bndArray
            End If
        Next a
        ' The list is emptied and the box reset so that AddVertex rebuilds both; each new vertex
        ' gets its position as t.
        Count0 = Me.Count
        Vert = Nothing
        Me.Count = 0
        Bx = InitBox3D()
        For a = 1 To Count0
            Me.AddVertex(tmpPoly(a).X, tmpPoly(a).Y, tmpPoly(a).Z)
        Next a
        For a = Count0 To 1 Step -1
            Me.AddVertex(offPoly(a).X, offPoly(a).Y, offPoly(a).Z)
        Next a
        Me.Model = Triangulator.cEnumModel.tdPolyline
        Me.AddVertex(tmpPoly(1).X, tmpPoly(1).Y, tmpPoly(1).Z)
    End Sub
    ''' <summary>
    ''' Removes the property groups flagged deleted, trims grp to ngrp, and rebuilds Bx from
    ''' vertices 1..Count.
    ''' </summary>
    Public Sub UpdateBounds()
        Dim i As Integer = 0
        ' After a removal the next group has shifted into slot i, so i is stepped back to examine
        ' it. For example, with groups 2 and 3 of 4 deleted, slot 2 is cleared twice and the old
        ' group 4 ends in slot 2, leaving ngrp at 2.
        While i < ngrp
            i = i + 1
            If Me.grp(i).deleted Then
                RemoveProperty(i)
                i = i - 1
            End If
        End While
        ReDim Preserve Me.grp(ngrp)
        Bx = InitBox3D()
        For i = 1 To Me.Count
            Call AssignBox3D(Bx, Vert(i))
        Next i
    End Sub
    ''' <summary>
    ''' Mode 1 drops every later vertex within xTol on X and yTol on Y of a kept one. Mode 2 drops
    ''' every later vertex closer than Radius in XY. Mode 3 drops a vertex whose nearest other
    ''' vertex lies farther than Radius. A mode outside 1..3 or a bad tolerance sets ecMissingData
    ''' and returns 0.
    ''' </summary>
    Public Function Reduce(ByRef Mode As Integer, ByRef xTol As Double, ByRef yTol As Double, ByRef Radius As Double) As Integer
        Dim Count0 As Integer
        Dim i, j As Integer
        Dim tmpPt, v() As Coord
        Dim N As Integer
        Dim minDist As Integer
        Dim uLenX As Double
        Dim uLenY As Double
        Dim tmpDist As Double
        Dim sDist As Double
        Dim PerCent As Integer

        Me.LastErrorCode = Triangulator.cExitCodes.ecNoErrors
        If Mode < 1 Or Mode > 3 Then
            Me.LastErrorCode = Triangulator.cExitCodes.ecMissingData
            Exit Function
        End If
        If Mode = 1 Then
            'Strategia 1
            'verifico gli estremi
            If xTol <= 0 Or yTol <= 0 Then
                Me.LastErrorCode = Triangulator.cExitCodes.ecMissingData
                Exit Function
            End If
            ' Mode 1 marks with t = -1 and flags the matching property groups deleted. Only
            ' unmarked vertices serve as anchors, and each anchor is compared only with later
            ' vertices.
            Count0 = 0
            For i = 1 To Me.Count

                If Vert(i).t <> -1 Then
                    For j = i + 1 To Me.Count
                        'elimino quelli che distano meno di x o y dal primo
                        If Vert(j).t <> -1 Then
                            If Math.Abs(Vert(i).X - Vert(j).X) < xTol Then
                                If Math.Abs(Vert(i).Y - Vert(j).Y) < yTol Then
                                    Vert(j).t = -1
                                    If Me.ngrp > 0 Then
                                        grp(j).deleted = True
                                    End If
                                End If
                            End If
                        End If
                    Next j
                End If
            Next i
            ' Survivors are copied back into Vert in order, and Count shrinks while the array
            ' keeps its length.
            Count0 = 0
            For i = 1 To Me.Count

                If Vert(i).t <> -1 Then
                    Count0 = Count0 + 1
                    ReDim Preserve v(Count0)
                    v(Count0) = Vert(i)
                End If
            Next i
            Me.Count = Count0
            For i = 1 To Count0
                Vert(i) = v(i)
            Next i
            Exit Function
        End If
        'Strategia 2 e 3
        minDist = CInt(Radius)
        ' Radius is rounded to an integer first: 2.6 becomes 3, while 0.4 becomes 0 and is
        ' rejected. The rounded value must also not exceed the box's X or Y extent.
        uLenX = Bx.Max.X - Bx.Min.X
        uLenY = Bx.Max.Y - Bx.Min.Y
        'Verifica della tolleranza
        If minDist <= 0 Or minDist > uLenX Or minDist > uLenY Then
            Me.LastErrorCode = Triangulator.cExitCodes.ecMissingData
            Exit Function
        End If
        'Cancellazione di tutti i punti a meno di x tolleranze
        For i = 1 To Count
            ' Progress in percent goes to Teller.SendEvents for each vertex. When AbortProc is
            ' set, it is cleared and the method returns with ecInterruptByUser; marks set so far
            ' stay in place, and no vertex is removed.
            PerCent = CInt(i / Count * 100)
            If PerCent > 100 Then PerCent = 100
            Teller.SendEvents(PerCent, True)
            If AbortProc Then
                AbortProc = False
                LastErrorCode = Triangulator.cExitCodes.ecInterruptByUser
                Exit Function
            End If
            ' Modes 2 and 3 mark with t = 1.0E+30. A marked vertex is skipped both as an anchor
            ' and as a neighbour, so mode 3 measures isolation against the vertices still kept.
            If Vert(i).t <> 1.0E+30 Then
                tmpPt = Vert(i)
                tmpDist = 1.0E+30
                'Address of the starting point
                For j = If(Mode = 3, 1, i + 1) To Count
                    ' Mode 2 scans only later vertices and marks those closer than minDist in XY.
                    ' Mode 3 scans every other vertex and keeps only the smallest distance. For
                    ' example, in mode 3 with minDist 5, a vertex whose nearest kept neighbour is
                    ' 7 away is marked.
                    If Vert(j).t <> 1.0E+30 And j <> i Then
                        sDist = dist(tmpPt.X, tmpPt.Y, Vert(j).X, Vert(j).Y)
                        If Mode = 2 Then
                            If sDist < minDist Then
                                Vert(j).t = 1.0E+30
                                N = N + 1
                            End If
                        Else
                            If sDist < tmpDist Then tmpDist = sDist
                        End If


                    End If
                Next j
                If Mode = 3 And tmpDist > minDist Then
                    Vert(i).t = 1.0E+30
                    N = N + 1

                End If
            End If
        Next i

        'cancellazione dei punti marcati come non necessari
        i = 0
        ' Marked vertices are removed by shifting the rest down one slot. i is stepped back so the
        ' vertex that moved into slot i is tested too.
        While i < Me.Count
            PerCent = CInt(i / Me.Count * 100)
            If PerCent > 100 Then PerCent = 100
            Teller.SendEvents(PerCent, True)
            If AbortProc Then
                AbortProc = False
                Me.LastErrorCode = Triangulator.cExitCodes.ecInterruptByUser
                Exit Function
            End If
            i = i + 1
            If Vert(i).t = 1.0E+30 Then
                For j = i To Count - 1
                    Vert(j) = Vert(j + 1)
                Next j
                Count = Count - 1
                i = i - 1
            End If

        End While

        ' The return value is the number of vertices marked. With none it stays 0, and the array
        ' is not resized.
        If N > 0 Then
            ReDim Preserve Vert(Count)
            Reduce = N
        End If
        Teller.SendEvents(100, False)
    End Function
    ''' <summary>
    ''' Removes vertex Index by shifting the later ones down, then removes the property group with
    ''' the same index. An Index above Count does nothing.
    ''' </summary>
    Public Sub RemovePoint(ByRef Index As Integer)
        Dim j As Integer
        'Rimuove un punto dalla lista
        If Index > Me.Count Then Exit Sub
        For j = Index To Me.Count - 1
            Vert(j) = Vert(j + 1)
        Next j
        Me.Count = Me.Count - 1
        ReDim Preserve Vert(Me.Count)
        RemoveProperty(Index)
    End Sub
    ''' <summary>
    ''' Tests the segment (x1, y1)-(x2, y2) against the edges Vert(i)-Vert(i + 1) for i up to Count
    ''' - 1, so an outline's closing edge is tested only when the outline repeats its first vertex.
    ''' Crossings are counted in edge order, and the walk stops at the NumberOfIntersection-th one.
    ''' Unless CheckOnly is set, LINE_INTERSECTION writes each crossing found into XI and YI. The
    ''' result is the test of the last edge examined, and Idx1 and Idx2 give that edge's end
    ''' indices; if the walk runs out, i ends at Count.
    ''' </summary>
    Public Function GetIntersectingPoint(ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double, ByRef XI As Double,
                                        ByRef YI As Double, Optional ByRef CheckOnly As Boolean = False, Optional ByRef Idx1 As Integer = 0,
                                        Optional ByRef Idx2 As Integer = 0, Optional ByRef NumberOfIntersection As Integer = 1) As Boolean
        Dim i As Integer
        Dim x3, y3 As Double
        Dim x4, y4 As Double
        Dim Intersects As Boolean
        Dim c As Integer

        For i = 1 To Count - 1

            x3 = Vert(i).X
            y3 = Vert(i).Y
            x4 = Vert(i + 1).X
            y4 = Vert(i + 1).Y
            Intersects = SEGMENT_INTERSECT(x1, y1, x2, y2, x3, y3, x4, y4)
            If Not CheckOnly Then
                If Intersects Then
                    LINE_INTERSECTION(x1, y1, x2, y2, x3, y3, x4, y4, XI, YI)
                    c = c + 1
                    If NumberOfIntersection = c Then Exit For
                End If
            Else
                If Intersects Then
                    c = c + 1
                    If NumberOfIntersection = c Then Exit For
                End If
            End If
        Next i
        Idx1 = i
        Idx2 = i + 1

        GetIntersectingPoint = Intersects
    End Function
    ''' <summary>
    ''' Writes the vertices as DXF entities; OpenMode 0 appends and 1 overwrites. SaveMode 2 writes
    ''' one VERTEX entity per edge on layer 1050, with the start under group codes 10/20/30 and the
    ''' end under 11/21/31. Any other SaveMode writes one 3DPOLYLINE entity per vertex on layer
    ''' POLYLINE. Group code 62 carries the colour number when clr is not -1, and AddHeader and
    ''' AddEOF wrap the entities with WriteDXFHeader and AddEOFToDXF.
    ''' </summary>
    Public Sub SaveToDXF(ByRef FileName As String, ByRef OpenMode As Integer, ByRef SaveMode As Integer, ByRef AddHeader As Boolean, ByRef AddEOF As Boolean, Optional ByRef Color As Integer = 0)
        Dim fil As Integer
        Dim i As Integer
        Dim XL() As String
        Dim clr As Integer

        fil = FreeFile()
        Select Case OpenMode
            Case 0
                FileOpen(fil, FileName, Microsoft.VisualBasic.OpenMode.Append)
            Case 1
                FileOpen(fil, FileName, Microsoft.VisualBasic.OpenMode.Output)
        End Select
        On Error GoTo Fine
        If AddHeader Then
            ReDim XL(3)
            XL(1) = "POLYLINE"
            XL(2) = "3D Polyline"
            XL(3) = "1050"
            WriteDXFHeader(fil, Bx.Min.X, Bx.Min.Y, Bx.Min.Z, Bx.Max.X, Bx.Max.Y, Bx.Max.Z, XL)
        End If
        '	'	  "ENTITIES" marks the start of the actual entity data
        On Error GoTo Fine
        If Not IsNothing(Color) Then
            clr = Color
        Else
            clr = -1
        End If


        If SaveMode = 2 Then
            For i = 1 To Count - 1
                PrintLine(fil, "0")
                PrintLine(fil, "VERTEX")
                PrintLine(fil, "8")
                PrintLine(fil, "1050")
                If clr <> -1 Then
                    PrintLine(fil, "62")
                    PrintLine(fil, CStr(clr))
                End If

                PrintLine(fil, "10")
                PrintLine(fil, ConvStr(Vert(i).X, Nothing))
                PrintLine(fil, "20")
                PrintLine(fil, ConvStr(Vert(i).Y, Nothing))
                PrintLine(fil, "30")
                PrintLine(fil, ConvStr(Vert(i).Z, Nothing))
                PrintLine(fil, "11")
                PrintLine(fil, ConvStr(Vert(i + 1).X, Nothing))
                PrintLine(fil, "21")
                PrintLine(fil, ConvStr(Vert(i + 1).Y, Nothing))
                PrintLine(fil, "31")
                PrintLine(fil, ConvStr(Vert(i + 1).Z, Nothing))
            Next i
        Else
            For i = 1 To Count
                PrintLine(fil, "0")
                PrintLine(fil, "3DPOLYLINE")
                PrintLine(fil, "8")
                PrintLine(fil, "POLYLINE")
                If clr <> -1 Then
                    PrintLine(fil, "62")
                    PrintLine(fil, CStr(clr))
                End If

                PrintLine(fil, "10")
                PrintLine(fil, ConvStr(Vert(i).X, Nothing))
                PrintLine(fil, "20")
                PrintLine(fil, ConvStr(Vert(i).Y, Nothing))
                PrintLine(fil, "30")
                PrintLine(fil, ConvStr(Vert(i).Z, Nothing))
            Next i
        End If
        If AddEOF Then AddEOFToDXF(fil)
        FileClose(fil)
        Exit Sub
Errore:
Fine:
    End Sub
    ''' <summary>
    ''' Returns the index of the first vertex whose X and Y both lie within Tolerance of (X, Y),
    ''' bounds included, or 0 when none does. Z is compared only when the Z argument is positive: 0
    ''' ignores it, and a negative Z leaves an unbounded window that every vertex passes. For
    ''' example, searching (5, 5) with 0.001 matches a vertex at (5.0005, 4.9995).
    ''' </summary>
    Public Function FindPoint(ByRef X As Double, ByRef Y As Double, Optional ByRef Tolerance As Double = 0.001, Optional ByRef Z As Double = 0.0) As Integer
        Dim i As Integer
        Dim cY, cX, cZ As Double
        Dim tBbox As Box3D
        tBbox.Min.X = X - Tolerance
        tBbox.Min.Y = Y - Tolerance
        tBbox.Max.X = X + Tolerance
        tBbox.Max.Y = Y + Tolerance
        If Z > 0 Then
            tBbox.Min.Z = Z - Tolerance
            tBbox.Max.Z = Z + Tolerance
        Else
            tBbox.Min.Z = -1.0E+30
            tBbox.Max.Z = 1.0E+30
        End If
        For i = 1 To Me.Count
            cX = Vert(i).X
            cY = Vert(i).Y
            cZ = Vert(i).Z
            If cX >= tBbox.Min.X And cX <= tBbox.Max.X Then
                If cY >= tBbox.Min.Y And cY <= tBbox.Max.Y Then
                    If Z = 0 Then
                        FindPoint = i
                        Exit For
                    Else
                        If cZ >= tBbox.Min.Z And cZ <= tBbox.Max.Z Then
                            FindPoint = i
                            Exit For
                        End If
                    End If
                End If
            End If

        Next i
    End Function
    ''' <summary>
    ''' Appends a vertex and widens Bx to include it. A t of 0 means none was given, and the
    ''' vertex's position is stored instead, so the third vertex added gets t = 3. When IsDemo
    ''' reports true, nothing is added and ecProtectionError is set.
    ''' </summary>
    Public Sub AddVertex(ByRef X As Double, ByRef Y As Double, ByRef z As Double, Optional ByRef t As Double = 0.0)

        If IsDemo() Then
            Me.LastErrorCode = Triangulator.cExitCodes.ecProtectionError
            Exit Sub
        End If

        Me.Count = Me.Count + 1

        ReDim Preserve Vert(Me.Count)
        Vert(Me.Count).X = X
        Vert(Me.Count).Y = Y
        Vert(Me.Count).Z = z
        If t <> 0 Then
            Vert(Me.Count).t = t
        Else
            Vert(Me.Count).t = Me.Count
        End If

        Call AssignBox3D(Bx, Vert(Me.Count))

    End Sub
    ''' <summary>
    ''' Updates only the arguments that are not Nothing, and ignores an idx outside 1..Count. For
    ''' hulls, holes and polygons, editing the first or last vertex copies it onto the other end,
    ''' with t reset to that end's position, so the ring stays closed. For example, with Count 5,
    ''' changing idx 1 sets Vert(5) equal to Vert(1) with t = 5.
    ''' </summary>
    Public Sub ChangePoint(ByRef idx As Integer, Optional ByRef X As Object = Nothing, Optional ByRef Y As Object = Nothing, Optional ByRef z As Object = Nothing, Optional ByRef t As Object = Nothing)
        If idx > Count Or idx <= 0 Then Exit Sub
        If Not IsNothing(X) Then
            Vert(idx).X = CDbl(X)
        End If
        If Not IsNothing(Y) Then
            Vert(idx).Y = CDbl(Y)
        End If
        If Not IsNothing(z) Then
            Vert(idx).Z = CDbl(z)
        End If
        If Not IsNothing(t) Then
            Vert(idx).t = CDbl(t)
        End If
        If Model = Triangulator.cEnumModel.csHull Or Model = Triangulator.cEnumModel.csHole Or
           Model = Triangulator.cEnumModel.tdPolygon Then
            If idx = 1 Or idx = Count Then
                If idx = 1 Then
                    Me.Vert(Count) = Me.Vert(1)
                    Me.Vert(Count).t = Count
                    Exit Sub
                ElseIf idx = Count Then
                    Me.Vert(1) = Me.Vert(Count)
                    Me.Vert(1).t = 1
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' True when the last vertex repeats the first (within 0.001 in X and Y).
    ''' </summary>
    Public ReadOnly Property Closed As Boolean
        Get
            If Count > 1 Then Closed = Math.Abs(Vert(1).X - Vert(Count).X) < 0.001 And Math.Abs(Vert(1).Y - Vert(Count).Y) < 0.001
        End Get
    End Property
    ''' <summary>
    ''' Closes the outline by repeating its first vertex at the end.
    ''' </summary>
    Public Sub AddRing()
        If Count > 0 Then AddVertex(Vert(1).X, Vert(1).Y, Vert(1).Z, 0)
    End Sub
    Public Sub GetExtents(ByRef xmin As Double, ByRef ymin As Double, ByRef zmin As Double, ByRef xmax As Double, ByRef ymax As Double, ByRef zmax As Double)
        xmin = Bx.Min.X
        ymin = Bx.Min.Y
        zmin = Bx.Min.Z
        xmax = Bx.Max.X
        ymax = Bx.Max.Y
        zmax = Bx.Max.Z
    End Sub
    ''' <summary>
    ''' An idx of 0 or above Count leaves the outputs unchanged; otherwise t is filled along with
    ''' the coordinates.
    ''' </summary>
    Public Sub GetPoint(ByRef idx As Integer, ByRef X As Double, ByRef Y As Double, ByRef z As Double, Optional ByRef t As Double = 0.0)
        If idx > Me.Count Or idx = 0 Then Exit Sub

        X = Vert(idx).X
        Y = Vert(idx).Y
        z = Vert(idx).Z
        If Not IsNothing(t) Then
            t = Vert(idx).t
        End If
    End Sub
    ''' <summary>
    ''' Sum of XY edge lengths along 1..Count. Hulls and holes add the edge from the last vertex
    ''' back to the first, but polygons do not. For example, a unit square stored as four csHull
    ''' vertices gives 3 + 1 = 4, and if the square repeats its first vertex the extra edge is 0
    ''' long.
    ''' </summary>
    Public Function Length() As Double
        Dim s As Double
        Dim i As Integer
        Dim j As Integer
        For i = 1 To Me.Count - 1
            j = i + 1
            s = s + dist(Vert(i).X, Vert(i).Y, Vert(j).X, Vert(j).Y)
        Next i
        If Model = Triangulator.cEnumModel.csHull Or Model = Triangulator.cEnumModel.csHole Then
            s = s + dist(Vert(1).X, Vert(1).Y, Vert(Count).X, Vert(Count).Y)
        End If
        Length = s
    End Function
    ''' <summary>
    ''' Same as Length, with Z included in each edge length.
    ''' </summary>
    Public Function Length3D() As Double
        Dim s As Double
        Dim i As Integer
        Dim j As Integer
        For i = 1 To Me.Count - 1
            j = i + 1
            s = s + dist3(Vert(i).X, Vert(i).Y, Vert(i).Z,
                          Vert(j).X, Vert(j).Y, Vert(j).Z)
        Next i

        If Model = Triangulator.cEnumModel.csHull Or Model = Triangulator.cEnumModel.csHole Then
            s = s + dist3(Vert(1).X, Vert(1).Y, Vert(1).Z,
                          Vert(Count).X, Vert(Count).Y, Vert(Count).Z)
        End If
        Length3D = s

    End Function
    ''' <summary>
    ''' Checks pCon's edges or points against Me's and returns the first conflict found. It returns
    ''' 1 when vertices coincide within 0.001 in X and Y, 2 when edges cross, 3 when one of Me's
    ''' vertices lies on a pCon edge away from its ends, and 4 when a pCon vertex lies on one of
    ''' Me's edges away from its ends. PointWithError then holds the index j of Me's vertex or edge
    ''' involved. When Me is points and pCon is not, 5 reports pCon vertices that match none of Me's
    ''' points, with their number in PointWithError; otherwise the result is 0.
    ''' </summary>
    Public Function PointListRelations(ByRef pCon As PointList, Optional ByRef PointWithError As Integer = 0) As Integer
        Dim N0, N, i, j As Integer
        Dim a, b, Pp, Pc As Coord
        Dim i1, j1 As Integer
        Dim t1, t2 As Integer
        Dim Equals As Boolean

        ' Class codes: 1 for polygons, hulls and holes, 2 for points, and 3 for any other model.
        Select Case pCon.Model
            Case Triangulator.cEnumModel.tdPolygon,
                Triangulator.cEnumModel.csHull,
                Triangulator.cEnumModel.csHole
                t2 = 1
            Case Triangulator.cEnumModel.tdPoint
                t2 = 2
            Case Else
                t2 = 3
        End Select

        Select Case Me.Model
            Case Triangulator.cEnumModel.tdPolygon,
                Triangulator.cEnumModel.csHull,
                Triangulator.cEnumModel.csHole
                t1 = 1
            Case Triangulator.cEnumModel.tdPoint
                t1 = 2
            Case Else
                t1 = 3
        End Select

        'controllo che non ci siano punti sovrapposti
        N0 = pCon.Count
        For i = 1 To N0
            i1 = i + 1
            ' At the last vertex a closed outline wraps its edge back to vertex 1 and points need
            ' no second end. For class 3 the loop ends, so its last vertex is never checked. The
            ' inner loop below applies the same rule to Me.
            If i = N0 Then
                If t2 = 2 Then
                    'un punto
                ElseIf t2 = 1 Then
                    'poligono
                    i1 = 1
                Else
                    Exit For
                End If
            End If
            pCon.GetPoint(i, Pp.X, Pp.Y, Pp.Z)
            If t2 <> 2 Then
                pCon.GetPoint(i1, Pc.X, Pc.Y, Pc.Z)
            End If
            'controllo intersezioni con la geometria pricipale
            Equals = False

            For j = 1 To Me.Count
                j1 = j + 1
                If j = Me.Count Then
                    If t1 = 2 Then
                        'un punto
                    ElseIf t1 = 1 Then
                        'poligono
                        j1 = 1
                    Else
                        Exit For
                    End If

                End If
                a = Vert(j)
                If t1 <> 2 Then
                    b = Vert(j1)
                End If
                ' The checks run in a fixed order, so coincident vertices (1) are reported before
                ' a crossing (2), and both before a vertex on an edge (3, 4).
                If t1 <> 2 Then
                    If Math.Abs(Pp.X - a.X) < 0.001 And Math.Abs(Pp.Y - a.Y) < 0.001 Then
                        PointWithError = j
                        PointListRelations = 1
                        Exit Function
                    End If
                End If
                If t2 <> 2 Then
                    If Math.Abs(Pc.X - a.X) < 0.001 And Math.Abs(Pc.Y - a.Y) < 0.001 Then
                        PointWithError = j
                        PointListRelations = 1
                        Exit Function
                    End If
                End If
                If t1 <> 2 Then
                    If Math.Abs(Pp.X - b.X) < 0.001 And Math.Abs(Pp.Y - b.Y) < 0.001 Then
                        PointWithError = j
                        PointListRelations = 1
                        Exit Function
                    End If
                End If
                If t2 <> 2 And t1 <> 2 Then
                    If Math.Abs(Pc.X - b.X) < 0.001 And Math.Abs(Pc.Y - b.Y) < 0.001 Then
                        PointWithError = j
                        PointListRelations = 1
                        Exit Function
                    End If
                End If
                'verifica intersezioni dei segmenti
                If t2 <> 2 And t1 <> 2 Then
                    If SEGMENT_INTERSECT(Pp.X, Pp.Y, Pc.X, Pc.Y, a.X, a.Y, b.X, b.Y) Then
                        PointWithError = j
                        PointListRelations = 2
                        Exit Function
                    End If
                End If
                'verifico puntiteriori
                If t2 <> 2 Then
                    If PntOnLine(Pp.X, Pp.Y, Pc.X, Pc.Y, a.X, a.Y) = 2 Then
                        If Not Equal(Pp, a, False) And Not Equal(Pc, a, False) Then
                            PointWithError = j
                            PointListRelations = 3
                            Exit Function
                        End If
                    End If
                End If
                If t2 <> 2 And t1 <> 2 Then
                    If PntOnLine(Pp.X, Pp.Y, Pc.X, Pc.Y, b.X, b.Y) = 2 Then
                        If Not Equal(Pp, b, False) And Not Equal(Pc, b, False) Then
                            PointWithError = j
                            PointListRelations = 3
                            Exit Function
                        End If
                    End If
                End If
                If t1 <> 2 Then
                    If PntOnLine(a.X, a.Y, b.X, b.Y, Pp.X, Pp.Y) = 2 Then
                        If Not Equal(Pp, a, False) And Not Equal(Pp, b, False) Then
                            PointWithError = j
                            PointListRelations = 4
                            Exit Function
                        End If
                    End If
                End If
                If t1 <> 2 And t2 <> 2 Then
                    If PntOnLine(a.X, a.Y, b.X, b.Y, Pc.X, Pc.Y) = 2 Then
                        If Not Equal(Pc, a, False) And Not Equal(Pc, a, False) Then
                            PointWithError = j
                            PointListRelations = 4
                            Exit Function
                        End If
                    End If
                End If
                ' Equals records whether pCon's point Pp matches any of Me's points, and N counts
                ' the pCon vertices that match none.
                If t1 = 2 And t2 <> 2 Then
                    If Not Equals Then
                        Equals = Equal(Pp, a, False)
                    End If
                End If
            Next j
            If t1 = 2 And t2 <> 2 Then
                If Not Equals Then
                    N = N + 1
                End If
            End If
        Next i
        If t1 = 2 And t2 <> 2 Then
            If N > 0 Then
                'Overlapping points
                PointWithError = N
                PointListRelations = 5

            End If
        End If
    End Function
    ''' <summary>
    ''' The layout is ngrp, ncpr, grp, cProp, and ReadProperties reads the same order; as in
    ''' SaveToBinary, grp and cProp follow only when their counts are nonzero. Binary mode does not
    ''' truncate an existing file.
    ''' </summary>
    Public Sub WriteProperties(ByRef File As String)
        Dim n As Integer
        n = FreeFile()
        FileOpen(n, File, OpenMode.Binary)
        FilePut(n, ngrp)
        FilePut(n, ncpr)
        If ngrp > 0 Then FilePut(n, grp)
        If ncpr > 0 Then FilePut(n, cProp)
        FileClose(n)
    End Sub
    ''' <summary>
    ''' Replaces both stores with what WriteProperties wrote: the counts first, then each array,
    ''' sized from its count before it is read.
    ''' </summary>
    Public Sub ReadProperties(ByRef File As String)
        Dim n As Integer
        n = FreeFile()
        FileOpen(n, File, OpenMode.Binary)
        FileGet(n, ngrp)
        FileGet(n, ncpr)
        ReDim grp(ngrp)
        ReDim cProp(ncpr)
        If ngrp > 0 Then FileGet(n, grp)
        If ncpr > 0 Then FileGet(n, cProp)
        FileClose(n)
    End Sub

    ''' <summary>
    ''' A new list starts with Model tdPoint and the box from InitBox3D.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Model = Triangulator.cEnumModel.tdPoint
        Bx = InitBox3D()
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
End Class
