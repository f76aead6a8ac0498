' Geometry and color helpers: distance, angle, rotation about a base point, segment intersection
' and point-in-polygon tests, most of them handing off to shared module routines. The class also
' holds a gradient color table that CreateGradateColors fills and GetGradateColor reads, so the
' table must be built before any lookup; until then every lookup returns 0.
Option Strict Off
Option Explicit On

Public Class Cad_cMath

    ''' <summary>
    ''' Bounds 0 to 256 give 257 entries, so UBound is 256.
    ''' </summary>
    Private ColorRange(256) As Integer
    Public Sub New()
    End Sub

    Friend Function Dist(x1 As Double, y1 As Double, x2 As Double, y2 As Double) As Double
        Return Math.Sqrt(((x2 - x1) ^ 2) + ((y2 - y1) ^ 2))
    End Function

    Friend Function GetAngle(x1 As Double, y1 As Double, x2 As Double, y2 As Double) As Double
        GetAngle = cAngle2(x1, y1, x2, y2)
    End Function

    Friend Sub RotatePoint(xBase As Double, yBase As Double, x As Double, y As Double, Angle As Single, ByRef xRet As Double, ByRef yRet As Double)
        Dim p As New Coord
        'traslo il punto in modo da averlo nella stessa origine del C.O.
        p.x = x - xBase
        p.Y = y - yBase
        p = Ruota(p, Angle)
        'ritrasformo il punto nel C.O. originale
        xRet = p.x + xBase
        yRet = p.Y + yBase
    End Sub

    Friend Sub CreateGradateColors(BackColor As Integer, ForeColor As Integer)
        Dim i As Integer
        Dim StepR As Double
        Dim StepG As Double
        Dim StepB As Double
        Dim RB As Double
        Dim GB As Double
        Dim BB As Double
        Dim RF, GF, BF As Double
        ' Channels are split as in RGB(): red is the low byte, green bits 8–15, blue bits 16–23.
        RB = BackColor And &HFF&
        GB = (BackColor And &HFF00&) \ &H100&
        BB = (BackColor And &HFF0000) \ &H10000
        RF = ForeColor And &HFF&
        GF = (ForeColor And &HFF00&) \ &H100&
        BF = (ForeColor And &HFF0000) \ &H10000
        ' Each step is the channel difference divided by 256; black to white gives about 0.996 per
        ' step.
        StepR = (RF - RB) / UBound(ColorRange)
        StepG = (GF - GB) / UBound(ColorRange)
        StepB = (BF - BB) / UBound(ColorRange)
        ' Each channel advances before it is stored, so entry 0 is already one step from
        ' BackColor. The clamps keep every channel within 0–255.
        For i = 0 To UBound(ColorRange)
            RB = RB + StepR
            GB = GB + StepG
            BB = BB + StepB
            If RB > 255 Then RB = 255
            If GB > 255 Then GB = 255
            If BB > 255 Then BB = 255
            If RB < 0 Then RB = 0
            If GB < 0 Then GB = 0
            If BB < 0 Then BB = 0
            ColorRange(i) = RGB(RB, GB, BB)
        Next
    End Sub

    Friend Function GetGradateColor(idx As Short) As Integer
        ' An index outside 0–256 returns the Integer default, 0.
        If idx >= 0 And idx <= 256 Then
            GetGradateColor = ColorRange(idx)
        End If
    End Function

    Friend Function CheckIntersection(x1 As Double, y1 As Double, x2 As Double, y2 As Double,
                                     x3 As Double, y3 As Double, x4 As Double, y4 As Double) As Boolean
        Return SEGMENT_INTERSECT(x1, y1, x2, y2, x3, y3, x4, y4)
    End Function

    Friend Function InsidePoly(x() As Double, y() As Double, nv As Integer, xp As Double, yp As Double) As Boolean
        Dim p(nv - 1) As Module_Grafica.Coord
        Dim i As Integer
        ' x and y are read from index 1 to nv and copied into the 0-based p.
        For i = 1 To nv
            p(i - 1).x = x(i)
            p(i - 1).Y = y(i)
        Next i
        ' INSIDEP receives the last index of p, not the vertex count.
        Dim nvi As Short = nv - 1
        Return INSIDEP(p, nvi, xp, yp) > 1
    End Function
End Class
