' Builds a constrained triangle mesh, graded by a position-dependent metric, from a point list and
' optional contours, and returns it as a TriangleMesh. GetTriangleMesh loads the input points and
' contour segments into the shared arrays behind three far bounding vertices. It inserts every
' vertex into a two-triangle start by walking and edge flipping. It then recovers missing
' segments, flags the triangles inside the domain, and refines poor triangles by inserting metric
' circumcenters or splitting encroached segments. Every angle and length is measured through
' Transform, whose tensor depends on TransformationList and on the center and scale set by
' ComputePSLGBounds, so those bounds must exist before any triangle is built. Heights of added
' vertices are interpolated from the saved first triangulation before the inside triangles are
' copied out.
Imports System.Runtime.InteropServices

''' <summary>
''' The ProgId attribute gives COM clients a fixed name for the class. All working state lives in
''' instance fields, so calls on one instance share and overwrite that state.
''' </summary>
<ProgId("AnisotropicTriangulator_NET.AnisotropicTriangulator")> Public Class AnisotropicTriangulator

    '* /*****************************************************************************/
    '* /*                                                                           */
    '* /*  Variables                                                                */
    '* /*                                                                           */
    '* /*****************************************************************************/

    Public LastErrorCode As Triangulator.cExitCodes
    Public Model As Triangulator.cEnumModel

    '* /* Triangulation model including transformation list */
    Public TransformationList As New Collection

    '* /*****************************************************************************/
    '* /*                                                                           */
    '* /*  Triangulator()   Triangulation algorithm implementation                  */
    '* /*                                                                           */
    '* /*  The algorithm employed here is Frey's luscious "anisotropic              */
    '* /*  triangulation" method [P.J. Frey, "About surface remeshing,"             */
    '* /*  Proc. Ninth Int. Meshing Roundtable, New Orleans, 2000].                 */
    '* /*                                                                           */
    '* /*****************************************************************************/

    Dim GenerateAs3D As Boolean
    ''' <summary>
    ''' Holds the triangle where the last LocateVertex walk stopped, and the next walk starts there.
    ''' ConstructInitialTriangulation resets it to 0, which LocateVertex treats as triangle 1.
    ''' </summary>
    Dim lastTriangle As Integer

    ''' <summary>
    ''' Wraps a1 - a0 into (-π, π] by whole turns of 2π and returns its size, so the result lies in
    ''' [0, π]. For a1 = 3.0 and a0 = -3.0, the raw 6.0 drops to about -0.283, giving 0.283.
    ''' </summary>
    Private Function AngleDifference(ByRef a1 As Double, ByRef a0 As Double) As Double
        Dim x As Double
        x = a1 - a0
        Do While x > Math.PI
            x = x - 6.28318530717959
        Loop
        Do While x <= -Math.PI
            x = x + 6.28318530717959
        Loop
        AngleDifference = Math.Abs(x)
    End Function

    ''' <summary>
    ''' Fills heights for vertices whose Z is still 0, then clamps outliers. The first pass searches
    ''' the saved triangles that have no bounding corner and at least one nonzero corner height. It
    ''' takes Z from the plane of the first triangle that both the box test and the polygon test
    ''' accept. The second pass handles any vertex whose Z is still 0 or lies outside the saved
    ''' heights' range. It gives that vertex the Z of the nearest vertex in plan whose height is
    ''' nonzero and in range.
    ''' </summary>
    Private Sub CompleteZ()

        Dim b As Integer, i As Integer, v0 As Integer, v1 As Integer, v2 As Integer
        Dim v0c As TerrModule.Coord, v1c As TerrModule.Coord, v2c As TerrModule.Coord, pI As TerrModule.Coord
        Dim vIm(3) As TerrModule.XY
        Dim vIm_(4) As TerrModule.XY
        Dim uscita As Short
        Dim z0 As Double, z1 As Double, z2 As Double, a, b1, c, zNew As Double
        Dim minimo As TerrModule.Box3D

        ' Takes the box of the saved input heights from index 4 on, so the bounding vertices do
        ' not widen it. This box defines the valid Z range used by the second pass.
        minimo = TerrModule.InitBox3D()

        For b = 4 To SvVertexNum
            v0c.X = SvVertexArray(b).X
            v0c.Y = SvVertexArray(b).Y
            v0c.Z = SvVertexArray(b).Z
            TerrModule.AssignBox3D(minimo, v0c)
        Next

        ' The loop starts at 4 to skip the bounding vertices. A Z of 0 marks a vertex that has
        ' received no height.
        For b = 4 To vertexNum
            If vertexArray(b).Z = 0 Then
                pI.X = vertexArray(b).X
                pI.Y = vertexArray(b).Y
                For i = 1 To SvTriangleNum
                    v2 = SvTriangleArray(i).vertex_Renamed(0)
                    v1 = SvTriangleArray(i).vertex_Renamed(1)
                    v0 = SvTriangleArray(i).vertex_Renamed(2)
                    If Not ContainsBoundingVertices(v2, v1, v0) Then
                        v0c.X = SvVertexArray(v2).X
                        v0c.Y = SvVertexArray(v2).Y
                        v0c.Z = SvVertexArray(v2).Z
                        v1c.X = SvVertexArray(v1).X
                        v1c.Y = SvVertexArray(v1).Y
                        v1c.Z = SvVertexArray(v1).Z
                        v2c.X = SvVertexArray(v0).X
                        v2c.Y = SvVertexArray(v0).Y
                        v2c.Z = SvVertexArray(v0).Z
                        ' A triangle whose three corner heights are all 0 gives nothing to
                        ' interpolate from, so it is skipped.
                        If Not (v0c.Z = 0#) Or Not (v1c.Z = 0#) Or Not (v2c.Z = 0#) Then
                            If TerrModule.MinMax(pI.X, pI.Y, v0c, v1c, v2c) Then
                                vIm(1).X = v0c.X
                                vIm(1).Y = v0c.Y
                                z0 = v0c.Z
                                vIm(2).X = v1c.X
                                vIm(2).Y = v1c.Y
                                z1 = v1c.Z
                                vIm(3).X = v2c.X
                                vIm(3).Y = v2c.Y
                                z2 = v2c.Z

                                ' The triangle goes to TerrModule.Inside as a closed ring in slots
                                ' 1 to 4, with the first corner repeated at the end.
                                vIm_(1) = vIm(1)
                                vIm_(2) = vIm(2)
                                vIm_(3) = vIm(3)
                                vIm_(4) = vIm(1)
                                TerrModule.Inside(vIm_, 4, pI.X, pI.Y, uscita)

                                ' Only an Inside code above 1 takes the plane height, and Exit For
                                ' makes the first such triangle win.
                                If uscita > 1 Then

                                    GoSub_CalcolaZ(a, b1, c, zNew, vIm, z0, z1, z2, pI)

                                    vertexArray(b).Z = zNew
                                    Exit For

                                End If

                            End If
                        End If
                    End If
                Next
            End If
        Next

        ' Runs after interpolation, so heights just computed are also checked against the saved
        ' range.
        For b = 4 To vertexNum
            If (vertexArray(b).Z > minimo.Max.Z) Or (vertexArray(b).Z < minimo.Min.Z) Or (vertexArray(b).Z = 0) Then
                Dim dist As Double, dMin As Double, zMin As Double
                dMin = 1.0E+30
                ' Candidates come from the whole current array. Values already replaced earlier in
                ' this loop can therefore serve later vertices.
                For i = 1 To vertexNum
                    If b <> i Then
                        dist = TerrModule.dist(vertexArray(i).X, vertexArray(i).Y, vertexArray(b).X, vertexArray(b).Y)
                        If dist < dMin Then
                            If (vertexArray(i).Z <= minimo.Max.Z) And (vertexArray(i).Z >= minimo.Min.Z) And vertexArray(i).Z <> 0 Then
                                dMin = dist
                                zMin = vertexArray(i).Z
                            End If
                        End If
                    End If
                Next
                vertexArray(b).Z = zMin
            End If
        Next

    End Sub

    ''' <summary>
    ''' (a, b, c) is the cross product (P2 - P3) × (P1 - P3) of the corners lifted to 3D, which is a
    ''' normal of their plane. z then solves a(x - x1) + b(y - y1) + c(z - zA) = 0 at pc. For
    ''' corners (0,0,0), (1,0,2) and (0,1,4), this gives a = 2, b = 4, c = -1. At (0.5, 0.25), d =
    ''' 2, so z = 0 - 2/(-1) = 2 when Div yields the plain quotient, matching z = 2x + 4y.
    ''' </summary>
    Private Sub GoSub_CalcolaZ(ByRef a As Double, ByRef b As Double, ByRef c As Double, ByRef z As Double, ByRef vIm() As TerrModule.XY, ByRef zA As Double, ByRef zB As Double, ByRef zC As Double, ByRef pc As TerrModule.Coord)

        Dim d As Double

        a = (vIm(2).Y - vIm(3).Y) * (zA - zC) - (zB - zC) * (vIm(1).Y - vIm(3).Y)
        b = (zB - zC) * (vIm(1).X - vIm(3).X) - (vIm(2).X - vIm(3).X) * (zA - zC)
        c = (vIm(2).X - vIm(3).X) * (vIm(1).Y - vIm(3).Y) - (vIm(2).Y - vIm(3).Y) * (vIm(1).X - vIm(3).X)
        d = a * (pc.X - vIm(1).X) + b * (pc.Y - vIm(1).Y)
        z = zA - TerrModule.Div(d, c)

    End Sub

    ''' <summary>
    ''' Measures triangle v0-v1-v2 in the metric at its centroid and writes MinAngle (the true
    ''' smallest angle in degrees) and Quality. Under grading, Quality is the smallest angle in
    ''' degrees. Otherwise it is that angle in radians divided by the squared metric perimeter. In
    ''' both modes a lower Quality marks a worse triangle for RemoveBadTriangles.
    ''' </summary>
    Private Sub ComputeTriangleStats(
     ByRef v0 As Integer, ByRef v1 As Integer, ByRef v2 As Integer,
     ByRef MinAngle As Double, ByRef Quality As Double)

        ' /* Compute the metric tensor */

        Dim xs, ys As Double
        Dim Dt As pMesh.EllipticityTensor

        ' A triangle touching a bounding vertex is measured with the identity tensor rather than
        ' with the metric at its far-off centroid.
        If ContainsBoundingVertices(v0, v1, v2) Then
            Dt.ix = 1.0
            Dt.jx = 0.0
            Dt.iy = 0.0
            Dt.jy = 1.0
        Else
            xs = (1 / 3) * (vertexArray(v0).X + vertexArray(v1).X + vertexArray(v2).X)
            ys = (1 / 3) * (vertexArray(v0).Y + vertexArray(v1).Y + vertexArray(v2).Y)

            Transform(Dt, xs, ys)

        End If

        ' /* Compute the edge vectors in terms of the metric tensor */

        Dim d1x, d1y, d2y, d2x, d3y, d3x, l1, l2, l3, l4, t0, t1, t2 As Double
        Dim theta1, theta2, theta3, d, e, lmin As Double

        ' The edge vectors run v0→v1, v1→v2 and v2→v0. Each is mapped as (x·ix + y·jx, x·iy +
        ' y·jy), the same layout used by Encroach, Circumcenter and ClosestVertex.
        d1x = vertexArray(v1).X - vertexArray(v0).X
        d1y = vertexArray(v1).Y - vertexArray(v0).Y
        d2x = vertexArray(v2).X - vertexArray(v1).X
        d2y = vertexArray(v2).Y - vertexArray(v1).Y
        d3x = vertexArray(v0).X - vertexArray(v2).X
        d3y = vertexArray(v0).Y - vertexArray(v2).Y

        l1 = d1x * Dt.ix + d1y * Dt.jx
        l2 = d1x * Dt.iy + d1y * Dt.jy
        t0 = d2x * Dt.ix + d2y * Dt.jx
        t1 = d2x * Dt.iy + d2y * Dt.jy
        l3 = d3x * Dt.ix + d3y * Dt.jx
        l4 = d3x * Dt.iy + d3y * Dt.jy

        ' /* Compute the angles */

        theta1 = TerrModule.atan2(l2, l1)
        theta2 = TerrModule.atan2(t1, t0)
        theta3 = TerrModule.atan2(l4, l3)
        ' d, e and t2 are the angles at v0, v1 and v2. Adding π reverses the incoming edge so that
        ' it can be compared with the outgoing one. For an equilateral triangle under the identity
        ' tensor, the directions are 0°, 120° and -120°, so each angle is 60°.
        d = AngleDifference(theta3 + Math.PI, theta1)
        e = AngleDifference(theta1 + Math.PI, theta2)
        t2 = AngleDifference(theta2 + Math.PI, theta3)
        If d < e Then lmin = d Else lmin = e
        If t2 < lmin Then lmin = t2
        ' 57.29577951308229 is 180/π, which converts radians to degrees.
        MinAngle = lmin * 57.29577951308229

        ' A corner at an input vertex lying between two segments counts as π/3 (60°) for Quality
        ' only. Small angles fixed by the input therefore do not lower the score, while MinAngle
        ' keeps the true value.
        If SegmentBoundedAngle(v2, v0, v1) Then d = 1.0471975511965976
        If SegmentBoundedAngle(v0, v1, v2) Then e = 1.0471975511965976
        If SegmentBoundedAngle(v1, v2, v0) Then t2 = 1.0471975511965976

        If d < e Then lmin = d Else lmin = e
        If t2 < lmin Then lmin = t2

        If gradingFlag Then
            Quality = lmin * 57.29577951308229
            Return
        End If

        Dim dAppo As Double

        ' /* Determine the effective perimeter of the triangle */

        dAppo = Math.Sqrt(l1 * l1 + l2 * l2) + Math.Sqrt(t0 * t0 + t1 * t1) + Math.Sqrt(l3 * l3 + l4 * l4)
        ' Dividing by the squared perimeter ranks large triangles as worse. An equilateral
        ' triangle with side 1 scores about 1.047/9 = 0.116, while one with side 2 scores 1.047/36
        ' = 0.029.
        Quality = TerrModule.Div(lmin, dAppo * dAppo)

    End Sub

    ''' <summary>
    ''' Indices 1 to 3 are the bounding vertices created first in GetTriangleMesh, so any corner
    ''' below 4 marks a triangle touching them.
    ''' </summary>
    Private Function ContainsBoundingVertices(ByRef v0 As Integer, ByRef v1 As Integer, ByRef v2 As Integer) As Boolean

        ContainsBoundingVertices = (v0 < 4) Or (v1 < 4) Or (v2 < 4)

    End Function

    ''' <summary>
    ''' Sets center_x, center_y and scaleFactor so that Transform maps the input box to [-1, 1]
    ''' along its longer half-extent. For x in [0, 10] and y in [0, 4], the center is (5, 2), w = 5,
    ''' h = 2 and scaleFactor = 0.2, so (10, 4) maps to (1, 0.4). Index 4 onward leaves out the
    ''' bounding vertices.
    ''' </summary>
    Private Sub ComputePSLGBounds()

        '* /* Note that the initial triangulation vertex coordinates are */
        '* /* never transformed, and that this routine therefore actually */
        '* /* computes the *untransformed* PSLG bounds.                   */

        Dim xmin, xmax, ymin, ymax, x, y, w, h As Double
        Dim i As Integer

        xmin = vertexArray(4).X
        xmax = xmin
        ymin = vertexArray(4).Y
        ymax = ymin
        For i = 5 To vertexNum
            x = vertexArray(i).X
            y = vertexArray(i).Y
            If x < xmin Then xmin = x
            If x > xmax Then xmax = x
            If y < ymin Then ymin = y
            If y > ymax Then ymax = y
        Next

        center_x = 0.5 * (xmin + xmax)
        center_y = 0.5 * (ymin + ymax)
        w = xmax - center_x
        h = ymax - center_y
        If w > h Then scaleFactor = 1.0 / w Else scaleFactor = 1.0 / h

    End Sub

    ''' <summary>
    ''' Starts from two triangles over the three bounding vertices, one in each winding, which share
    ''' all three edges. Every edge therefore names two triangles, so the LocateVertex walk always
    ''' has a neighbor to step into. The vertices from 4 on are then inserted in index order, and
    ''' each insertion is followed by edge flips. Counts and lastTriangle are reset here, so the
    ''' structure is rebuilt from scratch on every call.
    ''' </summary>
    Private Sub ConstructInitialTriangulation()

        Dim i, v1, v2, v3 As Integer
        Dim i1, i2, e0, e1, e2 As Integer

        triangleNum = 0
        edgeNum = 0
        lastTriangle = 0

        v1 = 1
        v2 = 2
        v3 = 3
        i1 = NewTriangle()
        i2 = NewTriangle()
        e0 = NewEdge()
        e1 = NewEdge()
        e2 = NewEdge()

        SetTriangle(i1, v1, v2, v3, e0, e1, e2)
        ' The reversed corner and edge order makes this triangle the mirror of i1. SetEdge stores
        ' i1 as Triangle(0) because i1 walks each edge from vertex(0) to vertex(1), which is the
        ' rule all later updates keep.
        SetTriangle(i2, v1, v3, v2, e2, e1, e0)
        SetEdge(e0, v1, v2, i1, i2)
        SetEdge(e1, v2, v3, i1, i2)
        SetEdge(e2, v3, v1, i1, i2)

        For i = 4 To vertexNum
            InsertVertex(i)
        Next

    End Sub

    ''' <summary>
    ''' For every side of every triangle, a side whose two ends are real vertices and whose opposite
    ''' corner is a bounding vertex becomes a segment. MyAddSegment skips pairs that are already
    ''' recorded.
    ''' </summary>
    Private Sub ConvexHullBecomesSegments()

        Dim i, v0, v1 As Integer

        For i = 1 To triangleNum
            v0 = triangleArray(i).vertex_Renamed(0)
            v1 = triangleArray(i).vertex_Renamed(1)
            MyAddSegment(v0, v1, triangleArray(i).vertex_Renamed(2))
            MyAddSegment(v1, triangleArray(i).vertex_Renamed(2), v0)
            MyAddSegment(triangleArray(i).vertex_Renamed(2), v0, v1)
        Next i

    End Sub

    ''' <summary>
    ''' Builds a symmetric tensor with eigenvalue L1 along the direction (C, s) and L2 across it,
    ''' after scaling (C, s) to unit length. A zero vector falls back to (1, 0). For C = 3, s = 4,
    ''' L1 = 2 and L2 = 1, the direction becomes (0.6, 0.8), giving ix = 1.36, jy = 1.64 and jx = iy
    ''' = 0.48. C and s are ByRef, so variables passed without parentheses come back normalized.
    ''' </summary>
    Private Sub Eigen(ByRef t As pMesh.EllipticityTensor, ByRef C As Double, ByRef s As Double, ByRef L1 As Double, ByRef L2 As Double)

        '* /* Normalize the eigenvector */

        Dim d As Double
        d = C * C + s * s

        If d = 0.0 Then
            C = 1.0
            s = 0.0
        Else
            d = 1.0 / Math.Sqrt(d)
            C = C * d
            s = s * d
        End If

        '* /* Compute the ellipticity tensor */

        t.ix = C * C * L1 + s * s * L2
        t.jy = s * s * L1 + C * C * L2
        t.jx = C * s * (L1 - L2)
        t.iy = t.jx

    End Sub

    ''' <summary>
    ''' Compares squared metric lengths, so v encroaches only when it is strictly closer to the
    ''' midpoint than the endpoints are. With the identity metric, v0 = (0,0) and v1 = (2,0), d1 =
    ''' 1. Then v = (1, 0.5) gives 0.25 and encroaches, while v = (1, 1) gives exactly 1 and does
    ''' not.
    ''' </summary>
    Private Function Encroach(ByRef v0 As Integer, ByRef v1 As Integer, ByRef v As pMesh.vertex) As Boolean

        '* /* This routine tests to see if the segment v0v1 is encroached */
        '* /* by the vertex v, measured in the metric at the midpoint    */
        '* /* of the segment.                                            */

        Dim center As pMesh.EllipticityTensor
        Dim d1, d2, d As Double
        Dim rx, ry, sx, sy, r, s As Double

        ' /* Determine the metric tensor at the midpoint of e */

        rx = 0.5 * (vertexArray(v0).X + vertexArray(v1).X)
        ry = 0.5 * (vertexArray(v0).Y + vertexArray(v1).Y)
        Transform(center, rx, ry)

        ' /* Compute (u-r), with u being a vertex of e */

        sx = vertexArray(v1).X - rx
        sy = vertexArray(v1).Y - ry

        ' /* Compute the distance from r to u in terms of Dr */

        r = sx * center.ix + sy * center.jx
        s = sx * center.iy + sy * center.jy
        d1 = r * r + s * s

        ' /* Compute (v-r), with v being the vertex in question  */

        sx = v.X - rx
        sy = v.Y - ry
        d2 = sx * center.ix + sy * center.jx
        d = sx * center.iy + sy * center.jy

        ' /* Compare the distances */

        Encroach = d2 * d2 + d * d < d1
    End Function

    ''' <summary>
    ''' Tests the apex of each of the edge's two triangles, so both Triangle slots must hold
    ''' triangles that contain e.
    ''' </summary>
    Private Function EncroachEdge(ByRef e As Integer) As Boolean

        Dim v0, v1 As Integer

        v0 = edgeArray(e).vertex_Renamed(0)
        v1 = edgeArray(e).vertex_Renamed(1)
        EncroachEdge = Encroach(v0, v1, vertexArray(FindApex(e, edgeArray(e).Triangle(0)))) Or Encroach(v0, v1, vertexArray(FindApex(e, edgeArray(e).Triangle(1))))

    End Function

    ''' <summary>
    ''' Edge(i) joins vertex(i) to vertex((i+1) mod 3), so the corner opposite Edge(i) is
    ''' vertex((i+2) mod 3). When e is not an edge of t, the result stays 0.
    ''' </summary>
    Private Function FindApex(ByRef e As Integer, ByRef t As Integer) As Integer

        If e = triangleArray(t).Edge_Renamed(0) Then
            FindApex = triangleArray(t).vertex_Renamed(2)
        ElseIf e = triangleArray(t).Edge_Renamed(1) Then
            FindApex = triangleArray(t).vertex_Renamed(0)
        ElseIf e = triangleArray(t).Edge_Renamed(2) Then
            FindApex = triangleArray(t).vertex_Renamed(1)
        Else
            MsgBox("")
        End If

    End Function

    ''' <summary>
    ''' Scans all edges linearly and matches the pair in either order. It returns 0 when no edge
    ''' joins v0 and v1, which the segment routines treat as a missing edge.
    ''' </summary>
    Private Function FindEdge(ByRef v0 As Integer, ByRef v1 As Integer) As Integer

        Dim i, v00, v11 As Integer

        For i = 1 To edgeNum
            v00 = edgeArray(i).vertex_Renamed(0)
            v11 = edgeArray(i).vertex_Renamed(1)
            If v0 = v00 And v1 = v11 Or v0 = v11 And v1 = v00 Then
                FindEdge = i
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Walking t's edges in stored order from e, e0 gets the next edge, e1 the one after, and v the
    ''' corner opposite e. If t walks e from a to b, then e0 joins b to the apex and e1 joins the
    ''' apex back to a. InsertVertexOnEdge and ValidateEdge rebuild their triangles on this basis.
    ''' </summary>
    Private Sub FindNeighbors(ByRef e As Integer, ByRef t As Integer, ByRef e0 As Integer, ByRef e1 As Integer, ByRef v As Integer)

        If e = triangleArray(t).Edge_Renamed(0) Then
            e0 = triangleArray(t).Edge_Renamed(1)
            e1 = triangleArray(t).Edge_Renamed(2)
            v = triangleArray(t).vertex_Renamed(2)
        ElseIf e = triangleArray(t).Edge_Renamed(1) Then
            e0 = triangleArray(t).Edge_Renamed(2)
            e1 = triangleArray(t).Edge_Renamed(0)
            v = triangleArray(t).vertex_Renamed(0)
        ElseIf e = triangleArray(t).Edge_Renamed(2) Then
            e0 = triangleArray(t).Edge_Renamed(0)
            e1 = triangleArray(t).Edge_Renamed(1)
            v = triangleArray(t).vertex_Renamed(1)
        Else
            MsgBox("Ouch!")
        End If

    End Sub

    ''' <summary>
    ''' Scans the newest segments first and matches either endpoint order. A result of 0 means v0-v1
    ''' is not a segment.
    ''' </summary>
    Private Function FindSegment(ByRef v0 As Integer, ByRef v1 As Integer) As Integer

        Dim i As Integer

        For i = segmentNum To 1 Step -1
            If (v0 = segmentArray(i).Endpoint(0) And v1 = segmentArray(i).Endpoint(1)) Or (v0 = segmentArray(i).Endpoint(1) And v1 = segmentArray(i).Endpoint(0)) Then
                FindSegment = i
                Exit For
            End If
        Next i

    End Function

    ''' <summary>
    ''' The slot is kept, so the rule that Triangle(0) walks the edge from vertex(0) to vertex(1)
    ''' still holds, provided t1 walks e in the same direction as t0 did.
    ''' </summary>
    Private Sub FixEdge(ByRef e As Integer, ByRef t0 As Integer, ByRef t1 As Integer)
        '* /* Replace the reference to t0 with t1, assuming that at least */
        '* /* one such reference exists.           */

        With edgeArray(e)
            If .Triangle(0) = t0 Then
                .Triangle(0) = t1
            ElseIf .Triangle(1) = t0 Then
                .Triangle(1) = t1
            Else
                MsgBox("Aargh!")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Marks as inside exactly the triangles with no bounding corner, which leaves the whole region
    ''' spanned by the real vertices. Used when segment recovery did not finish or when there are no
    ''' contours.
    ''' </summary>
    Private Sub BasicClassifyInsideOutside()

        Dim t As Integer

        For t = 1 To triangleNum
            triangleArray(t).Inside = (triangleArray(t).vertex_Renamed(0) >= 4) And (triangleArray(t).vertex_Renamed(1) >= 4) And (triangleArray(t).vertex_Renamed(2) >= 4)
        Next t

    End Sub

    ''' <summary>
    ''' Sets the position of new vertex v on segment v0-v1. The swap writes back through ByRef, so
    ''' afterwards v0 is the input vertex whenever either end is one. Both callers have already
    ''' stored the segment halves, so the halves keep their order. Between two added vertices, the
    ''' cut is at the midpoint.
    ''' </summary>
    Private Sub ChooseSplitPosition(ByRef v As Integer, ByRef v0 As Integer, ByRef v1 As Integer)

        Dim t As Integer
        Dim ETx As pMesh.EllipticityTensor

        Dim rx, ry, r, s, e, d As Double


        If v1 <= inputVertexNum Then
            t = v0
            v0 = v1
            v1 = t
        End If

        If v0 <= inputVertexNum Then
            '* /* v0 is a PSLG vertex; split the segment according to the
            '* /* isotropic rule */
            Transform(ETx, vertexArray(v0).X, vertexArray(v0).Y)
            rx = vertexArray(v1).X - vertexArray(v0).X
            ry = vertexArray(v1).Y - vertexArray(v0).Y
            r = rx * ETx.ix + ry * ETx.jx
            s = rx * ETx.iy + ry * ETx.jy
            d = Math.Sqrt(r * r + s * s)

            If d <> 0.0 Then
                ' 1.44269504088896 is 1/ln 2, so the product is log2(0.5·d), which is rounded by
                ' adding 0.5 before pMesh.Floor. e is the fraction of the segment that places v at
                ' that power-of-two metric distance from v0. For d = 6, log2(3) ≈ 1.585 rounds to
                ' 2, so v sits at distance 4, which is 4/6 of the way. For d = 2 the result is 2^0
                ' = 1, the midpoint. When d is 0, e keeps its initial 0 and v lands on v0.
                e = Math.Pow(2.0, pMesh.Floor(1.44269504088896 * Math.Log(0.5 * d) + 0.5)) / d
            End If

            vertexArray(v).X = vertexArray(v0).X + e * rx
            vertexArray(v).Y = vertexArray(v0).Y + e * ry
        Else

            '* /* Both endpoints of the segment are artificial; split it at */
            '* /* the midpoint.                                              */

            vertexArray(v).X = 0.5 * (vertexArray(v0).X + vertexArray(v1).X)
            vertexArray(v).Y = 0.5 * (vertexArray(v0).Y + vertexArray(v1).Y)
        End If
    End Sub

    ''' <summary>
    ''' Writes into C a refinement point for triangle t: the circumcenter computed in the metric at
    ''' the centroid, pulled toward the centroid until it is accepted. The triangle is translated to
    ''' v0 and its edge vectors are mapped by the tensor. The ordinary circumcenter formula is
    ''' applied, and the result is mapped back through the inverse tensor. The function's own return
    ''' value is never assigned, so callers read C.
    ''' </summary>
    Private Function Circumcenter(ByRef C As pMesh.vertex, ByRef t As Integer)

        Dim ETx As pMesh.EllipticityTensor

        Dim v0 As Integer
        Dim v1 As Integer
        Dim v2 As Integer
        Dim cx, cy, xg, yg, x0, y0, x1, y1, x2, y2, xx, yy As Double
        Dim d1, d2 As Double
        Dim cnt, cv As Integer

        '* /* Determine the circumcenter of the unit circle in the metric space */
        v0 = triangleArray(t).vertex_Renamed(0)
        v1 = triangleArray(t).vertex_Renamed(1)
        v2 = triangleArray(t).vertex_Renamed(2)

        xg = (1 / 3) * (vertexArray(v0).X + vertexArray(v1).X + vertexArray(v2).X)
        yg = (1 / 3) * (vertexArray(v0).Y + vertexArray(v1).Y + vertexArray(v2).Y)

        Transform(ETx, xg, yg)

        x0 = vertexArray(v0).X
        y0 = vertexArray(v0).Y
        x1 = vertexArray(v1).X - x0
        y1 = vertexArray(v1).Y - y0
        x2 = vertexArray(v2).X - x0
        y2 = vertexArray(v2).Y - y0

        '* /* Transform to an equivalent positive definite matrix */

        xx = x1 * ETx.ix + y1 * ETx.jx
        yy = x1 * ETx.iy + y1 * ETx.jy
        x1 = xx
        y1 = yy
        xx = x2 * ETx.ix + y2 * ETx.jx
        yy = x2 * ETx.iy + y2 * ETx.jy
        x2 = xx
        y2 = yy

        Dim l As Double

        ' l equals -1/D with D = 2(x1·y2 - x2·y1), which makes xx and yy the circumcenter relative
        ' to v0. For mapped vectors (2, 0) and (0, 2), l = -0.125 and d1 = d2 = 4, so xx = yy = 1,
        ' the center (1, 1).
        l = TerrModule.Div(0.5, (x2 * y1 - y2 * x1))
        d1 = x2 * x2 + y2 * y2
        d2 = x1 * x1 + y1 * y1
        xx = l * (d1 * y1 - d2 * y2)
        yy = l * (d2 * x2 - d1 * x1)

        '* /* Transform back from the metric space and translate the */
        '* /* origin back to v0                                     */

        l = 1.0 / (ETx.ix * ETx.jy - ETx.jx * ETx.iy)
        cx = x0 + l * (ETx.jy * xx - ETx.jx * yy)
        cy = y0 + l * (-ETx.iy * xx + ETx.ix * yy)

        '* /* Make sure the circumcenter falls within the cavity */

        For cnt = 0 To 20

            ' Each of the 21 tests accepts the point if it lies in an inside triangle and its
            ' metric-nearest vertex is a corner of t. Otherwise the point moves 10% closer to the
            ' centroid. The last test uses an offset of 0.9^20 ≈ 0.12 of the first one.
            C.X = cx
            C.Y = cy

            ' LocateVertex also updates lastTriangle, so later walks start near this point.
            If LocateVertex(C) > 0 Then
                cv = ClosestVertex(cx, cy)
                If cv = v0 Or cv = v1 Or cv = v2 Then
                    Exit Function
                End If
            End If

            ' Shift the circumcenter towards the centroid

            cx = xg + 0.9 * (cx - xg)
            cy = yg + 0.9 * (cy - yg)

        Next

        ' Eventually give up and just use the centroid, which must be within the triangle
        C.X = xg
        C.Y = yg
    End Function

    ''' <summary>
    ''' Clears the Inside flags by flooding from triangle 1 across non-segment edges. It then floods
    ''' again from the triangle that holds each hole point. LocateVertex returns only inside
    ''' triangles, so a hole point in a region that is already cleared yields 0 and reaches
    ''' Debugger.Break.
    ''' </summary>
    Private Sub ClassifyInsideOutside()

        Dim i, j As Integer

        RemoveHole(1)

        For i = 1 To holeNum
            j = LocateVertex(holeArray(i))
            If j = 0 Then
                System.Diagnostics.Debugger.Break()
            Else
                RemoveHole(j)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns the real vertex (index 4 on) nearest to (x, y). Every candidate is measured with the
    ''' single tensor taken at (x, y), comparing squared lengths. Ties keep the lower index, and the
    ''' result is 0 when there are no real vertices.
    ''' </summary>
    Private Function ClosestVertex(ByRef x As Double, ByRef y As Double) As Integer

        Dim Dt As pMesh.EllipticityTensor

        Dim dx, dy, rx, ry, rr, minr As Double
        Dim i, v As Integer

        Transform(Dt, x, y)

        For i = 4 To vertexNum
            dx = vertexArray(i).X - x
            dy = vertexArray(i).Y - y
            rx = dx * Dt.ix + dy * Dt.jx
            ry = dx * Dt.iy + dy * Dt.jy
            rr = rx * rx + ry * ry

            If (i = 4) Or (rr < minr) Then
                minr = rr
                v = i
            End If
        Next i

        ClosestVertex = v

    End Function

    ''' <summary>
    ''' For each hole contour, copies its points into a 1-based polygon. It then tests, for every
    ''' triangle, the point that TerrModule.CircleInTriangle returns for the triangle's corners. An
    ''' Inside code above 1 clears the triangle's Inside flag. Flags are only ever cleared here.
    ''' nVet is reset after each contour so that the next polygon starts again at slot 1.
    ''' </summary>
    Private Sub FreeHoles(ByRef cCon As Collection)

        Dim nCn, nPu, nVet As Integer
        Dim X, Y, Z As Double
        Dim PuVet() As TerrModule.XY
        Dim uscita As Short
        Dim Tr As Integer

        Dim c2, c, c1, del_cir, p1, p2, p3 As TerrModule.Coord
        Dim del_r As Double

        If cCon Is Nothing Then Return

        For nCn = 1 To cCon.Count
            If cCon(nCn).Model = Triangulator.cEnumModel.csHole Then
                For nPu = 1 To cCon(nCn).Count
                    cCon(nCn).GetPoint(nPu, X, Y, Z)
                    nVet = nVet + 1
                    ReDim Preserve PuVet(nVet)
                    PuVet(nVet).X = X
                    PuVet(nVet).Y = Y
                Next nPu

                'Controllo per ogni triangolo se è dentro alla curva o fuori

                For Tr = 1 To triangleNum
                    c1.X = vertexArray(triangleArray(Tr).vertex_Renamed(0)).X
                    c1.Y = vertexArray(triangleArray(Tr).vertex_Renamed(0)).Y
                    c.X = vertexArray(triangleArray(Tr).vertex_Renamed(1)).X
                    c.Y = vertexArray(triangleArray(Tr).vertex_Renamed(1)).Y
                    c2.X = vertexArray(triangleArray(Tr).vertex_Renamed(2)).X
                    c2.Y = vertexArray(triangleArray(Tr).vertex_Renamed(2)).Y

                    TerrModule.CircleInTriangle(c1, c, c2, del_cir, del_r, p1, p2, p3, True)
                    TerrModule.Inside(PuVet, nVet, del_cir.X, del_cir.Y, uscita)

                    If uscita > 1 Then 'non dentro ne sul contorno
                        triangleArray(Tr).Inside = False
                    End If

                Next
                nVet = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Marks the mesh edge under each segment as frozen so that ValidateEdge never flips it away. A
    ''' segment with no matching edge is passed over. InsertVertexOnEdge later copies the flag to
    ''' both halves of a split frozen edge.
    ''' </summary>
    Private Sub FreezeEdgesThatAreSegments()

        Dim s, e, t, v0, v1 As Integer

        For s = 1 To segmentNum
            t = s
            v0 = segmentArray(t).Endpoint(0)
            v1 = segmentArray(t).Endpoint(1)
            e = FindEdge(v0, v1)
            If e <> 0 Then
                edgeArray(e).Frozen = True
            End If
        Next s

    End Sub

    ''' <summary>
    ''' Repeats passes over all segments until a pass changes nothing. A segment with no matching
    ''' edge is cut at the point ChooseSplitPosition gives: t is shortened to v0-v, the remainder is
    ''' appended, and v is inserted by location. A segment whose edge has an encroaching apex is
    ''' split with SplitSegment. The While re-reads segmentNum at each step, so halves appended
    ''' during a pass are checked in that same pass. A 0 from NewVertex returns at once and leaves
    ''' watertight unchanged.
    ''' </summary>
    Private Sub InsertMissingSegments()

        Dim t, e, v0, v1, v As Integer
        Dim segmentChange As Boolean
        Dim passStart As Integer

        ' Reset here. GetTriangleMesh overwrites it at the end with the mesh's own code.
        LastErrorCode = Triangulator.cExitCodes.ecNoErrors

        Do
            segmentChange = False
            t = 0
            passStart = vertexNum

            While t < segmentNum
                t = t + 1
                v0 = segmentArray(t).Endpoint(0)
                v1 = segmentArray(t).Endpoint(1)

                e = FindEdge(v0, v1)
                If e = 0 Then
                    '* /* Replace TSEG t with two TSEG's and a new vertex v. */
                    v = NewVertex()
                    If v = 0 Then Exit Sub
                    Dim s As Integer
                    s = NewSegment()
                    SetSegment(t, v0, v)
                    SetSegment(s, v, v1)
                    ChooseSplitPosition(v, v0, v1)
                    InsertVertex(v)
                    segmentChange = True
                ElseIf EncroachEdge(e) Then
                    SplitSegment(t)
                    segmentChange = True
                End If
            End While

            ' A pass that changed segments without adding any vertex has hit the vertex limit.
            If segmentChange And vertexNum = passStart Then
                MsgBox("")
                watertight = False
                Exit Sub
            End If

        Loop While segmentChange

        ' Reached only after a pass with no change, when every segment is an edge and no apex
        ' encroaches on it. GetTriangleMesh then classifies by flooding between segments rather
        ' than by the plain hull rule.
        watertight = True
    End Sub

    ''' <summary>
    ''' Finds the inside triangle that holds v by walking. If none is found, v stays in vertexArray
    ''' but joins no triangle. A point exactly on a side (Orient2D = 0) goes to InsertVertexOnEdge.
    ''' Otherwise t is split into a fan of three triangles around v, with t keeping the first.
    ''' </summary>
    Private Sub InsertVertex(ByRef v As Integer)

        '* /* This routine handles the actual insertion of a vertex,   */
        '* /* w.r.t. both the geometric structures and the DT structure. */

        Dim t, t0, t1 As Integer
        Dim v0, v1, v2 As Integer
        Dim e0, e1, e2 As Integer

        Dim e, i As Integer

        t = LocateVertex(vertexArray(v))
        If t <> 0 Then

            For i = 0 To 2
                v1 = triangleArray(t).vertex_Renamed(i)
                If i = 2 Then
                    v2 = triangleArray(t).vertex_Renamed(0)
                Else
                    v2 = triangleArray(t).vertex_Renamed(i + 1)
                End If
                ' Edge(i) runs from vertex(i) to vertex(i+1), which is the corner pair tested
                ' here.
                If Orient2D(v1, v2, vertexArray(v)) = 0 Then
                    e = triangleArray(t).Edge_Renamed(i)
                    InsertVertexOnEdge(v, e)
                    Return
                End If
            Next

            '* /* Remember the triangle's vertices and edges */
            v0 = triangleArray(t).vertex_Renamed(0)
            v1 = triangleArray(t).vertex_Renamed(1)
            v2 = triangleArray(t).vertex_Renamed(2)
            e0 = triangleArray(t).Edge_Renamed(0)
            e1 = triangleArray(t).Edge_Renamed(1)
            e2 = triangleArray(t).Edge_Renamed(2)


            '* /* Create two new triangles and three new edges */
            '* /*------------------------------------------------*/
            t0 = NewTriangle()
            t1 = NewTriangle()
            Dim ee0, ee1, ee2 As Integer
            ee0 = NewEdge()
            ee1 = NewEdge()
            ee2 = NewEdge()


            '* /* Update the vertex and edge indices for the triangles, */
            '* /* preserving t's orientation                               */
            SetTriangle(t, v0, v1, v, e0, ee1, ee0)
            ' Each new edge follows the Triangle(0) rule. For example, t1 = (v2, v0, v) walks ee0
            ' from v0 to v, so t1 goes in slot 0. SetTriangle marks all three triangles inside,
            ' which matches t because LocateVertex returns only inside triangles.
            SetTriangle(t0, v1, v2, v, e1, ee2, ee1)
            SetTriangle(t1, v2, v0, v, e2, ee0, ee2)
            SetEdge(ee0, v0, v, t1, t)
            SetEdge(ee1, v1, v, t, t0)
            SetEdge(ee2, v2, v, t0, t1)

            '* /* Fix the adjacent edges */
            FixEdge(e1, t, t0)
            FixEdge(e2, t, t1)

            ' e0 still borders t, so only e1 and e2 had their triangle reference moved. Each old
            ' side now faces v and is checked for a flip, and flips may cascade.
            ValidateEdge(e0)
            ValidateEdge(e1)
            ValidateEdge(e2)
        End If
    End Sub

    ''' <summary>
    ''' Splits edge e (v0→v1) and both of its triangles into four triangles around v: t0 = (v2, v0,
    ''' v), t1 = (v0, v3, v), t2 = (v3, v1, v) and t3 = (v1, v2, v). e is shortened to v0-v and ie1
    ''' takes v-v1. Because t0 is Triangle(0), it walks e from v0 to v1, so FindNeighbors yields e2
    ''' as v1-v2 and e0 as v2-v0. Only sides of triangles that were inside are checked for flips.
    ''' </summary>
    Private Sub InsertVertexOnEdge(ByRef v As Integer, ByRef e As Integer)

        '* /* This routine handles the actual insertion of a vertex on an  */
        '* /* edge, w.r.t. both the geometric structures and the DT structure. */

        Dim t0, t1, e0, e1, e2, e3, t2, t3, ie0, ie1, ie2 As Integer
        Dim v0, v1, v2, v3 As Integer
        Dim t0inside, t1inside As Boolean
        Dim e0frozen As Boolean

        '* /* Remember the edge's triangles and vertices */
        t0 = edgeArray(e).Triangle(0)
        t1 = edgeArray(e).Triangle(1)
        v0 = edgeArray(e).vertex_Renamed(0)
        v1 = edgeArray(e).vertex_Renamed(1)


        '* /* Remember the edges of both triangles and the apex */

        FindNeighbors(e, t0, e2, e0, v2)
        FindNeighbors(e, t1, e3, e1, v3)


        '* /* Create two new triangles and three new edges */
        t2 = NewTriangle()
        t3 = NewTriangle()
        ie0 = NewEdge()
        ie1 = NewEdge()
        ie2 = NewEdge()

        '* /* Remember whether both triangles are inside to start with */


        t0inside = (triangleArray(t0).Inside)
        t1inside = (triangleArray(t1).Inside)
        ' SetTriangle sets Inside to True and SetEdge clears Frozen, so these saved flags are
        ' written back only after all the Set calls. Each new triangle takes the flag of the
        ' triangle it came from, and both halves of a frozen edge stay frozen.
        e0frozen = edgeArray(e).Frozen

        '* /* Update the vertex and edge indices for the triangles,     */
        '* /* preserving each original triangle's orientation             */
        SetTriangle(t0, v2, v0, v, e0, e, ie2)
        SetTriangle(t1, v0, v3, v, e3, ie0, e)
        SetTriangle(t2, v3, v1, v, e1, ie1, ie0)
        SetTriangle(t3, v1, v2, v, e2, ie2, ie1)

        '* /* Update the vertex and edge indices for the edges */
        SetEdge(e, v0, v, t0, t1)
        SetEdge(ie0, v3, v, t1, t2)
        SetEdge(ie1, v1, v, t2, t3)
        SetEdge(ie2, v2, v, t3, t0)

        '* /* Fix the adjacent edges */
        FixEdge(e1, t1, t2)
        FixEdge(e2, t0, t3)


        '* /* Restore Inside flags */
        triangleArray(t0).Inside = t0inside
        triangleArray(t1).Inside = t1inside
        triangleArray(t2).Inside = t1inside
        triangleArray(t3).Inside = t0inside
        edgeArray(e).Frozen = e0frozen
        edgeArray(ie1).Frozen = e0frozen

        If t0inside Then
            ValidateEdge(e2)
            ValidateEdge(e0)
        End If
        If t1inside Then
            ValidateEdge(e3)
            ValidateEdge(e1)
        End If

    End Sub

    ''' <summary>
    ''' Walks from the last triangle found. Whenever v lies strictly right of a side (Orient2D &lt;
    ''' 0), it steps into the triangle across that side and restarts the side checks. Once no side
    ''' has v on its right, t becomes lastTriangle and is returned only if it is flagged inside,
    ''' otherwise 0. After triangleNum steps the walk stops and returns 0 without updating
    ''' lastTriangle.
    ''' </summary>
    Private Function LocateVertex(ByRef v As pMesh.vertex) As Integer

        '* /* Randomized vertex location with triangulation walking.  See the */
        '* /* paper by Mucke, Saias, and Zhu in Proc. ACM Symp. on          */
        '* /* Computational Geometry, 1996.                                 */

        Dim t, v0, v1, e As Integer
        Dim s, ss As Integer

        s = 0
        t = lastTriangle
        If t = 0 Then t = 1

        While s < triangleNum

            For ss = 0 To 2
                v0 = triangleArray(t).vertex_Renamed(ss)
                If ss = 2 Then
                    v1 = triangleArray(t).vertex_Renamed(0)
                Else
                    v1 = triangleArray(t).vertex_Renamed(ss + 1)
                End If
                If Orient2D(v0, v1, v) < 0.0 Then
                    e = triangleArray(t).Edge_Renamed(ss)
                    If edgeArray(e).Triangle(0) = t Then
                        t = edgeArray(e).Triangle(1)
                    ElseIf edgeArray(e).Triangle(1) = t Then
                        t = edgeArray(e).Triangle(0)
                    Else
                        MsgBox("Precision error. Complain to your friendly neighborhood geek!")
                    End If
                    s = s + 1
                    Continue While
                End If
            Next
            lastTriangle = t
            If triangleArray(t).Inside Then
                LocateVertex = t
            Else
                LocateVertex = 0
            End If
            Exit While
        End While
    End Function

    ''' <summary>
    ''' Returns the first triangle, in index order, that passes TerrModule.MinMax and for which
    ''' TerrModule.Inside on its closed corner ring reports above 1. Returns 0 if none does. Inside
    ''' flags are not consulted.
    ''' </summary>
    Private Function LocateVertex2(ByRef v As pMesh.vertex) As Integer
        Dim i As Integer
        Dim p, pi1, pi2 As TerrModule.Coord
        Dim vim(3) As TerrModule.XY
        Dim vim_(4) As TerrModule.XY
        Dim uscita As Short

        For i = 1 To triangleNum
            pi1.X = vertexArray(triangleArray(i).vertex_Renamed(0)).X
            pi1.Y = vertexArray(triangleArray(i).vertex_Renamed(0)).Y
            p.X = vertexArray(triangleArray(i).vertex_Renamed(1)).X
            p.Y = vertexArray(triangleArray(i).vertex_Renamed(1)).Y
            pi2.X = vertexArray(triangleArray(i).vertex_Renamed(2)).X
            pi2.Y = vertexArray(triangleArray(i).vertex_Renamed(2)).Y
            If TerrModule.MinMax(v.X, v.Y, pi1, p, pi2) Then

                vim(1).X = pi1.X
                vim(1).Y = pi1.Y
                vim(2).X = p.X
                vim(2).Y = p.Y
                vim(3).X = pi2.X
                vim(3).Y = pi2.Y

                vim_(1) = vim(1)
                vim_(2) = vim(2)
                vim_(3) = vim(3)
                vim_(4) = vim(1)

                TerrModule.Inside(vim_, 4, v.X, v.Y, uscita)
                If uscita > 1 Then

                    LocateVertex2 = i
                    Exit For

                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the lowest-index vertex within 0.001 of (x, y) in both X and Y (a square, not a
    ''' circle), or 0. GetTriangleMesh relies on this to merge repeated input points, so the first
    ''' point keeps its Z.
    ''' </summary>
    Private Function LocateVertexInVertex(ByRef x As Double, ByRef y As Double) As Integer

        Dim i As Integer

        For i = 1 To vertexNum
            If Math.Abs(vertexArray(i).X - x) < 0.001 And Math.Abs(vertexArray(i).Y - y) < 0.001 Then
                LocateVertexInVertex = i
                Exit For
            End If
        Next i

    End Function

    ''' <summary>
    ''' A side becomes a segment only if both its ends are real vertices, its opposite corner v2 is
    ''' a bounding vertex, and the segment is not already recorded.
    ''' </summary>
    Private Sub MyAddSegment(ByRef v0 As Integer, ByRef v1 As Integer, ByRef v2 As Integer)

        '* /* Create a new TSEG to represent the given segment, making  */
        '* /* sure that the TSEG is indexed from both its endpoints. */


        If v0 >= 4 And v1 >= 4 And v2 < 4 Then
            If FindSegment(v0, v1) = 0 Then
                Dim s As Integer
                s = NewSegment()
                SetSegment(s, v0, v1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Grows the array by one with ReDim Preserve and resets the new slot, so the returned index
    ''' always equals edgeNum and slot 0 stays unused. NewSegment and NewTriangle follow the same
    ''' pattern.
    ''' </summary>
    Private Function NewEdge() As Integer

        edgeNum = edgeNum + 1
        ReDim Preserve edgeArray(edgeNum)
        edgeArray(edgeNum).Initialize()
        NewEdge = edgeNum

    End Function

    Private Function NewSegment() As Integer

        segmentNum = segmentNum + 1
        ReDim Preserve segmentArray(segmentNum)
        segmentArray(segmentNum).Initialize()
        NewSegment = segmentNum

    End Function

    Private Function NewTriangle() As Integer


        triangleNum = triangleNum + 1
        ReDim Preserve triangleArray(triangleNum)
        triangleArray(triangleNum).Initialize()
        NewTriangle = triangleNum

    End Function

    ''' <summary>
    ''' Returns 0 and adds nothing when the new count would reach MaxVertex; callers stop on 0.
    ''' </summary>
    Private Function NewVertex() As Integer

        If vertexNum + 1 < MaxVertex Then
            vertexNum = vertexNum + 1
            ReDim Preserve vertexArray(vertexNum)
            NewVertex = vertexNum
        End If
    End Function

    Private Function NewHoleVertex() As Integer

        holeNum = holeNum + 1
        ReDim Preserve holeArray(holeNum)
        NewHoleVertex = holeNum

    End Function


    ''' <summary>
    ''' Both branches give twice the signed area of A, b, C, which is positive when the three points
    ''' run counterclockwise. They differ only in the point the coordinates are taken relative to: A
    ''' when C is within 0.001 of a bounding vertex, and C otherwise. For A = (0,0), b = (1,0) and C
    ''' = (0,1), the second branch gives 0·(-1) - (-1)·1 = 1.
    ''' </summary>
    Private Function Orient2D(ByRef A As Integer, ByRef b As Integer, ByRef C As pMesh.vertex) As Double


        '* /* Return twice the signed area of the triangle a-b-c.  The result */
        '* /* will be positive if the vertices are counter-clockwise.       */

        Dim ax, ay, bx, by As Double

        If Math.Abs(C.X - vertexArray(1).X) < 0.001 And Math.Abs(C.Y - vertexArray(1).Y) < 0.001 Or
            Math.Abs(C.X - vertexArray(2).X) < 0.001 And Math.Abs(C.Y - vertexArray(2).Y) < 0.001 Or
            Math.Abs(C.X - vertexArray(3).X) < 0.001 And Math.Abs(C.Y - vertexArray(3).Y) < 0.001 Then
            ax = vertexArray(b).X - vertexArray(A).X
            bx = C.X - vertexArray(A).X
            ay = vertexArray(b).Y - vertexArray(A).Y
            by = C.Y - vertexArray(A).Y
        Else
            ax = vertexArray(A).X - C.X
            bx = vertexArray(b).X - C.X
            ay = vertexArray(A).Y - C.Y
            by = vertexArray(b).Y - C.Y
        End If

        Orient2D = ax * by - ay * bx

    End Function

    ''' <summary>
    ''' Each round picks the inside triangle with the lowest Quality and computes its refinement
    ''' point. If that point encroaches any segment, those segments are split and the point is
    ''' dropped. Otherwise the point is inserted. Under grading, the loop ends once the worst
    ''' Quality (smallest angle in degrees) reaches angleLowerbound. Without grading, only the
    ''' vertex cap ends it.
    ''' </summary>
    Private Sub RemoveBadTriangles()
        Dim t As Integer
        Dim s As Integer
        Dim dist As Double
        Dim badTriangle As Integer
        Dim v As pMesh.vertex

        Do While vertexNum + 1 < MaxVertex

            dist = 1.0E+30
            For t = 1 To triangleNum
                If triangleArray(t).Inside And triangleArray(t).Quality < dist Then
                    dist = triangleArray(t).Quality
                    badTriangle = t
                End If
            Next t

            If gradingFlag And dist >= angleLowerbound Then
                Exit Do
            End If

            Circumcenter(v, badTriangle)

            Dim encroachedSeg As Boolean = False
            ' The For bound is read once, so segments appended by SplitSegment here are not tested
            ' until the next round.
            For s = 1 To segmentNum
                If Encroach(segmentArray(s).Endpoint(0), segmentArray(s).Endpoint(1), v) Then
                    SplitSegment(s)
                    encroachedSeg = True
                End If
            Next s

            '* Add v to the triangulation unless it encroaches some
            '* segment.  In that case, split the offending segment but
            '* do not add v to the triangulation.

            If Not encroachedSeg Then
                Dim newV As Integer
                newV = NewVertex()
                If newV = 0 Then Exit Do
                vertexArray(newV) = v
                InsertVertex(newV)
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Takes a snapshot of the triangulation of the input points before any segment is recovered.
    ''' CompleteZ interpolates from it, because vertices added later come in with Z = 0.
    ''' </summary>
    Private Sub SaveInitialTriangulation()

        Dim i As Integer

        SvVertexNum = vertexNum
        SvTriangleNum = triangleNum
        ReDim SvVertexArray(SvVertexNum)
        ReDim SvTriangleArray(SvTriangleNum)

        For i = 1 To vertexNum
            SvVertexArray(i) = vertexArray(i)
        Next

        ' The corner and side arrays are copied too, so later changes to the triangles stay out of
        ' the saved ones.
        For i = 1 To triangleNum
            SvTriangleArray(i) = triangleArray(i)
            SvTriangleArray(i).vertex_Renamed = triangleArray(i).vertex_Renamed.Clone()
            SvTriangleArray(i).Edge_Renamed = triangleArray(i).Edge_Renamed.Clone()
        Next

    End Sub

    Private Sub SetHole(ByRef s As Integer, ByRef x As Double, ByRef y As Double)

        holeArray(s).X = x
        holeArray(s).Y = y

    End Sub

    ''' <summary>
    ''' Returns in ET the metric tensor at (x, y). The point is first normalized with center_x,
    ''' center_y and scaleFactor. The tensor for each name in TransformationList, compared in upper
    ''' case, is then multiplied on the right of the running product, starting from the identity. An
    ''' empty list gives plain Euclidean lengths. As an example, XDIRSPRING scales both axes by
    ''' 1/0.4 = 2.5 at normalized x = 0 and by 1/1.4 ≈ 0.71 at x = 1.
    ''' </summary>
    Private Sub Transform(ByRef ET As pMesh.EllipticityTensor, ByRef x As Double, ByRef y As Double)


        Dim Dt1, newDt As pMesh.EllipticityTensor
        Dim xsi, ys, rx, r As Double
        Dim i As Integer

        '* /* Translate to the coordinate system determined from the */
        '* /* bounding box of the initial triangulation             */

        xsi = scaleFactor * (x - center_x)
        ys = scaleFactor * (y - center_y)

        '* /* Default is the trivial ellipticity tensor */

        ET.ix = 1.0
        ET.jx = 0.0
        ET.iy = 0.0
        ET.jy = 1.0

        '* /* Push on various transformations */

        For i = 1 To TransformationList.Count
            ' A name that matches no Case leaves Dt1 as the previous entry set it, or all zeros
            ' for the first entry, and that tensor is still multiplied in.
            Select Case UCase(TransformationList(i))
                Case "XDIRCOMPRESSION"
                    Dt1.ix = 0.5
                    Dt1.jx = 0.0
                    Dt1.iy = 0.0
                    Dt1.jy = 2.0
                Case "XDIRSTRETCH"
                    Dt1.ix = 2.0
                    Dt1.jx = 0.0
                    Dt1.iy = 0.0
                    Dt1.jy = 0.5
                Case "YDIRSTRETCH"
                    Dt1.ix = 1.25
                    Dt1.jx = -0.75
                    Dt1.iy = -0.75
                    Dt1.jy = 1.25
                Case "RADIALSPRING"
                    r = Math.Sqrt(Math.Sqrt(xsi * xsi + ys * ys)) + 1
                    rx = 1 / r
                    ' The parentheses pass copies of xsi and ys, so Eigen's normalization leaves
                    ' them intact for later entries. Because r ≥ 1, RADIALSPRING puts the smaller
                    ' value 1/r along the radius and r across it, while INVRADIALSPRING swaps the
                    ' two.
                    Eigen(Dt1, (xsi), (ys), rx, r)
                Case "INVRADIALSPRING"
                    r = Math.Sqrt(Math.Sqrt(xsi * xsi + ys * ys)) + 1
                    rx = 1 / r
                    Eigen(Dt1, (xsi), (ys), r, rx)
                Case "YDIRSPRING"
                    r = 1.0 / (Math.Abs(ys) + 0.4)
                    Dt1.ix = r
                    Dt1.jx = 0.0
                    Dt1.iy = 0.0
                    Dt1.jy = r
                Case "XDIRSPRING"
                    r = 1.0 / (Math.Abs(xsi) + 0.4)
                    Dt1.ix = r
                    Dt1.jx = 0.0
                    Dt1.iy = 0.0
                    Dt1.jy = r
                Case "45DEGSPRING"
                    r = 1.0 / (0.707 * Math.Abs(xsi - ys) + 0.4)
                    Dt1.ix = r
                    Dt1.jx = 0.0
                    Dt1.iy = 0.0
                    Dt1.jy = r
                Case "CIRCULARSPRING"
                    r = 1.0 / (Math.Sqrt(xsi * xsi + ys * ys) + 0.4)
                    Dt1.ix = r
                    Dt1.jx = 0.0
                    Dt1.iy = 0.0
                    Dt1.jy = r
                Case "INVCIRCULARSPRING"
                    r = Math.Sqrt(xsi * xsi + ys * ys) + 0.4
                    Dt1.ix = r
                    Dt1.jx = 0.0
                    Dt1.iy = 0.0
                    Dt1.jy = r
                Case "XDIREXP"
                    r = Math.Exp(-xsi) + 0.6
                    Dt1.ix = r
                    Dt1.jx = 0.0
                    Dt1.iy = 0.0
                    Dt1.jy = r
                Case "INVXDIREXP"
                    r = Math.Exp(xsi) + 0.6
                    Dt1.ix = r
                    Dt1.jx = 0.0
                    Dt1.iy = 0.0
                    Dt1.jy = r
                Case "INVYDIREXP"
                    r = Math.Exp(ys) + 0.6
                    Dt1.ix = r
                    Dt1.jx = 0.0
                    Dt1.iy = 0.0
                    Dt1.jy = r
                Case "YDIREXP"
                    r = Math.Exp(-ys) + 0.6
                    Dt1.ix = r
                    Dt1.jx = 0.0
                    Dt1.iy = 0.0
                    Dt1.jy = r
            End Select

            '* /* Compose together the current ellipticity tensor and */
            '* /* the local ellipticity tensor                       */

            newDt.ix = ET.ix * Dt1.ix + ET.jx * Dt1.iy
            newDt.jx = ET.ix * Dt1.jx + ET.jx * Dt1.jy
            newDt.iy = ET.iy * Dt1.ix + ET.jy * Dt1.iy
            newDt.jy = ET.iy * Dt1.jx + ET.jy * Dt1.jy
            ET = newDt
        Next

    End Sub

    ''' <summary>
    ''' Works as a flood fill. It clears t's Inside flag and recurses into each neighbor across a
    ''' side that is not a segment. Filling therefore stops at segments and at triangles that are
    ''' already outside.
    ''' </summary>
    Private Sub RemoveHole(ByRef t As Integer)

        '* /* This routine recursively removes all triangles from the DT that
        '* /* lie within a hole.                               */

        Dim i, e As Integer

        If Not triangleArray(t).Inside Then Return
        triangleArray(t).Inside = False
        For i = 0 To 2
            e = triangleArray(t).Edge_Renamed(i)
            If FindSegment(edgeArray(e).vertex_Renamed(0), edgeArray(e).vertex_Renamed(1)) = 0 Then
                If edgeArray(e).Triangle(0) = t Then
                    RemoveHole(edgeArray(e).Triangle(1))
                ElseIf edgeArray(e).Triangle(1) = t Then
                    RemoveHole(edgeArray(e).Triangle(0))
                Else
                    MsgBox("Oops!")
                End If
            End If
        Next i

    End Sub

    ''' <summary>
    ''' inputVertexNum counts the bounding vertices and all input points, so a vertex added during
    ''' recovery or refinement never forms a segment-bounded corner.
    ''' </summary>
    Private Function SegmentBoundedAngle(ByRef v0 As Integer, ByRef v1 As Integer, ByRef v2 As Integer) As Boolean

        '* /* Test for a segment-bounded angle.  This angle is formed by        */
        '* /* the consecutive vertices v0, v1, and v2, and it has two segments  */
        '* /* (one incident upon v0 and one incident upon v2) adjoining it.     */

        SegmentBoundedAngle = v1 <= inputVertexNum And FindSegment(v0, v1) <> 0 And FindSegment(v1, v2) <> 0
    End Function

    ''' <summary>
    ''' Always clears Frozen. A caller that rebuilds a frozen edge, as InsertVertexOnEdge does,
    ''' writes the flag back afterwards.
    ''' </summary>
    Private Sub SetEdge(ByRef e As Integer, ByRef v0 As Integer, ByRef v1 As Integer, ByRef t0 As Integer, ByRef t1 As Integer)

        With edgeArray(e)
            .vertex_Renamed(0) = v0
            .vertex_Renamed(1) = v1
            .Triangle(0) = t0
            .Triangle(1) = t1
            .Frozen = False
        End With

    End Sub

    Private Sub SetSegment(ByRef s As Integer, ByRef v0 As Integer, ByRef v1 As Integer)

        segmentArray(s).Endpoint(0) = v0
        segmentArray(s).Endpoint(1) = v1

    End Sub

    ''' <summary>
    ''' Recomputes MinAngle and Quality from the new corners and sets Inside to True. Every
    ''' retriangulation thus refreshes the refinement scores, and a caller that needs another Inside
    ''' value restores it afterwards.
    ''' </summary>
    Private Sub SetTriangle(
    ByRef t As Integer,
    ByRef v0 As Integer, ByRef v1 As Integer, ByRef v2 As Integer,
    ByRef e0 As Integer, ByRef e1 As Integer, ByRef e2 As Integer)

        With triangleArray(t)
            .vertex_Renamed(0) = v0
            .vertex_Renamed(1) = v1
            .vertex_Renamed(2) = v2
            .Edge_Renamed(0) = e0
            .Edge_Renamed(1) = e1
            .Edge_Renamed(2) = e2

            ComputeTriangleStats(v0, v1, v2, .MinAngle, .Quality)

            .Inside = True
        End With

    End Sub

    Private Sub SetVertex(ByRef v As Integer, ByRef x As Double, ByRef y As Double, ByRef z As Double)

        vertexArray(v).X = x
        vertexArray(v).Y = y
        vertexArray(v).Z = z

    End Sub

    ''' <summary>
    ''' Needs an existing edge under the segment, because v is inserted with InsertVertexOnEdge
    ''' rather than located. If the vertex cap is reached, nothing changes.
    ''' </summary>
    Private Sub SplitSegment(ByRef s As Integer)

        '* /* Replace s with one shorter segment, v0-v.  Create v-v1 for the new */
        '* /* segment and insert v on the edge of the segment.                  */

        Dim e, newS, v, v0, v1 As Integer

        e = FindEdge(segmentArray(s).Endpoint(0), segmentArray(s).Endpoint(1))
        If e = 0 Then
            MsgBox("")
            Exit Sub
        End If

        v0 = segmentArray(s).Endpoint(0)
        v1 = segmentArray(s).Endpoint(1)

        v = NewVertex()
        If v <> 0 Then
            newS = NewSegment()
            SetSegment(s, v0, v)
            SetSegment(newS, v, v1)
            ChooseSplitPosition(v, v0, v1)

            InsertVertexOnEdge(v, e)

        End If

    End Sub

    ''' <summary>
    ''' Flips e to the other diagonal of its two triangles when the flip passes the test below, then
    ''' rechecks the four outer sides recursively. Frozen edges and edges between an inside and an
    ''' outside triangle are left alone. The Orient2D test requires u and v to lie strictly on
    ''' opposite sides of the line cand→vu, so the quadrilateral is convex and the flipped triangles
    ''' do not overlap. Returns True only when it flips.
    ''' </summary>
    Private Function ValidateEdge(ByRef e As Integer) As Boolean

        '* /* This routine swaps the edge e shared by two adjacent triangles */
        '* /* when the swap improves the minimum angle of the two triangles. */

        Dim t0, t1, vu, u, v, cand, s0, s1, s2, s3 As Integer
        Dim lmin0, lmin1, l0, l1, q0, q1 As Double
        Dim m, n As Integer

        ' /* Test for edge frozen */

        If edgeArray(e).Frozen Then
            Exit Function
        End If

        ' /* Identify the triangles on both sides of e and report an error */
        ' /* if their Inside flags differ.                                  */

        t0 = edgeArray(e).Triangle(0)
        t1 = edgeArray(e).Triangle(1)

        If triangleArray(t0).Inside <> triangleArray(t1).Inside Then
            MsgBox("Aargh!")
            Exit Function
        End If

        u = edgeArray(e).vertex_Renamed(0)
        v = edgeArray(e).vertex_Renamed(1)

        FindNeighbors(e, t0, s0, s1, vu)
        FindNeighbors(e, t1, s2, s3, cand)
        If Orient2D(cand, vu, vertexArray(v)) >= 0.0 Or Orient2D(cand, vu, vertexArray(u)) <= 0.0 Then
            Exit Function
        End If


        '? This method tries to improve triangulation if the minimum angle of the two triangles involved during the swap, is higher than the actual minimal angle

        m = 0
        ' m and n count the triangles with a bounding corner before and after the flip. The flip
        ' happens when n is smaller, or otherwise when the smaller of the two minimum angles
        ' grows, even if n is larger.
        If ContainsBoundingVertices(u, v, vu) Then m += 1
        If ContainsBoundingVertices(v, u, cand) Then m += 1
        lmin0 = triangleArray(t0).MinAngle
        lmin1 = triangleArray(t1).MinAngle
        If lmin0 < lmin1 Then l0 = lmin0 Else l0 = lmin1

        n = 0
        If ContainsBoundingVertices(cand, vu, u) Then n += 1
        If ContainsBoundingVertices(vu, cand, v) Then n += 1

        ' ComputeTriangleStats overwrites lmin0 and lmin1 with the minimum angles of the candidate
        ' triangles.
        ComputeTriangleStats(cand, vu, u, lmin0, q0)
        ComputeTriangleStats(vu, cand, v, lmin1, q1)

        If lmin0 < lmin1 Then l1 = lmin0 Else l1 = lmin1
        ' On a flip, the new t0 = (cand, vu, u) takes s1 and s2, and the new t1 = (vu, cand, v)
        ' takes s3 and s0. s2 thus moves from t1 to t0 and s0 from t0 to t1, as the FixEdge calls
        ' record.
        If n < m Or l1 > l0 Then

            '* /* Update the triangles */

            SetTriangle(t0, cand, vu, u, e, s1, s2)
            SetTriangle(t1, vu, cand, v, e, s3, s0)
            SetEdge(e, cand, vu, t0, t1)

            '* /* Fix the neighboring edges */

            FixEdge(s2, t1, t0)
            FixEdge(s0, t0, t1)

            ValidateEdge(s2)
            ValidateEdge(s3)
            ValidateEdge(s0)
            ValidateEdge(s1)

            ValidateEdge = True
        End If

    End Function

    ''' <summary>
    ''' Builds the mesh from Plist and the contours in cCon and returns it, or returns Nothing when
    ''' TerrModule.IsDemo is True. Grading selects the angle-based stop, with AngleBound clamped to
    ''' 30 and written back through ByRef. MaxVert caps the vertex count during recovery and
    ''' refinement. Is3DTriangulation turns on height transfer and interpolation. When cCon is
    ''' Nothing, an empty Collection replaces it, and the caller receives that Collection.
    ''' </summary>
    Public Function GetTriangleMesh(ByRef Plist As PointList, ByRef cCon As Collection, Optional ByRef Grading As Boolean = False, Optional ByRef MaxVert As Integer = 300, Optional ByRef AngleBound As Double = 30.0, Optional ByRef Is3DTriangulation As Boolean = True) As TriangleMesh

        Dim TriMesh As New TriangleMesh
        Dim k As Integer
        Dim v, vf, vi, s, i As Integer
        Dim a, x, y, z As Double
        Dim bAppo, boundary As Boolean

        Dim t As pMesh.pTriangle

        Dim lSC As New PointList

        If TerrModule.IsDemo() Then Return Nothing

        vertexArray = Nothing
        vertexNum = 0
        segmentArray = Nothing
        segmentNum = 0
        ' Input vertices are never limited; MaxVert applies from segment recovery on.
        MaxVertex = Integer.MaxValue
        gradingFlag = Grading

        GenerateAs3D = Is3DTriangulation

        If cCon Is Nothing Then
            cCon = New Collection
        End If

        If AngleBound > 30 Then AngleBound = 30
        angleLowerbound = AngleBound

        '* /* Insert the vertices of a bounding box.  When the resulting */
        '* /* triangulation is studied, the triangles labeled as       */
        '* /* "artificial" will have *at least one* vertex in the      */
        '* /* bounding box.  In the end, they will be removed.        */

        For i = 0 To 2
            k = NewVertex()
            ' Three vertices at radius 1e20, 120 degrees apart (2.0943951023931966 is 2π/3), take
            ' indices 1 to 3. They form a triangle around input coordinates far smaller than that
            ' radius.
            a = 0.123 + i * 2.0943951023931966
            vertexArray(k).X = 1.0E+20 * Math.Cos(a)
            vertexArray(k).Y = 1.0E+20 * Math.Sin(a)
        Next

        ' boundary is True when there are contours but none of them is a hull. In that case the
        ' convex hull of Plist is added as a temporary last contour and removed again once the
        ' vertices are read.
        boundary = cCon.Count > 0

        For i = 1 To cCon.Count
            If cCon(i).Model = Triangulator.cEnumModel.csHull Then boundary = False : Exit For
        Next

        If boundary Then
            lSC = Plist.GetConvexHull()

            cCon.Add(lSC)
            lSC = Nothing
        End If

        For i = 1 To cCon.Count

            If cCon(i).Model = Triangulator.cEnumModel.csHull Then
                If Not cCon(i).Closed Then
                    cCon(i).AddRing()
                End If
            End If

            ' Each contour point that has a Plist point within 0.001 takes that point's
            ' coordinates, Z included, before any vertex is built.
            If GenerateAs3D Then
                vi = cCon(i).Count
                For v = 1 To vi
                    cCon(i).GetPoint(v, x, y, z)
                    vf = Plist.FindPoint(x, y, 0.001, 0)
                    If vf > 0 Then
                        Plist.GetPoint(vf, x, y, z, 0)
                        cCon(i).ChangePoint(v, x, y, z)
                    End If
                Next
            End If
        Next

        ' Each contour adds its points as vertices, reusing any vertex already within 0.001, and
        ' adds a segment between each pair of consecutive points. bAppo ends True whenever at
        ' least one contour exists.
        For i = 1 To cCon.Count
            bAppo = True
            vi = cCon(i).Count
            ' The For bound is read once, so setting vi to the first vertex index inside the loop
            ' does not change how many points are read. After the loop, vi holds the first index
            ' and vf the last.
            For v = 1 To vi
                cCon(i).GetPoint(v, x, y, z, 0)
                vf = LocateVertexInVertex(x, y)
                If vf = 0 Then
                    vf = NewVertex()
                    SetVertex(vf, x, y, z)
                End If

                If v = 1 Then
                    vi = vf
                    s = vf
                Else
                    k = NewSegment()
                    SetSegment(k, s, vf)
                    s = vf
                End If

            Next

            ' Hulls and holes get a closing segment from the last vertex back to the first, unless
            ' both are the same vertex, as when the contour ends on its first point.
            If (cCon(i).Model = Triangulator.cEnumModel.csHull Or cCon(i).Model = Triangulator.cEnumModel.csHole) And (vf <> vi) Then
                k = NewSegment()
                SetSegment(k, vf, vi)
            End If

        Next

        For v = 1 To Plist.Count
            Plist.GetPoint(v, x, y, z, 0)
            vf = LocateVertexInVertex(x, y)
            If vf = 0 Then
                vf = NewVertex()
                SetVertex(vf, x, y, z)
            End If
        Next

        ' The cap applies from here on. Once vertexNum + 1 reaches MaxVert, NewVertex returns 0,
        ' so recovery and refinement add nothing.
        MaxVertex = MaxVert

        If boundary Then
            cCon.Remove(cCon.Count)
        End If

        ComputePSLGBounds()
        ConstructInitialTriangulation()

        If bAppo Then

            ' Both the snapshot and inputVertexNum are taken before any vertex is added, so they
            ' cover exactly the bounding vertices and the input points.
            SaveInitialTriangulation()
            inputVertexNum = vertexNum

            InsertMissingSegments()
            If watertight Then
                ClassifyInsideOutside()
                ' When no triangle is inside, the loop runs to the end and v equals triangleNum +
                ' 1.
                For v = 1 To triangleNum
                    If triangleArray(v).Inside Then Exit For
                Next v
                If v = triangleNum + 1 Then MsgBox("")
            Else
                BasicClassifyInsideOutside()
            End If

            ' Freezing comes after recovery and classification, so refinement flips keep the
            ' segment edges. Hole contours are applied next, and heights are filled last, once all
            ' vertices exist.
            FreezeEdgesThatAreSegments()
            RemoveBadTriangles()

            FreeHoles(cCon)

            If GenerateAs3D Then CompleteZ()

        Else

            ' With no contours, the result is the triangulation of the points alone, with no
            ' refinement and no height interpolation.
            BasicClassifyInsideOutside()

        End If

        ' Every vertex from index 4 on is written, including any vertex that joined no triangle or
        ' that lies only in outside triangles.
        For v = 4 To vertexNum

            TriMesh.AddPoint(vertexArray(v).X, vertexArray(v).Y, vertexArray(v).Z, 0)

        Next

        For i = 1 To triangleNum
            t = triangleArray(i)
            If t.Inside Then
                ' Corners are written in the order 2, 1, 0, which is the reverse of the stored
                ' order.
                TriMesh.AddTriangle(vertexArray(t.vertex_Renamed(2)).X, vertexArray(t.vertex_Renamed(2)).Y, vertexArray(t.vertex_Renamed(2)).Z, 0, vertexArray(t.vertex_Renamed(1)).X, vertexArray(t.vertex_Renamed(1)).Y, vertexArray(t.vertex_Renamed(1)).Z, 0, vertexArray(t.vertex_Renamed(0)).X, vertexArray(t.vertex_Renamed(0)).Y, vertexArray(t.vertex_Renamed(0)).Z, 0)
            End If
        Next

        If bAppo Then TriMesh.Reindex()

        ' This replaces the code that InsertMissingSegments set.
        LastErrorCode = TriMesh.LastErrorCode
        GetTriangleMesh = TriMesh
        TriMesh = Nothing

    End Function

End Class
