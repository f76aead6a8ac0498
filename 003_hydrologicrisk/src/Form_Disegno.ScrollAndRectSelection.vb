Partial Friend Class Form_Disegno
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills Pts with the corners of the selected box object, numbered as GoSub_TestKnot numbers
    ''' them (1 origin, 2 right, 3 opposite, 4 top), so the handles and previews follow it.
    ''' </summary>
    Private Sub FillLocalData()
        ClearPts()
        If sel.idxc < 1 OrElse sel.idxc > obj.Count OrElse Not TypeOf obj(sel.idxc) Is cObj_Class Then Exit Sub
        Dim o As cObj_Class = obj(sel.idxc)
        Dim sx As Double = 1, sy As Double = 1
        If o.ClassType <> aq.gk(96923) Then sx = o.ScaX : sy = o.ScaY
        AddPoint(o.XPos, o.YPos, 0)
        AddPoint(o.XPos + o.Width * sx, o.YPos, 0)
        AddPoint(o.XPos + o.Width * sx, o.YPos + o.Height * sy, 0)
        AddPoint(o.XPos, o.YPos + o.Height * sy, 0)
    End Sub

    ''' <summary>
    ''' Marks as selected the points and the objects that lie wholly in the rectangle dragged
    ''' between the two pixel corners.
    ''' </summary>
    Private Sub SelectByRect(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        Dim b As Box_Struct
        b.Min.x = Math.Min(CAD.xPixToPt(x1), CAD.xPixToPt(x2)) : b.Max.x = Math.Max(CAD.xPixToPt(x1), CAD.xPixToPt(x2))
        b.Min.Y = Math.Min(CAD.yPixToPt(y1), CAD.yPixToPt(y2)) : b.Max.Y = Math.Max(CAD.yPixToPt(y1), CAD.yPixToPt(y2))
        If b.Max.x - b.Min.x <= 0 Or b.Max.Y - b.Min.Y <= 0 Then Exit Sub
        Dim x As Double, y As Double, z As Double
        For i As Integer = 1 To TIN.pt.Count
            TIN.pt.GetPoint(i, x, y, z)
            If x >= b.Min.x And x <= b.Max.x And y >= b.Min.Y And y <= b.Max.Y Then TIN.pt.PointProperty(i, "Selected") = True
        Next
        For i As Integer = 1 To obj.Count
            If TypeOf obj(i) Is cObj_Class Then
                Dim o As cObj_Class = obj(i)
                If o.XPos >= b.Min.x And o.XPos + o.Width <= b.Max.x And o.YPos >= b.Min.Y And o.YPos + o.Height <= b.Max.Y Then o.Selected = True
            End If
        Next
        Redraw1()
    End Sub

    ''' <summary>
    ''' Puts the scroll bars where the centre of the view lies within the drawing extents.
    ''' </summary>
    Private Sub SetScrollBars()
        Dim w As Double = dExt.Max.x - dExt.Min.x, h As Double = dExt.Max.Y - dExt.Min.Y
        If w <= 0 Or h <= 0 Then Exit Sub
        Dim cx As Double = CAD.xPixToPt(P.ClientSize.Width / 2), cy As Double = CAD.yPixToPt(P.ClientSize.Height / 2)
        HS.Value = CInt(Math.Max(HS.Minimum, Math.Min(HS.Maximum, HS.Minimum + (cx - dExt.Min.x) / w * (HS.Maximum - HS.Minimum))))
        VS.Value = CInt(Math.Max(VS.Minimum, Math.Min(VS.Maximum, VS.Minimum + (dExt.Max.Y - cy) / h * (VS.Maximum - VS.Minimum))))
    End Sub
End Class
