' Stores and loads a triangle mesh in a binary file and in a separate properties file, flips an
' edge shared by two triangles, derives texture coordinates for one face, and intersects one mesh
' face with a free triangle in plan view. SaveToBinary writes the header fields, then each
' triangle reduced to corner indices, color and group, then the group, property and label arrays
' only when their counts are above zero. WriteProperties and ReadProperties share their own layout
' of two counts followed by two arrays. The intersection routines turn each triangle into a closed
' four-point ring, classify edge ends with Inside, cut crossing edges with SEGMENT_INTERSECT and
' LINE_INTERSECTION, and hand every segment to GoSub_AddLinea, which appends a two-vertex path to
' the result collection. The default property gives access to the cProp entries by key and keeps
' ncpr in step with them.
Imports Dormeto.DirectCad.NET
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports TerrModule
Partial Public Class TriangleMesh

    Public Sub SaveToBinary(ByRef File As String)
        Dim I As Integer, Tmp() As TriMin
        Dim FF As Integer
        If TriangleCount > 0 Then
            ' When the first triangle has all three vertex indices at 0, the triangles carry no
            ' vertex references, so nothing is written and ecMissingData is set. This check runs
            ' before any earlier file at this path is deleted, so that file is kept.
            If Tr(1).A.t = 0 And Tr(1).b.t = 0 And Tr(1).C.t = 0 Then
                LastErrorCode = Triangulator.cExitCodes.ecMissingData
                Exit Sub
            End If
        End If

        ' Errors raised while checking for or deleting an existing file are ignored, and normal
        ' error handling resumes at the next line. Deleting first means the new data is written
        ' into an empty file.
        On Error Resume Next
        If (FileExists(File)) Then Kill(File)
        On Error GoTo 0
        ' FreeFile returns a file number not yet in use, so this method does not clash with any
        ' other file already open.
        FF = FreeFile()
        FileOpen(FF, File, OpenMode.Binary)
        ' The order of these FilePut calls is the file layout, and anything that reads the file
        ' must take the fields in the same order. The three counts come before the arrays so a
        ' reader can size them and tell which optional arrays follow.
        FilePut(FF, Model)
        FilePutObject(FF, Tag)
        FilePut(FF, EdgeColor)
        FilePut(FF, FillColor)
        FilePut(FF, GroupCount)
        FilePut(FF, TriangleCount)
        FilePut(FF, PointCount)
        FilePut(FF, ngrp)
        FilePut(FF, ncpr)
        FilePut(FF, LabelCount)
        FilePut(FF, Bx)
        FilePut(FF, Vert)
        ' Tmp runs from 0 to TriangleCount to match the 1-based Tr loop. Slot 0 keeps default
        ' values, but it is still part of the array that is written.
        ReDim Tmp(TriangleCount)
        For I = 1 To TriangleCount
            ' Each triangle is stored by the t values of its three corners, plus its color and
            ' group. Its coordinates are not repeated per triangle; Vert, written just above,
            ' holds the points.
            Tmp(I).idx.p1 = Tr(I).A.t
            Tmp(I).idx.p2 = Tr(I).b.t
            Tmp(I).idx.P3 = Tr(I).C.t
            Tmp(I).Color = Tr(I).Color
            Tmp(I).Group = Tr(I).Group
        Next I
        FilePut(FF, Tmp)
        ' These three arrays are skipped when their count is zero, so the counts written above
        ' decide whether each array is present in the file.
        If ngrp > 0 Then FilePut(FF, grp)
        If ncpr > 0 Then FilePut(FF, cProp)
        If LabelCount > 0 Then FilePut(FF, Labels)
        FileClose(FF)
        Erase Tmp
    End Sub
    ''' <summary>
    ''' Reads a file in the layout written by WriteProperties, starting at its first byte: two
    ''' counts, then the group array and the property array.
    ''' </summary>
    Public Sub ReadProperties(ByRef File As String)
        Dim ff As Integer
        ff = FreeFile()
        FileOpen(ff, File, OpenMode.Binary)
        FileGet(ff, ngrp)
        FileGet(ff, ncpr)
        ' Loc gives the byte position after the two counts, so remaining is the number of bytes
        ' left for both arrays.
        Dim remaining As Long = LOF(ff) - Loc(ff)
        ' Every entry takes at least one byte, so counts whose sum exceeds the bytes left cannot
        ' fit, and negative counts are rejected as well. CLng keeps the sum from overflowing
        ' Integer. Example: LOF 20 and Loc 8 give remaining 12; ngrp 10 and ncpr 5 sum to 15, so
        ' the file is refused.
        If ngrp < 0 Or ncpr < 0 Or CLng(ngrp) + CLng(ncpr) > remaining Then
            ' The file is closed before the throw so its file number is not left open.
            FileClose(ff)
            Throw New InvalidDataException()
        End If
        ' Each array runs from 0 to its count, which matches the 1-to-ncpr loops in ClassProperty.
        ' When a count is zero the array still has one slot and nothing is read into it.
        ReDim grp(ngrp)
        ReDim cProp(ncpr)
        If ngrp > 0 Then FileGet(ff, grp)
        If ncpr > 0 Then FileGet(ff, cProp)
        FileClose(ff)
    End Sub
    ''' <summary>
    ''' Rebuilds the two triangles on either side of an edge. TriIdx and eShared name the two
    ''' triangles, and the edge's A and b index Vert for its end points P1 and P2.
    ''' </summary>
    Private Sub SwapEdge(ByRef edge As Integer)
        Dim T1 As Integer, T2 As Integer
        Dim P1 As Coord, P2 As Coord
        Dim Pi1 As Integer, Pi2 As Integer
        Dim p21(6) As Coord, p22(6) As Coord
        ' An edge index outside 1 to EdgeCount leaves the mesh unchanged.
        If edge <= 0 Or edge > EdgeCount Then Exit Sub
        T1 = edges(edge).TriIdx
        T2 = edges(edge).eShared
        P1 = Vert(edges(edge).A)
        P2 = Vert(edges(edge).b)
        ' p21(1..3) hold the corners of T1 and p21(4..6) the corners of T2, so one index can pick
        ' a corner from either triangle.
        p21(1) = Tr(T1).A
        p21(2) = Tr(T1).b
        p21(3) = Tr(T1).C
        p21(4) = Tr(T2).A
        p21(5) = Tr(T2).b
        p21(6) = Tr(T2).C
        With Tr(T1)
            ' Corners are matched to the edge ends by X and Y only, with a tolerance of 0.001.
            ' Each later match overwrites Pi1, so when both ends are found, the P2 tests below
            ' decide the final value.
            If Math.Abs(.A.X - P1.X) < 0.001 And Math.Abs(.A.Y - P1.Y) < 0.001 Then Pi1 = 1
            If Math.Abs(.b.X - P1.X) < 0.001 And Math.Abs(.b.Y - P1.Y) < 0.001 Then Pi1 = 2
            If Math.Abs(.C.X - P1.X) < 0.001 And Math.Abs(.C.Y - P1.Y) < 0.001 Then Pi1 = 3
            If Math.Abs(.A.X - P2.X) < 0.001 And Math.Abs(.A.Y - P2.Y) < 0.001 Then Pi1 = 1
            If Math.Abs(.b.X - P2.X) < 0.001 And Math.Abs(.b.Y - P2.Y) < 0.001 Then Pi1 = 2
            If Math.Abs(.C.X - P2.X) < 0.001 And Math.Abs(.C.Y - P2.Y) < 0.001 Then Pi1 = 3
        End With
        With Tr(T2)
            If Math.Abs(.A.X - P1.X) < 0.001 And Math.Abs(.A.Y - P1.Y) < 0.001 Then Pi2 = 4
            If Math.Abs(.b.X - P1.X) < 0.001 And Math.Abs(.b.Y - P1.Y) < 0.001 Then Pi2 = 5
            If Math.Abs(.C.X - P1.X) < 0.001 And Math.Abs(.C.Y - P1.Y) < 0.001 Then Pi2 = 6
            If Math.Abs(.A.X - P2.X) < 0.001 And Math.Abs(.A.Y - P2.Y) < 0.001 Then Pi2 = 4
            If Math.Abs(.b.X - P2.X) < 0.001 And Math.Abs(.b.Y - P2.Y) < 0.001 Then Pi2 = 5
            If Math.Abs(.C.X - P2.X) < 0.001 And Math.Abs(.C.Y - P2.Y) < 0.001 Then Pi2 = 6
        End With
        ' The matched corner of T1 goes to p22(1), and its other two corners keep their original
        ' order in p22(2) and p22(3). Example: Pi1 = 2 gives p22(1..3) = b, A, C of T1.
        p22(1) = p21(Pi1)
        Select Case Pi1
            Case 1
                p22(2) = p21(2)
                p22(3) = p21(3)
            Case 2
                p22(2) = p21(1)
                p22(3) = p21(3)
            Case 3
                p22(2) = p21(1)
                p22(3) = p21(2)
        End Select
        ' T2 is treated the same way using slots 4 to 6. Example: Pi2 = 6 gives p22(4..6) = C, A,
        ' b of T2.
        p22(4) = p21(Pi2)
        Select Case Pi2
            Case 4
                p22(5) = p21(5)
                p22(6) = p21(6)
            Case 5
                p22(5) = p21(4)
                p22(6) = p21(6)
            Case 6
                p22(5) = p21(4)
                p22(6) = p21(5)
        End Select
        ' p22(1) and p22(4) hold the shared P2. Of the other two, the one that is not P1 lies
        ' opposite the edge and is kept in p22(2) and p22(5); the swapped edge joins these two.
        If Equal(p22(2), P1, False) Then p22(2) = p22(3)
        If Equal(p22(5), P1, False) Then p22(5) = p22(6)
        ' Both triangles now start with the two corners that lay opposite the old edge, so they
        ' share the new edge. T1 is closed with P1 and T2 with P2.
        Tr(T1).A = p22(2)
        Tr(T1).b = p22(5)
        Tr(T1).C = P1
        Tr(T2).A = p22(2)
        Tr(T2).b = p22(5)
        Tr(T2).C = P2
    End Sub

    ''' <summary>
    ''' Returns the texture coordinates u, v for the three corners of triangle Index, in the order
    ''' A, b, C.
    ''' </summary>
    Public Sub TextureCoord(ByRef Index As Integer, ByRef u1 As Single, ByRef v1 As Single, ByRef u2 As Single, ByRef v2 As Single, ByRef u3 As Single, ByRef v3 As Single)
        Dim i As Integer
        Dim Tcoord(4) As Coord
        Dim Face(4) As Coord
        Dim FaceIndex As Integer
        FaceIndex = Index
        Dim FaceBox As TerrModule.Box3D
        FaceBox = InitBox3D()
        Face(1) = Tr(FaceIndex).A
        Face(2) = Tr(FaceIndex).b
        Face(3) = Tr(FaceIndex).C
        ' Face is 1-based and closed by repeating corner A in slot 4, but only the first three
        ' points are passed below.
        Face(4) = Tr(FaceIndex).A     'chiusura della linea
        AssignBox3D(FaceBox, Tr(FaceIndex).b)
        AssignBox3D(FaceBox, Tr(FaceIndex).C)
        For i = 1 To 3
            AssignBox3D(FaceBox, Face(i))
        Next i
        ' The three corners are passed with the mesh box Bx. Results come back in Tcoord(1..3),
        ' and each X becomes u and each Y becomes v.
        ComputeTextureCoordinate(Face, 3, Bx, Tcoord)
        u1 = Tcoord(1).X : v1 = Tcoord(1).Y
        u2 = Tcoord(2).X : v2 = Tcoord(2).Y
        u3 = Tcoord(3).X : v3 = Tcoord(3).Y
    End Sub
    ''' <summary>
    ''' Restituisce in RetPlist le intersezioni del triangolo TriIdx con
    ''' il triangolo indicato da (x1,y1,z1), (x2,y2,z2), (x3,y3,z3)
    ''' </summary>
    Public Sub TriangleIntersectTriangle2D(ByRef TriIdx As Integer, ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, ByRef x2 As Double, ByRef y2 As Double, ByRef z2 As Double, ByRef x3 As Double, ByRef y3 As Double, ByRef z3 As Double, ByRef RetPlist As Microsoft.VisualBasic.Collection)
        Dim FaceIndex As Integer, EdgeNum As Integer, NumIntersect As Integer
        Dim Inside2 As Short, i2 As Short, Inside3 As Short, i3 As Short
        Dim Ud As Integer
        Dim p21(3) As Coord, p22(3) As Coord
        Dim B1 As Box3D, b2 As Box3D
        Dim P0 As Coord, P3 As Coord, P1 As Coord, P2 As Coord
        Dim Retl As Microsoft.VisualBasic.Collection, RetPL As PointList
        Dim XY2(4) As XY, XY3(4) As XY
        RetPL = New PointList
        Retl = New Microsoft.VisualBasic.Collection
        ' When the index is 0 or above TriangleCount, RetPlist is not assigned, so the caller's
        ' collection is left as it was. The same happens when the boxes below do not overlap.
        If TriIdx <> 0 And TriIdx <= TriangleCount Then
            FaceIndex = TriIdx

            p21(0) = Tr(FaceIndex).A
            p21(1) = Tr(FaceIndex).b
            p21(2) = Tr(FaceIndex).C
            p21(3) = p21(0)     'chiusura della linea

            ' XY2 copies the X and Y of the closed ring p21(0..3) into slots 1 to 4, the
            ' four-point form passed to Inside.
            For Ud = 0 To 3
                XY2(Ud + 1).X = p21(Ud).X
                XY2(Ud + 1).Y = p21(Ud).Y
            Next Ud

            p22(0).X = x1 : p22(0).Y = y1 : p22(0).z = z1
            p22(1).X = x2 : p22(1).Y = y2 : p22(1).z = z2
            p22(2).X = x3 : p22(2).Y = y3 : p22(2).z = z3
            p22(3) = p22(0)     'chiusura della linea

            For Ud = 0 To 3
                XY3(Ud + 1).X = p22(Ud).X
                XY3(Ud + 1).Y = p22(Ud).Y
            Next Ud
            'Controllo preliminare sulla box dei due triangoli coinvolti
            Ud = 0  'Contatore punti coincidenti

            B1 = InitBox3D()
            b2 = InitBox3D()
            For i2 = 0 To 2
                AssignBox3D(B1, p21(i2))    'controllo la box sul trincipale punto a punto
                AssignBox3D(b2, p22(i2))
            Next i2
            ' The boxes are compared in plan view only; Z is ignored. Example: a face spanning X 0
            ' to 10 and a triangle starting at X 12 fail the test, because 12 > 10.
            If Not (b2.Min.X > B1.Max.X Or b2.max.x < B1.Min.X Or b2.min.y > B1.Max.Y Or b2.max.y < B1.Min.Y) Then
                'I triangoli sono "incrociati"
                For i2 = 0 To 2
                    ' Ud counts how many face corners match any corner of the given triangle. Exit
                    ' For stops at the first match, so each face corner adds at most one.
                    For i3 = 0 To 2
                        If Equal(p21(i2), p22(i3), False) Then Ud += 1 : Exit For
                    Next i3
                Next i2
                ' When all three corners match, the triangles are taken as the same, and the
                ' result is just the face outline. The loop already covers the closing edge
                ' through p21(3), and the next line adds the edge from p21(2) to p21(0) again, so
                ' this case returns four paths.
                If Ud = 3 Then
                    'i triangoli sono coincidenti
                    For i2 = 0 To 2 '
                        P0 = p21(i2)
                        P3 = p21(i2 + 1)
                        GoSub_AddLinea(RetPL, P0, P3, Retl)
                    Next i2
                    P0 = p21(2) : P3 = p21(0) : GoSub_AddLinea(RetPL, P0, P3, Retl)
                    RetPlist = Retl
                    Exit Sub
                End If
                ' First pass: each edge of the given triangle is clipped to the face, and every
                ' height is taken from the face with GetZ.
                For i2 = 0 To 2
                    P1 = p22(i2)      'Prendo un punto del triangolo esterno
                    P2 = p22(i2 + 1)  'Prendo un altro punto del triangolo esterno
                    Inside(XY2, 4, P1.X, P1.Y, Inside2)
                    Inside(XY2, 4, P2.X, P2.Y, Inside3)
                    ' An Inside result above 1 counts as inside; 1 or less counts as not inside.
                    ' The four branches cover both ends inside, start inside, end inside, and both
                    ' ends outside.
                    If Inside2 > 1 And Inside3 > 1 Then
                        'entrambi interni al triangolo principale
                        P0 = P1 : P3 = P2
                        P0.z = GetZ(FaceIndex, P0.X, P0.Y)
                        P3.z = GetZ(FaceIndex, P3.X, P3.Y)
                        GoSub_AddLinea(RetPL, P0, P3, Retl)
                    ElseIf Inside2 > 1 And Inside3 < 2 Then
                        P0 = P1       'Prendo un punto del triangolo esterno
                        P0.z = GetZ(FaceIndex, P0.X, P0.Y)
                        'This means that only ond side is crossing the triangle
                        For EdgeNum = 0 To 2
                            If SEGMENT_INTERSECT(P1.X, P1.Y, P2.X, P2.Y, p21(EdgeNum).X, p21(EdgeNum).Y, p21(EdgeNum + 1).X, p21(EdgeNum + 1).Y) Then
                                LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, p21(EdgeNum).X, p21(EdgeNum).Y, p21(EdgeNum + 1).X, p21(EdgeNum + 1).Y, P3.X, P3.Y)
                                P3.z = GetZ(FaceIndex, P3.X, P3.Y)
                                GoSub_AddLinea(RetPL, P0, P3, Retl) : Exit For
                            End If
                        Next EdgeNum
                    ElseIf Inside2 < 2 And Inside3 > 1 Then
                        P3 = P2 : P3.z = GetZ(FaceIndex, P3.X, P3.Y)
                        'This means that only ond side is crossing the triangle
                        For EdgeNum = 0 To 2
                            If SEGMENT_INTERSECT(P1.X, P1.Y, P2.X, P2.Y, p21(EdgeNum).X, p21(EdgeNum).Y,
                                                 p21(EdgeNum + 1).X, p21(EdgeNum + 1).Y) Then
                                LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, p21(EdgeNum).X, p21(EdgeNum).Y, p21(EdgeNum + 1).X, p21(EdgeNum + 1).Y, P0.X, P0.Y) : P0.z = GetZ(FaceIndex, P0.X, P0.Y)
                                GoSub_AddLinea(RetPL, P0, P3, Retl) : Exit For
                            End If
                        Next EdgeNum
                    ElseIf Inside2 < 2 And Inside3 < 2 Then
                        ' With both ends outside, the edge can still pass through the face. The
                        ' first crossing goes into P0, the second into P3, and the search stops
                        ' after the second.
                        NumIntersect = 0
                        For EdgeNum = 0 To 2
                            If SEGMENT_INTERSECT(P1.X, P1.Y, P2.X, P2.Y, p21(EdgeNum).X, p21(EdgeNum).Y, p21(EdgeNum + 1).X, p21(EdgeNum + 1).Y) Then
                                NumIntersect = NumIntersect + 1
                                Select Case NumIntersect
                                    Case 1
                                        LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, p21(EdgeNum).X, p21(EdgeNum).Y, p21(EdgeNum + 1).X, p21(EdgeNum + 1).Y, P0.X, P0.Y)
                                        P0.z = GetZ(FaceIndex, P0.X, P0.Y)
                                    Case 2
                                        LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, p21(EdgeNum).X, p21(EdgeNum).Y, p21(EdgeNum + 1).X, p21(EdgeNum + 1).Y, P3.X, P3.Y)
                                        P3.z = GetZ(FaceIndex, P3.X, P3.Y)
                                        Exit For
                                End Select
                            End If
                        Next EdgeNum     'Now we have to check if other lines are crossing the triangle
                        If NumIntersect = 2 Then GoSub_AddLinea(RetPL, P0, P3, Retl)
                        ' One crossing alone, where the edge only touches the face, adds no line.
                    End If
                Next i2
                'Return Intersection(s) for triangle formed by (p1,p2,p3)
                For i2 = 0 To 2
                    ' Second pass with the roles swapped: each face edge is clipped to the given
                    ' triangle, and heights come from that triangle's plane via GetZFromPlane. The
                    ' result can therefore mix segments from the edges of both triangles.
                    P1 = p21(i2)
                    P2 = p21(i2 + 1)
                    Inside(XY3, 4, P1.X, P1.Y, Inside2)
                    Inside(XY3, 4, P2.X, P2.Y, Inside3)
                    If Inside2 > 1 And Inside3 > 1 Then
                        P0 = P1 : P3 = P2
                        P0.z = GetZFromPlane(P0.X, P0.Y, x1, y1, z1, x2, y2, z2, x3, y3, z3)
                        P3.z = GetZFromPlane(P3.X, P3.Y, x1, y1, z1, x2, y2, z2, x3, y3, z3)
                        GoSub_AddLinea(RetPL, P0, P3, Retl)
                    ElseIf Inside2 > 1 And Inside3 < 2 Then
                        P0 = P1
                        P0.z = GetZFromPlane(P0.X, P0.Y, x1, y1, z1, x2, y2, z2, x3, y3, z3)
                        'This means that only ond side is crossing the triangle
                        For EdgeNum = 0 To 2
                            If SEGMENT_INTERSECT(P1.X, P1.Y, P2.X, P2.Y, p22(EdgeNum).X, p22(EdgeNum).Y, p22(EdgeNum + 1).X, p22(EdgeNum + 1).Y) Then
                                LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, p22(EdgeNum).X, p22(EdgeNum).Y, p22(EdgeNum + 1).X, p22(EdgeNum + 1).Y, P3.X, P3.Y) : P3.z = GetZFromPlane(P3.X, P3.Y, x1, y1, z1, x2, y2, z2, x3, y3, z3)
                                GoSub_AddLinea(RetPL, P0, P3, Retl)
                                Exit For
                            End If
                        Next EdgeNum
                    ElseIf Inside2 < 2 And Inside3 > 1 Then
                        P3 = P2 : P3.z = GetZFromPlane(P3.X, P3.Y, x1, y1, z1, x2, y2, z2, x3, y3, z3)
                        'This means that only ond side is crossing the triangle
                        For EdgeNum = 0 To 2
                            If SEGMENT_INTERSECT(P1.X, P1.Y, P2.X, P2.Y, p22(EdgeNum).X, p22(EdgeNum).Y,
                                                 p22(EdgeNum + 1).X, p22(EdgeNum + 1).Y) Then
                                LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, p22(EdgeNum).X, p22(EdgeNum).Y, p22(EdgeNum + 1).X, p22(EdgeNum + 1).Y, P0.X, P0.Y) : P0.z = GetZFromPlane(P0.X, P0.Y, x1, y1, z1, x2, y2, z2, x3, y3, z3)
                                GoSub_AddLinea(RetPL, P0, P3, Retl)
                                Exit For
                            End If
                        Next EdgeNum
                    ElseIf Inside2 < 2 And Inside3 < 2 Then
                        NumIntersect = 0
                        For EdgeNum = 0 To 2
                            If SEGMENT_INTERSECT(P1.X, P1.Y, P2.X, P2.Y, p22(EdgeNum).X, p22(EdgeNum).Y, p22(EdgeNum + 1).X, p22(EdgeNum + 1).Y) Then
                                NumIntersect = NumIntersect + 1
                                Select Case NumIntersect
                                    Case 1
                                        LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, p22(EdgeNum).X, p22(EdgeNum).Y, p22(EdgeNum + 1).X, p22(EdgeNum + 1).Y, P0.X, P0.Y)
                                        P0.z = GetZFromPlane(P0.X, P0.Y, x1, y1, z1, x2, y2, z2, x3, y3, z3)
                                    Case 2
                                        LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, p22(EdgeNum).X, p22(EdgeNum).Y, p22(EdgeNum + 1).X, p22(EdgeNum + 1).Y, P3.X, P3.Y)
                                        P3.z = GetZFromPlane(P3.X, P3.Y, x1, y1, z1, x2, y2, z2, x3, y3, z3)
                                        Exit For
                                End Select
                            End If
                        Next EdgeNum     'Now we have to check if other lines are crossing the triangle
                        If NumIntersect = 2 Then GoSub_AddLinea(RetPL, P0, P3, Retl)
                        ' One crossing alone, where the edge only touches the face, adds no line.
                    End If
                Next
                ' RetPlist receives a new collection. When no edge produced a segment, it is an
                ' empty collection, not Nothing.
                RetPlist = Retl
            End If

        End If
    End Sub

    ''' <summary>
    ''' pL is replaced on every call, so each segment becomes its own two-vertex path object, and
    ''' the caller's RetPL ends up holding only the last one. The collection gets no key, so
    ''' repeated segments are all kept.
    ''' </summary>
    Private Sub GoSub_AddLinea(ByRef pL As PointList, ByRef q1 As Coord, ByRef q2 As Coord, ByRef pc As Microsoft.VisualBasic.Collection)
        pL = New PointList
        pL.Model = Triangulator.cEnumModel.csPath
        pL.AddVertex(q1.X, q1.Y, q1.z, 0)
        pL.AddVertex(q2.X, q2.Y, q2.z, 0)
        pc.Add(pL, , , )
    End Sub

    ''' <summary>
    ''' Works like the first pass of TriangleIntersectTriangle2D only. It has no case for matching
    ''' triangles, and it does not clip the face edges against the given triangle, so the result
    ''' holds only pieces of the given triangle's edges, with heights from GetZ.
    ''' </summary>
    Private Sub TriangleIntersectTriangle2D_OLD(ByRef TriIdx As Integer, ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, ByRef x2 As Double, ByRef y2 As Double, ByRef z2 As Double, ByRef x3 As Double, ByRef y3 As Double, ByRef z3 As Double, ByRef RetPlist As Microsoft.VisualBasic.Collection)
        Dim FaceIndex As Integer, EdgeNum As Integer, NumIntersect As Integer
        Dim Inside2 As Short, i2 As Short, Inside3 As Short
        Dim Ud As Integer
        Dim face(3) As Coord, p22(3) As Coord
        Dim B1 As Box3D, b2 As Box3D
        Dim P0 As Coord, P3 As Coord, P1 As Coord, P2 As Coord
        Dim Retl As Microsoft.VisualBasic.Collection, RetPL As PointList
        Dim XY2(4) As XY
        RetPL = New PointList
        Retl = New Microsoft.VisualBasic.Collection
        If TriIdx <> 0 And TriIdx <= TriangleCount Then
            FaceIndex = TriIdx

            face(0) = Tr(FaceIndex).A
            face(1) = Tr(FaceIndex).b
            face(2) = Tr(FaceIndex).C
            face(3) = face(0)     'chiusura della linea

            For Ud = 0 To 3
                XY2(Ud + 1).X = face(Ud).X
                XY2(Ud + 1).Y = face(Ud).Y
            Next Ud

            p22(0).X = x1 : p22(0).Y = y1 : p22(0).z = z1
            p22(1).X = x2 : p22(1).Y = y2 : p22(1).z = z2
            p22(2).X = x3 : p22(2).Y = y3 : p22(2).z = z3
            p22(3) = p22(0)     'chiusura della linea


            'Controllo preliminare sulla box dei due triangoli coinvolti
            Ud = 0  'Contatore punti coincidenti

            B1 = InitBox3D()
            b2 = InitBox3D()
            For i2 = 0 To 2
                AssignBox3D(B1, face(i2))    'controllo la box sul trincipale punto a punto
                AssignBox3D(b2, p22(i2))
            Next i2
            ' The same plan-view box test applies: when it fails, or when TriIdx is out of range,
            ' RetPlist is not assigned.
            If Not (b2.Min.X > B1.Max.X Or b2.max.x < B1.Min.X Or b2.min.y > B1.Max.Y Or b2.max.y < B1.Min.Y) Then
                'I triangoli sono "incrociati"
                For i2 = 0 To 2
                    P1 = p22(i2)      'Prendo un punto del triangolo esterno
                    P2 = p22(i2 + 1)  'Prendo un altro punto del triangolo esterno
                    Inside(XY2, 4, P1.X, P1.Y, Inside2)
                    Inside(XY2, 4, P2.X, P2.Y, Inside3)
                    If Inside2 > 1 And Inside3 > 1 Then
                        'entrambi interni al triangolo principale
                        P0 = P1 : P3 = P2
                        P0.z = GetZ(FaceIndex, P0.X, P0.Y)
                        P3.z = GetZ(FaceIndex, P3.X, P3.Y)
                        GoSub_AddLinea(RetPL, P0, P3, Retl)
                    ElseIf Inside2 > 1 And Inside3 < 2 Then
                        P0 = P1       'Prendo un punto del triangolo esterno
                        P0.z = GetZ(FaceIndex, P0.X, P0.Y)
                        'This means that only ond side is crossing the triangle
                        For EdgeNum = 0 To 2
                            If SEGMENT_INTERSECT(P1.X, P1.Y, P2.X, P2.Y, face(EdgeNum).X, face(EdgeNum).Y, face(EdgeNum + 1).X, face(EdgeNum + 1).Y) Then
                                LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, face(EdgeNum).X, face(EdgeNum).Y, face(EdgeNum + 1).X, face(EdgeNum + 1).Y, P3.X, P3.Y)
                                P3.z = GetZ(FaceIndex, P3.X, P3.Y)
                                GoSub_AddLinea(RetPL, P0, P3, Retl) : Exit For
                            End If
                        Next EdgeNum
                    ElseIf Inside2 < 2 And Inside3 > 1 Then
                        P3 = P2 : P3.z = GetZ(FaceIndex, P3.X, P3.Y)
                        'This means that only ond side is crossing the triangle
                        For EdgeNum = 0 To 2
                            If SEGMENT_INTERSECT(P1.X, P1.Y, P2.X, P2.Y, face(EdgeNum).X, face(EdgeNum).Y,
                                                 face(EdgeNum + 1).X, face(EdgeNum + 1).Y) Then
                                LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, face(EdgeNum).X, face(EdgeNum).Y, face(EdgeNum + 1).X, face(EdgeNum + 1).Y, P0.X, P0.Y) : P0.z = GetZ(FaceIndex, P0.X, P0.Y)
                                GoSub_AddLinea(RetPL, P0, P3, Retl) : Exit For
                            End If
                        Next EdgeNum
                    ElseIf Inside2 < 2 And Inside3 < 2 Then
                        NumIntersect = 0
                        For EdgeNum = 0 To 2
                            If SEGMENT_INTERSECT(P1.X, P1.Y, P2.X, P2.Y, face(EdgeNum).X, face(EdgeNum).Y, face(EdgeNum + 1).X, face(EdgeNum + 1).Y) Then
                                NumIntersect = NumIntersect + 1
                                Select Case NumIntersect
                                    Case 1
                                        LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, face(EdgeNum).X, face(EdgeNum).Y, face(EdgeNum + 1).X, face(EdgeNum + 1).Y, P0.X, P0.Y)
                                        P0.z = GetZ(FaceIndex, P0.X, P0.Y)
                                    Case 2
                                        LINE_INTERSECTION(P1.X, P1.Y, P2.X, P2.Y, face(EdgeNum).X, face(EdgeNum).Y, face(EdgeNum + 1).X, face(EdgeNum + 1).Y, P3.X, P3.Y)
                                        P3.z = GetZ(FaceIndex, P3.X, P3.Y)
                                        Exit For
                                End Select
                            End If
                        Next EdgeNum     'Now we have to check if other lines are crossing the triangle
                        If NumIntersect = 2 Then GoSub_AddLinea(RetPL, P0, P3, Retl)
                        ' One crossing alone, where the edge only touches the face, adds no line.
                    End If
                Next i2
                RetPlist = Retl
            End If
        End If
    End Sub

    Public Sub WriteProperties(ByRef File As String)
        Dim ff As Integer
        ff = FreeFile()
        ' Unlike SaveToBinary, no existing file is deleted first; Binary mode writes from the
        ' start of whatever file is already at this path.
        FileOpen(ff, File, OpenMode.Binary)
        ' The layout is the two counts followed by the two arrays, which is the order
        ' ReadProperties expects. As in SaveToBinary, an array is written only when its count is
        ' above zero.
        FilePut(ff, ngrp)
        FilePut(ff, ncpr)
        If ngrp > 0 Then FilePut(ff, grp)
        If ncpr > 0 Then FilePut(ff, cProp)
        FileClose(ff)
    End Sub

    ''' <summary>
    ''' The default property, so mesh(key) reads or writes the cProp entry with that key. Lookups
    ''' are a linear scan over entries 1 to ncpr, so cProp must have at least ncpr + 1 slots.
    ''' </summary>
    Default Public Property ClassProperty(key As String) As Object
        Get
            'Se la proprietà non esiste Restituisce Nothing
            Dim I As Integer
            For I = 1 To ncpr
                ' The first matching key wins. Exit Property returns straight away with the value
                ' that was just assigned.
                If cProp(I).key = key Then ClassProperty = cProp(I).value : Exit Property
            Next I
            Exit Property
        End Get
        Set(value As Object)
            Dim I As Integer
            ' An existing key has its value replaced in place, and no new entry is added.
            For I = 1 To ncpr
                If cProp(I).key = key Then cProp(I).value = value : Exit Property
            Next I
            ' A new key grows the array by one and keeps the existing entries. Example: with ncpr
            ' = 2, setting an unknown key makes ncpr 3, resizes cProp to 0..3 and fills entry 3.
            ' Keys added only through this setter therefore stay unique.
            ncpr += 1
            ReDim Preserve cProp(ncpr)
            cProp(ncpr).key = key
            cProp(ncpr).value = value
        End Set
    End Property
End Class
