Imports Terrain
Imports Terrain.Triangulator

' Tests of the Terrain library (001_Terrain). Each test first puts the library in its registered
' state itself: it sets the key that IsDemo compares to the value the library's look-up returns.
Public Class TerrainTests
    Public Sub New()
        TerrModule.LicKey = ad.bw(20348)
    End Sub

    ' Points of z = f(x, y) on an n x n grid of the given spacing.
    Private Shared Function Grid(n As Integer, d As Double, f As Func(Of Double, Double, Double)) As PointList
        Dim p As New PointList
        For i = 0 To n - 1
            For j = 0 To n - 1
                p.AddVertex(i * d, j * d, f(i * d, j * d))
            Next
        Next
        Return p
    End Function

    Private Shared Function Ring(model As cEnumModel, ParamArray xy() As Double) As PointList
        Dim p As New PointList With {.Model = model}
        For i = 0 To xy.Length - 1 Step 2
            p.AddVertex(xy(i), xy(i + 1), 0)
        Next
        Return p
    End Function

    Private Shared Function Tin(p As PointList, Optional c As Collection = Nothing) As TriangleMesh
        Dim t As New Triangulator
        t.Initialise(p, If(c, New Collection))
        Return t.GetTriangleMesh()
    End Function

    Private Shared Function Plane() As TriangleMesh
        Return Tin(Grid(6, 2, Function(u, v) u + 2 * v))
    End Function

    Private Shared Function Tmp(name As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "TerrainTests_" & name)
    End Function

    ' Job 1: Delaunay triangulation with a hull and a hole; no triangle has its centre in the hole.
    <Fact>
    Public Sub Job01_DelaunayWithHullAndHole()
        Dim c As New Collection From {Ring(cEnumModel.csHull, 0, 0, 10, 0, 10, 10, 0, 10, 0, 0),
                                      Ring(cEnumModel.csHole, 4, 4, 6, 4, 6, 6, 4, 6, 4, 4)}
        Dim m = Tin(Grid(6, 2, Function(u, v) u), c)
        Assert.True(m.TriangleCount > 20)
        Dim x1, y1, z1, x2, y2, z2, x3, y3, z3 As Double
        For i = 1 To m.TriangleCount
            m.GetTriangle(i, x1, y1, z1, x2, y2, z2, x3, y3, z3)
            Dim cx = (x1 + x2 + x3) / 3, cy = (y1 + y2 + y3) / 3
            Assert.False(cx > 4 And cx < 6 And cy > 4 And cy < 6)
        Next
    End Sub

    ' Job 3: colour table of the asked size, running from blue to magenta.
    <Fact>
    Public Sub Job03_ColorTable()
        Dim cols() As Integer = Nothing
        Call New Triangulator().GetColorTable(cols, 256)
        Assert.Equal(256, cols.Length)
        Assert.Equal(Drawing.Color.Blue.ToArgb(), cols(0))
        Assert.Equal(Drawing.Color.Magenta.ToArgb(), cols(255))
    End Sub

    ' Job 13: heights on the TIN of z = x + 2y; outside the mesh the default comes back.
    <Fact>
    Public Sub Job13_InterpolateZ()
        Dim m = Plane()
        Assert.Equal(3.5 + 2 * 4.25, m.InterpolateZ(3.5, 4.25, 0), 6)
        Assert.Equal(-7, m.InterpolateZ(50, 50, -7))
    End Sub

    ' Job 2: anisotropic triangulation inside a hull, with survey heights carried to the hull.
    <Fact>
    Public Sub Job02_AnisotropicTriangulation()
        Dim pts = Grid(5, 2.5, Function(u, v) 100 + u)
        Dim c As New Collection From {Ring(cEnumModel.csHull, 0, 0, 10, 0, 10, 10, 0, 10)}
        Dim m = New AnisotropicTriangulator().GetTriangleMesh(pts, c, True, 200, 25, True)
        Assert.True(m.TriangleCount >= 32)
        Dim x1, y1, z1, x2, y2, z2, x3, y3, z3 As Double
        For i = 1 To m.TriangleCount
            m.GetTriangle(i, x1, y1, z1, x2, y2, z2, x3, y3, z3)
            Assert.InRange(Math.Min(x1, Math.Min(x2, x3)), -0.001, 10.001)
        Next
        Dim h As Double
        c(1).GetPoint(2, x1, y1, h)
        Assert.Equal(110, h, 6)
        ' The heights the mesher fills in lie on the plane of the data (off the hull's last edge).
        c = New Collection From {Ring(cEnumModel.csHull, 0, 0, 10, 0, 10, 10, 0, 10)}
        m = New AnisotropicTriangulator().GetTriangleMesh(Grid(5, 2.5, Function(u, v) 100 + u + 2 * v), c, True, 200, 25, True)
        For i = 1 To m.PointCount
            m.GetPoint(i, x1, y1, z1)
            If x1 < 9.999 Then Assert.Equal(100 + x1 + 2 * y1, z1, 6)
        Next
    End Sub

    ' Job 5: two overlapping meshes rebuilt on one shared boundary.
    <Fact>
    Public Sub Job05_OptimizeMeshes()
        Dim m1 = Tin(Grid(6, 2, Function(u, v) 1))
        Dim p2 = Grid(6, 2, Function(u, v) 2)
        p2.Translate(5.5, 5.5, 0)
        Dim m2 = Tin(p2)
        Call New Triangulator().OptimizeMeshes(m1, m2)
        Assert.True(m1.TriangleCount > 0 And m2.TriangleCount > 0)
        Dim h1 = m1.GetConcaveHull(True), h2 = m2.GetConcaveHull(True)
        Dim x, y, z As Double
        For i = 1 To h1.Count
            h1.GetPoint(i, x, y, z)
            Assert.True(h2.FindPoint(x, y, 0.001) > 0)
            Assert.InRange(x, 5.5, 10) : Assert.InRange(y, 5.5, 10)
            Assert.Equal(1, z)
        Next
    End Sub

    ' Job 6: two triangles crossing in space meet along a segment; in plan a triangle's crossings
    ' with a mesh triangle come back as lines.
    <Fact>
    Public Sub Job06_TriangleIntersections()
        Dim xa, ya, za, xb, yb, zb As Double
        Dim r = New Triangulator().TriangleIntersectTriangle(0, 0, 0, 10, 0, 0, 0, 10, 0,
                                                             2, 2, -1, 2, 2, 1, 8, 2, 1, xa, ya, za, xb, yb, zb)
        Assert.Equal(1, r)
        Assert.Equal(2, Math.Min(xa, xb), 6)
        Assert.Equal(5, Math.Max(xa, xb), 6)
        Assert.Equal(0, za, 6)
        Dim m As New TriangleMesh
        m.AddPoint(0, 0, 0) : m.AddPoint(10, 0, 0) : m.AddPoint(0, 10, 0)
        m.AddTriangle(0, 0, 0, 1, 10, 0, 0, 2, 0, 10, 0, 3)
        Assert.True(m.TriangleIntersectTriangle(1, 2, 2, -1, 2, 2, 1, 8, 2, 1, xa, ya, za, xb, yb, zb))
        Dim lines As New Collection
        m.TriangleIntersectTriangle2D(1, -5, 2, 0, 20, 2, 0, -5, 3, 0, lines)
        Assert.True(lines.Count >= 2)
    End Sub

    ' Job 7: vertices, properties, find, clone, translate, merge, duplicates and thinning.
    <Fact>
    Public Sub Job07_PointLists()
        Dim p = Ring(cEnumModel.tdPoint, 0, 0, 10, 0, 10.0004, 0, 20, 5)
        p(2, "Name") = "B"
        Assert.Equal("B", p(2, "Name"))
        Assert.Equal(2, p.FindPoint(10, 0))
        Dim c = p.Clone()
        Assert.Equal(4, c.Count)
        Assert.Equal("B", c(2, "Name"))
        c.Translate(1, 1, 1)
        Dim x, y, z As Double
        c.GetPoint(1, x, y, z)
        Assert.Equal({1.0, 1.0, 1.0}, {x, y, z})
        Assert.True(p.MergePointList(c))
        Assert.Equal(8, p.Count)
        Dim q = Ring(cEnumModel.tdPoint, 0, 0, 10, 0, 10.0004, 0, 20, 5, 0.0002, 0)
        Dim dups As String = ""
        Assert.Equal(2, q.CheckForDuplicates(0.01, False, True, dups))
        Assert.Equal("3,5,", dups)
        Assert.Equal(2, q.Decimate(0.01))
        Assert.Equal(3, q.Count)
        Dim g = Grid(5, 1, Function(u, v) 0)
        Dim n = g.Reduce(2, 0, 0, 2)
        Assert.True(n > 0)
        Assert.Equal(25 - n, g.Count)
        Dim x2, y2 As Double
        For i = 1 To g.Count
            For j = i + 1 To g.Count
                g.GetPoint(i, x, y, z) : g.GetPoint(j, x2, y2, z)
                Assert.True(Math.Sqrt((x - x2) ^ 2 + (y - y2) ^ 2) >= 2)
            Next
        Next
        ' Mode 3 drops only the point with no other within the radius, the last one included.
        q = Ring(cEnumModel.tdPoint, 0, 0, 1, 0, 20, 0, 10, 10, 10, 11)
        Assert.Equal({1, 4, 0}, {q.Reduce(3, 0, 0, 2), q.Count, q.FindPoint(20, 0)})
    End Sub

    ' Job 8: polygon operations on a 10 x 10 square and friends.
    <Fact>
    Public Sub Job08_PolygonOperations()
        Dim sq = Ring(cEnumModel.tdPolygon, 0, 0, 10, 0, 10, 10, 0, 10, 0, 0)
        Dim pts = Ring(cEnumModel.tdPoint, 0, 0, 10, 0, 5, 5, 10, 10, 0, 10, 3, 7)
        Dim hull = pts.GetConvexHull()
        Assert.Equal(0, hull.FindPoint(5, 5) + hull.FindPoint(3, 7))
        Assert.Equal(4, hull.Count)
        Assert.True(sq.IsPointInside(5, 5))
        Assert.False(sq.IsPointInside(15, 5))
        Assert.True(sq.IsCCWPoly())
        Dim area, mid As Double
        sq.GetSurfaceArea(area, mid)
        Assert.Equal(100, Math.Abs(area), 6)
        Assert.Equal(40, sq.Length(), 6)
        Dim xi, yi As Double
        Assert.True(sq.GetIntersectingPoint(5, -5, 5, 5, xi, yi))
        Assert.Equal({5.0, 0.0}, {xi, yi})
        Dim other = Ring(cEnumModel.tdPolygon, 5, 5, 15, 5, 15, 15, 5, 15, 5, 5)
        Dim x = sq.BooleanXOR(other)
        Assert.NotNull(x)
        ' The open outline's closing side is not walked, so the square's bottom side meets it
        ' once: that side is left out, and no end at the origin comes into the result.
        x = sq.BooleanXOR(Ring(cEnumModel.tdPolygon, 2, -5, 8, -5, 8, 5, 2, 5))
        Assert.Equal(0, x.FindPoint(0, 0))
        Assert.Equal({2, 3}, {x.FindPoint(8, 5), x.FindPoint(2, 5)})
        Dim band = Ring(cEnumModel.tdPolyline, 1, 5, 11, 5)
        band.OffSet(1)
        band.GetSurfaceArea(area, mid)
        Assert.Equal(5, band.Count)
        Assert.Equal(10, Math.Abs(area), 6)
        Dim small = sq.Clone()
        small.Shrink(1)
        small.GetSurfaceArea(area, mid)
        Assert.True(Math.Abs(area) < 100)
        Dim pl = Ring(cEnumModel.tdPolyline, 0, 0, 3, 0, 3, 4)
        pl.ResizePolyLine(5)
        Assert.Equal(5, pl.Length(), 6)
        pl = Ring(cEnumModel.tdPolyline, 0, 0, 10, 0, 10, 4)
        pl.ResizePolyLine(5)
        Assert.Equal({2, 2}, {pl.Count, pl.FindPoint(5, 0)})
        Dim tilt = Ring(cEnumModel.tdPoint, 0, 0, 1, 0, 0, 1, 1, 1)
        tilt.ChangePoint(2, , , 1) : tilt.ChangePoint(4, , , 1)
        Dim vd() As Double = Nothing, cx, cy, cz, vx, vy, vz As Double
        tilt.GetBestFitPlane(vd, cx, cy, cz, vx, vy, vz)
        Assert.Equal(0, vy, 6)
        Assert.Equal(Math.Abs(vx), Math.Abs(vz), 6)
    End Sub
    ' Job 9: marching cubes turns a point cloud into a surface, with the case tables read from
    ' Algorithms\Marching.bin. Each grid node holds the distance to its nearest point, so the
    ' surface is small spheres around the points near the grid, here (0,0,0) and (0.5,0.5,0.5).
    <Fact>
    Public Sub Job09_MarchingCubes()
        Dim p = Ring(cEnumModel.tdPoint, 0, 0, 12, 0, 12, 12, 0, 12)
        p.AddVertex(0, 0, 12) : p.AddVertex(12, 12, 12) : p.AddVertex(0.5, 0.5, 0.5)
        ' The runner may load the library from a shadow copy that holds the assemblies only: the
        ' data file that ships beside Terrain.dll is put beside that copy too.
        Dim src = IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(PointList).Assembly.CodeBase).LocalPath), "Algorithms")
        Dim dst = IO.Path.Combine(Terrain.My.MyProject.Application.Info.DirectoryPath, "Algorithms")
        If Not IO.Directory.Exists(dst) Then
            IO.Directory.CreateDirectory(dst)
            IO.File.Copy(IO.Path.Combine(src, "Marching.bin"), IO.Path.Combine(dst, "Marching.bin"))
        End If
        Dim m = p.MC(1)
        Assert.True(m.TriangleCount > 20)
        Dim x, y, z As Double
        For i = 1 To m.PointCount
            m.GetPoint(i, x, y, z)
            Assert.InRange(Math.Sqrt((x - 0.5) ^ 2 + (y - 0.5) ^ 2 + (z - 0.5) ^ 2), 1, 3)
        Next
        ' A far point listed last does not take over the nodes nearer the first: the grid's
        ' distances run from 0.87 to 16.45, so the iso level is 2.43 and the surface a sphere
        ' of that radius around (0,0,0).
        Dim two = Ring(cEnumModel.tdPoint, 0, 0)
        two.AddVertex(12, 12, 12)
        m = two.MC(1)
        Assert.True(m.TriangleCount > 20)
        For i = 1 To m.PointCount
            m.GetPoint(i, x, y, z)
            Assert.InRange(Math.Sqrt(x ^ 2 + y ^ 2 + z ^ 2), 2.3, 2.45)
        Next
    End Sub

    ' Job 10: kriging a plane onto a 5 x 5 grid from a point list and from a mesh.
    <Fact>
    Public Sub Job10_Kriging()
        Dim p = Grid(6, 2, Function(u, v) u + v)
        p.KrigeSet(cKrigingConstants.KG_DEFAULT)
        p.KrigeSet(cKrigingConstants.KG_xCells, 5)
        p.KrigeSet(cKrigingConstants.KG_yCells, 5)
        p.KrigeSet(cKrigingConstants.KG_Nugget, 0)
        p.KrigeSet(cKrigingConstants.KG_Coeff1, 30)
        Dim r As Object = Nothing
        p.KrigeGet(cKrigingConstants.KG_MaxPntRadius, r)
        Assert.Equal(Math.Sqrt(200), CDbl(r), 6)
        Dim q = p.GetKriging()
        Assert.Equal(16, q.QuadCount)
        ' Without nugget the estimate at a data point is the datum itself.
        Dim c(11) As Double
        q.GetQuad(1, c(0), c(1), c(2), c(3), c(4), c(5), c(6), c(7), c(8), c(9), c(10), c(11))
        Assert.Equal({0.0, 0.0, 0.0}, c.Take(3).Select(Function(v) Math.Round(v, 6)))
        q.GetQuad(16, c(0), c(1), c(2), c(3), c(4), c(5), c(6), c(7), c(8), c(9), c(10), c(11))
        Assert.Equal({10.0, 10.0, 20.0}, c.Skip(6).Take(3).Select(Function(v) Math.Round(v, 6)))
        Assert.InRange(c(2), 14, 16)
        ' Data away from the origin are gridded over their own extent.
        p.Translate(100, 100, 0)
        p.GetKriging().GetQuad(1, c(0), c(1), c(2), c(3), c(4), c(5), c(6), c(7), c(8), c(9), c(10), c(11))
        Assert.Equal({100.0, 100.0, 0.0}, c.Take(3).Select(Function(v) Math.Round(v, 6)))
        Dim m = Tin(Grid(6, 2, Function(u, v) u + v))
        m.KrigeSet(cKrigingConstants.KG_DEFAULT)
        Assert.Equal(24 * 24, m.GetKriging().QuadCount)
    End Sub

    ' Job 11: export to DXF and TXT, and binary and property files read back as written.
    <Fact>
    Public Sub Job11_ExportImport()
        Dim m = Plane()
        m.Color(1) = 255 : m.Group(2) = 3 : m.TriProperty(1, "Soil") = "clay"
        m.SaveToBinary(Tmp("m.bin"))
        Dim m2 As New TriangleMesh
        Assert.True(m2.LoadFromBinary(Tmp("m.bin")))
        Assert.Equal(m.TriangleCount, m2.TriangleCount)
        Assert.Equal(255, m2.Color(1))
        Assert.Equal(3, m2.Group(2))
        Assert.Equal("clay", m2.TriProperty(1, "Soil"))
        Assert.Equal(m.InterpolateZ(3.3, 4.4, 0), m2.InterpolateZ(3.3, 4.4, 0), 9)
        Dim p = Ring(cEnumModel.tdPolyline, 1, 2, 3, 4, 5, 7)
        p(2, "Id") = 7 : p.ClassProperty("Owner") = "me"
        p.SaveToBinary(Tmp("p.bin"))
        Dim p2 As New PointList
        p2.LoadFromBinary(Tmp("p.bin"))
        Assert.Equal(3, p2.Count)
        Assert.Equal(cEnumModel.tdPolyline, p2.Model)
        Assert.Equal(7, p2(2, "Id"))
        Assert.Equal("me", p2.ClassProperty("Owner"))
        Dim x, y, z As Double
        p2.GetPoint(3, x, y, z)
        Assert.Equal({5.0, 7.0}, {x, y})
        m.SaveToDXF(Tmp("m.dxf"), 1, 3, False, False, 5)
        Dim d = IO.File.ReadAllLines(Tmp("m.dxf"))
        Assert.Equal(m.TriangleCount, d.Count(Function(l) l = "SOLID"))
        Assert.Equal({"62", "5"}, d.Skip(4).Take(2))
        m.SaveToDXF(Tmp("m.dxf"), 1, 0, False, False)
        d = IO.File.ReadAllLines(Tmp("m.dxf"))
        Assert.Equal(3 * m.TriangleCount, d.Count(Function(l) l = "3DFACE"))
        Assert.Equal(3 * m.TriangleCount, d.Count(Function(l) l = "13"))
        ' Without a colour the entities carry no colour group.
        Assert.DoesNotContain("62", d)
        p.SaveToDXF(Tmp("p.dxf"), 1, 2, False, False)
        d = IO.File.ReadAllLines(Tmp("p.dxf"))
        Assert.Equal({"0", "VERTEX", "8", "1050"}, d.Take(4))
        Assert.Equal("0", d(18))
        m.SaveToTXT(Tmp("m.txt"), 1)
        Assert.StartsWith("""" & TerrModule.FIRMA & """", IO.File.ReadAllLines(Tmp("m.txt"))(0))
        Dim q = m.GetSquareQuadMesh(4, 0)
        q.SaveToTXT(Tmp("q.txt"), 1, "t")
        Assert.Equal(q.QuadCount + 1, IO.File.ReadAllLines(Tmp("q.txt")).Length)
        p.EsportaTxt(Tmp("p.txt"), 1, 1)
        Assert.Contains(IO.File.ReadAllLines(Tmp("p.txt")), Function(l) l.StartsWith("""ENDPT"""))
    End Sub

    ' Job 12: queries on one right triangle (0,0,0) (4,0,0) (0,3,6).
    <Fact>
    Public Sub Job12_MeshQueries()
        Dim m As New TriangleMesh
        m.AddPoint(0, 0, 0) : m.AddPoint(4, 0, 0) : m.AddPoint(0, 3, 6)
        m.AddTriangle(0, 0, 0, 1, 4, 0, 0, 2, 0, 3, 6, 3)
        Dim s, per, vol, xb, yb, zq As Double
        m.TriangleInfo(1, s, per, vol, 0, xb, yb, zq)
        Assert.Equal(6, s, 9) : Assert.Equal(12, per, 9) : Assert.Equal(12, vol, 9)
        Assert.Equal(4 / 3, xb, 9) : Assert.Equal(1, yb, 9)
        Dim xc, yc, r As Double
        m.GetCircumCenter(1, xc, yc, r)
        Assert.Equal({2.0, 1.5, 2.5}, {xc, yc, r})
        m.GetBestFitInscribedCircle(1, xc, yc, r)
        Assert.Equal(1, r, 6)
        Dim nx, ny, nz As Double
        m.GetTriangleNormal(1, nx, ny, nz)
        Assert.Equal(0, nx, 9)
        Assert.True(m.GetTriangleSlope(1) > 0)
        Assert.Equal(1, m.TriangleAt(1, 1))
        Assert.Equal(0, m.TriangleAt(4, 3))
        Assert.Equal(1, m.FindTriangle(0, 3, 6, 0, 0, 0, 4, 0, 0))
        Dim i1, i2, i3 As Integer
        m.GetTriangleIndexes(1, i1, i2, i3)
        Assert.Equal({1, 2, 3}, {i1, i2, i3})
        Dim u1, v1, u2, v2, u3, v3 As Single
        m.TextureCoord(1, u1, v1, u2, v2, u3, v3)
        Assert.Equal({0.0F, 1.0F}, {u1, u2})
        Assert.NotEqual(0, m.GetTriangleOrientation(1))
    End Sub
    ' Job 4: a VRML file spelled with the tokens the library's look-up returns (its hidden VRML
    ' tokens are not in the repository) is read: two faces, points turned from Y-up to Z-up.
    <Fact>
    Public Sub Job04_LoadFromWRL()
        Dim s = ad.bw(19173), c = ad.bw(19589)
        Dim lines = {ad.bw(18726), ad.bw(18903), ad.bw(18892) & " " & ad.bw(19664),
                     "0 " & s & " 0 " & s & " 0" & c, "4 " & s & " 0 " & s & " 0" & c,
                     "4 " & s & " 0 " & s & " -4" & c, "0 " & s & " 3 " & s & " -4" & c, ad.bw(19601),
                     ad.bw(19587), "x " & ad.bw(19664), "0" & c & "1" & c & "2" & c & "-1" & c,
                     "0" & c & "2" & c & "3" & c & "-1" & c, ad.bw(19601)}
        IO.File.WriteAllLines(Tmp("w.wrl"), lines)
        Dim m = New Triangulator().LoadFromWRL(Tmp("w.wrl"))
        Assert.Equal(2, m.TriangleCount)
        Assert.Equal(4, m.PointCount)
        Dim x0, y0, z0, x1, y1, z1 As Double
        m.GetExtents(x0, y0, z0, x1, y1, z1)
        Assert.Equal({0.0, 0.0, 0.0, 4.0, 4.0, 3.0}, {x0, y0, z0, x1, y1, z1})
    End Sub

    ' Job 14: contour lines of z = x, plain and B-spline; slope lines and labels between three
    ' level lines x = 1, 2, 3.
    <Fact>
    Public Sub Job14_ContoursAndSlopes()
        Dim m = Tin(Grid(6, 2, Function(u, v) u))
        Dim lv = m.InterpolateCurveLevel(1, -999)
        Assert.Equal(11, lv.Cast(Of PointList).Select(Function(l) l.Elevation).Distinct().Count())
        Dim x, y, z As Double
        For Each p As PointList In lv
            For i = 1 To p.Count
                p.GetPoint(i, x, y, z)
                Assert.Equal(p.Elevation, x, 6)
            Next
        Next
        Assert.Equal(lv.Count, m.InterpolateCurveLevel(1, -999, 2, TriangleMesh.clCurveMode.CL_BSPLINE).Count)
        lv = New Collection
        For e = 1 To 3
            Dim l = Ring(cEnumModel.tdCurveLevel, e, 0, e, 10)
            l.Elevation = e
            lv.Add(l)
        Next
        m.GenerateSlopeOnPath(lv, 0.5, 5, 3.5, 5)
        Assert.Equal(4, m.LabelCount)
        Dim e1, e2 As Double, a As Single
        m.GetLabel(1, x, y, e1, a)
        Assert.Equal({3.0, 5.0, 3.0}, {x, y, e1})
        Assert.Equal(Math.PI / 2, Math.Abs(a), 5)
        m.GetLabel(2, x, y, e2, a)
        Assert.Equal(2, e2)
        Dim sl = m.GenerateSlope(lv, 1)
        Assert.Equal(1, sl.Count)
        Dim s1 As PointList = sl(1)
        Assert.Equal(3, s1.Count)
        For i = 1 To 3
            s1.GetPoint(i, x, y, z)
            Assert.Equal({i * 1.0, 1.0}, {x, y})
        Next
    End Sub

    ' Slope lines of the plane z = 100 + 0.5x + 0.2y (5 x 4 grid) start on their contour, at its
    ' elevation, each once; none starts at the origin, past a contour's end or after a repeated point.
    <Fact>
    Public Sub GenerateSlope_LinesStartOnTheirContours()
        Dim p As New PointList
        For i = 0 To 4
            For j = 0 To 3
                p.AddVertex(i * 10, j * 10, 100 + 5 * i + 2 * j)
            Next
        Next
        Dim m = Tin(p)
        Dim sl = m.GenerateSlope(m.InterpolateCurveLevel(1, 100.5), 10)
        Assert.True(sl.Count > 0)
        Dim starts As New HashSet(Of String)
        Dim x, y, z As Double
        For Each l As PointList In sl
            l.GetPoint(1, x, y, z)
            Assert.Equal(m.InterpolateZ(x, y, -1), z, 6)
            Assert.Equal(0.5, z - Int(z), 6)
            Assert.True(starts.Add(x.ToString("0.000") & " " & y.ToString("0.000")))
        Next
    End Sub

    ' Job 15: the sides of two triangles sharing one (listed once per triangle), and the
    ' boundary they make.
    <Fact>
    Public Sub Job15_EdgesAndConcaveHull()
        Dim m = Tin(Ring(cEnumModel.tdPoint, 0, 0, 4, 0, 4, 4, 0, 4))
        m.GenerateEdgeList()
        Assert.Equal(6, m.EdgeCount)
        Dim ta, tb, v1, v2, nShared As Integer
        For i = 1 To m.EdgeCount
            m.GetEdge(i, ta, tb, v1, v2)
            If tb <> 0 Then nShared += 1
        Next
        Assert.Equal(2, nShared)
        Assert.Equal(5, m.GetConcaveHull().Count)
    End Sub

    ' Job 16: editing a mesh: remove a triangle, reindex, drop unused points, colours, groups and
    ' properties, move a point, clone.
    <Fact>
    Public Sub Job16_MeshEditing()
        Dim m = Plane()
        Dim n = m.TriangleCount
        m.Color(2) = 99 : m.Group(2) = 4 : m.TriProperty(2, "k") = "v" : m("Name") = "plane"
        m.RemoveTriangle(1)
        Assert.Equal(n - 1, m.TriangleCount)
        Assert.Equal(99, m.Color(1))
        m.Reindex()
        m.RemoveUnusedPoints()
        Assert.True(m.PointCount <= 36)
        m.ChangePoint(1, 100, 100, 100)
        Dim x, y, z As Double
        m.GetPoint(1, x, y, z)
        Assert.Equal(100, z)
        Dim c = m.Clone()
        Assert.Equal(m.TriangleCount, c.TriangleCount)
        Assert.Equal(4, c.Group(1))
        Assert.Equal("plane", c("Name"))
        c.Translate(0, 0, 5)
        Assert.Equal(m.InterpolateZ(5.5, 5.5, 0) + 5, c.InterpolateZ(5.5, 5.5, 0), 6)
    End Sub

    ' Removing a triangle moves the later triangles' properties down with them.
    <Fact>
    Public Sub RemoveTriangle_LaterTrianglesKeepTheirProperties()
        Dim m = Plane()
        m.TriProperty(2, "k") = "two" : m.TriProperty(3, "k") = "three"
        m.RemoveTriangle(1)
        Assert.Equal("two", m.TriProperty(1, "k"))
        Assert.Equal("three", m.TriProperty(2, "k"))
    End Sub

    ' Job 17: volume above a base, 3-D area and cut and fill against a plane.
    <Fact>
    Public Sub Job17_VolumesAndAreas()
        Dim m = Tin(Grid(3, 5, Function(u, v) 2))
        Assert.Equal(200, m.Volume(0), 6)
        Assert.Equal(-100, m.Volume(3), 6)
        Dim a As Double
        Dim t = Tin(Grid(3, 5, Function(u, v) u))
        t.Superfici3D(a)
        Assert.Equal(100 * Math.Sqrt(2), a, 6)
        Dim cut, fill As Double
        m.VolumiSterroRiporto(0, 0, 1, 1, 0, 1, 0, 1, 1, cut, fill)
        Assert.Equal(100, cut, 6) : Assert.Equal(0, fill)
        m.VolumiSterroRiporto(0, 0, 4, 1, 0, 4, 0, 1, 4, cut, fill)
        Assert.Equal(-200, fill, 6)
    End Sub

    ' Job 18: a tilted mesh cuts a flat one along z = 0, in 3-D and in plan.
    <Fact>
    Public Sub Job18_MeshIntersections()
        Dim flat = Tin(Grid(3, 5, Function(u, v) 0))
        Dim tilt = Tin(Grid(3, 5, Function(u, v) u - 5))
        Dim r As New Collection
        flat.Mesh_Intersects_Mesh(tilt, r)
        Assert.True(r.Count > 0)
        Dim x, y, z As Double
        For Each p As PointList In r
            For i = 1 To p.Count
                p.GetPoint(i, x, y, z)
                Assert.Equal(5, x, 6) : Assert.Equal(0, z, 6)
            Next
        Next
        Dim lines As New Collection
        Dim small As New TriangleMesh
        small.AddTriangle(1, 1, 0, 0, 2, 1, 0, 0, 1, 2, 0, 0)
        flat.Mesh_Intersects_Mesh_2D(small, lines)
        Assert.True(lines.Count >= 3)
    End Sub

    ' Job 19: earthworks and solids.
    <Fact>
    Public Sub Job19_EarthworksAndSolids()
        Dim box As New SolidMesh
        box.Add3DBox(2, 3, 4)
        Assert.Equal(12, box.GetTriangleMesh().TriangleCount)
        Dim ex = New SolidMesh().ExtrudePointList(Ring(cEnumModel.tdPolygon, 0, 0, 4, 0, 4, 4, 0, 4, 0, 0), 2)
        Assert.True(ex.TriangleCount >= 12)
        Dim g = Tin(Grid(6, 2, Function(u, v) 10))
        Dim path = Ring(cEnumModel.tdPolygon, 3, 3, 7, 3, 7, 7, 3, 7, 3, 3)
        Dim pit = g.Excavation(path, 2)
        Assert.True(pit.TriangleCount > g.TriangleCount)
        Dim x0, y0, z0, x1, y1, z1 As Double
        pit.GetExtents(x0, y0, z0, x1, y1, z1)
        Assert.Equal(8, z0, 6)
        Dim pit2 = g.Excavation2(path.Clone(), 2)
        pit2.GetExtents(x0, y0, z0, x1, y1, z1)
        Assert.Equal(8, z0, 6)
        Dim piece = g.Extrude(0, 12, Nothing)
        piece.GetExtents(x0, y0, z0, x1, y1, z1)
        Assert.Equal({10.0, 12.0}, {z0, z1})
        Dim down = Tin(Grid(6, 2, Function(u, v) 4))
        Dim walls = g.ExtrudeOnMesh(7, down, Nothing)
        walls.GetExtents(x0, y0, z0, x1, y1, z1)
        Assert.Equal({4.0, 10.0}, {z0, z1})
        ' The wall ring is closed: one quad, two triangles, for each side of the hull.
        Assert.Equal(2 * g.GetPointList().GetConvexHull().Count, walls.TriangleCount)
    End Sub

    ' Job 20: resampling on a square grid, quads to triangles, B-spline surface, butterfly.
    <Fact>
    Public Sub Job20_ResamplingAndSmoothing()
        Dim m = Plane()
        Dim q = m.GetSquareQuadMesh(5, 0)
        Assert.True(q.QuadCount > 0)
        Dim t = q.GetTriangleMesh()
        Assert.Equal(2 * q.QuadCount, t.TriangleCount)
        Assert.Equal(m.InterpolateZ(4.1, 4.2, 0), t.InterpolateZ(4.1, 4.2, -1), 6)
        Dim b = m.BSPSurface(2)
        Assert.True(b.TriangleCount > 0)
        Dim n = m.TriangleCount
        m.ButterflySubdivision(1)
        Assert.Equal(4 * n, m.TriangleCount)
        m = Plane()
        m.ButterflySubdivision(2)
        Assert.Equal(16 * n, m.TriangleCount)
    End Sub

    ' A square resampling in 4 x 4 cells takes every cell, the last corner one too.
    <Fact>
    Public Sub GetSquareQuadMesh_TakesTheLastCell()
        Assert.Equal(16, Tin(Grid(5, 10, Function(u, v) u)).GetSquareQuadMesh(4, 0).QuadCount)
    End Sub

    ' Job 21: Voronoi cells of a mesh and the gradient arrows of z = x + 2y.
    <Fact>
    Public Sub Job21_VoronoiAndVectorMap()
        Dim m = Plane()
        Dim v = m.VoronoiDiagram(cEnumModel.tdPolygon)
        Assert.True(v.Count > 0)
        Dim arrows = m.GetVectorMap(4, 4, 1)
        Assert.True(arrows.Count > 0)
        Dim a As PointList = arrows(1)
        Dim x1, y1, z1, x2, y2, z2 As Double
        a.GetPoint(1, x1, y1, z1) : a.GetPoint(2, x2, y2, z2)
        Assert.Equal(1, Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2), 6)
        Assert.Equal(2, (y2 - y1) / (x2 - x1), 6)
    End Sub

    ' Job 22: drawing on the CAD stand-in and on a raster device that hands a Graphics.
    <Fact>
    Public Sub Job22_Drawing()
        Dim m = Plane()
        Dim cad As New Geostru.xDirectCad.GeoStruCad.DirectCAD
        m.Draw(cad, Enumerazioni.Modi_di_Visione.Output_Flat_Display_2)
        Assert.Equal(2 * m.TriangleCount, cad.GetObjectList().Count)
        cad.Cls()
        m.Draw(cad, Enumerazioni.Modi_di_Visione.Output_Shading_Immages)
        Assert.Equal(m.TriangleCount, cad.GetObjectList().Count)
        Dim dev As New RasterDevice
        m.FillColor = 255
        m.DrawImageMap(dev)
        Dim painted = 0
        For i = 0 To 39
            For j = 0 To 39
                If dev.Bmp.GetPixel(i, j).A > 0 Then painted += 1
            Next
        Next
        Assert.True(painted > 400)
    End Sub

    Public Class RasterDevice
        Public Bmp As New Drawing.Bitmap(40, 40)
        Public signpset As Drawing.Graphics = Drawing.Graphics.FromImage(Bmp)
        Public ScaleX As Single = 40, ScaleY As Single = 40
        Public Function ToPixelsX(x As Double) As Double
            Return x * 4
        End Function
        Public Function ToPixelsY(y As Double) As Double
            Return 40 - y * 4
        End Function
        Public Sub Refresh()
        End Sub
    End Class

    ' Job 23: progress and phase events during a triangulation, and Esc cancels it.
    <Fact>
    Public Sub Job23_StatusEvents()
        Dim st As New Status With {.Delay = 0}
        Dim prog As New List(Of Integer), phases As New List(Of String), cancel = False
        AddHandler st.Progress, Sub(ByRef p As Integer) prog.Add(p)
        AddHandler st.StatusPhase, Sub(ByRef s As String) phases.Add(s)
        AddHandler st.EscKeyPressed, Sub(ByRef c As Boolean) c = cancel
        st.Listen()
        Try
            Dim t As New Triangulator
            t.Initialise(Grid(6, 2, Function(u, v) u), New Collection)
            Assert.Equal(36, t.GetTriangleMesh().PointCount)
            Assert.Equal(100, prog.Last())
            Assert.Equal(ad.bw(18403), phases.Last())
            ' An Esc key-down message posted to a window of the program is seen at the next check.
            cancel = True
            Using f As New Windows.Forms.Form
                f.Show()
                Dim xp = GetType(Windows.Forms.Form).Assembly.GetType("System.Windows.Forms.XplatUI")
                Dim pm = xp.GetMethods(Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).First(
                    Function(mi) mi.Name = "PostMessage" AndAlso mi.GetParameters().Length = 4)
                pm.Invoke(Nothing, {f.Handle, [Enum].ToObject(pm.GetParameters()(1).ParameterType, &H100), New IntPtr(27), IntPtr.Zero})
                t = New Triangulator
                t.Initialise(Grid(6, 2, Function(u, v) u), New Collection)
                t.GetTriangleMesh()
            End Using
            Assert.Equal(cExitCodes.ecInterruptByUser, t.LastErrorCode)
        Finally
            Call New Status With {.Enabled = False}.Listen()
        End Try
    End Sub
    ' Licence: with any other key the library stays in its demo state: the notice window comes up
    ' (closed here by a timer) and the work is refused.
    <Fact>
    Public Sub Licence_DemoStateRefusesWork()
        Dim shown = 0
        Using tm As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler tm.Tick, Sub()
                                    For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                                        If f.GetType().Name = "FProt" Then shown += 1 : f.Close()
                                    Next
                                End Sub
            tm.Start()
            Try
                Call New Triangulator().RegisterDLL("not the key")
                Dim p As New PointList
                p.AddVertex(1, 2, 3)
                Assert.Equal(0, p.Count)
                Assert.Equal(cExitCodes.ecProtectionError, p.LastErrorCode)
                Assert.Null(New AnisotropicTriangulator().GetTriangleMesh(p, Nothing))
            Finally
                TerrModule.LicKey = ad.bw(20348)
            End Try
        End Using
        Assert.Equal(2, shown)
        Assert.False(TerrModule.ProtDone)
    End Sub

    ' Volume: a triangle lying on the base adds nothing, whatever came before it.
    <Fact>
    Public Sub Volume_TriangleOnBaseAddsNothing()
        Dim m As New TriangleMesh
        m.AddTriangle(0, 0, 1, 1, 1, 0, 1, 2, 0, 1, 1, 3)
        m.AddTriangle(0, 0, 0, 4, 1, 0, 0, 5, 0, 1, 0, 6)
        Assert.Equal(0.5, m.Volume(0), 9)
    End Sub

    ' Excavation mode 2 takes the floor heights from the path, also where the path goes down.
    <Fact>
    Public Sub Excavation_Mode2FollowsDescendingPath()
        Dim g = Tin(Grid(6, 2, Function(u, v) 20))
        Dim path As New PointList With {.Model = cEnumModel.tdPolygon}
        path.AddVertex(3, 3, 14) : path.AddVertex(7, 3, 10) : path.AddVertex(7, 7, 10)
        path.AddVertex(3, 7, 14) : path.AddVertex(3, 3, 14)
        Dim pit = g.Excavation(path, 0, Nothing, 2)
        Dim x, y, z As Double, found = False
        For i = 1 To pit.PointCount
            pit.GetPoint(i, x, y, z)
            If Math.Abs(x - 4) < 0.001 And Math.Abs(y - 3) < 0.001 And z < 20 Then
                Assert.Equal(13, z, 6) : found = True
            End If
        Next
        Assert.True(found)
    End Sub

    ' Kriging settings: the search radius set by the caller stays; KG_DEFAULT puts back the
    ' box diagonal.
    <Fact>
    Public Sub Kriging_RadiusSetByCallerStays()
        Dim p = Grid(4, 1, Function(u, v) 0)
        Dim r As Object = Nothing
        p.KrigeSet(cKrigingConstants.KG_Scale2, 4)
        p.KrigeSet(cKrigingConstants.KG_MaxPntRadius, 3)
        p.KrigeGet(cKrigingConstants.KG_MaxPntRadius, r)
        Assert.Equal(3.0, r)
        p.KrigeSet(cKrigingConstants.KG_DEFAULT)
        p.KrigeGet(cKrigingConstants.KG_MaxPntRadius, r)
        Assert.Equal(Math.Sqrt(18), CDbl(r), 9)
    End Sub

    ' Error paths: missing or damaged files, wrong inputs.
    <Fact>
    Public Sub ErrorPaths_MissingFilesAndWrongInputs()
        Dim m As New TriangleMesh
        Assert.False(m.LoadFromBinary(Tmp("none.bin")))
        Assert.Equal(cExitCodes.ecMissingData, m.LastErrorCode)
        Dim p As New PointList
        p.LoadFromBinary(Tmp("none.bin"))
        Assert.Equal(cExitCodes.ecMissingData, p.LastErrorCode)
        IO.File.WriteAllBytes(Tmp("bad.prp"), {5, 0, 0, 0, 5, 0, 0, 0, 1})
        Assert.Throws(Of IO.InvalidDataException)(Sub() m.ReadProperties(Tmp("bad.prp")))
        Assert.Null(Plane().Excavation(Ring(cEnumModel.tdPoint, 1, 1, 2, 2), 1))
        Dim t As New Triangulator
        t.Initialise(Ring(cEnumModel.tdPolyline, 0, 0, 1, 0, 0, 1), Nothing)
        Assert.Null(t.GetTriangleMesh())
        Dim s As New SolidMesh
        s.Add3DBox(0, 1, 1)
        Assert.Equal(cExitCodes.ecMissingData, s.LastErrorCode)
        Assert.Equal(0, Grid(3, 1, Function(u, v) 0).Reduce(7, 1, 1, 1))
        Dim v1 = -7.0
        Plane().TriangleInfo(0, v1)
        Assert.Equal(-7, v1)
    End Sub

    ' Properties go through files only for the lists that hold some: a list with point
    ' properties but no class properties clones with them.
    <Fact>
    Public Sub Properties_CloneWithOnlyPointProperties()
        Dim p = Ring(cEnumModel.tdPoint, 1, 1, 2, 2)
        p(1, "a") = 1.5
        Assert.Equal(1.5, p.Clone()(1, "a"))
        Dim m = Plane()
        m("only") = "class"
        Assert.Equal("class", m.Clone()("only"))
    End Sub
End Class
