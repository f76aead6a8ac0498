' Hit-tests, highlights, previews and moves the current selection on the drawing form. The shared
' sel structure links these steps. It holds the selected kind in obj, a vertex or item index in
' idx (-1 means the whole object) and the collection index in idxc. GoSub_Test fills sel,
' DrawSelection and DrawSelections read it to draw markers, and MoveObj applies the pointer
' displacement to the item it names. AnimateMove previews a drag as an outline of Module_Pub.Pts,
' offset by the distance from CadFunctions.tmpSx/tmpSy to tmpBx/tmpBy.
Option Strict Off
Option Explicit On

Imports I3DSurfaces = Geostru.xDirectCad.GeoStruCad.Interface2D3D.I3DSurface
Imports System.Drawing.Drawing2D
Imports Geostru.xDirectCad.GeoStruCad
Imports Geostru.xDirectCad.GeoStruCad.Objects
Imports Geostru.xDirectCad.Canvas

Partial Friend Class Form_Disegno
    Inherits Form

#Region "FIELDS"

#End Region
    ''' <summary>
    ''' Only the two listed class types are tested. The first uses a scale of 1 and the second uses
    ''' ScaX/ScaY; sx and sy are ByRef, so the caller sees them. A hit is either a corner inside box
    ''' b or the point (x,y) inside the scaled rectangle. On a hit, findObj is set and i is stored
    ''' in sel.idxc; otherwise nothing changes.
    ''' </summary>
    Private Sub GoSub_Test(ByRef tp As cObj_Class, ByRef sx As Double, ByRef sy As Double, ByRef x As Double, ByRef y As Double, ByRef findObj As Boolean, ByRef i As Integer, ByRef b As Module_Grafica.Box_Struct)
        Select Case tp.ClassType
            Case aq.gk(96923), aq.gk(96933)
                If tp.ClassType = aq.gk(96923) Then
                    sx = 1
                    sy = 1
                Else
                    sx = tp.ScaX
                    sy = tp.ScaY
                End If
                ' Reset to -1 so that, if no corner falls in b, the hit counts as a whole-object
                ' hit and MoveObj will translate the object instead of dragging a vertex.
                sel.idx = -1
                GoSub_TestKnot(tp, sx, sy, b)
                If sel.idx > -1 Or (x >= tp.XPos And x <= tp.XPos + tp.Width * sx And y >= tp.YPos And y <= tp.YPos + tp.Height * sy) Then
                    findObj = True
                    sel.coll = aq.gk(96937)
                    sel.obj = tp.ClassType
                    sel.idxc = i
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Corners are numbered from the origin: 1=(XPos,YPos), 2=right/top, 3=opposite, 4=left/bottom,
    ''' and slot 0 is unused. For example, XPos=10, Width=5 and sx=2 give a right edge of 20. The
    ''' first corner inside b wins, with inclusive bounds.
    ''' </summary>
    Private Sub GoSub_TestKnot(ByRef tp As cObj_Class, ByRef sx As Double, ByRef sy As Double, ByRef b As Module_Grafica.Box_Struct)
        Dim Pt(4) As Module_Grafica.Coord
        Dim i As Integer
        Pt(1).x = tp.XPos
        Pt(1).y = tp.YPos
        Pt(3).x = tp.XPos + tp.Width * sx
        Pt(3).y = tp.YPos + tp.Height * sy
        Pt(2).x = Pt(3).x
        Pt(2).y = Pt(1).y
        Pt(4).x = Pt(1).x
        Pt(4).y = Pt(3).y
        For i = 1 To 4
            If Pt(i).x >= b.Min.x And Pt(i).x <= b.Max.x And Pt(i).y >= b.Min.y And Pt(i).y <= b.Max.y Then
                sel.idx = i
                Exit Sub
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Draws markers for the kind in sel.obj, using Prop_SelColor as a temporary foreground colour.
    ''' Only the triangle branch converts coordinates with xToPix/yToPix before drawing.
    ''' </summary>
    Public Sub DrawSelection()

        Dim coor(3) As Module_Grafica.Coord
        Dim i As Integer
        Dim Radius As Double
        Dim raSel As Double
        Dim x As Single, y As Single
        Dim fcolore As Integer
        ' Saved as an OLE integer so the original colour can be restored when drawing ends.
        fcolore = ColorTranslator.ToOle(P.ForeColor)
        P.ForeColor = ColorTranslator.FromOle(Prop_SelColor)

        Radius = 4
        raSel = 4
        Select Case sel.obj
            Case aq.gk(96809)
                Module_Triangulator.TIN.pt.GetPoint(sel.idx, coor(1).x, coor(1).y, coor(1).z)
                x = coor(1).x
                y = coor(1).y
                CAD.dwPoint(x, y, P.ForeColor, Radius, GCadPoint.ShapeAspect.ptCircle, False)
            Case aq.gk(96836), aq.gk(96840)
                For i = 1 To tmPt.Count
                    tmPt.GetPoint(i, coor(1).x, coor(1).y, coor(1).z)
                    x = coor(1).x
                    y = coor(1).y
                    ' Every point of tmPt gets an outlined square with half-side raSel. For
                    ' example, point (100,50) gives a square from (96,46) to (104,54).
                    CAD.dwPolyLine(New Double() {x - raSel, x - raSel, x + raSel, x + raSel}, New Double() {y - raSel, y + raSel, y + raSel, y - raSel}, 4, P.ForeColor).ClosePolygon()
                    ' The vertex at sel.idx is also filled, so it stands out from the others.
                    If i = sel.idx Then
                        CAD.dwPolyGon(New Double() {x - raSel, x - raSel, x + raSel, x + raSel}, New Double() {y - raSel, y + raSel, y + raSel, y - raSel}, 4, Color.Transparent, P.ForeColor)
                    End If
                Next i
            Case aq.gk(96844), aq.gk(96864)
                Dim tx As Double, ty As Double
                Dim x0 As Double, y0 As Double
                ' Joins Pts(1..4) in order, and the line after the loop closes the outline back to
                ' the first point (x0,y0).
                For i = 1 To 4
                    coor(1).x = Module_Pub.Pts(i).x
                    coor(1).y = Module_Pub.Pts(i).y
                    x = coor(1).x
                    y = coor(1).y
                    If i = 1 Then
                        tx = x
                        ty = y
                        x0 = x
                        y0 = y
                    Else
                        CAD.dwLine(tx, ty, x, y, P.ForeColor)
                        tx = x
                        ty = y
                    End If
                Next i
                Call CAD.dwLine(tx, ty, x0, y0, P.ForeColor)
                For i = 1 To 4
                    coor(1).x = Module_Pub.Pts(i).x
                    coor(1).y = Module_Pub.Pts(i).y
                    x = coor(1).x
                    y = coor(1).y
                    ' Each corner gets a filled square with half-side Radius*0.5 = 2.
                    Call CAD.dwPolyGon(New Double() {x - Radius * 0.5, x - Radius * 0.5, x + Radius * 0.5, x + Radius * 0.5}, New Double() {y - Radius * 0.5, y + Radius * 0.5, y + Radius * 0.5, y - Radius * 0.5}, 4, P.ForeColor, P.ForeColor)
                Next i
            Case aq.gk(96868)
                ' Here sel.idx is a triangle index, and its three vertices fill coor(0..2).
                Module_Triangulator.TIN.tr.GetTriangle(sel.idx, coor(0).x, coor(0).y, coor(0).z, coor(1).x, coor(1).y, coor(1).z, coor(2).x, coor(2).y, coor(2).z)
                For i = 0 To 2
                    x = CAD.xToPix(coor(i).x)
                    y = CAD.yToPix(coor(i).y)
                    CAD.dwPolyGon(New Double() {x - Radius, x - Radius, x + Radius, x + Radius}, New Double() {y - Radius, y + Radius, y + Radius, y - Radius}, 4, Color.Transparent, P.ForeColor)
                Next i
        End Select
        P.ForeColor = ColorTranslator.FromOle(fcolore)

    End Sub
    ''' <summary>
    ''' Backs up sel, then points sel at each flagged TIN point and each selected item in obj,
    ''' calling DrawSelection for each. An item matching none of the ClassType checks keeps the
    ''' sel.obj value from the previous iteration.
    ''' </summary>
    Public Sub DrawSelections()
        Dim i As Integer
        Dim sel1 As sel_type
        sel1 = sel
        With Module_Triangulator.TIN
            For i = 1 To .pt.Count
                If CBool(.pt.PointProperty(i, aq.gk(96880))) Then
                    sel.obj = aq.gk(96894)
                    sel.idx = i
                    DrawSelection()
                End If
            Next i
        End With

        With obj
            For i = 1 To .Count
                If CBool(.Item(i).selected) Then
                    If TypeOf obj(i) Is Terrain.PointList Then
                        ' DrawSelection's point-list branch reads tmPt, so it must be set before
                        ' that call.
                        tmPt = obj(i)
                        sel.obj = aq.gk(96651)
                    Else
                        If .Item(i).ClassType = aq.gk(96665) Then
                            sel.obj = aq.gk(96670)
                        End If
                        If .Item(i).ClassType = aq.gk(96674) Then
                            sel.obj = aq.gk(96678)
                        End If
                        If .Item(i).ClassType = aq.gk(96682) Then
                            sel.obj = aq.gk(96682)
                        End If
                    End If
                    DrawSelection()
                End If
            Next i
        End With
        ' Restoring sel keeps this drawing pass from changing the real selection.
        sel = sel1
    End Sub
    ''' <summary>
    ''' Returns Nothing for kinds not listed.
    ''' </summary>
    Private Function GetSelectedObj() As Object
        GetSelectedObj = Nothing
        Select Case sel.obj
            Case aq.gk(96686)
                GetSelectedObj = Module_Triangulator.TIN.pt
            Case aq.gk(96698), aq.gk(96702)
                GetSelectedObj = obj(sel.idxc)
            Case aq.gk(96706), aq.gk(96710)
                GetSelectedObj = obj(sel.idxc)
        End Select
    End Function
    ''' <summary>
    ''' Wraps the preview in DrawMode 6 and resets it to 13 afterwards. The delta is computed in
    ''' world units, e.g. if the start pixel maps to 10 and the current pixel to 13, Delta.x = 3.
    ''' </summary>
    Public Sub AnimateMove(ByRef x As Single, ByRef Y As Single)
        Dim Delta As Module_Grafica.Coord
        Delta = New Module_Grafica.Coord
        DrawMode(P, 6)
        Delta.x = CAD.xPixToPt(CadFunctions.tmpBx) - CAD.xPixToPt(CadFunctions.tmpSx)
        Delta.y = CAD.yPixToPt(CadFunctions.tmpBy) - CAD.yPixToPt(CadFunctions.tmpSy)

        GoSub_Draw(Delta, x, Y)

        DrawMode(P, 13) 'reset drawmode to default
    End Sub
    ''' <summary>
    ''' Runs npt+1 steps, and the last step reuses Pts(1) to close the shape, so npt=4 yields four
    ''' segments. Each segment is created with dwLine and then removed from the drawing with
    ''' RemoveLastObject. The returned line objects are collected and handed to dwTempLines for
    ''' temporary display.
    ''' </summary>
    Private Sub GoSub_Draw(ByRef v1 As Module_Grafica.Coord, x As Single, y As Single)
        Dim i As Integer, c As Module_Grafica.Coord, VX As Double, VY As Double
        Dim coll As List(Of GCadLine) = New List(Of GCadLine)()

        For i = 1 To Module_Pub.npt + 1
            If i = Module_Pub.npt + 1 Then
                c.x = Module_Pub.Pts(1).x + v1.x
                c.y = Module_Pub.Pts(1).y + v1.y
            Else
                c.x = Module_Pub.Pts(i).x + v1.x
                c.y = Module_Pub.Pts(i).y + v1.y
            End If

            If i = 1 Then
                VX = c.x
                VY = c.y
            Else
                coll.Add(CAD.dwLine(VX, VY, c.x, c.y, P.ForeColor))
                CAD.RemoveLastObject()
                VX = c.x
                VY = c.y
            End If
        Next


        P.dwTempLines(coll)

    End Sub
    ''' <summary>
    ''' Ord_x/Ord_y give the pointer position in world units and dX/dY give the drag start, so their
    ''' difference is the translation. When sel.idx is -1 the whole object moves; otherwise only
    ''' vertex sel.idx is moved.
    ''' </summary>
    Public Sub MoveObj(ByRef x As Single, ByRef Y As Single)

        Dim Ord_x As Double, Ord_y As Double
        Dim diffx As Double, diffy As Double
        Dim dX As Double, dY As Double
        Ord_x = CAD.xPixToPt(x)
        Ord_y = CAD.yPixToPt(Y)

        dX = CAD.xPixToPt(CadFunctions.tmpSx)
        dY = CAD.yPixToPt(CadFunctions.tmpSy)


        Select Case sel.obj
            Case aq.gk(96714)
                With Module_Triangulator.TIN.pt
                    .ChangePoint(sel.idx, Ord_x, Ord_y)
                End With
            Case aq.gk(96718), aq.gk(96722)
                If sel.idx = -1 Then
                    obj(sel.idxc).Translate((Ord_x - dX), (Ord_y - dY), 0)
                Else
                    obj(sel.idxc).ChangePoint(sel.idx, Ord_x, Ord_y)
                End If
            Case aq.gk(96726), aq.gk(96730)
                With obj(sel.idxc)
                    If sel.idx = -1 Then
                        ' For these items, x1,y1 is the origin and x2,y2 are the extents, so
                        ' moving the whole object shifts only the origin.
                        .x1 += Ord_x - dX
                        .y1 += Ord_y - dY
                    Else
                        ' Only the first of the two kinds supports corner dragging; for the other,
                        ' a vertex drag changes nothing.
                        If sel.obj = aq.gk(96726) Then
                            Select Case sel.idx
                                ' The opposite corner stays at (x1+x2, y1+y2). For example, with
                                ' x1=10, x2=5 and a drag to 8: diffx=|15-8|=7, x1=8 and x2=7, so
                                ' the right edge stays at 15.
                                Case 1
                                    diffx = Math.Abs((.x1 + .x2) - Ord_x)
                                    diffy = Math.Abs((.y1 + .y2) - Ord_y)
                                    .x1 = Ord_x
                                    .y1 = Ord_y
                                    .y2 = diffy
                                    .x2 = diffx
                                ' The right edge follows the pointer. With the edge at 15 and the
                                ' pointer at 18, diffx=-3 and x2 grows by 3. The bottom edge y1+y2
                                ' stays fixed while y1 moves.
                                Case 2
                                    diffx = (.x1 + .x2) - Ord_x
                                    diffy = Math.Abs((.y1 + .y2) - Ord_y)
                                    .x2 -= diffx
                                    .y2 = diffy
                                    .y1 = Ord_y
                                ' The corner opposite the origin changes only the extents; x1 and
                                ' y1 stay put.
                                Case 3
                                    diffx = (.x1 + .x2) - Ord_x
                                    diffy = (.y1 + .y2) - Ord_y
                                    .x2 -= diffx
                                    .y2 -= diffy
                                ' This mirrors corner 2 on the other axis: x1 moves to the
                                ' pointer, x2 keeps the right edge fixed, and y2 follows the
                                ' pointer.
                                Case 4
                                    diffx = Math.Abs((.x1 + .x2) - Ord_x)
                                    diffy = (.y1 + .y2) - Ord_y
                                    .x2 = diffx
                                    .y2 -= diffy
                                    .x1 = Ord_x
                            End Select
                        End If
                    End If
                End With
        End Select
        ' Runs after every case so the derived data and the screen reflect the edit.
        Call FillLocalData()
        Call Redraw1()
    End Sub
End Class
