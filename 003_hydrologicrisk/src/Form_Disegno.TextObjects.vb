' Editing support for text boxes on the drawing form: hit-testing a text box (plain or rotated),
' grabbing one of its corners, moving or resizing it, clearing every selection flag and deleting
' what is selected. The text routines share the obj collection, the SelectedText index, the
' SelectedCorner value and the pixel anchor CadFunctions.tmpSx/tmpSy. CheckTextCorner stores in
' that anchor the corner opposite the one grabbed, and ResizeText spans the new box from that
' anchor to the pointer. MoveText offsets the text by the pointer's distance from the same anchor,
' converting between pixels and drawing units through CAD.
Imports Geostru
Imports System.Drawing.Drawing2D
Imports Geostru.Cad_cVector
Imports Geostru.RasterOp
Imports Geostru.Cad_mDefinitions
Imports Geostru.Cad_cLine
Imports Geostru.Cad_Collections
Imports Geostru.Cad_cArc
Imports Geostru.Cad_mRTFPrinting
Imports Geostru.Ribbon
Imports Geostru.Cad_cLabel
Imports Geostru.SharedResources
Imports Geostru.View
Imports Geostru.MNU

Partial Friend Class Form_Disegno

    Inherits Form

    ''' <summary>
    ''' Grip test on obj(SelectedText), done in drawing units, so x and Y are already converted from
    ''' pixels. The corners are checked in a fixed order, bottom-left 1, bottom-right 2, top-right
    ''' 3, top-left 4, and the first corner within the grip box wins. Rotation is ignored here.
    ''' </summary>
    Public Function CheckTextCorner(ByRef x As Double, ByRef Y As Double) As Boolean
        On Error Resume Next
        ' A corner already recorded on the text object ends the call, and it returns False.
        ' Because of On Error Resume Next, a failing lookup also falls through instead of raising.
        If obj(SelectedText).SelectedCorner <> 0 Then Exit Function
        Dim Grip As Double
        Dim xS As Single = CAD.xToPix(x)
        Dim yS As Single = CAD.yToPix(Y)
        'Left Down corner
        SelectedCorner = 0
        If Vb6CadFunctions_Module.OnKnot(CAD, xS, yS) Then
            ' The grip half-size is the drawing distance of 2 pixels at the current zoom, so the
            ' tolerance on screen stays the same at any scale.
            Grip = Math.Abs(CAD.xPixToPt(2) - CAD.xPixToPt(0))
            Dim Ext As Box_Struct
            Dim Corner As Coord, Opposite As Coord
            Ext.Min.x = x - Grip : Ext.Min.Y = Y - Grip : Ext.Max.x = x + Grip : Ext.Max.Y = Y + Grip
            With obj(SelectedText)
                Corner.x = .xOffset : Corner.Y = .yOffset
                Opposite.x = .xOffset + .Width : Opposite.Y = .yOffset + .WholeHeight
                ' Example: xOffset 10, yOffset 5, Width 4, WholeHeight 2 and grip 0.1. A click at
                ' (14.05, 5.02) misses corner 1 at (10,5) but hits corner 2 at (14,5), leaving
                ' Opposite at (10,7).
                If Corner.x >= Ext.Min.x And Corner.x <= Ext.Max.x And Corner.Y >= Ext.Min.Y And Corner.Y <= Ext.Max.Y Then
                    SelectedCorner = 1
                Else
                    'Right Down corner
                    Corner.x = .xOffset + .Width : Corner.Y = .yOffset
                    Opposite.x = .xOffset : Opposite.Y = .yOffset + .WholeHeight
                    If Corner.x >= Ext.Min.x And Corner.x <= Ext.Max.x And Corner.Y >= Ext.Min.Y And Corner.Y <= Ext.Max.Y Then
                        SelectedCorner = 2
                    Else
                        'Right up corner
                        Corner.x = .xOffset + .Width : Corner.Y = .yOffset + .WholeHeight
                        Opposite.x = .xOffset : Opposite.Y = .yOffset
                        If Corner.x >= Ext.Min.x And Corner.x <= Ext.Max.x And Corner.Y >= Ext.Min.Y And Corner.Y <= Ext.Max.Y Then
                            SelectedCorner = 3
                        Else
                            'Left up corner
                            Corner.x = .xOffset : Corner.Y = .yOffset + .WholeHeight
                            Opposite.x = .xOffset + .Width : Opposite.Y = .yOffset
                            If Corner.x >= Ext.Min.x And Corner.x <= Ext.Max.x And Corner.Y >= Ext.Min.Y And Corner.Y <= Ext.Max.Y Then SelectedCorner = 4

                        End If
                    End If
                End If
            End With
            ' The opposite corner, stored in pixels, becomes the fixed anchor that ResizeText
            ' later reads back.
            If SelectedCorner > 0 Then
                CadFunctions.tmpSx = CAD.xToPix(Opposite.x)
                CadFunctions.tmpSy = CAD.yToPix(Opposite.Y)
            End If
        End If
        Return SelectedCorner > 0
    End Function
    ''' <summary>
    ''' Resets every selection state: the text index, the "Sel" flag on each TIN point and on each
    ''' object, and the per-point flags inside selected PointList objects. It then clears the CAD
    ''' control, refreshes it and resets sel to EmptySel.
    ''' </summary>
    Public Sub DeselectAll()
        ClearPts()
        SelectedText = 0
        Dim i As Integer
        For i = 1 To TIN.pt.Count
            If TIN.pt.PointProperty(i, "Sel") = True Then
                TIN.pt.PointProperty(i, "Sel") = False
            End If
        Next i
        For i = 1 To obj.Count
            Dim Idx As Integer
            If obj(i).Sel = True Then
                obj(i).Sel = False
                ' PointList points keep their own "Sel" flags, so clearing the list's flag alone
                ' would leave its points shown as selected.
                If TypeOf obj(i) Is Terrain.PointList Then
                    Dim pl = TryCast(obj(i), Terrain.PointList)
                    For Idx = 1 To pl.Count
                        If pl.PointProperty(Idx, "Sel") = True Then
                            pl.PointProperty(Idx, "Sel") = False
                        End If
                    Next
                End If
            End If

        Next i
        ctl_clear(CAD)
        Vb6CadFunctions_Module.Refresh(CAD)
        sel = EmptySel
    End Sub

    ''' <summary>
    ''' Returns the 1-based index of the first "TXT" object under the point, or 0 when none matches.
    ''' An unrotated text uses its axis-aligned box, and a rotated one is tested as a rotated
    ''' polygon.
    ''' </summary>
    Public Function FindText(ByRef x As Double, ByRef Y As Double) As Integer
        Dim i As Integer
        With obj
            For i = 1 To .Count
                If TypeOf .Item(i) Is cObj_Class Then
                    If .Item(i).Type = "TXT" Then
                        With .Item(i)
                            If .RotationAngle = 0 Then
                                If (x >= .xOffset And x <= .xOffset + .Width) And (Y >= .yOffset And Y <= .yOffset + .WholeHeight) Then
                                    Return i
                                End If
                            ElseIf GoSub_FindRotatedText(x, Y, i) Then
                                Return i
                            End If
                        End With
                    End If
                End If
            Next i
        End With
        Return 0
    End Function
    ''' <summary>
    ''' Builds the text box as a closed 5-vertex polygon, with vertex 5 repeating vertex 1 and index
    ''' 0 unused. It rotates each vertex by RotationAngle about the top-left corner (Min.x, Max.Y),
    ''' then tests the point against the result.
    ''' </summary>
    Private Function GoSub_FindRotatedText(x As Double, y As Double, i As Integer) As Boolean
        Dim rotAngle As Single
        Dim xPoly(5) As Double, yPoly(5) As Double
        Dim Min As Coord, Max As Coord, Pos As Coord, Corner As Coord, PointOfInterest As Coord
        Dim j As Integer
        Dim m As New Cad_cMath
        With obj(i)
            rotAngle = .RotationAngle
            PointOfInterest.x = x : PointOfInterest.Y = y
            Pos.x = .xOffset : Pos.Y = .yOffset
            Corner.x = .xOffset + .Width : Corner.Y = .yOffset + .WholeHeight
            Min.x = Math.Min(Pos.x, Corner.x) : Min.Y = Math.Min(Pos.Y, Corner.Y)
            Max.x = Math.Max(Pos.x, Corner.x) : Max.Y = Math.Max(Pos.Y, Corner.Y)
            xPoly(1) = Min.x : yPoly(1) = Min.Y
            xPoly(2) = Max.x : yPoly(2) = Min.Y
            xPoly(3) = Max.x : yPoly(3) = Max.Y
            xPoly(4) = Min.x : yPoly(4) = Max.Y
            xPoly(5) = Min.x : yPoly(5) = Min.Y
            For j = 1 To 5
                m.RotatePoint(Min.x, Max.Y, xPoly(j), yPoly(j), rotAngle, xPoly(j), yPoly(j))
            Next j
            If m.InsidePoly(xPoly, yPoly, 5, PointOfInterest.x, PointOfInterest.Y) Then
                Return True
            Else
                Return False
            End If
        End With
    End Function
    ''' <summary>
    ''' Drag feedback and commit for moving obj(SelectedText). The offset is the pointer's drawing
    ''' position minus the anchor tmpSx/tmpSy. With Store False only an outline is drawn. With Store
    ''' True the new offsets are written to the object.
    ''' </summary>
    Public Sub MoveText(ByRef x As Single, ByRef Y As Single, Optional ByRef Store As Boolean = False)

        Dim x0 As Double = CAD.xPixToPt(x), y0 As Double = CAD.yPixToPt(Y)
        Dim dx As Double = x0 - CAD.xPixToPt(CSng(CadFunctions.tmpSx))
        Dim dY As Double = y0 - CAD.yPixToPt(CadFunctions.tmpSy)
        Dim SingleX As Double, SingleY As Double, SingleX1 As Double, SingleY1 As Double, rotAngle As Single
        rotAngle = obj(SelectedText).RotationAngle
        If rotAngle = 0.0F Then
            With obj(SelectedText)
                SingleX = dx + .xOffset : SingleY = dY + .yOffset
                SingleX1 = SingleX + .Width : SingleY1 = SingleY + .WholeHeight
                ' When committing, only the origin changes, and Width and WholeHeight are kept.
                If Store Then
                    .xOffset = SingleX : .yOffset = SingleY
                Else
                    ' The preview works in pixel coordinates, so all four edges are converted
                    ' before the rectangle is drawn.
                    SingleX = CAD.xToPix(CSng(SingleX))
                    SingleX1 = CAD.xToPix(CSng(SingleX1))
                    SingleY = CAD.yToPix(CSng(SingleY))
                    SingleY1 = CAD.yToPix(CSng(SingleY1))
                    CAD.dwPolyGon(New Double() {SingleX, SingleX, SingleX1, SingleX1}, New Double() {SingleY, SingleY1, SingleY1, SingleY}, 4, Color.Black, Color.Transparent, "")
                End If
            End With
        Else
            GoSub_RotatedText(rotAngle, dx, dY, Store)
        End If
    End Sub
    ''' <summary>
    ''' Rotated-text version of MoveText. The moved box is rotated about its top-left corner (Pos.x,
    ''' Corner.Y), which matches the pivot GoSub_FindRotatedText uses for hit-testing. The angle is
    ''' reread from the object, overwriting the value passed in.
    ''' </summary>
    Private Sub GoSub_RotatedText(ByRef angle As Single, ByRef x0 As Double, ByRef y0 As Double, ByRef Store As Boolean)
        Dim m As New Cad_cMath, xPoly(5) As Double, yPoly(5) As Double, Min As Coord, Max As Coord, 'relative min max
            Corner As Coord, Pos As Coord, i As Integer, xPos As Double, yPos As Double 'corners
        With obj(SelectedText)
            angle = .RotationAngle
            Pos.x = x0 + .xOffset : Pos.Y = y0 + .yOffset
            If Store Then
                .xOffset = Pos.x : .yOffset = Pos.Y
            Else
                Corner.x = Pos.x + .Width : Corner.Y = Pos.Y + .WholeHeight
                Min.x = Math.Min(Pos.x, Corner.x) : Min.Y = Math.Min(Pos.Y, Corner.Y)
                Max.x = Math.Max(Pos.x, Corner.x) : Max.Y = Math.Max(Pos.Y, Corner.Y)
                xPoly(1) = Min.x : yPoly(1) = Min.Y
                xPoly(2) = Max.x : yPoly(2) = Min.Y
                xPoly(3) = Max.x : yPoly(3) = Max.Y
                xPoly(4) = Min.x : yPoly(4) = Max.Y
                xPoly(5) = Min.x : yPoly(5) = Min.Y
                For i = 1 To 5
                    m.RotatePoint(Pos.x, Corner.Y, xPoly(i), yPoly(i), angle, xPoly(i), yPoly(i))
                    xPoly(i) = CAD.xToPix(CSng(xPoly(i))) : yPoly(i) = CAD.yToPix(CSng(yPoly(i)))
                    ' Segments join consecutive rotated vertices, and vertex 5 closes the outline
                    ' back to vertex 1, giving four edges.
                    If i > 1 Then CAD.dwLine(xPos, yPos, xPoly(i), yPoly(i), Color.Black, DashStyle.Solid)
                    xPos = xPoly(i) : yPos = yPoly(i)
                Next i
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sets the text box to the rectangle between the pointer and the anchor that CheckTextCorner
    ''' stored. Min/Max normalise the box, so dragging past the anchor still gives a positive size.
    ''' Example: anchor (10,7) and pointer (15,4) give xOffset 10, yOffset 4, Width 5 and
    ''' WholeHeight 3.
    ''' </summary>
    Public Sub ResizeText(ByRef x As Single, ByRef Y As Single)
        Dim x0 As Double = CAD.xPixToPt(x)
        Dim x1 As Double = CAD.xPixToPt(CSng(CadFunctions.tmpSx))
        Dim y0 As Double = CAD.yPixToPt(Y)
        Dim y1 As Double = CAD.yPixToPt(CadFunctions.tmpSy)
        Dim Ext As Box_Struct
        Ext.Min.x = Math.Min(x0, x1) : Ext.Max.x = Math.Max(x0, x1)
        Ext.Min.Y = Math.Min(y0, y1) : Ext.Max.Y = Math.Max(y0, y1)
        With obj(SelectedText)
            .xOffset = Ext.Min.x : .yOffset = Ext.Min.Y
            .Width = Math.Abs(Ext.Max.x - Ext.Min.x)
            .WholeHeight = Math.Abs(Ext.Max.Y - Ext.Min.Y)
        End With
    End Sub
    ''' <summary>
    ''' Deletes according to the kind in sel.obj. Points and triangles are removed from TIN, with
    ''' bounds or indexes rebuilt afterwards, and lines, texts and splines are removed from obj.
    ''' Each branch then clears the selection and redraws.
    ''' </summary>
    Public Sub DeleteSelection()
        Select Case sel.obj
            Case "PT"
                TIN.pt.RemovePoint(sel.idx)
                TIN.pt.UpdateBounds()
                DeselectAll()
                Redraw1()
            ' Lines and texts are located by sel.idxc, while points, triangles and splines use
            ' sel.idx.
            Case "LN", "TX"
                obj.Remove(sel.idxc)
                DeselectAll()
                Redraw1()
            Case "TR"
                TIN.tr.RemoveTriangle(sel.idx)
                TIN.tr.Reindex()
                DeselectAll()
                Redraw1()
            Case "SPL"
                obj.Remove(sel.idx)
                DeselectAll()
                Redraw1()
        End Select

        ' With no single kind recorded, every object flagged Selected and every TIN point whose
        ' "Selected" property is True is removed instead.
        If sel.obj = "" Then
            Dim a As Integer = obj.Count
            Dim p As Integer = 0
            Dim q As Boolean
            ' Removing shifts later items down, so p steps back to recheck the same slot and the
            ' bound a shrinks. Example: four items with items 2 and 3 selected are removed one
            ' after another, and item 4 is still tested.
            Do Until p = a
                p = p + 1
                If obj(p).Selected Then
                    q = True : obj.Remove(p) : p = p - 1 : a = a - 1
                End If
            Loop
            a = TIN.pt.Count : p = 0
            Do Until p = a
                p = p + 1
                If TIN.pt.PointProperty(p, "Selected") = True Then
                    q = True : TIN.pt.RemovePoint(p) : p = p - 1 : a = a - 1
                End If
            Loop
            ' The redraw runs only if at least one item was removed.
            If q = True Then Redraw1()
        End If
    End Sub
    ''' <summary>
    ''' Hit test for non-PointList objects around (x, Y). Grip arrives in pixels and becomes a
    ''' square box in drawing units. The result is the FindObj return variable, which starts False
    ''' and is passed to GoSub_Test along with the box for every object. The loop never stops early.
    ''' </summary>
    Public Function FindObj(ByRef x As Double, ByRef Y As Double, ByRef Grip As Double) As Boolean

        Dim m As New Cad_cMath
        With CAD
            Dim GripPt As Double = Math.Abs(.xPixToPt(CSng(Grip)) - (.xPixToPt(0)))
            Dim Ext As Box_Struct 'bounding box
            Ext.Min.x = x - GripPt : Ext.Max.x = x + GripPt
            Ext.Min.Y = Y - GripPt : Ext.Max.Y = Y + GripPt
            Dim Corner As Coord, i As Integer
            For i = 1 To obj.Count
                ' PointList entries are skipped because the cast to cObj_Class below applies only
                ' to the other objects.
                If TypeOf obj(i) Is Terrain.PointList Then GoTo NxPl
                Dim o As cObj_Class = CType(obj(i), cObj_Class)
                GoSub_Test(o, Corner.x, Corner.Y, x, Y, FindObj, i, Ext)
NxPl:
            Next i
        End With
    End Function


End Class
