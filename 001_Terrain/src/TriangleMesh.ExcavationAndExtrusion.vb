' Cuts pits into the terrain surface and extrudes perimeters into walled solids, with helpers for
' copying the mesh and querying its triangles. The excavation methods close the path and get its
' rim from GetCrossSection. They shape a floor ring from that rim by Mode, Height and Shrink, then
' rebuild the surface with a Triangulator over all mesh vertices plus constraints. Excavation then
' adds a floor and walls from a SolidMesh, while Excavation2 relies on the triangulation alone.
' Extrude and ExtrudeOnMesh lay out two rings of perimeter points in a SolidMesh and join them
' with quads; Extrude merges the result into a Clone of this mesh. LastErrorCode is the shared
' status these methods set from the Triangulator or SolidMesh they use.
Partial Public Class TriangleMesh


    ''' <summary>
    ''' Finds the circle through the triangle's three corners in the XY plane, ignoring Z. The two
    ''' equidistance conditions reduce to b·x + a·y = (d+f)/2 and c·x + e·y = (i+h)/2, solved by
    ''' Cramer's rule with j as twice the determinant. Example: corners (0,0), (2,0), (0,2) give j =
    ''' 8, centre (1,1) and radius √2. The outputs are left unchanged when the index is out of range
    ''' or no centre exists.
    ''' </summary>
    Public Sub GetCircumCenter(ByRef IndexOfTriangle As Integer, ByRef xCenter As Double, ByRef yCenter As Double, ByRef Radius As Double)
        '**GENERICO**
        Dim a As Double
        Dim b As Double
        Dim c As Double
        Dim d As Double
        Dim e As Double
        Dim f As Double
        Dim h As Double
        Dim i As Double
        Dim j As Double
        Dim P1 As Coord
        Dim P2 As Coord
        Dim P3 As Coord
        Dim Center As Coord

        If IndexOfTriangle <= 0 Or IndexOfTriangle > TriangleCount Then Exit Sub

        P1 = Tr(IndexOfTriangle).A
        P2 = Tr(IndexOfTriangle).b
        P3 = Tr(IndexOfTriangle).C

        b = P1.X - P2.X
        a = P1.Y - P2.Y
        c = P2.X - P3.X
        e = P2.Y - P3.Y
        d = P1.X * P1.X - P2.X * P2.X
        f = P1.Y * P1.Y - P2.Y * P2.Y
        i = P2.X * P2.X - P3.X * P3.X
        h = P2.Y * P2.Y - P3.Y * P3.Y

        ' j is zero exactly when P1−P2 is parallel to P2−P3, meaning the corners are collinear and
        ' there is no finite centre, so the sub exits before dividing.
        j = 2.0 * (b * e - a * c)
        If j = 0.0 Then Exit Sub

        Center.X = (e * (d + f) - a * (i + h)) / j
        Center.Y = (b * (i + h) - c * (d + f)) / j

        ' The radius is measured to P1 only; by construction it equals the distances to P2 and P3
        ' up to rounding.
        Radius = Math.Sqrt(((P1.X - Center.X) ^ 2) + ((P1.Y - Center.Y) ^ 2))
        xCenter = Center.X
        yCenter = Center.Y
    End Sub

    ''' <summary>
    ''' Cuts a pit into this mesh along a closed path and returns a new mesh: the surface
    ''' retriangulated with the path's cross-section as a hole, merged with a solid made of a floor
    ''' and side walls. Mode 0 lowers each rim point by Height, Mode 1 puts the floor at Z = Height,
    ''' and Mode 2 ignores Height and takes Z from the path itself. Lists in pCon join the
    ''' triangulation as extra constraints. On a wrong path model the function returns Nothing with
    ''' LastErrorCode set.
    ''' </summary>
    Public Function Excavation(ByRef path As PointList, ByRef Height As Double, Optional ByRef pCon As Microsoft.VisualBasic.Collection = Nothing, Optional ByRef Mode As Integer = 0, Optional ByRef Shrink As Double = 0) As TriangleMesh
        Dim Cross As New PointList
        Dim CrossPerimeterCounterClockWise As New PointList
        Dim i As Integer
        Dim k As Integer
        Dim c As Integer
        Dim Pt As Coord
        Dim Pt1 As Coord


        Dim pTriangule As New Triangulator
        Dim ext As New PointList
        Dim Internal As New Microsoft.VisualBasic.Collection
        Dim ext0 As New TriangleMesh
        Dim ext1 As New TriangleMesh
        Dim soli As New SolidMesh
        Dim fac As cFace


        LastErrorCode = Triangulator.cExitCodes.ecNoErrors

        If path.Model <> Triangulator.cEnumModel.tdPolyline And path.Model <> Triangulator.cEnumModel.tdPolygon Then
            LastErrorCode = Triangulator.cExitCodes.ecWrongPolygon
            Exit Function
        End If

        ' The path is closed in place when its ends differ by more than 0.001 in X or Y, so the
        ' caller's list gains the extra vertex.
        path.GetPoint(1, Pt.X, Pt.Y, Pt.Z, 0)
        path.GetPoint(path.Count, Pt1.X, Pt1.Y, Pt1.Z, 0)
        If Math.Abs(Pt.X - Pt1.X) > 0.001 Or Math.Abs(Pt.Y - Pt1.Y) > 0.001 Then
            path.AddVertex(Pt.X, Pt.Y, Pt.Z, 0)
        End If


        ' Cross is the rim ring. It is copied into a list with the hole model and closed by the
        ' same test, so the triangulator receives it as a hole.
        Cross = GetCrossSection(path, True)
        CrossPerimeterCounterClockWise.Model = Triangulator.cEnumModel.csHole
        For i = 1 To Cross.Count
            Cross.GetPoint(i, Pt.X, Pt.Y, Pt.Z, 0)
            CrossPerimeterCounterClockWise.AddVertex(Pt.X, Pt.Y, Pt.Z, 0)
        Next i

        Cross.GetPoint(1, Pt.X, Pt.Y, Pt.Z, 0)
        CrossPerimeterCounterClockWise.GetPoint(CrossPerimeterCounterClockWise.Count, Pt1.X, Pt1.Y, Pt1.Z, 0)
        If Math.Abs(Pt.X - Pt1.X) > 0.001 Or Math.Abs(Pt.Y - Pt1.Y) > 0.001 Then
            CrossPerimeterCounterClockWise.AddVertex(Pt.X, Pt.Y, Pt.Z, 0)
        End If

        Internal.Add(CrossPerimeterCounterClockWise)
        ' Only the local reference is dropped; the list lives on inside Internal.
        CrossPerimeterCounterClockWise = Nothing

        ' Only points are passed, not triangles, so the surface is rebuilt from every current
        ' vertex of this mesh.
        For i = 1 To PointCount
            ext.AddVertex(Vert(i).X, Vert(i).Y, Vert(i).Z, 0)
        Next i

        If Not IsNothing(pCon) Then
            For i = 1 To pCon.Count
                Internal.Add(pCon.Item(i))
            Next i
        End If
        ' pCon items are already in Internal, so PointListRelations runs against the hole and the
        ' caller's constraints alike.
        For i = 1 To Internal.Count
            ext.PointListRelations(Internal.Item(i), 0)
        Next


        pTriangule.Initialise(ext, Internal)
        LastErrorCode = pTriangule.LastErrorCode
        ' If Initialise fails, the result is the empty mesh created at the start, and
        ' LastErrorCode holds the triangulator's code.
        If LastErrorCode = 0 Then

            ext0 = pTriangule.GetTriangleMesh()
            LastErrorCode = pTriangule.LastErrorCode
            If LastErrorCode = 0 Then
                'ALZA e ABBASSA
                Dim OVAL(Cross.Count) As Coord
                For i = 1 To Cross.Count
                    Cross.GetPoint(i, Pt.X, Pt.Y, Pt.Z, 0)
                    OVAL(i) = Pt
                Next i
                If Mode = 2 Then
                    Dim nj As Integer = path.Count
                    Dim tCr(nj) As Coord
                    Dim ve As Double
                    Dim vj As Double
                    Dim bt, tVal As Double

                    For i = 1 To nj
                        path.GetPoint(i, tCr(i).X, tCr(i).Y, tCr(i).Z, 0)
                    Next i
                    For i = 1 To Cross.Count
                        Pt = OVAL(i)
                        ' For each rim point, the first path vertex within 0.001 supplies Z
                        ' directly. Otherwise, the first segment for which PntOnLine returns 2 is
                        ' used to interpolate. A rim point matching neither keeps its
                        ' cross-section Z.
                        For j = 1 To nj - 1
                            If Math.Abs(tCr(j).X - Pt.X) < 0.001 And Math.Abs(tCr(j).Y - Pt.Y) < 0.001 Then
                                OVAL(i).Z = tCr(j).Z
                                Exit For
                            Else
                                If PntOnLine(tCr(j).X, tCr(j).Y, tCr(j + 1).X, tCr(j + 1).Y, Pt.X, Pt.Y) = 2 Then
                                    'qι il punto appartiene al segmento
                                    'quindi lo interpolo
                                    bt = cdist3(tCr(j), tCr(j + 1))
                                    tVal = cdist(tCr(j), tCr(j + 1))
                                    Dim dj As Double = cdist(tCr(j), Pt)
                                    vj = dj * bt / tVal
                                    ve = Math.Sqrt(Math.Abs(dj * dj - vj * vj))
                                    ' Z is the rise over dj taken from tCr(j), up or down as the
                                    ' segment goes. Example: segment (0,0,10) to (3,0,14) gives
                                    ' bt=5, tVal=3; at dj=1.5, vj=2.5, ve=Sqrt(|2.25-6.25|)=2, so
                                    ' Z=10+2=12; from (0,0,14) to (3,0,10) it gives 14-2=12.
                                    OVAL(i).Z = tCr(j).Z + Math.Sign(tCr(j + 1).Z - tCr(j).Z) * ve
                                    Exit For
                                End If
                            End If
                        Next j
                    Next i
                End If

                ' ShrinkPoly works on OVAL only, so only the floor ring changes in XY; the rim
                ' ring is re-read from Cross and keeps its shape.
                If Shrink <> 0 Then
                    ShrinkPoly(OVAL, Cross.Count, Shrink)
                End If


                ' Solid vertices 1..k are the floor ring and k+1..2k are the rim, with k =
                ' Cross.Count; the face indexes below depend on this order.
                For i = 1 To Cross.Count
                    Pt = OVAL(i)
                    If Mode = 0 Then
                        Pt.Z = Pt.Z - Height
                    ElseIf Mode = 1 Then
                        Pt.Z = Height
                    End If
                    soli.AddVertex(Pt.X, Pt.Y, Pt.Z)
                Next i
                For i = 1 To Cross.Count
                    Cross.GetPoint(i, Pt.X, Pt.Y, Pt.Z, 0)
                    soli.AddVertex(Pt.X, Pt.Y, Pt.Z)
                Next i

                ' The floor is one polygon whose corners need not share one Z (Mode 0 keeps the
                ' rim's variation, and Mode 2 follows the path), and it is flagged accordingly.
                fac = New cFace
                k = Cross.Count
                For i = 1 To k
                    fac.Indexes.Add(i)
                Next i
                fac.UnPlanarFace = True
                soli.Faces.Add(fac)

                c = k
                ' Wall quad i joins floor points i and i+1 with rim points k+i+1 and k+i. For k =
                ' 4 this gives (1,2,6,5), (2,3,7,6) and (3,4,8,7).
                For i = 1 To k - 1
                    fac = New cFace

                    fac.Indexes.Add(i)
                    fac.Indexes.Add(i + 1)
                    fac.Indexes.Add(c + i + 1)
                    fac.Indexes.Add(c + i)
                    soli.Faces.Add(fac)
                Next i

                ' The closing wall links the last column back to the first; for k = 4 it is
                ' (4,1,5,8).
                fac = New cFace
                fac.Indexes.Add(k)
                fac.Indexes.Add(1)
                fac.Indexes.Add(k + 1)
                fac.Indexes.Add(k * 2)
                soli.Faces.Add(fac)

                ' From here on LastErrorCode reflects the SolidMesh status, not the
                ' triangulator's.
                ext1 = soli.GetTriangleMesh()
                LastErrorCode = soli.LastErrorCode

                'fine sul basso
                ext0.MergeTriangleMesh(ext1, True)

                ' The For bound is read once, so calling Remove(1) Count times empties Internal,
                ' while the caller's pCon collection keeps its items.
                For i = 1 To Internal.Count
                    Internal.Remove(1)
                Next i
            End If

        End If

        ext1 = Nothing
        fac = Nothing
        soli = Nothing
        Internal = Nothing
        CrossPerimeterCounterClockWise = Nothing
        Cross = Nothing
        Excavation = ext0
        ext0 = Nothing
    End Function

    ''' <summary>
    ''' Deletes every mesh vertex inside the path instead of punching a hole, and triangulates the
    ''' remaining points with two constraint rings: the rim from the cross-section and the floor
    ''' ring shaped by Mode, Height and Shrink. No SolidMesh walls are built; the slope and floor
    ''' come only from the triangulation. pCon is not read. On success it is replaced by the
    ''' collection holding both rings.
    ''' </summary>
    Public Function Excavation2(ByRef path As PointList, ByRef Height As Double, Optional ByRef pCon As Microsoft.VisualBasic.Collection = Nothing, Optional ByRef Mode As Integer = 0, Optional ByRef Shrink As Double = 0) As TriangleMesh
        Dim Cross As New PointList
        Dim CrossPerimeterCounterClockWise As New PointList
        Dim i As Integer
        Dim Pt As Coord
        Dim Pt1 As Coord

        Dim pTriangule As New Triangulator
        Dim ext As New PointList
        Dim Cnst As New Microsoft.VisualBasic.Collection
        Dim Internal As New PointList
        Dim ext0 As New TriangleMesh
        Dim ext1 As New TriangleMesh

        LastErrorCode = Triangulator.cExitCodes.ecNoErrors

        If path.Model <> Triangulator.cEnumModel.tdPolyline And path.Model <> Triangulator.cEnumModel.tdPolygon Then
            LastErrorCode = Triangulator.cExitCodes.ecWrongPolygon
            Exit Function
        End If

        path.GetPoint(1, Pt.X, Pt.Y, Pt.Z, 0)
        path.GetPoint(path.Count, Pt1.X, Pt1.Y, Pt1.Z, 0)
        If Math.Abs(Pt.X - Pt1.X) > 0.001 Or Math.Abs(Pt.Y - Pt1.Y) > 0.001 Then
            path.AddVertex(Pt.X, Pt.Y, Pt.Z, 0)
        End If

        For i = 1 To PointCount
            ext.AddVertex(Vert(i).X, Vert(i).Y, Vert(i).Z, 0)
        Next i

        ' The index steps back after each removal so the point shifted into slot i is tested too,
        ' and the loop re-reads the shrinking Count on every pass.
        i = 0
        While (i < ext.Count)
            i += 1
            ext.GetPoint(i, Pt.X, Pt.Y, Pt.Z, 0)
            If path.IsPointInside(Pt.X, Pt.Y) Then
                ext.RemovePoint(i)
                i -= 1
            End If
        End While

        Cross = GetCrossSection(path, True)


        ' The first point is appended unconditionally to close the ring, and OVAL is sized after
        ' this, so it includes that closing point.
        Cross.GetPoint(1, Pt.X, Pt.Y, Pt.Z, 0)
        Cross.AddVertex(Pt.X, Pt.Y, Pt.Z, 0)

        Dim OVAL(Cross.Count) As Coord
        For i = 1 To Cross.Count
            Cross.GetPoint(i, Pt.X, Pt.Y, Pt.Z, 0)
            OVAL(i) = Pt
        Next i

        If Mode = 2 Then
            Dim nj As Integer = path.Count
            Dim tCr(nj) As Coord
            Dim ve As Double
            Dim vj As Double
            Dim bt, tVal As Double

            For i = 1 To nj
                path.GetPoint(i, tCr(i).X, tCr(i).Y, tCr(i).Z, 0)
            Next i
            For i = 1 To Cross.Count
                Pt = OVAL(i)
                ' Unlike Excavation, this loop runs over all nj vertices and also matches the
                ' segment's far end directly, so that end's Z wins before interpolation is tried.
                For j = 1 To nj
                    If Math.Abs(tCr(j).X - Pt.X) < 0.001 And Math.Abs(tCr(j).Y - Pt.Y) < 0.001 Then
                        OVAL(i).Z = tCr(j).Z
                        Exit For
                    Else
                        If j < nj Then
                            If (Math.Abs(tCr(j + 1).X - Pt.X) < 0.001 And Math.Abs(tCr(j + 1).Y - Pt.Y) < 0.001) Then
                                'ultimo punto definito sopra
                                OVAL(i).Z = tCr(j + 1).Z
                                Exit For
                            Else
                                If (PntOnLine(tCr(j).X, tCr(j).Y, tCr(j + 1).X, tCr(j + 1).Y, Pt.X, Pt.Y) = 2) Then
                                    'qι il punto appartiene al segmento
                                    'quindi lo interpolo
                                    bt = cdist3(tCr(j), tCr(j + 1))
                                    tVal = cdist(tCr(j), tCr(j + 1))
                                    Dim dj As Double = cdist(tCr(j), Pt)
                                    vj = dj * bt / tVal
                                    ve = Math.Sqrt(Math.Abs(dj * dj - vj * vj))
                                    OVAL(i).Z = tCr(j).Z + Math.Sign(tCr(j + 1).Z - tCr(j).Z) * ve
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next j
            Next i
        End If


        If Shrink <> 0 Then
            ShrinkPoly(OVAL, Cross.Count, Shrink)
        End If

        ' The floor ring gets the same Mode rules as in Excavation. It goes into its own list, so
        ' Cross still holds the rim.
        For i = 1 To Cross.Count
            Cross.GetPoint(i, Pt.X, Pt.Y, Pt.Z, 0)
            Pt = OVAL(i)
            If Mode = 0 Then
                Pt.Z = Pt.Z - Height
            ElseIf Mode = 1 Then
                Pt.Z = Height
            ElseIf Mode = 2 Then
                If i = Cross.Count Then
                    Pt.Z = OVAL(i).Z
                End If
            End If
            CrossPerimeterCounterClockWise.AddVertex(Pt.X, Pt.Y, Pt.Z, 0)
        Next i


        ' Both rings get the path model, where Excavation used the hole model for the rim, and
        ' both are passed as constraints.
        CrossPerimeterCounterClockWise.Model = Triangulator.cEnumModel.csPath

        Cross.Model = Triangulator.cEnumModel.csPath


        Cnst.Add(CrossPerimeterCounterClockWise)
        Cnst.Add(Cross)

        pTriangule.Initialise(ext, Cnst)
        LastErrorCode = pTriangule.LastErrorCode
        If LastErrorCode = 0 Then

            ext0 = pTriangule.GetTriangleMesh()
            LastErrorCode = pTriangule.LastErrorCode
            If LastErrorCode = 0 Then

                ' pCon receives the constraint collection only when both triangulator steps report
                ' no error.
                pCon = Cnst

            End If

        End If

        CrossPerimeterCounterClockWise = Nothing
        Cnst = Nothing
        Internal = Nothing
        Cross = Nothing

        Excavation2 = ext0
        ext0 = Nothing
    End Function

    ''' <summary>
    ''' Copies the mesh by writing it with SaveToBinary to a file in the temp directory, reading it
    ''' back into a new instance and calling Reindex. Teller is switched off during the copy and
    ''' restored to its earlier state. Under On Error Resume Next a failing step is skipped, so the
    ''' caller gets whatever the new mesh holds by then. The temp file is deleted at the end.
    ''' </summary>
    Public Function Clone() As TriangleMesh
        Dim ret As New TriangleMesh

        On Error Resume Next
        Dim TMPDirBckFile As String = GetTempDir() & "òpX.bckt"

        Dim s As Boolean = Teller.Enabled
        Teller.Enabled = False
        Call SaveToBinary(TMPDirBckFile)
        ret.LoadFromBinary(TMPDirBckFile)
        ret.Reindex()
        Clone = ret
        ret = Nothing
        Teller.Enabled = s
        Kill(TMPDirBckFile)
    End Function

    ''' <summary>
    ''' Builds a prism around a perimeter and returns a copy of this mesh merged with it. The
    ''' perimeter is ConstrainPerimeter, or the convex hull of all vertices when that is Nothing.
    ''' Mode 0 puts the top ring at Z = Height and adds a cap face. Mode 1 lowers each perimeter
    ''' point by Height and adds a downward-moved, flipped copy of the whole surface. Copies stacks
    ''' the walls that many times, each Height lower and each in its own group.
    ''' </summary>
    Public Function Extrude(ByRef Mode As Integer, ByRef Height As Double, ByRef ConstrainPerimeter As PointList, Optional ByRef Copies As Integer = 1) As TriangleMesh
        '**GENERICO**
        Dim i As Integer
        Dim nb As Integer
        Dim TopMesh As TriangleMesh
        Dim VV As Coord

        Dim f As cFace = New cFace
        Dim soli As New SolidMesh
        Dim nvCU As Integer
        Dim FC As Integer
        Dim vc As Integer
        Dim CoPerimetro As PointList

        If IsNothing(ConstrainPerimeter) Then
            CoPerimetro = GetPointList.GetConvexHull()
        Else
            CoPerimetro = ConstrainPerimeter.Clone()
        End If

        ' The flipped surface sits below the last stacked copy: Height 2 and Copies 3 give an
        ' offset of −6. Its triangles are inverted relative to this mesh.
        If Mode = 1 Then 'Depression
            TopMesh = Clone()
            TopMesh.Translate(0.0, 0.0, -Height * Copies)
            For i = 1 To TopMesh.TriangleCount
                TopMesh.InvertTriangleOrientation(i)
            Next i
        End If


        If Mode = 0 Then 'Piece
            For i = 1 To CoPerimetro.Count
                CoPerimetro.GetPoint(i, VV.X, VV.Y, VV.Z, 0)
                soli.AddVertex(VV.X, VV.Y, Height)
            Next i
        End If


        If Mode = 1 Then 'Depression
            For i = 1 To CoPerimetro.Count
                CoPerimetro.GetPoint(i, VV.X, VV.Y, VV.Z, 0)
                soli.AddVertex(VV.X, VV.Y, VV.Z - Height)
            Next i
        End If


        ' The second ring keeps the perimeter's own Z, so solid vertices 1..nb are the moved ring
        ' and nb+1..2nb are the original one.
        For i = 1 To CoPerimetro.Count
            CoPerimetro.GetPoint(i, VV.X, VV.Y, VV.Z, 0)
            soli.AddVertex(VV.X, VV.Y, VV.Z)
        Next i

        nb = CoPerimetro.Count

        If Mode = 0 Then
            f = New cFace
            nvCU = nb
            For i = 1 To nvCU
                f.Indexes.Add(i)
            Next i
            soli.Faces.Add(f)
        End If


        ' vc runs from 0 to nb−2, so FC+vc = nb+i and quad i is (i, nb+i, nb+i+1, i+1). For nb = 4
        ' this gives (1,5,6,2), (2,6,7,3) and (3,7,8,4).
        FC = nb + 1
        vc = 0

        f = New cFace
        For i = 1 To nb - 1
            f.Indexes.Add(i)
            f.Indexes.Add(FC + vc)
            f.Indexes.Add(FC + (vc + 1))
            f.Indexes.Add(i + 1)
            vc += 1
            soli.Faces.Add(f)
            f = New cFace
        Next i

        ' After the loop, i equals nb and vc equals nb−1, so this closing quad is (nb, 2nb, nb+1,
        ' 1), for example (4,8,5,1).
        f = New cFace
        f.Indexes.Add(i)
        f.Indexes.Add(FC + vc)

        f.Indexes.Add(FC)
        f.Indexes.Add(1)
        soli.Faces.Add(f)

        Dim ext1 As TriangleMesh
        Dim ext0 = Clone()
        Dim ns = TriangleCount
        ext1 = soli.GetTriangleMesh()

        ' Copy i is shifted by −Height·(i−1), so Height 2 and Copies 3 give 0, −2 and −4. The
        ' triangles each merge adds, counted from the previous TriangleCount, get a fresh group
        ' number.
        For i = 1 To Copies
            Dim tmesh As TriangleMesh = ext1.Clone
            tmesh.Translate(0.0, 0.0, -Height * (i - 1))
            Dim pc = ext0.TriangleCount
            ext0.MergeTriangleMesh(tmesh, False)
            ext0.GroupCount = ext0.GroupCount + 1
            For j = pc + 1 To ext0.TriangleCount
                ext0.Group(j) = ext0.GroupCount
            Next j
            tmesh = Nothing
        Next i

        ' The flipped surface joins as one more group after the walls, and then Reindex runs on
        ' the combined mesh.
        If Mode = 1 Then
            Dim pc = ext0.TriangleCount
            ext0.MergeTriangleMesh(TopMesh, False)
            ext0.GroupCount = ext0.GroupCount + 1
            For i = pc + 1 To ext0.TriangleCount
                ext0.Group(i) = ext0.GroupCount
            Next i
        End If
        ext0.Reindex()

        Extrude = ext0
        ext0 = Nothing
        soli = Nothing
        f = Nothing
        TopMesh = Nothing
    End Function

    ''' <summary>
    ''' Builds only the side walls between two surfaces along a perimeter. The upper ring takes Z
    ''' from this mesh and the lower ring from DownMesh, both via InterpolateZ at the perimeter's
    ''' XY, and an exact 0 is replaced by zMean. No caps are added. On a SolidMesh error
    ''' LastErrorCode gets its code and the function returns Nothing; otherwise it returns the
    ''' reindexed wall mesh.
    ''' </summary>
    Public Function ExtrudeOnMesh(ByRef zMean As Double, ByRef DownMesh As TriangleMesh, ByRef ConstrainPerimeter As PointList) As TriangleMesh
        '**GENERICO**
        Dim i As Integer
        Dim nb As Integer
        Dim VV As Coord

        Dim f As cFace = New cFace
        Dim soli As New SolidMesh
        Dim FC As Integer
        Dim vc As Integer
        Dim CoPerimetro As PointList
        Dim ext0 As TriangleMesh

        If IsNothing(ConstrainPerimeter) Then
            CoPerimetro = GetPointList.GetConvexHull()
        Else
            CoPerimetro = ConstrainPerimeter.Clone()
        End If


        For i = 1 To CoPerimetro.Count
            CoPerimetro.GetPoint(i, VV.X, VV.Y, VV.Z, 0)
            VV.Z = InterpolateZ(VV.X, VV.Y, 0)
            If VV.Z = 0 Then VV.Z = zMean
            soli.AddVertex(VV.X, VV.Y, VV.Z)
        Next i


        For i = 1 To CoPerimetro.Count
            CoPerimetro.GetPoint(i, VV.X, VV.Y, VV.Z, 0)
            VV.Z = DownMesh.InterpolateZ(VV.X, VV.Y, 0)
            If VV.Z = 0 Then VV.Z = zMean
            soli.AddVertex(VV.X, VV.Y, VV.Z)
        Next i

        nb = CoPerimetro.Count

        FC = nb + 1
        vc = 0

        ' Uses the same ring layout and quad order as Extrude: rings 1..nb and nb+1..2nb, with
        ' quad i = (i, nb+i, nb+i+1, i+1).
        f = New cFace
        For i = 1 To nb - 1
            f.Indexes.Add(i)
            f.Indexes.Add(FC + vc)
            f.Indexes.Add(FC + (vc + 1))
            f.Indexes.Add(i + 1)
            vc += 1
            soli.Faces.Add(f)
            f = New cFace
        Next i
        ' As in Extrude, the last quad joins the last column back to the first.
        f.Indexes.Add(i)
        f.Indexes.Add(FC + vc)
        f.Indexes.Add(FC)
        f.Indexes.Add(1)
        soli.Faces.Add(f)

        ext0 = New TriangleMesh
        ext0 = soli.GetTriangleMesh()
        If soli.LastErrorCode Then
            LastErrorCode = soli.LastErrorCode
        Else
            ext0.Reindex()
            ExtrudeOnMesh = ext0
            f = Nothing
            ext0 = Nothing
            soli = Nothing
        End If
    End Function

    ''' <summary>
    ''' Turns control points Pt(1..nj) into a level curve at elevation Quota, sampled from B_Spline.
    ''' The sample count nt = 100·d/scale grows with the control polygon's length d relative to the
    ''' larger side of Bx. It is capped at 1000 and set to 5 when it comes out 0. Example: scale 500
    ''' and d 250 give nt = 50.
    ''' </summary>
    Private Function BSPLine(ByRef Pt() As XY, ByRef nj As Integer, ByRef Quota As Double) As PointList
        Dim pl As New PointList
        Dim P0() As XY
        Dim scale As Double
        Dim d As Double = 0
        Dim j As Integer
        Dim nt As Integer
        Dim ST() As XY

        pl.Model = Triangulator.cEnumModel.tdCurveLevel
        pl.Elevation = Quota

        j = 3

        ReDim P0(nj - 1)
        For i = 1 To nj
            P0(i - 1).X = Pt(i).X
            P0(i - 1).Y = Pt(i).Y
            If i < nj Then d += dist(Pt(i).X, Pt(i).Y, Pt(i + 1).X, Pt(i + 1).Y)
        Next i
        scale = Max(Bx.Max.X - Bx.Min.X, Bx.Max.Y - Bx.Min.Y)
        ' The Double quotient is rounded on assignment to Integer. When d is 0 and scale is
        ' positive, scale/d is infinite, nt becomes 0 and is then set to 5.
        nt = 100 / Math.Abs(scale / d)
        If nt > 1000 Then nt = 1000
        If nt = 0 Then nt = 5
        ReDim ST(nt - 1)
        ' 3 is passed as the second argument, and ST, sized to nt samples beforehand, is filled by
        ' B_Spline.
        B_Spline(Pt, j, ST)
        For i = 0 To nt - 1
            pl.AddVertex(ST(i).X, ST(i).Y, Quota, 0)
        Next i
        ST = Nothing
        P0 = Nothing
        BSPLine = pl
        pl = Nothing
    End Function


    ''' <summary>
    ''' Copies edge Index's stored triangle, its eShared value and its two end vertices into the
    ''' outputs. An index outside 1..EdgeCount leaves the outputs unchanged.
    ''' </summary>
    Public Sub GetEdge(ByRef Index As Integer, ByRef TriA As Integer, ByRef TriB As Integer, ByRef Vertex1 As Integer, ByRef Vertex2 As Integer)
        '**MOVE**
        If Index <= 0 Or Index > EdgeCount Then Exit Sub

        TriA = edges(Index).TriIdx
        TriB = edges(Index).eShared
        Vertex1 = edges(Index).A
        Vertex2 = edges(Index).b
    End Sub

    ''' <summary>
    ''' Passes this mesh to K_GetKriging typed as Object and returns the QuadMesh it gives back.
    ''' </summary>
    Public Function GetKriging() As QuadMesh
        Dim r As Object
        r = Me
        GetKriging = K_GetKriging(r)
    End Function


    ''' <summary>
    ''' Copies every vertex, T included, into a new PointList in vertex order. Extrude and
    ''' ExtrudeOnMesh take its convex hull when no perimeter is given.
    ''' </summary>
    Public Function GetPointList() As PointList
        '**GENERICO**
        Dim i As Integer
        Dim ext As New PointList
        For i = 1 To PointCount
            ext.AddVertex(Vert(i).X, Vert(i).Y, Vert(i).Z, Vert(i).T)
        Next i
        GetPointList = ext
        ext = Nothing
    End Function

    ''' <summary>
    ''' The outputs are the T values of the triangle's three corners. An index outside
    ''' 1..TriangleCount leaves them unchanged.
    ''' </summary>
    Public Sub GetTriangleIndexes(ByRef Index As Integer, ByRef IndexA As Integer, ByRef IndexB As Integer, ByRef IndexC As Integer)
        '**MOVE**
        If Index < 1 Or Index > TriangleCount Then Exit Sub
        IndexA = Tr(Index).A.T
        IndexB = Tr(Index).b.T
        IndexC = Tr(Index).C.T
    End Sub

    ''' <summary>
    ''' The normal is (B−A)×(C−A) scaled to unit length through Div, so corners running
    ''' counterclockwise seen from +Z give a positive nz. Example: A=(0,0,0), B=(1,0,0), C=(0,1,0)
    ''' gives (0,0,1). An out-of-range index leaves the outputs unchanged.
    ''' </summary>
    Public Sub GetTriangleNormal(ByRef Index As Integer, ByRef nx As Double, ByRef ny As Double, ByRef nz As Double)
        '**GENERICO**
        Dim x1 As Double
        Dim y1 As Double
        Dim z1 As Double
        Dim x2 As Double
        Dim y2 As Double
        Dim z2 As Double
        Dim x3 As Double
        Dim y3 As Double
        Dim z3 As Double
        Dim k As Double

        If Index > TriangleCount Then Exit Sub
        If Index <= 0 Then Exit Sub

        x1 = Tr(Index).b.X - Tr(Index).A.X
        y1 = Tr(Index).b.Y - Tr(Index).A.Y
        z1 = Tr(Index).b.Z - Tr(Index).A.Z

        x2 = Tr(Index).C.X - Tr(Index).A.X
        y2 = Tr(Index).C.Y - Tr(Index).A.Y
        z2 = Tr(Index).C.Z - Tr(Index).A.Z

        x3 = y1 * z2 - z1 * y2
        y3 = z1 * x2 - x1 * z2
        z3 = x1 * y2 - y1 * x2

        k = Div(1.0, Math.Sqrt(x3 * x3 + y3 * y3 + z3 * z3))
        nx = x3 * k
        ny = y3 * k
        nz = z3 * k
    End Sub

End Class
