' Builds a solid as 1-based vertices plus a Collection of cFace index lists, either as an
' axis-aligned box (Add3DBox) or by raising an outline into walls, floor and ceiling
' (ExtrudePointList), and turns it into one TriangleMesh. GetTriangleMesh walks the faces:
' four-index faces not flagged UnPlanarFace are split along a diagonal, while other faces are
' triangulated by Triangulator or, when AnisotropicVertex is set, by AnisotropicTriangulator,
' after those not flagged UnPlanarFace pass a RotatePlane check. GoSub_Align, GoSub_AddNewTri and
' GoSub_RotTri then rotate the triangles back and append them. Failures are reported through
' LastErrorCode rather than exceptions.
Imports System.Runtime.InteropServices

<ProgId("SolidMesh_NET.SolidMesh")> _
Public Class SolidMesh
    ''' <summary>
    ''' 1-based vertex store; index 0 is never filled because AddVertex sizes the array to
    ''' VertexCount.
    ''' </summary>
    Private Vert() As Coord
    Public VertexCount As Integer
    ''' <summary>
    ''' cFace objects whose Indexes are 1-based positions in Vert; GetTriangleMesh triangulates
    ''' every face here, including faces added by earlier calls.
    ''' </summary>
    Public Faces As Collection
    ''' <summary>
    ''' Errors are recorded here instead of raised; GetTriangleMesh resets it to ecNoErrors at its
    ''' start.
    ''' </summary>
    Public LastErrorCode As Triangulator.cExitCodes
    ''' <summary>
    ''' Written onto every triangle GetTriangleMesh produces.
    ''' </summary>
    Public Color As Integer
    ''' <summary>
    ''' Corner from which Add3DBox builds its box.
    ''' </summary>
    Public OffsetX, OffsetY, OffsetZ As Double
    ''' <summary>
    ''' Zero selects the plain Triangulator for faces that need triangulating; any other value is
    ''' handed to AnisotropicTriangulator.
    ''' </summary>
    Public AnisotropicVertex As Integer
    Private FaceToSkip As Collection

    Public Sub Add3DBox(ByRef Width As Double, ByRef Height As Double, ByRef Depth As Double)
        Dim t0, i, d, v0 As Integer
        Dim c1, c2 As Coord
        Dim tf As cFace

        tf = New cFace
        ' Any zero dimension stops with ecMissingData before a vertex is added; negative sizes are
        ' accepted and build the box on the other side of the offset.
        If Width = 0 Or Height = 0 Or Depth = 0 Then
            Me.LastErrorCode = Triangulator.cExitCodes.ecMissingData
            Exit Sub
        End If

        c1.X = OffsetX
        c1.Y = OffsetY
        c1.Z = OffsetZ
        c2.X = c1.X + Width
        c2.Y = c1.Y + Height
        c2.Z = c1.Z + Depth
        ' Vertices 1–4 form the z = OffsetZ ring and 5–8 the same ring raised by Depth, so vertex
        ' k+4 lies above vertex k; the face indexes below are absolute, so they match these
        ' vertices only when VertexCount was 0 before the call.
        AddVertex(c1.X, c1.Y, c1.Z)
        AddVertex(c1.X, c2.Y, c1.Z)
        AddVertex(c2.X, c2.Y, c1.Z)
        AddVertex(c2.X, c1.Y, c1.Z)
        AddVertex(c1.X, c1.Y, c2.Z)
        AddVertex(c1.X, c2.Y, c2.Z)
        AddVertex(c2.X, c2.Y, c2.Z)
        AddVertex(c2.X, c1.Y, c2.Z)

        d = 4
        tf = New Terrain.cFace
        For v0 = 1 To d
            Call tf.Indexes.Add(v0)
        Next
        Call Faces.Add(tf)
        tf = New Terrain.cFace
        t0 = d + 1
        i = 0
        tf = New Terrain.cFace
        ' Each side face joins bottom edge v0–v0+1 to the top ring: with t0 = 5 this gives
        ' (1,5,6,2), (2,6,7,3) and (3,7,8,4).
        For v0 = 1 To d - 1
            Call tf.Indexes.Add(v0)
            Call tf.Indexes.Add(t0 + i)
            Call tf.Indexes.Add(t0 + (i + 1))
            Call tf.Indexes.Add(v0 + 1)
            i = i + 1
            Call Faces.Add(tf)
            tf = New Terrain.cFace
        Next
        tf = New Terrain.cFace
        ' After the loop v0 is 4 and i is 3, so the closing side is (4,8,5,1), wrapping back to
        ' vertex 1.
        Call tf.Indexes.Add(v0)
        Call tf.Indexes.Add(t0 + i)
        Call tf.Indexes.Add(t0)
        Call tf.Indexes.Add(1)
        Call Faces.Add(tf)

        ' last face
        tf = New Terrain.cFace
        ' Top face (5,6,7,8), making six faces in all.
        For v0 = 1 To d
            Call tf.Indexes.Add(d + v0)
        Next
        Call Faces.Add(tf)
    End Sub
    Public Sub AddVertex(ByRef x As Double, ByRef y As Double, ByRef z As Double)
        VertexCount = VertexCount + 1
        ReDim Preserve Vert(VertexCount)
        Vert(VertexCount).X = x
        Vert(VertexCount).Y = y
        Vert(VertexCount).Z = z
        ' t keeps the vertex's own 1-based index.
        Vert(VertexCount).t = VertexCount
    End Sub
    Public Function ExtrudePointList(ByRef Pt As PointList, ByRef Height As Double, Optional ByRef ExtendModel As Integer = 0) As TriangleMesh
        Dim i, n As Integer, m As Integer
        Dim v() As Coord
        Dim c, f As Coord
        Dim ci As cFace
        Dim closed As Boolean
        Dim dh As Double
        Dim j As Integer

        ExtrudePointList = Nothing

        ci = New cFace
        ' A missing list, zero Height or an empty list sets ecMissingData and returns Nothing
        ' without touching vertices or faces.
        If Pt Is Nothing Or Height = 0 Then
            Me.LastErrorCode = Triangulator.cExitCodes.ecMissingData
        ElseIf Pt.Count = 0 Then
            Me.LastErrorCode = Triangulator.cExitCodes.ecMissingData
        Else
            ' Chiusa?
            Call Pt.GetPoint(1, c.X, c.Y, c.Z, 0)
            Call Pt.GetPoint(Pt.Count, f.X, f.Y, f.Z, 0)
            ' The outline counts as closed when first and last points match within 0.001 on every
            ' axis; the repeated end point is then dropped, so a square given as five points with
            ' the fifth equal to the first gives n = 4.
            closed = Math.Abs(c.X - f.X) < 0.001 And Math.Abs(c.Y - f.Y) < 0.001 And Math.Abs(c.Z - f.Z) < 0.001
            If closed Then
                n = Pt.Count - 1
            Else
                n = Pt.Count
            End If
            ReDim v(n)
            For i = 1 To n
                Call Pt.GetPoint(i, v(i).X, v(i).Y, v(i).Z, 0)
            Next

            ' Aggiungo i vertici
            For i = 1 To n       ' Those are the first n vertex created
                c.X = v(i).X : c.Y = v(i).Y : c.Z = v(i).Z
                Call AddVertex(c.X, c.Y, c.Z)
            Next
            ' Top vertex n+i sits above base vertex i; only ExtendModel 0 and 1 add top vertices.
            Select Case ExtendModel
                Case 0      ' constant height
                    For i = 1 To n    ' Those are the first n vertex created at top
                        c.X = v(i).X : c.Y = v(i).Y : c.Z = v(i).Z + Height
                        Call AddVertex(c.X, c.Y, c.Z)
                    Next
                Case 1  ' extended by surface up to the half then constant
                    dh = Height * 0.5
                    For i = 1 To n    ' Those are the first n vertex created at top
                        c.X = v(i).X : c.Y = v(i).Y
                        ' Example n = 4: vertices 1 and 2 are raised by Height/2 and vertices 3
                        ' and 4 by the full Height, giving a sloped ceiling.
                        If i > n * 0.5 Then
                            c.Z = v(i).Z + Height
                        Else
                            c.Z = v(i).Z + dh
                        End If
                        Call AddVertex(c.X, c.Y, c.Z)
                    Next
            End Select

            ' Faces
            ' Floor
            If closed Then
                ' Floor and ceiling are built only for a closed outline; the floor is group 1 and
                ' the ceiling group 2.
                ci = New cFace
                For i = 1 To n      ' Those are the floor indexes
                    Call ci.Indexes.Add(i)
                Next
                ci.GroupID = 1
                Call Faces.Add(ci)
                ' Ceiling
                ci = New cFace
                For i = 1 To n      ' Those are the ceiling indexes
                    Call ci.Indexes.Add(n + i)
                Next
                ' A sloped ceiling is flagged UnPlanarFace, so GetTriangleMesh neither splits it
                ' as a quad nor checks it with RotatePlane.
                If ExtendModel > 0 Then
                    ci.UnPlanarFace = True
                End If
                ci.GroupID = 2
                Call Faces.Add(ci)
            End If

            ' first face
            ci = New cFace
            m = n + 1
            j = 0
            ci = New cFace
            ' Wall i is (i, n+i, n+i+1, i+1), in group 3; for n = 4 this gives (1,5,6,2),
            ' (2,6,7,3) and (3,7,8,4), and these absolute indexes assume VertexCount was 0 before
            ' the call.
            For i = 1 To n - 1
                Call ci.Indexes.Add(i)
                Call ci.Indexes.Add(m + j)
                Call ci.Indexes.Add(m + (j + 1))
                Call ci.Indexes.Add(i + 1)
                j = j + 1
                ci.GroupID = 3
                Call Faces.Add(ci)
                ci = New cFace
            Next

            ' last face
            If closed Then
                ' After the loop i equals n, so for n = 4 the closing wall is (4,8,5,1); an open
                ' outline gets no closing wall.
                ci = New cFace
                Call ci.Indexes.Add(i)
                Call ci.Indexes.Add(m + j)
                Call ci.Indexes.Add(m)
                Call ci.Indexes.Add(1)
                ci.GroupID = 3
                Call Faces.Add(ci)
            End If

            ci = Nothing
            ' The returned mesh covers every face in Faces, not only those added by this call.
            ExtrudePointList = GetTriangleMesh()
        End If
    End Function
    ''' <summary>
    ''' Every vertex is first added to om as a point, then each face is triangulated and its
    ''' triangles appended with Color and group 1000 + GroupID.
    ''' </summary>
    Public Function GetTriangleMesh() As TriangleMesh
        Dim i, n, iv, v0, vn As Integer
        Dim tr(2) As Coord
        Dim ms As Triangulator
        Dim pt As PointList
        Dim ptIn As New PointList
        Dim tm As TriangleMesh, um As TriangleMesh, om As New TriangleMesh
        Dim v() As Coord
        Dim Borders As New Collection
        Dim EoF, j, k As Integer
        Dim ceX As Coord, ceY As Coord, c3 As Coord
        Dim angX As Single, angY As Single, ax As Single, ay As Single
        Dim FaceID As Integer
        Dim AniTri As AnisotropicTriangulator

        AniTri = New AnisotropicTriangulator
        LastErrorCode = Triangulator.cExitCodes.ecNoErrors

        ' Creo i punti necessari
        With Me
            For i = 1 To .VertexCount
                Call om.AddPoint(.Vert(i).X, .Vert(i).Y, .Vert(i).Z, 0)
            Next
            ' Ogni faccia
            For iv = 1 To Faces.Count
                ' Borders holds only the current face's outline, so the previous face's outline is
                ' removed first.
                If Borders.Count > 0 Then Call Borders.Remove(1)
                um = New TriangleMesh
                ptIn = New PointList
                EoF = Faces(iv).Indexes.Count
                FaceID = Faces(iv).GroupID
                ReDim v(EoF)
                For i = 1 To Faces(iv).Indexes.Count
                    vn = Faces(iv).Indexes(i)
                    ' An index outside 1 to VertexCount sets ecWrongPolygon and returns Nothing,
                    ' since the function result has not been assigned yet.
                    If vn <= 0 Or vn > .VertexCount Then
                        LastErrorCode = Triangulator.cExitCodes.ecWrongPolygon
                        Exit Function
                    End If
                    v(i) = .Vert(vn)
                Next
                ' Faces with four indexes not flagged UnPlanarFace are split directly; because
                ' AndAlso short-circuits, RotatePlane, which gets ceX, ceY, angX and angY by
                ' reference, runs only for other faces not flagged UnPlanarFace, and an absolute
                ' result of 1 or more rejects the face.
                If Faces(iv).UnPlanarFace = False AndAlso EoF = 4 Then  ' dividing into two triangles
                    GoSub_SplitRect(angX, angY, tr, v, c3, ceX, ax, ay, ceY, om, FaceID, j)
                ElseIf Faces(iv).UnPlanarFace = False AndAlso Math.Abs(RotatePlane(v, EoF, ceX, ceY, angX, angY)) >= 1 Then
                    ' Face of the given polygon is not parallel to vertical plane so raise Wrong polygon error
                    LastErrorCode = Triangulator.cExitCodes.ecWrongPolygon
                    Return Nothing
                Else
                    pt = New PointList
                    ms = New Triangulator ' reset
                    ' i primi vertici li aggiungo così dall'ordine che mi vengono dati
                    pt.Model = Triangulator.cEnumModel.csHull
                    For i = 1 To EoF
                        pt.AddVertex(v(i).X, v(i).Y, v(i).Z, 0)
                    Next
                    ' The outline is closed by repeating its first vertex; faces with fewer than
                    ' three indexes yield no triangles.
                    pt.AddVertex(v(1).X, v(1).Y, v(1).Z, 0)    ' chiudo la linea
                    Borders.Add(pt)
                    If EoF >= 3 Then
                        If AnisotropicVertex = 0 Then
                            ' triangolazione senza anisotropia
                            Call ms.Initialise(ptIn, Borders)
                            um = ms.GetTriangleMesh()
                            ' A triangulation failure records the error and skips only this face,
                            ' so the caller can receive a mesh together with an error code.
                            If ms.LastErrorCode <> Triangulator.cExitCodes.ecNoErrors Then
                                LastErrorCode = ms.LastErrorCode
                                Continue For
                            End If
                        Else
                            AniTri = New AnisotropicTriangulator
                            AniTri.TransformationList.Add("+z")
                            um = AniTri.GetTriangleMesh(ptIn, Borders, False, AnisotropicVertex, 30, True)
                            If AniTri.LastErrorCode <> Triangulator.cExitCodes.ecNoErrors Then
                                LastErrorCode = AniTri.LastErrorCode
                                Continue For
                            End If
                        End If
                        ' GoSub_Align returns False after copying, so the loop goes on to the next
                        ' face.
                        If GoSub_Align(k, um, tr, angX, angY, c3, ceX, ax, ay, ceY, om, FaceID, j, vn, n, v0, EoF, v) Then Exit Function
                    End If
                End If
            Next
        End With
        ' Reindex runs once, after every face's triangles are in om.
        Call om.Reindex()

        GetTriangleMesh = om


        ' Clearing the local om does not affect the mesh already assigned as the result.
        om = Nothing : um = Nothing
        pt = Nothing
        ms = Nothing
    End Function

    Private Function GoSub_Align(ByRef k As Integer, ByRef ms As TriangleMesh, ByRef tr() As Coord, ByRef angX As Single, ByRef angY As Single, _
                                 ByRef c3 As Coord, ByRef ceX As Coord, ByRef ax As Single, ByRef ay As Single, ByRef ceY As Coord, _
                                 ByRef outMesh As TriangleMesh, ByRef faceGroup As Integer, ByRef j As Integer, _
                                 ByRef i1 As Integer, ByRef i2 As Integer, ByRef i3 As Integer, ByRef nv As Integer, ByRef v() As Coord) As Boolean
        ' Copies each triangle of ms, 1-based, through GoSub_AddNewTri, which undoes the face
        ' rotation and appends it to outMesh.
        For k = 1 To ms.TriangleCount
            ms.GetTriangle(k, tr(0).X, tr(0).Y, tr(0).Z, tr(1).X, tr(1).Y, tr(1).Z, tr(2).X, tr(2).Y, tr(2).Z)
            GoSub_AddNewTri(angX, angY, c3, ceX, ax, ay, tr, ceY, outMesh, faceGroup, j)
        Next
        GoSub_Align = False
    End Function

    Private Sub GoSub_SplitRect(ByRef angX As Single, ByRef angY As Single, ByRef tr() As Coord, ByRef v() As Coord, _
                                ByRef c3 As Coord, ByRef ceX As Coord, ByRef ax As Single, ByRef ay As Single, ByRef ceY As Coord, _
                                ByRef outMesh As TriangleMesh, ByRef faceGroup As Integer, ByRef j As Integer)
        ' Zero angles make GoSub_AddNewTri skip both rotations; the split uses diagonal v1–v3, so
        ' the box bottom (1,2,3,4) becomes (1,2,3) and (3,4,1).
        angY = 0
        angX = 0
        tr(0) = v(1)
        tr(1) = v(2)
        tr(2) = v(3)
        GoSub_AddNewTri(angX, angY, c3, ceX, ax, ay, tr, ceY, outMesh, faceGroup, j)
        tr(0) = v(3)
        tr(1) = v(4)
        tr(2) = v(1)
        GoSub_AddNewTri(angX, angY, c3, ceX, ax, ay, tr, ceY, outMesh, faceGroup, j)
    End Sub

    ''' <summary>
    ''' Add a triangle to the outMesh passed by reference subtracting the 3D rotation
    ''' </summary>
    Private Sub GoSub_AddNewTri(ByRef angX As Single, ByRef angY As Single, ByRef c3 As Coord, ByRef ceX As Coord, _
                                ByRef ax As Single, ByRef ay As Single, ByRef tr() As Coord, ByRef ceY As Coord, _
                                ByRef outMesh As TriangleMesh, ByRef faceGroup As Integer, ByRef j As Integer)
        ' Rotation about ceX by -angX comes before rotation about ceY by -angY; a zero angle skips
        ' its step.
        If angX <> 0 Then
            c3 = ceX
            ax = -angX : ay = 0
            GoSub_RotTri(tr, c3, ax, ay, j)
        End If
        If angY <> 0 Then
            c3 = ceY
            ax = 0 : ay = -angY
            GoSub_RotTri(tr, c3, ax, ay, j)
        End If
        With outMesh
            Call .AddTriangle(tr(0).X, tr(0).Y, tr(0).Z, 0, _
                                 tr(1).X, tr(1).Y, tr(1).Z, 0, _
                                 tr(2).X, tr(2).Y, tr(2).Z, 0)
            Color = Color
            ' TriangleCount indexes the triangle just added, which takes Color and group 1000 +
            ' faceGroup, for example 1003 for an extruded wall.
            .Color(.TriangleCount) = Color
            .Group(.TriangleCount) = 1000 + faceGroup
        End With
    End Sub

    ' Rotate on AX until laying on xy plane
    Private Sub GoSub_RotTri(ByRef tr() As Coord, ByRef c3 As Coord, ByRef ax As Single, ByRef ay As Single, ByRef j As Integer)
        ' Each corner is shifted so c3 is the origin, rotated by ax and ay, and shifted back,
        ' rotating tr in place about c3.
        For j = 0 To 2
            tr(j).X = tr(j).X - c3.X
            tr(j).Y = tr(j).Y - c3.Y
            tr(j).Z = tr(j).Z - c3.Z
            tr(j) = Rotate(tr(j), ax, ay, 0)
            tr(j).X = tr(j).X + c3.X
            tr(j).Y = tr(j).Y + c3.Y
            tr(j).Z = tr(j).Z + c3.Z
        Next
    End Sub

    Private Sub Class_Initialize_Renamed()

        ' Both collections exist from construction, so faces can be added straight away.
        Faces = New Collection
        FaceToSkip = New Collection

    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

End Class
