Partial Module Butterfly

    ''' <summary>
    ''' Number of grid cells per axis used by AddQuadVertex. A cell index above this value is
    ''' rejected, so accepted indices run from 0 to QT_CELLS.
    ''' </summary>
    Public Const QT_CELLS As Short = 100

    ''' <summary>
    ''' One triangle corner in the corner table. v is its vertex index into Vert. n and P are the
    ''' next and previous corners of the same triangle, and o is the opposite corner across the edge
    ''' facing this corner. m is the vertex index of the midpoint of that facing edge. f marks a
    ''' triangle still to be rebuilt, and divide marks that facing edge for splitting. A value of 0
    ''' in any index field means unset.
    ''' </summary>
    Public Structure wLink
        Dim v As Integer
        Dim P As Integer
        Dim n As Integer
        Dim o As Integer
        Dim m As Integer
        Dim L As Integer
        Dim R As Integer
        Dim f As Boolean
        Dim oriented As Boolean
        Dim divide As Boolean
    End Structure

    Private Structure rl
        Dim i As Integer
        Dim ci As Integer
    End Structure

    Private Structure crAdj
        Dim n() As rl, P() As rl
        Dim nn, np As Integer
    End Structure

    Public Structure QuadTree
        Dim Bx As Box3D
        Dim idx As Integer()
        Dim ni As Integer
    End Structure

    Public QT(,) As QuadTree

    Dim qWidth As Double
    Dim qHeight As Double

    Private vCorners() As wLink
    Private vCornersCount As Integer

    Private Vert() As Coord
    Private nv As Integer

    ''' <summary>
    ''' Triangle ip owns corners 3*ip-2, 3*ip-1 and 3*ip. Slot 0 of vCorners is left unused.
    ''' </summary>
    Public Sub DoButterfly(ByRef nSub As Integer, ByRef Mode As String)

        'Struct from 3DTringle To wLink Array
        Dim ip As Integer
        Dim ic, ia, ib As Integer

        vCorners = Nothing
        vCornersCount = 0
        vCornersCount = NumberOfTriangles * 3

        ReDim vCorners(vCornersCount)
        For ip = 1 To NumberOfTriangles
            'vCorners index
            ia = (ip - 1) * 3 + 1
            ib = ia + 1
            ic = ia + 2
            'Vertex Index
            vCorners(ia).v = CInt(Triangles(ip).P(0).t)
            vCorners(ib).v = CInt(Triangles(ip).P(1).t)
            vCorners(ic).v = CInt(Triangles(ip).P(2).t)
            'Next corner index
            vCorners(ia).n = ib
            vCorners(ib).n = ic
            vCorners(ic).n = ia
            'Previous corner index
            vCorners(ia).P = ic
            vCorners(ib).P = ia
            vCorners(ic).P = ib
            'Flag active
            vCorners(ia).f = True
            vCorners(ib).f = True
            vCorners(ic).f = True
        Next ip

        'Sottodivisione poligoni
        For ip = 1 To nSub
            SubDivide(Mode)
        Next ip
        'Memorizza dati
        NumberOfTriangles = CInt(vCornersCount / 3)
        For ip = 1 To NumberOfTriangles
            'vCorners index
            ia = (ip - 1) * 3 + 1
            ib = ia + 1
            ic = ia + 2
            ' The coordinates come from Vert, and then t is overwritten with the vertex index so
            ' the triangles keep their link to the vertex list.
            Triangles(ip).Initialize()
            Triangles(ip).P(0) = Vert(vCorners(ia).v)
            Triangles(ip).P(0).t = vCorners(ia).v

            Triangles(ip).P(1) = Vert(vCorners(ib).v)
            Triangles(ip).P(1).t = vCorners(ib).v

            Triangles(ip).P(2) = Vert(vCorners(ic).v)
            Triangles(ip).P(2).t = vCorners(ic).v
        Next ip

    End Sub

    Public Function GetPointList() As PointList

        '   Aggiorna la lista di punti con i nuovi vertici
        Dim i As Integer
        Dim Pt As PointList

        Pt = New PointList

        ' Vert is 1-based, and the list includes the midpoints added during subdivision.
        For i = 1 To nv
            Pt.AddVertex(Vert(i).X, Vert(i).Y, Vert(i).z, Vert(i).t)
        Next i

        GetPointList = Pt
        Pt = Nothing

    End Function

    ''' <summary>
    ''' Fills Vert with the merged vertices of Tr and writes each corner's vertex index into its t
    ''' field. The bounding box must be complete before InitQuadTree so the grid covers every point.
    ''' </summary>
    Public Sub LinkTri(ByRef Tr() As Triangolo, ByRef nt As Integer)

        Dim i As Integer
        Dim SBox As Box3D

        '  Alloca biblioteca vertici iniziale
        Vert = Nothing
        nv = 0

        SBox = InitBox3D

        '  Trova Bx del modello di triangoli
        For i = 1 To nt
            AssignBox3D(SBox, Tr(i).A)
            AssignBox3D(SBox, Tr(i).b)
            AssignBox3D(SBox, Tr(i).C)
        Next i

        '  Inizializza albero quaternario
        InitQuadTree(SBox)

        '  Ricostruisce topologia della mesh ed elimina vertici duplicati
        For i = 1 To nt
            Tr(i).A.t = AddQuadVertex(SBox, Tr(i).A)
            Tr(i).b.t = AddQuadVertex(SBox, Tr(i).b)
            Tr(i).C.t = AddQuadVertex(SBox, Tr(i).C)
        Next i

    End Sub

    ''' <summary>
    ''' Adaptive version of mFindM: an edge gets a midpoint only where the butterfly point strays
    ''' far enough from the straight midpoint.
    ''' </summary>
    Public Sub mFindMAdaptive()

        'calcola punti magici

        Dim Progress As Object
        Dim ShowProgress As Object
        Dim ind As Integer
        Dim n1 As Integer
        Dim n2 As Integer
        Dim n3 As Integer
        Dim n4 As Integer
        Dim n5 As Integer
        Dim n6 As Integer
        Dim n7 As Integer
        Dim n8 As Integer
        Dim m1 As Coord
        Dim m2 As Coord
        Dim m3 As Coord
        Dim m4 As Coord


        '// compute the average and midpoint for the hor asse
        For ind = 1 To vCornersCount

            If Progress Then ShowProgress.Text = 100 * (ind / vCornersCount)
            If vCorners(ind).m = 0 Then


                n1 = vCorners(vCorners(ind).n).v
                n2 = vCorners(vCorners(ind).P).v
                n3 = vCorners(ind).v
                n4 = vCorners(vCorners(ind).o).v
                n5 = vCorners(vCorners(ind).L).v
                n6 = vCorners(vCorners(ind).R).v
                n7 = vCorners(vCorners(vCorners(ind).o).L).v
                n8 = vCorners(vCorners(vCorners(ind).o).R).v

                ' This uses the same butterfly stencil as mFindM.
                m1.X = (Vert(n1).X + Vert(n2).X) / 2.0 + ((Vert(n3).X + Vert(n4).X) / 2.0 - (Vert(n5).X + Vert(n6).X + Vert(n7).X + Vert(n8).X) / 4.0) / 4.0
                m1.Y = (Vert(n1).Y + Vert(n2).Y) / 2.0 + ((Vert(n3).Y + Vert(n4).Y) / 2.0 - (Vert(n5).Y + Vert(n6).Y + Vert(n7).Y + Vert(n8).Y) / 4.0) / 4.0
                m1.z = (Vert(n1).z + Vert(n2).z) / 2.0 + ((Vert(n3).z + Vert(n4).z) / 2.0 - (Vert(n5).z + Vert(n6).z + Vert(n7).z + Vert(n8).z) / 4.0) / 4.0

                m2.X = (Vert(n1).X + Vert(n2).X) / 2.0
                m2.Y = (Vert(n1).Y + Vert(n2).Y) / 2.0
                m2.z = (Vert(n1).z + Vert(n2).z) / 2.0


                ' m3 is the offset of the butterfly point from the plain midpoint m2, and m4 is
                ' the edge vector.
                m3.X = m1.X - m2.X
                m3.Y = m1.Y - m2.Y
                m3.z = m1.z - m2.z

                m4.X = Vert(n2).X - Vert(n1).X
                m4.Y = Vert(n2).Y - Vert(n1).Y
                m4.z = Vert(n2).z - Vert(n1).z

                ' The edge is split when the offset exceeds 1/16 of its length. For example, an
                ' edge of length 16 is split only if the offset is more than 1.
                If Length(m3) > Length(m4) / 16 Then
                    ' Both corners facing the edge are flagged and given the same midpoint vertex,
                    ' so the two triangles split it the same way. The m check above then skips the
                    ' opposite corner.
                    vCorners(ind).divide = True
                    vCorners(vCorners(ind).o).divide = True
                    vCorners(ind).m = AddNewVertex(m1)
                    vCorners(vCorners(ind).o).m = vCorners(ind).m
                Else
                    vCorners(ind).divide = False
                    vCorners(vCorners(ind).o).divide = False
                End If
            End If
        Next ind


    End Sub

    Public Function Length(ByRef p1 As Coord) As Double

        Length = Math.Sqrt(p1.X * p1.X + p1.Y * p1.Y + p1.z * p1.z)

    End Function

    ''' <summary>
    ''' divide on a corner means the edge facing it is split. Each active triangle is replaced by 1,
    ''' 2, 3 or 4 triangles depending on how many of its three edges are split.
    ''' </summary>
    Public Sub mFindWAdaptive()

        ' //////////////////////////////////////////////
        ' //////////////////////////////////////////////
        ' revised the original function to add features
        ' which allow the mesh to be locally adapted
        ' //////////////////////////////////////////////
        ' //////////////////////////////////////////////
        Dim Progress As Object
        Dim ShowProgress As Object
        Dim xy As Integer
        Dim n1, n10, ic As Integer
        Dim vNewCorners() As wLink
        Dim ncCount As Integer
        Dim i As Integer

        For ic = 1 To vCornersCount
            If Progress Then ShowProgress.Text = 100 * (ic / vCornersCount)
            If vCorners(ic).f Then

                n10 = vCorners(ic).n
                n1 = vCorners(ic).P
                'Elimino dal vettore
                vCorners(ic).f = False
                vCorners(vCorners(ic).n).f = False
                vCorners(vCorners(ic).P).f = False
                '**/* is the facet divided? Is the neighbor divided? */
                '**/* Is the pneighbor divided? */
                If (vCorners(ic).divide = False And vCorners(n10).divide = False And vCorners(n1).divide = False) Then

                    '/* no, the facet is not divided */
                    '/* do not divide the patch; we need to "rotate" it */
                    xy = vCorners(ic).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).v
                    GoSub_AddC(xy, ncCount, vNewCorners)

                ElseIf vCorners(ic).divide And Not vCorners(n10).divide And Not vCorners(n1).divide Then
                    '/* the current center facet is divided, but its
                    '                '* neighbor facets are not. do not rotate this one; we need to rotate
                    '                '* one of the other facets instead.  divide the current region. */
                    xy = vCorners(ic).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).v
                    GoSub_AddC(xy, ncCount, vNewCorners)

                ElseIf Not vCorners(ic).divide And vCorners(n10).divide And Not vCorners(n1).divide Then
                    '/* the neighbor facet is divided, but its center facet is not. */
                    '/* rotate the pair of patches. */
                    xy = vCorners(ic).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).m
                    GoSub_AddC(xy, ncCount, vNewCorners)

                ElseIf Not vCorners(ic).divide And Not vCorners(n10).divide And vCorners(n1).divide Then
                    '/* the p-neighbor is divided, but the facet
                    '                '* and the neighbor are not. rotate the pair of patches about
                    '                '* the p-neighbor point that is divided. */
                    xy = vCorners(ic).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).v
                    GoSub_AddC(xy, ncCount, vNewCorners)

                    xy = vCorners(n1).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).v
                    GoSub_AddC(xy, ncCount, vNewCorners)

                ElseIf vCorners(ic).divide And vCorners(n10).divide And Not vCorners(n1).divide Then
                    '/* the center facet and its neighbor are divided, but
                    '                '* not the pneighbor. divide the first two facets and rotate the pair. */
                    xy = vCorners(ic).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).v
                    GoSub_AddC(xy, ncCount, vNewCorners)

                    xy = vCorners(ic).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).v
                    GoSub_AddC(xy, ncCount, vNewCorners)

                ElseIf vCorners(ic).divide And Not vCorners(n10).divide And vCorners(n1).divide Then
                    ' '/* the center facet and the pneighbor are divided. */
                    ' '/* divide the first facet, rotate center too */
                    xy = vCorners(ic).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).m
                    GoSub_AddC(xy, ncCount, vNewCorners)

                    xy = vCorners(n1).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).m
                    GoSub_AddC(xy, ncCount, vNewCorners)

                ElseIf Not vCorners(ic).divide And vCorners(n10).divide And vCorners(n1).divide Then
                    ' /* the neighbor and the p-neighbor are divided. */
                    ' /* divide the neighbor, rotate the center about
                    ' * the p-neighbor, which is just a bisected segment.
                    ' */
                    xy = vCorners(ic).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).m
                    GoSub_AddC(xy, ncCount, vNewCorners)

                    xy = vCorners(n1).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).m
                    GoSub_AddC(xy, ncCount, vNewCorners)

                    xy = vCorners(n10).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).v
                    GoSub_AddC(xy, ncCount, vNewCorners)

                ElseIf vCorners(ic).divide And vCorners(n10).divide And vCorners(n1).divide Then
                    '    '/* the center, neighbor, and the p-neighbor are divided. */
                    '    '/* divide them all */
                    xy = vCorners(ic).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).v
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).m
                    GoSub_AddC(xy, ncCount, vNewCorners)

                    xy = vCorners(n10).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(ic).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).v
                    GoSub_AddC(xy, ncCount, vNewCorners)

                    xy = vCorners(ic).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n10).m
                    GoSub_AddC(xy, ncCount, vNewCorners)
                    xy = vCorners(n1).m
                    GoSub_AddC(xy, ncCount, vNewCorners)

                Else

                    ' All eight flag combinations are handled above, so this branch is not
                    ' reached.
                    Stop
                End If

            End If
        Next ic


        vCornersCount = ncCount
        ReDim vCorners(ncCount)
        For i = 1 To ncCount
            vCorners(i) = vNewCorners(i)
        Next i
        vNewCorners = Nothing

    End Sub

    ''' <summary>
    ''' Appends one corner holding the vertex index, with n, P and f set from its place in the
    ''' triple. Every other field starts at its default, so o, L and R must be rebuilt by mFindO
    ''' before the next pass. An index of 0 means a midpoint
    ''' or vertex was never assigned, and execution halts.
    ''' </summary>
    Private Sub GoSub_AddC(ByRef xy As Integer, ByRef nl As Integer, ByRef vNewCorners() As wLink)

        Dim k As Integer
        If xy = 0 Then Stop
        nl += 1
        ReDim Preserve vNewCorners(nl)
        vNewCorners(nl).v = xy
        k = (nl - 1) Mod 3
        vNewCorners(nl).n = If(k = 2, nl - 2, nl + 1)
        vNewCorners(nl).P = If(k = 0, nl + 2, nl - 1)
        vNewCorners(nl).f = True

    End Sub

    ''' <summary>
    ''' Merges coincident points of v into Vert. Afterwards each Vert(i).t holds its own index i.
    ''' The array v itself is not renumbered.
    ''' </summary>
    Public Sub RemoveDup(ByRef v() As Coord, ByRef np As Integer)

        '  Elimina i vertici doppi e renumera la lista dei vertici

        Dim i As Integer
        Dim SBox As Box3D

        '  Alloca biblioteca vertici iniziale
        Vert = Nothing
        nv = 0

        SBox = InitBox3D

        '  Aggiorna Bx
        For i = 1 To np
            AssignBox3D(SBox, v(i))
        Next i

        '  Inizializza albero quaternario
        InitQuadTree(SBox)

        '  aggiunge vertici all'albero quadripolare
        '   (Vert viene incrementata sono al valore della nuova matrice)
        For i = 1 To np
            AddQuadVertex(SBox, v(i))
        Next i

        For i = 1 To nv
            Vert(i).t = i
        Next i

    End Sub

    Public Sub SetVerticies(ByRef Pt As PointList)

        'Input
        '    Pt     : lista dei punti
        'Output
        '    Vert   : biblioteca nodi della mesh

        Dim ip As Integer

        nv = Pt.Count

        ReDim Vert(nv)
        For ip = 1 To nv
            Pt.GetPoint(ip, Vert(ip).X, Vert(ip).Y, Vert(ip).z, 0.0)
        Next ip

    End Sub

    ''' <summary>
    ''' mFindO must run first, because both midpoint routines read o, L and R. Mode is upper-cased
    ''' before matching, and a value that matches neither case leaves the mesh unchanged.
    ''' </summary>
    Public Sub SubDivide(ByRef Mode As String)


        Select Case UCase(Mode)
            Case ad.bw(19368)
                ' full quad split
                mFindO()        'O is the index of the opposite corner
                mFindM()        'M is the index of the midpoint vertex
                mFindW()

            Case ad.bw(18504)
                ' adaptive split
                mFindO()
                mFindMAdaptive()
                mFindWAdaptive()

        End Select

    End Sub

    ''' <summary>
    ''' Brute-force pairing of every corner pair, which is quadratic in the corner count. A corner
    ''' with no partner keeps o = 0.
    ''' </summary>
    Public Sub mFindO()

        'determines the opposite point for each point, except
        'in the case of edge corners, which are assigned O=0

        Dim j, i As Integer
        For i = 1 To vCornersCount - 1
            For j = i + 1 To vCornersCount
                ' This matches a shared edge traversed in opposite directions by the two
                ' triangles, which is the consistent-orientation case.
                If vCorners(vCorners(i).n).v = vCorners(vCorners(j).P).v Then
                    If vCorners(vCorners(i).P).v = vCorners(vCorners(j).n).v Then
                        vCorners(i).o = j
                        vCorners(j).o = i
                        GoTo mNext
                    End If
                End If

                ' added this to link up 2 facets with flipped normals
                ' which we pick up in the link section
                If vCorners(vCorners(i).n).v = vCorners(vCorners(j).n).v Then
                    If vCorners(vCorners(i).P).v = vCorners(vCorners(j).P).v Then
                        vCorners(i).o = j
                        vCorners(j).o = i
                        GoTo mNext
                    End If
                End If
            Next j
mNext:

        Next i

        ' L and R are the corners across the edges next to this corner. mFindM reads their
        ' vertices as the wing points of the stencil.
        For i = 1 To vCornersCount
            vCorners(i).L = vCorners(vCorners(i).P).o
            vCorners(i).R = vCorners(vCorners(i).n).o
        Next i


    End Sub

    ''' <summary>
    ''' Full version: every corner without a midpoint gets one.
    ''' </summary>
    Public Sub mFindM()

        'determines the midpoint for each segement

        Dim n1, n2, n3, n4, n5, n6, n7, n8 As Integer
        Dim m1 As Coord
        Dim i As Integer


        '// compute the average and midpoint for the hor asse
        For i = 1 To vCornersCount
            If vCorners(i).m = 0 Then

                ' n1... n4 are the immediate neighbors in a diamond
                ' configuration around the midpoint of the edge between
                ' the facet (n1,n2,n3) and the facet(n2, n1, n4)
                ' neighbors n5... n8 are in the "wings" of the butterfly.

                n1 = vCorners(vCorners(i).n).v
                n2 = vCorners(vCorners(i).P).v
                n3 = vCorners(i).v
                n4 = vCorners(vCorners(i).o).v
                n5 = vCorners(vCorners(i).L).v
                n6 = vCorners(vCorners(i).R).v
                n7 = vCorners(vCorners(vCorners(i).o).L).v
                n8 = vCorners(vCorners(vCorners(i).o).R).v


                ' Butterfly stencil: 1/2 of the edge ends n1 and n2, plus 1/8 of the diamond tips
                ' n3 and n4, minus 1/16 of the four wings n5 to n8. The weights sum to 1, so a
                ' flat patch stays flat. For example, with n3 and n4 at z = 8 and all others at z
                ' = 0, the midpoint z is 2.
                m1.X = (Vert(n1).X + Vert(n2).X) / 2.0 + ((Vert(n3).X + Vert(n4).X) / 2.0 - (Vert(n5).X + Vert(n6).X + Vert(n7).X + Vert(n8).X) / 4.0) / 4.0
                m1.Y = (Vert(n1).Y + Vert(n2).Y) / 2.0 + ((Vert(n3).Y + Vert(n4).Y) / 2.0 - (Vert(n5).Y + Vert(n6).Y + Vert(n7).Y + Vert(n8).Y) / 4.0) / 4.0
                m1.z = (Vert(n1).z + Vert(n2).z) / 2.0 + ((Vert(n3).z + Vert(n4).z) / 2.0 - (Vert(n5).z + Vert(n6).z + Vert(n7).z + Vert(n8).z) / 4.0) / 4.0
                vCorners(i).m = AddNewVertex(m1)
            End If
        Next i


    End Sub

    ''' <summary>
    ''' Always appends a new vertex, with no duplicate check, and returns its 1-based index.
    ''' </summary>
    Public Function AddNewVertex(ByRef v As Coord) As Integer

        '   aggiunge un nuovo nodo alla biblioteca
        '   incrementa contatori

        'Se devo aggiungere vertici la matrice deve ridimensionarsi
        nv += 1
        ReDim Preserve Vert(nv)
        'assegno i valori al punto
        Vert(nv) = v
        AddNewVertex = nv

    End Function

    ''' <summary>
    ''' Returns the index of an existing vertex within tolerance in the same cell, or of a newly
    ''' appended one. Only points that fall in the same cell are compared.
    ''' </summary>
    Public Function AddQuadVertex(ByRef Bx As Box3D, ByRef v As Coord) As Integer

        '    inserisce un nuovo elemento nell'albero Quadripolare
        '   e nella biblioteca vertici
        '   in caso di punto gia presente viene restituito l'indice del punto precedente
        '   e il punto non viene aggiunto alla biblioteca dei vertici

        Dim i As Integer
        Dim ix As Integer, iy As Integer
        Dim vIdx As Integer

        ix = CInt((v.X - Bx.Min.X) / qWidth)
        iy = CInt((v.Y - Bx.Min.Y) / qHeight)

        ' An out-of-range point shows a message, is not stored, and yields index 0.
        If ix > QT_CELLS Or iy > QT_CELLS Then
            'Non capita troppo spesso, magari in proseguio
            'toccherà modificare i valori della libreria
            MsgBox(ad.bw(20072))
            GoTo lEnd
        End If


        With QT(ix, iy)
            ' Cerca punto già esistente
            For i = 1 To .ni
                If CompareVert(Vert(.idx(i)), v) Then
                    vIdx = .idx(i)
                    GoTo lEnd
                End If
            Next i

            'Se non lo trovo vuol dire che e' da aggiungere alle liste
            ' Nuovo punto
            nv += 1
            ReDim Preserve Vert(nv)
            Vert(nv) = v
            .ni += 1
            ReDim Preserve .idx(.ni)
            .idx(.ni) = nv

            vIdx = nv
        End With

lEnd:
        AddQuadVertex = vIdx

    End Function

    ''' <summary>
    ''' The tolerance is 0.001 per axis, a box rather than a sphere. For example, (0,0,0) matches
    ''' (0.0005,0.0009,0) but not (0.0011,0,0).
    ''' </summary>
    Private Function CompareVert(ByRef v1 As Coord, ByRef v2 As Coord) As Boolean


        If Math.Abs(v1.X - v2.X) > 0.001 Then Exit Function
        If Math.Abs(v1.Y - v2.Y) > 0.001 Then Exit Function
        If Math.Abs(v1.z - v2.z) > 0.001 Then Exit Function

        CompareVert = True

    End Function

    ''' <summary>
    ''' Splits every active triangle into four. The first three triples are the corner triangles at
    ''' v, n.v and P.v, and the last is the centre triangle of the three midpoints. For example, 10
    ''' triangles become 40.
    ''' </summary>
    Public Sub mFindW()

        '   Costruisce la nuova matrice della mesh triangolare attiva
        '   secondo la nuova nomenclatura del programma

        Dim Progress As Object
        Dim ShowProgress As Object
        Dim ncCount As Integer
        Dim ic As Integer
        Dim i As Integer
        Dim xy As Integer

        Dim vNewCorners() As wLink

        For ic = 1 To vCornersCount
            If Progress Then ShowProgress.Text = 100 * (ic / vCornersCount)
            If vCorners(ic).f Then
                'Elimino dal vettore
                vCorners(ic).f = False
                vCorners(vCorners(ic).n).f = False
                vCorners(vCorners(ic).P).f = False

                xy = vCorners(ic).v
                GoSub_AddC(xy, ncCount, vNewCorners)

                ' The midpoint stored on a corner belongs to the edge facing it. So P.m is the
                ' midpoint of edge v to n.v, and n.m is the midpoint of edge P.v to v.
                xy = vCorners(vCorners(ic).P).m
                GoSub_AddC(xy, ncCount, vNewCorners)

                xy = vCorners(vCorners(ic).n).m
                GoSub_AddC(xy, ncCount, vNewCorners)

                xy = vCorners(vCorners(ic).P).m
                GoSub_AddC(xy, ncCount, vNewCorners)

                xy = vCorners(vCorners(ic).n).v
                GoSub_AddC(xy, ncCount, vNewCorners)

                xy = vCorners(ic).m
                GoSub_AddC(xy, ncCount, vNewCorners)

                xy = vCorners(vCorners(ic).n).m
                GoSub_AddC(xy, ncCount, vNewCorners)

                xy = vCorners(ic).m
                GoSub_AddC(xy, ncCount, vNewCorners)

                xy = vCorners(vCorners(ic).P).v
                GoSub_AddC(xy, ncCount, vNewCorners)

                xy = vCorners(ic).m
                GoSub_AddC(xy, ncCount, vNewCorners)

                xy = vCorners(vCorners(ic).n).m
                GoSub_AddC(xy, ncCount, vNewCorners)

                xy = vCorners(vCorners(ic).P).m
                GoSub_AddC(xy, ncCount, vNewCorners)

            End If
        Next ic
        vCornersCount = ncCount
        ReDim vCorners(ncCount)
        For i = 1 To ncCount
            vCorners(i) = vNewCorners(i)
        Next i
        vNewCorners = Nothing

    End Sub

    ''' <summary>
    ''' Compares the vertices of two corners using the same 0.001 per-axis tolerance.
    ''' </summary>
    Public Function ComparePoints(ByVal n1 As Integer, ByVal n2 As Integer) As Boolean

        'confronta duplicati ( usato per il riempimento del foro)
        ComparePoints = CompareVert(Vert(vCorners(n1).v), Vert(vCorners(n2).v))

    End Function

End Module
