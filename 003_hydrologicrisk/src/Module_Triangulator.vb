' Builds a triangulated terrain surface from boundary, interior and hole coordinates, then colours
' its triangles from a palette. Triangulate1 gathers the boundary and a thinned subset of interior
' points, registers the boundary as a hull ring and any hole, and may decimate near-duplicates at
' the user's chosen tolerance. It then runs the shared Triangulator Terr and stores the result in
' TIN.tr. SetTrColors asks GetRampColor for a palette and picks each triangle's colour by mean
' height or, for scheme 7, by slope. GetRampColor reads colour tables from Terr, so Triangulate1
' must have created Terr first.
Imports Terrain
Imports GTC
Imports Geostru.Terrain.Object

Module Module_Triangulator

    Public obj As Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' Created anew by each Triangulate1 call; GetRampColor also reads its colour table for schemes
    ''' 0 to 2 and 7.
    ''' </summary>
    Public Terr As Terrain.Triangulator
    ''' <summary>
    ''' Triangulate1 declares a local cMesh that hides this one, so that routine leaves this
    ''' collection untouched.
    ''' </summary>
    Public cMesh As Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' Holds the last triangulation result in its tr member.
    ''' </summary>
    Public TIN As Mesh

    ''' <summary>
    ''' Joins two random hex numbers, each between 1 and 640000, with fixed strings. Randomize
    ''' reseeds from the timer on every call.
    ''' </summary>
    Function GenGUID() As String
        Dim GuidStr As String
        Randomize()
        GuidStr = (aq.gk(1490) + Hex((Rnd() * 640000.0F + 1))) +
                  aq.gk(1507) +
                  Hex((Rnd() * 640000.0F + 1)) + aq.gk(1318)
        Return GuidStr
    End Function

    Public Sub SetTrColors(ByRef tr As Terrain.TriangleMesh, ByRef jk As Short)
        Dim cols() As Integer
        Dim i As Integer, j As Integer, nc As Integer
        Dim FVert(2) As Coord
        Dim Box As Box_Struct
        Dim dz As Double
        Dim pend As Double


        GetRampColor(cols, jk, nc)
        If nc = 0 Then Exit Sub

        If (nc = 1) Then
            For i = 1 To TIN.tr.TriangleCount
                TIN.tr.Color(i) = cols(0)
            Next i
        End If

        ' Get the extents of the mesh on the specified plane.
        tr.GetExtents(Box.Min.x, Box.Min.y, Box.Min.z, Box.Max.x, Box.Max.y, Box.Max.z)

        ' Calculate the colours.

        Dim Equipen As Boolean

        ' Height scheme: the z range is split into nc equal bands. For example, with min 100, max
        ' 200 and nc 16, dz is 6.25, so a triangle with mean z 137.5 gets index Int(37.5 / 6.25) =
        ' 6.
        If (jk <> 7) Then

            ' A z range below 0.001 counts as flat, which also avoids dividing by zero. Every
            ' triangle then takes the middle colour, index nc / 2.
            Equipen = (Box.Max.z - Box.Min.z < 0.001)

            If (Not Equipen) Then
                dz = (Box.Max.z - Box.Min.z) / nc
            Else
                j = 0.5 * nc
            End If

            For i = 1 To tr.TriangleCount
                ' Get this triangle.
                tr.GetTriangle(i, FVert(0).x, FVert(0).y, FVert(0).z, FVert(1).x, FVert(1).y, FVert(1).z, FVert(2).x, FVert(2).y, FVert(2).z)
                ' Find its color.
                If (Equipen) Then
                    ' All the triangles are the same color.
                    tr.Color(i) = cols(j)
                Else
                    ' Find the triangle's average height within the range of colors.
                    j = CInt(Int(((FVert(0).z + FVert(1).z + FVert(2).z) / 3 - Box.Min.z) / dz))

                    ' A triangle whose mean equals the maximum height gives index nc, so it is
                    ' clamped to the last colour.
                    If j >= nc Then j = nc - 1
                    If j < 0 Then j = 0

                    tr.Color(i) = cols(j)
                End If
            Next i
        Else

            Equipen = (Box.Max.z - Box.Min.z < 0.001)

            If (Not Equipen) Then
                ' Slope scheme: 0 to 100 is split into nc bands. With nc 1280 each band is
                ' 0.078125, so a slope of 25 maps to index 320. The flat test still uses the z
                ' range here.
                pend = 100 / nc
            Else
                j = 0.5 * nc
            End If

            For i = 1 To tr.TriangleCount
                Dim igs As Double: igs = tr.GetTriangleSlope(i)
                If (Equipen) Then
                    ' All the triangles are the same color.
                    tr.Color(i) = cols(j)
                Else
                    j = CInt(Int(igs / pend))

                    ' Slopes of 100 or more use the last colour, and negative results use the
                    ' first.
                    If j >= nc Then j = nc - 1
                    If j < 0 Then j = 0
                    tr.Color(i) = cols(j)
                End If
            Next i

        End If
    End Sub

    ''' <summary>
    ''' Picks the palette size from the scheme number, fills cols, and converts every entry from
    ''' ARGB to OLE colour order. Scheme 6 returns nc 0, which makes SetTrColors exit without
    ''' colouring.
    ''' </summary>
    Public Sub GetRampColor(ByRef cols() As Integer, ByRef jk As Short, ByRef nc As Integer)
        Dim CadMath As New Cad_cMath
        Dim i As Short


        Select Case jk
            Case 0, 7
                nc = 1280
            Case 1
                nc = 256
            Case 2
                nc = 16
            Case 5
                nc = 1
            Case 6
                nc = 0
            Case Else
                nc = 256
        End Select

        If jk < 3 Then
            Terr.GetColorTable(cols, nc)
        ElseIf jk = 3 Then
            ' ReDim cols(nc) creates indices 0 to nc. For nc 256 this gives the 257 slots that the
            ' following loop fills.
            ReDim cols(nc)
            CadMath.CreateGradateColors(QBColor(9), QBColor(10))
            For i = 0 To 256
                cols(i) = CadMath.GetGradateColor(i)
            Next i
        ElseIf jk = 4 Then
            ReDim cols(nc)
            CadMath.CreateGradateColors(QBColor(0), QBColor(15))
            For i = 0 To 256
                cols(i) = CadMath.GetGradateColor(i)
            Next i
        ElseIf jk = 5 Then
            ReDim cols(0)
            cols(0) = RGB(230, 280, 200)
        ElseIf jk = 7 Then
            Terr.GetColorTable(cols, nc)
        End If

        ' Ensures cols exists, so the conversion loop runs zero times instead of failing when no
        ' table was filled.
        If cols Is Nothing Then cols = New Integer() {}
        CadMath = Nothing
        For i = 0 To cols.Length - 1
            cols(i) = ColorTranslator.ToOle(Color.FromArgb(cols(i)))
        Next
    End Sub

    Public Sub Triangulate1(ByRef Mcoord() As Coord, ByRef VQCoord() As Coord, ByRef ACoord() As Coord, ByRef Jcolor As Short)

        Dim bTr As Collection

        Dim i, n, k As Short
        Dim s1 As String
        Dim mval As Double
        Dim DblPnts As New PointList
        Dim Bounds As PointList
        Dim cMesh As Collection

        ' Any runtime error in this routine is skipped and execution continues at the next
        ' statement.
        On Error Resume Next

        ' The arrays are read from index 1, so a boundary needs indices 1 to 4 at least.
        If UBound(Mcoord, 1) < 4 Then Exit Sub

        bTr = New Microsoft.VisualBasic.Collection
        Bounds = New PointList
        Terr = New Triangulator

        For i = 1 To UBound(Mcoord, 1)
            Bounds.AddVertex(Mcoord(i).x, Mcoord(i).y, Mcoord(i).z, 0)
        Next

        ' Stored stride k, default 1. Because n starts equal to k, the first interior point is
        ' kept; with k = 3 the points kept are 1, 4, 7 and so on.
        k = GetSetting(aq.gk(1338), aq.gk(1359), aq.gk(1364), 1)
        n = k

        For i = 1 To UBound(VQCoord, 1)
            If n = k Then
                n = 1
                Bounds.AddVertex(VQCoord(i).x, VQCoord(i).y, VQCoord(i).z, 0)
            Else
                n = n + 1
            End If
        Next
        DblPnts = New PointList
        For i = 1 To UBound(Mcoord, 1)
            DblPnts.AddVertex(Mcoord(i).x, Mcoord(i).y, Mcoord(i).z, 0)
        Next
        ' Repeats the first boundary vertex to close the hull ring.
        DblPnts.AddVertex(Mcoord(1).x, Mcoord(1).y, Mcoord(1).z, 0)

        cMesh = New Microsoft.VisualBasic.Collection
        DblPnts.Model = Triangulator.cEnumModel.csHull
        cMesh.Add(DblPnts) 'Crea array Mesh 2-D Poligono

        ' A hole is registered only when ACoord holds entries beyond index 0.
        If (UBound(ACoord, 1) > 0) Then
            DblPnts = New PointList
            For i = 1 To UBound(ACoord, 1)
                DblPnts.AddVertex(ACoord(i).x, ACoord(i).y, ACoord(i).z, 0)
            Next
            DblPnts.Model = Triangulator.cEnumModel.csHole
            cMesh.Add(DblPnts) 'Crea array Mesh 2-D Hole
        End If
        bTr = New Microsoft.VisualBasic.Collection
        For i = 1 To cMesh.Count
            If TypeOf cMesh.Item(i) Is PointList Then
                ' The model value is read by name, and only hull, hole or path lists are passed as
                ' breaklines.
                Select Case CallByName(cMesh.Item(i), aq.gk(1375), CallType.Get)
                    Case Triangulator.cEnumModel.csHull, Triangulator.cEnumModel.csHole, Triangulator.cEnumModel.csPath
                        bTr.Add(cMesh.Item(i))
                End Select
            End If
        Next i
        mval = 0.5 'The duplicate tolerance.

        ' If duplicates are found within 0.5, the user is asked for a tolerance, with 0.4 as the
        ' default. A zero or negative answer skips decimation.
        If Bounds.CheckForDuplicates(mval, False, False, "") <> 0 Then
            s1 = Utility.Lr(50648, aq.gk(1381))
            s1 = Replace(s1, aq.gk(1234), CStr(Bounds.Count))
            mval = ValR(InputBox(s1, My.Application.Info.Title, 0.4))
            mval = ValR(mval)
            If mval > 0 Then
                MDIForm1.TXTINFO.Text = Utility.Lr(50649, aq.gk(1248))
                Bounds.Decimate(mval, False, False)
                MDIForm1.TXTINFO.Text = Utility.Lr(506550, aq.gk(1107))
            End If
        End If
        MDIForm1.TXTINFO.Text = Utility.Lr(50651, aq.gk(899))
        ' Lets the status text repaint before the triangulation blocks the UI.
        Application.DoEvents()
        ' Triangulazione.
        Terr.Initialise(Bounds, bTr)

        ' Falls back to an empty mesh when the triangulator returns Nothing, so the edge colour
        ' and colouring still have an object to work on.
        TIN.tr = If(Terr.GetTriangleMesh(), New TriangleMesh)
        TIN.tr.EdgeColor = Prop_ColorEdge
        SetTrColors(TIN.tr, Jcolor)
        MDIForm1.TXTINFO.Text = Utility.Lr(50652, aq.gk(934))
        Application.DoEvents()
    End Sub

End Module
