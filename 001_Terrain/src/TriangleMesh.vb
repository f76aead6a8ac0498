' Holds a triangle mesh as triangles Tr whose corners are copies of vertex coordinates, together
' with the vertex array Vert, the bounding box Bx, attribute groups, class properties and contour
' labels. Butterfly subdivision and Reindex rebuild Vert from Butterfly's point list,
' LoadFromBinary rebuilds Tr from stored vertex numbers, and ChangePoint pushes a vertex edit into
' every corner whose t holds that vertex number. The other methods only read Tr: per-triangle
' slope, 3D area, signed volumes against a plane, gradient arrows on a grid, a boundary polyline
' from unshared edges, and 2D intersection segments with another mesh.
Imports System.Runtime.InteropServices

<ProgId("TriangleMesh_NET.TriangleMesh")>
Partial Public Class TriangleMesh

#Region "Declarations"
    Public GroupCount As Integer
    ''' <summary>
    ''' Used from index 1 to PointCount; slot 0 is left unused by every loop here. After Reindex
    ''' each entry's t equals its own position.
    ''' </summary>
    Private Vert() As Coord
    Public EdgeColor As Integer
    Public FillColor As Integer

    Private LL() As linee                                            'Lati di Triangoli
    Private RR() As Rami                                             'Connessioni
    Private cc() As Catena

    Private Taglio As Double
    Private iSez() As Coord
    Private nSez As Integer


    ''' <summary>
    ''' Set to ecMissingData by ChangePoint and LoadFromBinary when they give up early, and reset to
    ''' ecNoErrors by Reindex.
    ''' </summary>
    Public LastErrorCode As Triangulator.cExitCodes

    ''' <summary>
    ''' When it is zero, GetConcaveHull rebuilds the edge list before reading edges.
    ''' </summary>
    Public EdgeCount As Integer

    Private grp() As attr_grp_type    'E' lista di gruppi di attributi
    Private ngrp As Integer                 'E' numero massimo di gruppi per elemento
    ''' <summary>
    ''' Read by ClassProperties at positions 1 to ncpr, and written to and read from the binary file
    ''' with ncpr as its size.
    ''' </summary>
    Private cProp() As attr_type               'E' attributi classe
    Private ncpr As Integer

    ''' <summary>
    ''' Filled two at a time by GenerateSlopeOnPath and read back one at a time through GetLabel.
    ''' </summary>
    Private Labels() As label_type
    Public LabelCount As Integer
#End Region

    ''' <summary>
    ''' Triangles and Vert are moved so that Bx.Min becomes the origin, Butterfly subdivides nTimes
    ''' in that frame, and the result is moved back. NumberOfTriangles is set before the call and
    ''' read afterwards as the new triangle count.
    ''' </summary>
    Sub ButterflySubdivision(ByRef nTimes As Integer)
        Dim i As Integer

        NumberOfTriangles = TriangleCount
        For i = 1 To TriangleCount

            Triangles(i).Initialize()
            Triangles(i).P(0) = Tr(i).A
            Triangles(i).P(1) = Tr(i).B
            Triangles(i).P(2) = Tr(i).C

            ' Each corner is shifted by Bx.Min; with Bx.Min.X = 1000, a corner at X 1003.5 goes to
            ' Butterfly as 3.5.
            Triangles(i).P(0).X = Tr(i).A.X - Bx.Min.X
            Triangles(i).P(0).Y = Tr(i).A.Y - Bx.Min.Y
            Triangles(i).P(0).Z = Tr(i).A.Z - Bx.Min.Z

            Triangles(i).P(1).X = Tr(i).B.X - Bx.Min.X
            Triangles(i).P(1).Y = Tr(i).B.Y - Bx.Min.Y
            Triangles(i).P(1).Z = Tr(i).B.Z - Bx.Min.Z

            Triangles(i).P(2).X = Tr(i).C.X - Bx.Min.X
            Triangles(i).P(2).Y = Tr(i).C.Y - Bx.Min.Y
            Triangles(i).P(2).Z = Tr(i).C.Z - Bx.Min.Z

        Next

        ' Vert is shifted into the same frame so that the point list given to SetVerticies agrees
        ' with the shifted triangles.
        For i = 1 To PointCount
            Vert(i).X = Vert(i).X - Bx.Min.X
            Vert(i).Y = Vert(i).Y - Bx.Min.Y
            Vert(i).Z = Vert(i).Z - Bx.Min.Z
        Next

        Butterfly.SetVerticies(GetPointList())
        Butterfly.DoButterfly(nTimes, modMarchingCube.procent)

        TriangleCount = NumberOfTriangles
        ' Tr is resized to the new count, so the old triangles survive only through the Triangles
        ' array copied back below.
        ReDim Tr(TriangleCount)

        For i = 1 To TriangleCount

            Tr(i).A = Triangles(i).P(0)
            Tr(i).B = Triangles(i).P(1)
            Tr(i).C = Triangles(i).P(2)

            Tr(i).A.X = Triangles(i).P(0).X + Bx.Min.X
            Tr(i).A.Y = Triangles(i).P(0).Y + Bx.Min.Y
            Tr(i).A.Z = Triangles(i).P(0).Z + Bx.Min.Z

            Tr(i).B.X = Triangles(i).P(1).X + Bx.Min.X
            Tr(i).B.Y = Triangles(i).P(1).Y + Bx.Min.Y
            Tr(i).B.Z = Triangles(i).P(1).Z + Bx.Min.Z

            Tr(i).C.X = Triangles(i).P(2).X + Bx.Min.X
            Tr(i).C.Y = Triangles(i).P(2).Y + Bx.Min.Y
            Tr(i).C.Z = Triangles(i).P(2).Z + Bx.Min.Z

        Next

        ' Vert is replaced by Butterfly's point list, moved back by Bx.Min; the corners' t fields
        ' are not renumbered here.
        Dim pl As PointList = Butterfly.GetPointList()
        PointCount = pl.Count
        ReDim Vert(PointCount)
        For i = 1 To PointCount
            pl.GetPoint(i,
                Vert(i).X,
                Vert(i).Y,
                Vert(i).Z, 0)

            Vert(i).X = Vert(i).X + Bx.Min.X
            Vert(i).Y = Vert(i).Y + Bx.Min.Y
            Vert(i).Z = Vert(i).Z + Bx.Min.Z
        Next

    End Sub

    ''' <summary>
    ''' Labels are cleared, then every whole elevation between the lowest and highest level is tried
    ''' in steps of 1, in the direction the levels run. GoSub_FindInt returns a hit count in n and
    ''' label data in LS.
    ''' </summary>
    Public Sub GenerateSlopeOnPath(ByRef Levels As Collection, ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double, Optional ByRef ClearBefore As Boolean = True)
        Dim iLiv As Integer, n As Integer
        Dim pM As Coord, DirEst As Boolean, Direzione As Double
        Dim LS(2) As label_type
        Labels = Nothing
        LabelCount = 0
        ' Sentinels, so that the first level's Elevation replaces both bounds.
        Dim zMin As Double = 1.0E+30, zMax As Double = -1.0E+30, z As Double, zLiv As Double

        For iLiv = 1 To Levels.Count
            zMin = Min(Levels(iLiv).Elevation, zMin)
            zMax = Max(Levels(iLiv).Elevation, zMax)
        Next
        ' Direzione is the sign of the first nonzero difference between consecutive levels. If
        ' every level has the same Elevation, it stays 0 and no labels are made.
        For iLiv = 1 To Levels.Count - 1
            Direzione = Math.Sign(Levels(iLiv).Elevation - Levels(iLiv + 1).Elevation)
            If Direzione Then
                Exit For
            End If
        Next
        If Direzione Then
            ' The run starts at the end that Direzione steps away from.
            For z = If(Direzione > 0, zMin, zMax) To If(Direzione > 0, zMax, zMin) Step Direzione
                ' n is reset for each elevation so that a count from the previous step is never
                ' carried over.
                n = 0
                zLiv = z
                GoSub_FindInt(iLiv, zLiv, DirEst, x1, y1, x2, y2, pM, n, LS, Levels)
                If (n > 0) Then
                    'Gestione quando è coincidente con linea a livello
                    zLiv = z + Direzione
                    GoSub_FindInt(iLiv, zLiv, DirEst, x1, y1, x2, y2, pM, n, LS, Levels)
                End If
                ' Two hits form a pair of labels; with LabelCount 0 the pair goes to Labels(1) and
                ' Labels(2) and LabelCount becomes 2.
                If n > 1 Then
                    LabelCount += 2
                    ReDim Preserve Labels(LabelCount)
                    Labels(LabelCount - 1) = LS(1)
                    Labels(LabelCount) = LS(2)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Levels are ordered by elevation; for each level the next two distinct higher elevations are
    ''' found, and the level's polyline is then resized step by step so that GoSub_GetPerpend can
    ''' add slope lines to the returned collection.
    ''' </summary>
    Public Function GenerateSlope(ByRef Levels As Collection, ByRef sstep As Double) As Collection
        Dim iLiv As Integer, jst As Integer, dz As Integer
        Dim A1 As Coord, A2 As Coord, pM As Coord
        Dim pA As Coord, pB As Coord, pC As Coord
        Dim DirEst As Boolean
        Dim SL As New Collection
        Dim nLiv As Integer
        Dim LstLiv(,) As Double, iLivA As Integer, iLivB As Integer, IndexPrec As Integer, tmp As Double
        Dim iLiv0 As Integer, iLiv1 As Integer, DeltaZ As Double
        nLiv = Levels.Count

        ' Row 0 is unused; column 0 holds the level's position in Levels and column 1 its
        ' Elevation.
        ReDim LstLiv(nLiv, 1)
        For iLiv = 1 To nLiv
            LstLiv(iLiv, 0) = iLiv
            LstLiv(iLiv, 1) = Levels(iLiv).Elevation
        Next
        ' An exchange sort into ascending elevation; elevations 30, 10 and 20 at positions 1, 2
        ' and 3 become rows (2,10), (3,20) and (1,30).
        For iLiv = 1 To nLiv - 1
            For jst = iLiv + 1 To nLiv
                If LstLiv(iLiv, 1) > LstLiv(jst, 1) Then
                    tmp = LstLiv(iLiv, 0)
                    DeltaZ = LstLiv(iLiv, 1)
                    LstLiv(iLiv, 0) = LstLiv(jst, 0)
                    LstLiv(iLiv, 1) = LstLiv(jst, 1)
                    LstLiv(jst, 0) = tmp
                    LstLiv(jst, 1) = DeltaZ
                End If
            Next
        Next

        For iLivA = 1 To nLiv - 1
            iLiv0 = LstLiv(iLivA, 0)
            DeltaZ = 0
            IndexPrec = 0
            iLiv1 = 0

            ' IndexPrec and DeltaZ take the first elevation above level A, and iLiv1 the next
            ' elevation above that. Sorted elevations 10, 10, 20, 20, 30 give IndexPrec 3 with
            ' DeltaZ 20, and iLiv1 5, when A is row 1.
            For iLivB = iLivA + 1 To nLiv
                If LstLiv(iLivB, 1) <> LstLiv(iLivA, 1) Then
                    If DeltaZ = 0 Then
                        IndexPrec = iLivB
                        DeltaZ = LstLiv(iLivB, 1)
                    Else
                        If DeltaZ <> LstLiv(iLivB, 1) Then
                            iLiv1 = iLivB
                            Exit For
                        End If
                    End If
                End If
            Next iLivB

            ' Rows are sorted, so if no second higher elevation exists for this row, none exists
            ' for any later row either.
            If iLiv1 = 0 Then
                Exit For
            End If

            ' The number of steps is the elevation divided by sstep, so sstep must be nonzero. For
            ' example, Elevation 10 with sstep 2.5 gives 4 steps.
            For dz = 1 To Levels(iLiv0).Elevation / sstep
                Dim p As New PointList
                ' The New instance is replaced by a copy of the level, so each step starts again
                ' from the original polyline.
                p = Levels(iLiv0).Clone()
                p.Model = Triangulator.cEnumModel.tdPolyline

                ' The copy is resized to length sstep*dz, and its last segment A1→A2 is the one
                ' GoSub_GetPerpend works from.
                p.ResizePolyLine(sstep * dz)
                p.GetPoint(p.Count - 1, A1.X, A1.Y, A1.Z, 0)
                p.GetPoint(p.Count, A2.X, A2.Y, A2.Z, 0)

                GoSub_GetPerpend(pM, pB, A1, A2, LstLiv, DirEst, DeltaZ, pA, SL, IndexPrec, iLiv1, pC, Levels)
            Next
        Next iLivA
        GenerateSlope = SL
        SL = Nothing
    End Function

    ''' <summary>
    ''' Maps the dot product of normal and light direction to a color index in a straight line. With
    ''' k 0.5, rcolormin -1 and Delta 100 the index is 1 + 1.5*100 = 151; results are clamped to the
    ''' range 0 to 256.
    ''' </summary>
    Private Function GetColorIndex(ByRef nx As Double, ByRef ny As Double, ByRef nz As Double,
                                    ByRef lx As Double, ByRef ly As Double, ByRef lz As Double,
                                    ByRef Delta As Double, ByRef rcolormin As Double) As Integer
        Dim k As Double, IndexColor As Integer
        k = nx * lx + ny * ly + nz * lz
        IndexColor = CInt(1 + (k - rcolormin) * Delta)
        If IndexColor < 0 Then IndexColor = 0
        If IndexColor >= 256 Then IndexColor = 256
        Return IndexColor
    End Function

    ''' <summary>
    ''' Open edges (eShared = 0) are copied as segments, then one chain is followed from segment 1
    ''' by joining each segment's v2 to an unused segment whose v1 matches. Only the chain through
    ''' segment 1 is traced.
    ''' </summary>
    Public Function GetConcaveHull(Optional ByRef ForceRebuildEdgeList As Boolean = False) As PointList
        If ForceRebuildEdgeList Or EdgeCount = 0 Then
            GenerateEdgeList()
        End If
        Dim M As PointList
        'CONSIDERAZIONI
        'Per ogni edge non condiviso (attivo) prendi vertice1, trova edge successivo (vertice1) imposta (vertice2) come vertice1
        'termina quando hai ritrovato il vertice1 iniziale

        'Impostazione del tool utilizzato, i lati vengono memorizzati in un vettore RKSegmenti
        'a quel punto la ricerca di lati vicini è possibile effettuarla cercando nel vettore di memorizzazione.
        'Analizzando ogni singolo Edge se è aperto (eShared = 0 ) si ricerca nel Vettore RKSegmenti un elemento la cui coordinata v1
        'sia congruente con v2 dell'edge analizzato. In questo modo si genera una concatenazione di segmenti
        'e si generano a tutti gli effetti diversi contorni formati da segmenti consecutivi. Così poi prendendo tutti i vertici di questi
        'segmenti si genera il poligono di estensione

        Dim N As Integer, i As Integer, i1 As Integer
        Dim isng As Integer
        Dim p1 As Coord, p2 As Coord
        Dim RKSegmenti() As rkMLine
        Dim k As Integer

        For k = 1 To EdgeCount
            If edges(k).eShared = 0 Then
                N = N + 1
                ReDim Preserve RKSegmenti(N)
                RKSegmenti(N).v1 = Vert(edges(k).A)
                RKSegmenti(N).v2 = Vert(edges(k).b)
            End If
        Next

        ' With fewer than two open edges M is never created, so the function returns Nothing.
        If N > 1 Then
            M = New PointList
            M.Model = Triangulator.cEnumModel.tdPolyline

            i1 = 1

            Do
                isng = 0

                p1 = RKSegmenti(i1).v1
                p2 = RKSegmenti(i1).v2
                ' Marks the segment as used; the search below skips any segment whose v2.X holds
                ' this value.
                RKSegmenti(i1).v2.X = 1.0E+30
                M.AddVertex(p1.X, p1.Y, p1.Z, 0)

                For i = 1 To N
                    If RKSegmenti(i).v2.X <> 1.0E+30 Then
                        If ComparePoint(p2, RKSegmenti(i).v1) Then
                            i1 = i
                            isng = 1
                            Exit For
                        End If
                    End If
                Next

            Loop Until isng <> 1

            M.AddVertex(p2.X, p2.Y, p2.Z, 0)

        End If

        GetConcaveHull = M  'Su Carta

        M = Nothing
        RKSegmenti = Nothing
    End Function

    Public Sub GetLabel(ByRef Index As Integer, ByRef X As Double, ByRef Y As Double, ByRef Elevation As Double, ByRef Angle As Single)
        ' An Index above LabelCount leaves all the ByRef outputs unchanged.
        If Index <= LabelCount Then
            Elevation = Labels(Index).Quota
            X = Labels(Index).Pt.X
            Y = Labels(Index).Pt.Y
            Angle = Labels(Index).Angle
        End If
    End Sub

    ''' <summary>
    ''' Triangles that were never indexed (t = 0 on the first corner) are renumbered first, because
    ''' the update below finds corners by comparing t with Index. With no triangles nothing is
    ''' changed.
    ''' </summary>
    Public Sub ChangePoint(ByRef Index As Integer, ByRef X As Double, ByRef Y As Double, ByRef z As Double)
        Dim i As Integer

        If Me.TriangleCount Then
            If Tr(1).A.t = 0 Then Me.Reindex()

            If Index > Me.PointCount Then
                LastErrorCode = Triangulator.cExitCodes.ecMissingData
                Exit Sub
            End If

            Vert(Index).X = X
            Vert(Index).Y = Y
            Vert(Index).Z = z
            ' t is set so that later calls still find these corners by their vertex number.
            Vert(Index).t = Index

            For i = 1 To TriangleCount
                If Tr(i).A.t = Index Then Tr(i).A = Vert(Index)
                If Tr(i).B.t = Index Then Tr(i).B = Vert(Index)
                If Tr(i).C.t = Index Then Tr(i).C = Vert(Index)
            Next
        End If

    End Sub

    Public Sub ClassProperties(ByRef Index As Integer, ByRef key As String, ByRef value As Object)
        ' Outputs are cleared first, so an Index outside 1 to ncpr returns an empty key and
        ' Nothing.
        key = ""
        value = Nothing
        If ncpr >= Index Then
            key = cProp(Index).key
            value = cProp(Index).value
        End If
    End Sub

    ''' <summary>
    ''' Percent slope between the highest and the lowest corner: a rise of 5 over a cdist of 50
    ''' gives 10. Rises under 0.001 return the Double default of 0.
    ''' </summary>
    Public Function GetTriangleSlope(ByRef Index As Integer) As Double

        Dim P1 As Coord
        Dim T(2) As Coord
        Dim imax As Integer
        Dim imin As Integer
        T(0) = Tr(Index).A
        T(1) = Tr(Index).B
        T(2) = Tr(Index).C

        ' When A and B have equal Z, both imax and imin start at B.
        If Tr(Index).A.Z > Tr(Index).B.Z Then
            imax = 0
        Else
            imax = 1
        End If
        If Tr(Index).C.Z > T(imax).Z Then imax = 2
        If Tr(Index).A.Z < Tr(Index).B.Z Then
            imin = 0
        Else
            imin = 1
        End If
        If Tr(Index).C.Z < T(imin).Z Then imin = 2

        If T(imax).Z - T(imin).Z < 0.001 Then Exit Function
        P1.X = cdist(T(imax), T(imin))
        P1.Y = T(imax).Z - T(imin).Z
        GetTriangleSlope = P1.Y / P1.X * 100
    End Function

    ''' <summary>
    ''' Z is sampled on an xCells by yCells grid, a 2D gradient is taken, and each nonzero gradient
    ''' becomes a two-point polyline from the grid node toward node plus gradient, resized by
    ''' ArrowSize minus its length.
    ''' </summary>
    Public Function GetVectorMap(ByRef xCells As Integer, ByRef yCells As Integer, ByRef ArrowSize As Double) As Collection
        Dim VectorMap As New Collection
        Dim g(,) As Grad_Type, Xg() As Double, zg(,) As Double
        Dim Yg() As Double, p As PointList = New PointList
        Dim jxVMap As Integer, iyVMap As Integer, jx As Integer
        Dim iy As Integer, yVMap As Double, xVMap As Double
        Dim IZ As Double, dg As Coord, PA As Coord, PB As Coord
        Dim d As Double

        ReDim Xg(xCells)
        ReDim Yg(yCells)
        ReDim zg(xCells, yCells)
        ReDim g(xCells, yCells)
        ' Nodes start at Bx.Min and step by one cell, so the last node sits one cell short of
        ' Bx.Max. X from 0 to 100 with 4 cells gives nodes 0, 25, 50 and 75.
        dg.X = (Bx.Max.X - Bx.Min.X) / xCells
        dg.Y = (Bx.Max.Y - Bx.Min.Y) / yCells
        For iyVMap = 1 To yCells
            yVMap = Bx.Min.Y + dg.Y * (iyVMap - 1)
            Yg(iyVMap) = yVMap
            For jxVMap = 1 To xCells
                xVMap = Bx.Min.X + dg.X * (jxVMap - 1)
                IZ = InterpolateZ(xVMap, yVMap, 0)
                Xg(jxVMap) = xVMap
                zg(jxVMap, iyVMap) = IZ
            Next
        Next
        Gradiente_2D(Xg, Yg, zg, xCells, yCells, g)
        For jx = 1 To xCells
            For iy = 1 To yCells
                If g(jx, iy).Dx <> 0.0 Or g(jx, iy).Dy <> 0.0 Then
                    p = New PointList
                    p.Model = Triangulator.cEnumModel.tdPolyline
                    PA.X = Xg(jx) + g(jx, iy).Dx
                    PA.Y = Yg(iy) + g(jx, iy).Dy
                    PB.X = Xg(jx)
                    PB.Y = Yg(iy)

                    d = dist(PA.X, PA.Y, PB.X, PB.Y)
                    ' RedimLine is given the difference between ArrowSize and the gradient's
                    ' length, with PB kept as the node the arrow starts from.
                    RedimLine(PA, PB, ArrowSize - d, 1)
                    p.AddVertex(PA.X, PA.Y, 0, 0)
                    p.AddVertex(PB.X, PB.Y, 0, 0)
                    VectorMap.Add(p)
                End If
            Next
        Next
        GetVectorMap = VectorMap
        p = Nothing
        VectorMap = Nothing
    End Function

    ''' <summary>
    ''' Adds up triangle_area_3d over Tr from 1 to UBound(Tr). area3d is left untouched when Tr has
    ''' only slot 0, and On Error Resume Next lets a failing triangle add its last computed area
    ''' instead of stopping.
    ''' </summary>
    Public Sub Superfici3D(ByRef area3d As Double)
        On Error Resume Next

        Dim k As Integer, UBT As Integer
        Dim T1, T2, T3, Z1, Z2, Z3, x1, y1, x2, ar3d As Double
        UBT = UBound(Tr)


        If UBT = 0 Then Exit Sub
        area3d = 0
        For k = 1 To UBT
            x2 = Tr(k).A.X
            T1 = Tr(k).A.Y
            Z1 = Tr(k).A.Z
            T2 = Tr(k).B.X
            T3 = Tr(k).B.Y
            Z2 = Tr(k).B.Z
            x1 = Tr(k).C.X
            y1 = Tr(k).C.Y
            Z3 = Tr(k).C.Z
            triangle_area_3d(x2, T1, Z1, T2, T3, Z2, x1, y1, Z3, ar3d)
            area3d = area3d + ar3d
        Next k

    End Sub

    ''' <summary>
    ''' The plane through the three T points is turned into k1*x + k2*y + k3*z + k4 = 0 and then
    ''' solved for z under each corner, giving the height of the plane beneath A, B and C. Signed
    ''' prism volumes go to VolPos or VolNeg, so VolNeg is zero or negative.
    ''' </summary>
    Public Sub VolumiSterroRiporto(ByRef xT1 As Double, ByRef yT1 As Double, ByRef zT1 As Double, ByRef xT2 As Double, ByRef yT2 As Double, ByRef zT2 As Double, ByRef xT3 As Double, ByRef yT3 As Double, ByRef zT3 As Double, ByRef VolPos As Double, ByRef VolNeg As Double)
        On Error Resume Next
        Dim k As Integer, fPrism As Double
        Dim x1 As Double, y1 As Double, z1 As Double, x2 As Double, y2 As Double, z2 As Double, x3 As Double
        Dim y3 As Double, z3 As Double
        Dim xt As Double, yt As Double, zt As Double
        Dim k1 As Double, k2 As Double, k3 As Double, k4 As Double
        Dim UBT As Integer = UBound(Tr)

        VolPos = 0
        VolNeg = 0
        If UBT = 0 Then Exit Sub

        'esegue il trasferimento del piano in forma implicita
        plane_exp2imp_3d(xT1, yT1, zT1, xT2, yT2, zT2, xT3, yT3, zT3, k1, k2, k3, k4)

        For k = 1 To UBT
            x3 = Tr(k).A.X
            y3 = Tr(k).A.Y
            z3 = Tr(k).A.Z

            x2 = Tr(k).B.X
            y2 = Tr(k).B.Y
            z2 = Tr(k).B.Z

            x1 = Tr(k).C.X
            y1 = Tr(k).C.Y
            z1 = Tr(k).C.Z

            ' Example: for the horizontal plane z = 10, k1 and k2 are 0, so all three plane
            ' heights are 10. A vertical plane (k3 = 0) cannot be solved for z, so zT1 is used for
            ' all three.
            If k3 Then
                zt = -(k1 * x3 + k2 * y3 + k4) / k3
                yt = -(k1 * x2 + k2 * y2 + k4) / k3
                xt = -(k1 * x1 + k2 * y1 + k4) / k3
            Else
                zt = zT1
                yt = zT1
                xt = zT1
            End If
            ' zt, yt and xt are the plane heights under A, B and C, and they are passed next to
            ' those same corners.
            fPrism = VolumeTroncoPrismaTriang(x3, y3, z3, zt, x2, y2, z2, yt, x1, y1, z1, xt)
            If fPrism > 0 Then
                VolPos += fPrism
            ElseIf fPrism < 0 Then
                VolNeg += fPrism
            End If
        Next k

    End Sub

    ''' <summary>
    ''' Every triangle of this mesh is tested against every triangle of CuttingMesh in 2D, so the
    ''' work grows with the product of the two counts. Segments collect in MR, and cp1 carries their
    ''' count into GoSub_RemoveDup2.
    ''' </summary>
    Public Sub Mesh_Intersects_Mesh_2D(ByRef CuttingMesh As TriangleMesh,
                                       ByRef RetLines As Collection)
        Dim i As Integer, I2 As Integer
        Dim IT1 As Integer
        Dim ip1 As Integer
        Dim CoordTriangle(3) As Coord
        Dim MR() As rkMLine
        Dim p As PointList
        Dim pc1 As New Collection
        Dim retPCC1 As New Collection
        Dim i1 As Integer, cp1 As Integer
        Dim S1 As Coord, S2 As Coord
        Dim cLin As Integer

        For IT1 = 1 To TriangleCount

            For i = 1 To CuttingMesh.TriangleCount

                CuttingMesh.GetTriangle(i,
                                        CoordTriangle(0).X, CoordTriangle(0).Y, CoordTriangle(0).Z,
                                        CoordTriangle(1).X, CoordTriangle(1).Y, CoordTriangle(1).Z,
                                        CoordTriangle(2).X, CoordTriangle(2).Y, CoordTriangle(2).Z)

                pc1 = New Collection
                TriangleIntersectTriangle2D(IT1, CoordTriangle(0).X, CoordTriangle(0).Y, CoordTriangle(0).Z,
                                            CoordTriangle(1).X, CoordTriangle(1).Y, CoordTriangle(1).Z,
                                            CoordTriangle(2).X, CoordTriangle(2).Y, CoordTriangle(2).Z, pc1)
                GoSub_AddLines(pc1, cLin, S1, S2, cp1, MR)
            Next
        Next

        GoSub_RemoveDup2(i1, I2, cp1, MR, ip1, retPCC1, p, i)

        RetLines = retPCC1
        retPCC1 = Nothing
        pc1 = Nothing
        p = Nothing
        MR = Nothing
    End Sub

    ''' <summary>
    ''' For each segment, the first later unflagged segment with the same ends, in either direction,
    ''' is flagged. Three copies a, b and c are all caught: a flags b, then b flags c. Each
    ''' unflagged segment becomes a two-point csPath PointList.
    ''' </summary>
    Private Sub GoSub_RemoveDup2(ByRef i1 As Integer, ByRef i2 As Integer, ByRef cLin As Integer, ByRef LIN() As rkMLine, ByRef cp As Integer, ByRef pc1 As Collection, ByRef pL As PointList, ByRef i As Integer)
        For i1 = 1 To cLin
            For i2 = i1 + 1 To cLin
                If LIN(i2).Flag = 0 Then
                    ' cp holds the combined Boolean result as an Integer, so any nonzero value
                    ' counts as a match.
                    cp = ComparePoint2D(LIN(i1).v1, LIN(i2).v1) And ComparePoint2D(LIN(i1).v2, LIN(i2).v2)
                    If Not cp Then
                        cp = ComparePoint2D(LIN(i1).v2, LIN(i2).v1) And ComparePoint2D(LIN(i1).v1, LIN(i2).v2)
                    End If
                    If cp Then
                        LIN(i2).Flag = 1
                        Exit For
                    End If
                End If
            Next
        Next
        For i = 1 To cLin
            If LIN(i).Flag = 0 Then
                pL = New PointList
                pL.Model = Triangulator.cEnumModel.csPath
                pL.AddVertex(LIN(i).v1.X, LIN(i).v1.Y, LIN(i).v1.Z, 0)
                pL.AddVertex(LIN(i).v2.X, LIN(i).v2.Y, LIN(i).v2.Z, 0)
                pc1.Add(pL)
            End If
        Next
    End Sub

    Public Sub KrigeSet(ByRef key As Triangulator.cKrigingConstants, Optional ByRef value As Object = Nothing)
        K_ChangeParameter(key, value)
        ' Key 0 also sets KG_MaxPntRadius to the XY diagonal of Bx; a 300 by 400 box gives 500.
        If key = 0 Then
            K_ChangeParameter(Triangulator.cKrigingConstants.KG_MaxPntRadius, Math.Sqrt((Bx.Max.X - Bx.Min.X) ^ 2 + (Bx.Max.Y - Bx.Min.Y) ^ 2))
        End If
    End Sub

    Public Sub KrigeGet(ByRef key As Triangulator.cKrigingConstants, Optional ByRef value As Object = Nothing)
        value = K_GetParameter(key)
    End Sub

    ''' <summary>
    ''' A missing file sets ecMissingData and returns False. Otherwise counts are read first so that
    ''' each array can be sized, and triangles are rebuilt from their stored vertex numbers.
    ''' </summary>
    Public Function LoadFromBinary(ByRef File As String) As Boolean
        Dim I As Integer, Tmp() As TriMin
        Dim FF As Integer, m As Integer
        If Not FileExists(File) Then
            LastErrorCode = Triangulator.cExitCodes.ecMissingData
            Exit Function
        End If
        FF = FreeFile()
        FileOpen(FF, File, OpenMode.Binary)
        ' Fields in the order SaveToBinary writes them; each array is sized before it is read.
        FileGet(FF, m)
        Model = m
        FileGetObject(FF, Tag)
        FileGet(FF, EdgeColor)
        FileGet(FF, FillColor)
        FileGet(FF, GroupCount)
        FileGet(FF, TriangleCount)
        FileGet(FF, PointCount)
        FileGet(FF, ngrp)
        FileGet(FF, ncpr)
        FileGet(FF, LabelCount)
        FileGet(FF, Bx)
        ReDim Vert(PointCount)
        FileGet(FF, Vert)
        ReDim Tmp(TriangleCount)
        FileGet(FF, Tmp)
        ReDim grp(ngrp)
        ReDim cProp(ncpr)
        ReDim Labels(LabelCount)
        If ngrp > 0 Then FileGet(FF, grp)
        If ncpr > 0 Then FileGet(FF, cProp)
        If LabelCount > 0 Then FileGet(FF, Labels)
        FileClose(FF)
        ' Each corner is the vertex it names, with t kept as that vertex's number.
        ReDim Tr(TriangleCount)
        For I = 1 To TriangleCount
            ' t keeps the vertex number, which ChangePoint uses to find the corners of a vertex.
            Tr(I).A = Vert(Tmp(I).idx.p1) : Tr(I).A.t = Tmp(I).idx.p1
            Tr(I).b = Vert(Tmp(I).idx.p2) : Tr(I).b.t = Tmp(I).idx.p2
            Tr(I).C = Vert(Tmp(I).idx.P3) : Tr(I).C.t = Tmp(I).idx.P3
            Tr(I).Color = Tmp(I).Color
            Tr(I).Group = Tmp(I).Group
        Next I
        LoadFromBinary = True
    End Function

    ''' <summary>
    ''' Deleted groups are removed, then Vert is rebuilt from the point list that Butterfly builds
    ''' from Tr, numbering each vertex with its own position and recomputing Bx from those points
    ''' alone.
    ''' </summary>
    Public Sub Reindex()
        Dim i As Integer
        Dim p As PointList
        'cancella dall'array della classe tutti i gruppi cancellati
        LastErrorCode = Triangulator.cExitCodes.ecNoErrors
        i = 0
        ' After a removal i is stepped back so that the same slot is checked again, and ngrp is
        ' read again on every pass, so the loop keeps up as entries are removed.
        Do While i < ngrp
            i = i + 1
            If grp(i).deleted Then
                RemoveProperty(i)
                i = i - 1
            End If
        Loop
        ReDim Preserve grp(ngrp)

        Erase Vert
        PointCount = 0

        Butterfly.LinkTri(Tr, TriangleCount)

        p = Butterfly.GetPointList()

        Bx = InitBox3D()

        PointCount = p.Count
        ReDim Vert(PointCount)

        For i = 1 To p.Count
            p.GetPoint(i, Vert(i).X, Vert(i).Y, Vert(i).Z, 0)
            Vert(i).t = i
            AssignBox3D(Bx, Vert(i))
        Next
        p = Nothing
    End Sub

    ''' <summary>
    ''' Keeps, in their original order, only the vertices that Equal matches to some triangle
    ''' corner; every vertex is compared against every triangle. With vertices 1 to 4 and vertex 3
    ''' unused, the old 1, 2 and 4 become 1, 2 and 3.
    ''' </summary>
    Public Sub RemoveUnusedPoints()
        Dim i As Integer, j As Integer
        Dim tmpPointCount As Integer
        Dim tmpVert() As Coord

        'aggiunge nell'array di output tutti i punti che hanno  riscontro nella matrice
        'dei triangoli
        tmpPointCount = 0
        For i = 1 To PointCount
            For j = 1 To TriangleCount
                If Equal(Vert(i), Tr(j).A, True) Or Equal(Vert(i), Tr(j).B, True) Or Equal(Vert(i), Tr(j).C, True) Then
                    tmpPointCount = tmpPointCount + 1
                    ReDim Preserve tmpVert(tmpPointCount)
                    tmpVert(tmpPointCount) = Vert(i)
                    Exit For
                End If
            Next

        Next
        'aggiorna l'array dei punti
        PointCount = tmpPointCount
        CopyArrayNET(tmpVert, Vert)
    End Sub

End Class
