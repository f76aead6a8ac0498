' Holds a triangle mesh and derives geometry from it: the segments where it crosses another mesh,
' a summed per-triangle volume against a base elevation, and the Voronoi diagram of its vertices.
' Triangles are kept in Tr, with each corner's t field carrying a vertex index, and the Voronoi
' code uses those indices to link triangles that share an edge. Mesh_Intersects_Mesh tests every
' triangle pair with Int_Triangle_Triangle and returns each crossing as a two-point path.
' Depending on its mode, it can also run Triangulator on both meshes with those paths as
' constraints. The constructor sets the default model, the curve mode and an empty bounding box.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class TriangleMesh


    Public Enum clCurveMode
        CL_PLAIN = 1
        CL_BSPLINE = 2
    End Enum

    Public Model As Triangulator.cEnumModel
    Public PointCount As Integer
    Private Bx As Box3D
    ''' <summary>
    ''' Triangles are indexed from 1 to TriangleCount; VoronoiDiagram reads each corner's t field as
    ''' a point index from 1 to PointCount.
    ''' </summary>
    Private Tr() As Triangolo
    Public TriangleCount As Integer
    Public Tag As Object
    Dim Tri(2) As Coord
    Dim Bez(2) As XY
    Private Levels As Collection
    Dim CurveMode As clCurveMode
    Dim edges() As rVor


    ''' <summary>
    ''' Execute boolean difference between two triangulated meshes
    ''' </summary>
    ''' <param name="CuttingMesh">Triangle mesh to be used for intersection with the current one</param>
    ''' <param name="RetConstraints">Required output: list of constraints defining the boolean intersection</param>
    ''' <remarks></remarks>
    Public Sub Mesh_Intersects_Mesh( _
    ByRef CuttingMesh As TriangleMesh, _
    ByRef RetConstraints As Collection)

        Dim j As Integer
        Dim t As Integer
        Dim i As Integer
        Dim Tr1(2) As Coord, Tr2(2) As Coord
        Dim E0 As Coord, E1 As Coord
        Dim TS As Boolean
        Dim Pl As PointList
        Dim Pts As PointList
        Dim DELTRI As Triangulator
        Dim Cnts As Collection
        Dim TRM As TriangleMesh, TRM_B As TriangleMesh
        Dim intersect_type As Integer
        Dim TRM_A As TriangleMesh, vPts As PointList, PL2 As PointList

        ' Selects the post-processing below; with 3, the method returns the raw crossing segments
        ' right after the pair loop.
        intersect_type = 3      '   2 = avvezzamento, 1 = precisa, 0 = lato A intersecante; else 3 = intersezione

        Pl = New PointList
        Pts = New PointList
        DELTRI = New Triangulator
        Cnts = New Collection
        TRM = New TriangleMesh
        TRM_A = New TriangleMesh
        TRM_B = New TriangleMesh
        vPts = New PointList
        PL2 = New PointList


        With Me

            ' Every triangle pair is tested, so the cost grows with the product of the two
            ' triangle counts. Each crossing becomes its own two-vertex csPath list, and the
            ' segments are not joined into longer paths.
            For t = 1 To .TriangleCount

                Tr1(0) = .Tr(t).A
                Tr1(1) = .Tr(t).B
                Tr1(2) = .Tr(t).C

                For i = 1 To CuttingMesh.TriangleCount

                    CuttingMesh.GetTriangle(i, Tr2(0).X, Tr2(0).Y, Tr2(0).Z, Tr2(1).X, Tr2(1).Y, Tr2(1).Z, Tr2(2).X, Tr2(2).Y, Tr2(2).Z)

                    If Int_Triangle_Triangle(Tr1(0).X, Tr1(0).Y, Tr1(0).Z, Tr1(1).X, Tr1(1).Y, Tr1(1).Z, Tr1(2).X, Tr1(2).Y, Tr1(2).Z, Tr2(0).X, Tr2(0).Y, Tr2(0).Z, Tr2(1).X, Tr2(1).Y, Tr2(1).Z, Tr2(2).X, Tr2(2).Y, Tr2(2).Z, E0.X, E0.Y, E0.Z, E1.X, E1.Y, E1.Z, 0) = 1 Then

                        Pl = New PointList
                        Pl.Model = Triangulator.cEnumModel.csPath
                        Pl.AddVertex(E0.X, E0.Y, E0.Z, 0)
                        Pl.AddVertex(E1.X, E1.Y, E1.Z, 0)
                        Cnts.Add(Pl)

                    End If

                Next i

            Next t

            ' When no pair crosses, RetConstraints is left as the caller passed it.
            If Cnts.Count = 0 Then GoTo EndProc


            If intersect_type = 3 Then

                RetConstraints = Cnts
                GoTo EndProc
            End If

            ' Progress reporting is switched off during the nested triangulations, and the saved
            ' state is restored before the method ends.
            TS = Teller.Enabled
            Teller.Enabled = False

            Pts = .GetPointList


            If intersect_type = 0 Then


                '   triangolazione del solo primo PSlg (Pts) e inserimento dei vincoli
                DELTRI.Initialise(Pts, Cnts)
                TRM = DELTRI.GetTriangleMesh

                DELTRI = New Triangulator

                Pts = New PointList
                Pts = CuttingMesh.GetPointList


                ' The cutting mesh is triangulated with the same constraint segments, so both
                ' results carry the crossing edges.
                DELTRI.Initialise(Pts, Cnts)
                TRM_B = DELTRI.GetTriangleMesh

                TRM.MergeTriangleMesh(TRM_B, True)

                TRM_B = Nothing

                Pts = Nothing

                DELTRI = Nothing


            ElseIf intersect_type = 1 Then

                '   esecuzione della triangolazione dei due PSlg
                DELTRI.Initialise(Pts, Cnts)

                TRM_A = DELTRI.GetTriangleMesh
                DELTRI = New Triangulator

                vPts = CuttingMesh.GetPointList

                DELTRI.Initialise(vPts, Cnts)

                TRM_B = DELTRI.GetTriangleMesh

                Pts = New PointList
                vPts = New PointList

                Pts = TRM_A.GetPointList
                vPts = TRM_B.GetPointList

                ' Adds each vertex of the second triangulation for which FindPoint finds no match
                ' in the first, then triangulates the combined points again with the same
                ' constraints.
                For i = 1 To vPts.Count

                    '   prendere i vertici della seconda triangolazione e vedere se sono contenuti nella prima
                    vPts.GetPoint(i, E0.X, E0.Y, E0.Z, 0)

                    If Pts.FindPoint(E0.X, E0.Y, 0.0001, E0.Z) = 0 Then

                        Pts.AddVertex(E0.X, E0.Y, E0.Z, 0)

                    End If

                Next i

                DELTRI = New Triangulator

                DELTRI.Initialise(Pts, Cnts)
                TRM_A = New TriangleMesh
                TRM_A = DELTRI.GetTriangleMesh

                Pts = Nothing
                DELTRI = Nothing

             ElseIf intersect_type = 2 Then

                '   esecuzione della triangolazione dei due PSlg
                DELTRI.Initialise(Pts, Cnts)

                TRM_A = DELTRI.GetTriangleMesh
                DELTRI = New Triangulator

                vPts = CuttingMesh.GetPointList

                DELTRI.Initialise(vPts, Cnts)

                TRM_B = DELTRI.GetTriangleMesh


                TRM = New TriangleMesh

                ' get triangle from TRM_A with centroid inside TRM_B:  ne conservo i vertici che sono triangoli di A con centroide in TRM_B


                For j = 1 To TRM_A.TriangleCount

                    ' For each triangle of A whose centroid lies over a triangle of B, keeps the B
                    ' triangle when its mean Z is lower and otherwise the A one, so ties keep A. A
                    ' triangles for which TriangleAt returns 0 add nothing.
                    TRM_A.GetTriangle(j, Tr1(0).X, Tr1(0).Y, Tr1(0).Z, Tr1(1).X, Tr1(1).Y, Tr1(1).Z, Tr1(2).X, Tr1(2).Y, Tr1(2).Z)

                    '   get centroid of triangle in A
                    E0.X = (Tr1(0).X + Tr1(1).X + Tr1(2).X) / 3
                    E0.Y = (Tr1(0).Y + Tr1(1).Y + Tr1(2).Y) / 3
                    E0.Z = (Tr1(0).Z + Tr1(1).Z + Tr1(2).Z) / 3

                    '   get the triangle from B iof which the centroid is inside
                    t = TRM_B.TriangleAt(E0.X, E0.Y)

                    If t > 0 Then

                        TRM_B.GetTriangle(t, Tr2(0).X, Tr2(0).Y, Tr2(0).Z, Tr2(1).X, Tr2(1).Y, Tr2(1).Z, Tr2(2).X, Tr2(2).Y, Tr2(2).Z)

                        '   if B triangle is below A one (on average)
                        E1.Z = (Tr2(0).Z + Tr2(1).Z + Tr2(2).Z) / 3


                        If E1.Z < E0.Z Then

                            TRM.AddTriangle(Tr2(0).X, Tr2(0).Y, Tr2(0).Z, 0, Tr2(1).X, Tr2(1).Y, Tr2(1).Z, 0, Tr2(2).X, Tr2(2).Y, Tr2(2).Z, 0)

                        Else

                            TRM.AddTriangle(Tr1(0).X, Tr1(0).Y, Tr1(0).Z, 0, Tr1(1).X, Tr1(1).Y, Tr1(1).Z, 0, Tr1(2).X, Tr1(2).Y, Tr1(2).Z, 0)

                        End If
                    End If

                Next j


                TRM.Reindex()

                Pts = Nothing
                DELTRI = Nothing
                TRM = Nothing

                Pts = Nothing
                DELTRI = Nothing
            End If

            RetConstraints = Cnts
            Teller.Enabled = TS

        End With

EndProc:

    End Sub


    ''' <summary>
    ''' Return the volume of the solid whose face is the 2D mesh
    ''' The face is moved to the BaseElevation level
    ''' </summary>
    ''' <param name="BaseElevation">Required elevation of the mesh (result can be negative)</param>
    ''' <returns>Volume of the solid</returns>
    ''' <remarks></remarks>
    Public Overloads Function Volume(ByRef BaseElevation As Double) As Double

        'Inputs : BaseElevation
        'Output  : retVolume (Double value)
        Dim retVolume As Double, ndxTri As Integer
        Dim Tmp As Double, Tmp2 As Double, dummy As Double, dummy2 As Double, Area As Double

        'Default

        retVolume = 0
        With Me

            ' Sums the third output of TriangleInfo, computed for each triangle against
            ' BaseElevation. Area is reset before every call so that each triangle's value starts
            ' from zero, and an empty mesh returns 0.
            For ndxTri = 1 To .TriangleCount

                Area = 0
                .TriangleInfo(ndxTri, Tmp, Tmp2, Area, BaseElevation, dummy, dummy2, 0)

                retVolume = retVolume + Area

            Next ndxTri

        End With
        Volume = retVolume

    End Function

#Region "Voronoi"

    ''' <summary>
    ''' Compute the Voronoi Diagram on the TriangleMesh
    ''' Conceptually implies the evaluation of the Voronoi Diagram of the terrain
    ''' </summary>
    ''' <param name="ReturnAs">Flag describing the type of information to be returned. If tdPolygon, every Voronoi polygon is returned ; if tdPoint, only the centroids are returned</param>
    ''' <returns>VoronoiDiagram</returns>
    ''' <remarks></remarks>
    Public Function VoronoiDiagram(Optional ByRef ReturnAs As Triangulator.cEnumModel = Triangulator.cEnumModel.tdPolygon) As Collection

        '   Returns a collection of Voronoi cells from the current StarMesh
        Dim retC As Collection
        Dim i As Integer, ii As Integer, t As Integer, Idx As Integer, CIdx As Integer
        Dim PL As PointList
        Dim p1 As Coord, p2 As Coord, p3 As Coord, CE As Coord
        Dim KnEdge() As Coord
        Dim rM() As rkMLine, Neigh As Integer
        Dim vVor() As rVor
        Dim ElemENU() As rPointTree, nV As Integer, nEdges As Integer
        Dim cec_a As Double, cec_b As Double, cec_c As Double, cec_d As Double, cec_e As Double, cec_f As Double, cec_g As Double, cec_h As Double, cec_i As Double


        ' vVor holds three directed edges per triangle, so TriangleCount * 3 slots suffice and it
        ' is never resized. ElemENU(p) lists the edges that start at point p.
        retC = New Collection
        PL = New PointList

        '   Done inizialmente a false
        ReDim vVor(Me.TriangleCount * 3)
        ReDim ElemENU(Me.PointCount)

        ' One Voronoi vertex per triangle, its circumcentre, is appended in triangle order.
        ' KnEdge(t) therefore belongs to triangle t, and an edge's TriIdx or eShared can index
        ' KnEdge directly.
        For t = 1 To TriangleCount

            p1 = Tr(t).A
            p2 = Tr(t).B
            p3 = Tr(t).C

            ' Only X and Y of CE are written by the circumcentre routine.
            GoSub_CircumCircle(cec_a, cec_b, cec_c, cec_d, cec_e, cec_f, cec_g, cec_h, cec_i, p1, p2, p3, CE)

            GoSub_AddVoronoiVertex(nV, KnEdge, CE, t)

            ' Edges follow the corner order A to B, B to C and C to A, and each edge is listed
            ' under its start point only.
            i = Tr(t).A.t
            ii = Tr(t).B.t

            GoSub_AddEdge(vVor, nEdges, i, ii, t)

            GoSub_AddRef(ElemENU, i, nEdges)

            i = Tr(t).B.t
            ii = Tr(t).C.t

            GoSub_AddEdge(vVor, nEdges, i, ii, t)

            GoSub_AddRef(ElemENU, i, nEdges)


            i = Tr(t).C.t
            ii = Tr(t).A.t

            GoSub_AddEdge(vVor, nEdges, i, ii, t)

            GoSub_AddRef(ElemENU, i, nEdges)

        Next t

        ' tdPoint mode returns a single list of all circumcentres, each tagged with its triangle
        ' index.
        If ReturnAs = Triangulator.cEnumModel.tdPoint Then

            PL = New PointList
            PL.Model = ReturnAs

            For t = 1 To nV

                CE = KnEdge(t)

                PL.AddVertex(CE.X, CE.Y, CE.Z, CE.t)

            Next t

            retC.Add(PL)

            VoronoiDiagram = retC

            retC = Nothing
            PL = Nothing

            Erase KnEdge
            Erase ElemENU
            Erase vVor


        Else

            ' Pairs each edge with an edge of another triangle that has the same end points in
            ' either order, storing each other's triangle in eShared. An edge with no partner
            ' keeps eShared at 0. The search compares all edge pairs, so it is quadratic in the
            ' edge count.
            For t = 1 To nEdges

                If vVor(t).Done = False Then

                    For i = 1 To nEdges

                        If vVor(i).Done = False Then

                            If vVor(i).TriIdx <> vVor(t).TriIdx Then

                                If (vVor(i).A = vVor(t).A And vVor(i).B = vVor(t).B) Or (vVor(i).A = vVor(t).B And vVor(i).B = vVor(t).A) Then

                                    vVor(t).eShared = vVor(i).TriIdx
                                    vVor(i).eShared = vVor(t).TriIdx
                                    vVor(t).Done = True
                                    vVor(i).Done = True
                                    Exit For

                                End If

                            End If

                        End If

                    Next i

                End If

            Next t

            ' For each point, every shared outgoing edge gives one Voronoi segment, running from
            ' its own triangle's circumcentre to the neighbour's. Unshared edges give no segment.
            For i = 1 To PointCount

                Erase rM
                Neigh = 0

                For idx = 1 To ElemENU(i).n

                    CIdx = ElemENU(i).idx(idx).X

                    If vVor(CIdx).eShared > 0 Then


                        Neigh = Neigh + 1
                        ReDim Preserve rM(Neigh)

                        rM(Neigh).v1 = KnEdge(vVor(CIdx).TriIdx)
                        rM(Neigh).v2 = KnEdge(vVor(CIdx).eShared)

                    End If

                Next idx

                ' Fewer than two segments produce no cell; the list's Tag records the point index.
                If Neigh > 1 Then

                    PL = New PointList
                    PL.Model = ReturnAs

                    PL.Tag = i

                    ' Picks as the start a segment whose v1 is no other segment's v2, which is the
                    ' loose end of an open chain. For a closed chain no segment qualifies, and idx
                    ' stays 1.
                    idx = 1
                    For ii = 1 To Neigh
                        t = 0
                        For CIdx = 1 To Neigh
                            If CIdx <> ii Then
                                If ComparePoint(rM(CIdx).v2, rM(ii).v1) = True Then t = 1
                            End If
                        Next CIdx
                        If t = 0 Then
                            idx = ii
                            Exit For
                        End If
                    Next ii
                    ' Walks the chain: adds each segment's start point, then marks the segment
                    ' used by setting v2.X to 1.0E+30 after copying its end into p2. It then
                    ' follows the unused segment whose v1 matches p2 by ComparePoint and stops
                    ' when none is found.
                    Do

                        t = 0
                        p1 = rM(idx).v1
                        p2 = rM(idx).v2
                        rM(idx).v2.X = 1.0E+30

                        PL.AddVertex(p1.X, p1.Y, p1.Z, 0.0#)

                        For ii = 1 To Neigh

                            If rM(ii).v2.X <> 1.0E+30 Then

                                If ComparePoint(p2, rM(ii).v1) = True Then

                                    idx = ii
                                    t = 1
                                    Exit For

                                End If

                            End If

                        Next ii

                    Loop While t = 1

                    ' Appends the last end point. For a closed cell this repeats the first vertex,
                    ' so five segments give six vertices with the first and last equal.
                    PL.AddVertex(p2.X, p2.Y, p2.Z, 0.0#)

                    retC.Add(PL)

                End If

            Next i

            VoronoiDiagram = retC

            retC = Nothing
            PL = Nothing

            Erase KnEdge
            Erase ElemENU
            Erase vVor

        End If

    End Function

    ''' <summary>
    ''' Appends edge number nEdges to point a's list, growing the list by one; entries start at
    ''' index 1.
    ''' </summary>
    Private Sub GoSub_AddRef(ByRef vrc() As rPointTree, ByRef a As Integer, ByRef nEdges As Integer)

        With vrc(a)

            .n = .n + 1
            ReDim Preserve .idx(.n)
            .idx(.n).X = nEdges

        End With

    End Sub


    ''' <summary>
    ''' Records edge a to b of triangle i in the next slot; the caller's array must already be large
    ''' enough, because it is not resized here.
    ''' </summary>
    Private Sub GoSub_AddEdge(ByRef vEdges() As rVor, ByRef nEdges As Integer, ByRef a As Integer, ByRef b As Integer, ByRef i As Integer)

        nEdges = nEdges + 1
        vEdges(nEdges).A = a
        vEdges(nEdges).B = b
        vEdges(nEdges).TriIdx = i

    End Sub

    ''' <summary>
    ''' Appends a vertex, growing the array by one, and stores triangle index i in its t field.
    ''' </summary>
    Private Sub GoSub_AddVoronoiVertex(ByRef nvv As Integer, ByRef vVor() As Coord, ByRef ce As Coord, ByRef i As Integer)

        nvv = nvv + 1
        ReDim Preserve vVor(nvv)
        vVor(nvv) = ce
        vVor(nvv).t = i

    End Sub

    ''' <summary>
    ''' Solves the two perpendicular-bisector equations 2(p1-p2)·c = |p1|²-|p2|² and 2(p2-p3)·c =
    ''' |p2|²-|p3|² by Cramer's rule, with determinant cec_i. Example: (0,0), (2,0) and (0,2) give
    ''' cec_i = 8 and centre (1, 1). Collinear points make cec_i 0 and leave ce unchanged.
    ''' </summary>
    Private Sub GoSub_CircumCircle(ByRef cec_a As Double, ByRef cec_b As Double, ByRef cec_c As Double, ByRef cec_d As Double, ByRef cec_e As Double, ByRef cec_f As Double, ByRef cec_g As Double, ByRef cec_h As Double, ByRef cec_i As Double, ByRef p1 As Coord, ByRef p2 As Coord, ByRef p3 As Coord, ByRef ce As Coord)

        '   Circumcircle e centro di circoscrizione del triangolo n-esimo
        cec_a = p1.X - p2.X
        cec_b = p1.Y - p2.Y
        cec_c = p2.X - p3.X
        cec_d = p2.Y - p3.Y
        cec_e = p1.X * p1.X - p2.X * p2.X
        cec_f = p1.Y * p1.Y - p2.Y * p2.Y
        cec_g = p2.X * p2.X - p3.X * p3.X
        cec_h = p2.Y * p2.Y - p3.Y * p3.Y

        cec_i = 2 * (cec_a * cec_d - cec_b * cec_c)

        If cec_i <> 0 Then

            ce.X = (cec_d * (cec_e + cec_f) - cec_b * (cec_g + cec_h)) / cec_i
            ce.Y = (cec_a * (cec_g + cec_h) - cec_c * (cec_e + cec_f)) / cec_i

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Defaults: triangle-mesh model, plain curve mode, an empty level collection and a box from
    ''' InitBox3D.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()

        Levels = New Collection
        Model = Triangulator.cEnumModel.tdTriangleMesh
        CurveMode = clCurveMode.CL_PLAIN
        Bx = InitBox3D()

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Bounding box of one triangle's three corners; an Index of 0 or above TriangleCount leaves
    ''' the outputs untouched.
    ''' </summary>
    Public Sub GetTriangleExtents(ByRef Index As Integer, ByRef xmin As Double, ByRef ymin As Double, ByRef zmin As Double, ByRef xmax As Double, ByRef ymax As Double, ByRef zmax As Double)

        Dim tBox As Box3D

        If Not (Index = 0 Or Index > TriangleCount) Then

            tBox = InitBox3D()
            AssignBox3D(tBox, Tr(Index).A)
            AssignBox3D(tBox, Tr(Index).B)
            AssignBox3D(tBox, Tr(Index).C)

            xmin = tBox.Min.X
            ymin = tBox.Min.Y
            zmin = tBox.Min.Z
            xmax = tBox.Max.X
            ymax = tBox.Max.Y
            zmax = tBox.Max.Z

        End If

    End Sub

End Class
