' Plane-geometry helpers that work on separate coordinates or on Module_Grafica.Coord points:
' distances, direction angles, intersection codes for lines and segments, a point-in-polygon test,
' perpendicular offsets and feet, and inserting a vertex into parallel coordinate arrays. Angles
' come in three conventions: Ang gives radians counter-clockwise from +x, CalcolaAngolo and Ruota
' work in degrees, and cAngle2 gives degrees clockwise from +x. Perpend2 and Perpend3 chain
' CalcolaAngolo, Ruota and Rad, and InsertPt builds on Perpend3, PntOnLine and Dist. The only
' shared state is the field Angle, which INSIDEP resets and then sums on each call.
Option Explicit On
Imports System.Math
Module Module_Math

    ''' <summary>
    ''' Sentinel for running minimum and maximum searches: InsertPt seeds its nearest-distance and
    ''' its x-extent searches with it, so the first real value always replaces it.
    ''' </summary>
    Public Const BIG As Double = 1.0E+30

    ''' <summary>
    ''' Running sum for INSIDEP, cleared at the start of each of its calls. Ang and Rad have
    ''' parameters with the same name, so inside them the name means the parameter and not this
    ''' field.
    ''' </summary>
    Private Angle As Double

    ''' <summary>
    ''' The parameters are Object, so the arithmetic is late-bound; for example (0,0) and (3,4) give
    ''' Sqrt(9 + 16) = 5.
    ''' </summary>
    Public Function Dist(ByRef x1 As Object, ByRef y1 As Object, ByRef x2 As Object, ByRef y2 As Object) As Double
        'Calcola la distanza euclidea tra due punti
        Dist = Sqrt((x1 - x2) ^ 2 + (y1 - y2) ^ 2)
    End Function

    ''' <summary>
    ''' Writes to Angle the direction from PA to PB in radians, counter-clockwise from +x, from 0 up
    ''' to but not including 2π. Example: PA (0,0) and PB (-1,-1) give Atan(1) = π/4, and the
    ''' third-quadrant rule turns it into π + π/4 = 5π/4.
    ''' </summary>
    Public Sub Ang(ByRef PAx As Single, ByRef PAy As Single, ByRef PBx As Single, ByRef PBy As Single, ByRef Angle As Single)
        'Calcola l'angolo che deve fare il punto PAn per stare nell'angolo Angle
        Dim dxa As Single, dya As Single, dxb As Single, dyb As Single
        dxa = 0
        dya = 0
        dxb = PBx - PAx
        dyb = PBy - PAy
        dxb = dxb - dxa
        dyb = dyb - dya
        ' -10 means "not yet set", because every result is non-negative; the general case runs
        ' only if no axis case replaced it. When PA equals PB both axis tests fire, and the second
        ' one leaves π.
        Angle = -10
        'Casi particolari
        If dxb = 0 Then
            If dyb > 0 Then Angle = PI / 2 Else Angle = 1.5 * PI
        End If
        If dyb = 0 Then
            If dxb > 0 Then Angle = 0 Else Angle = PI
        End If
        'Caso normale
        If Angle = -10 Then
            ' Atan of the absolute ratio gives a first-quadrant reference angle, and the three
            ' rules reflect it into quadrants two, three and four. dxb is non-zero here because
            ' the vertical case has already set Angle.
            Angle = Atan(Abs(dyb / dxb))
            If dxb < 0 And dyb > 0 Then Angle = PI - Angle
            If dxb < 0 And dyb < 0 Then Angle = PI + Angle
            If dxb > 0 And dyb < 0 Then Angle = 2 * PI - Angle

        End If
    End Sub
    'MATRICE SARRUS per intersezioni rette
    'Vedi Geometrica

    Public Sub Intersezionirette(ByRef Ax As Double, _
                    ByRef Ay As Double, _
                    ByRef Bx As Double, _
                    ByRef By As Double, _
                    ByRef Cx As Double, _
                    ByRef Cy As Double, _
                    ByRef Dx As Double, _
                    ByRef Dy As Double, _
                    ByRef Px As Double, _
                    ByRef Py As Double, _
                    ByRef R As Single, _
                    ByRef s As Single)

        'interessa solo R
        R = -1
        ' R and s are the parameters along AB and CD. Both stay -1, and Px and Py are left
        ' untouched, when the denominator is zero (parallel lines or a zero-length segment).
        s = -1
        If (Bx - Ax) * (Dy - Cy) - (By - Ay) * (Dx - Cx) <> 0 Then

            ' Worked case: A(0,0), B(2,0), C(1,-1), D(1,1) give a denominator of 2·2 − 0·0 = 4, R
            ' = (1·0 − (−1)·2)/4 = 0.5 and s = (1·2 − (−1)·0)/4 = 0.5, so P = (1,0). When R and s
            ' both lie in 0 to 1, the crossing is on both segments.
            R = ((Ay - Cy) * (Dx - Cx) - (Ax - Cx) * (Dy - Cy)) / ((Bx - Ax) * (Dy - Cy) - (By - Ay) * (Dx - Cx))
            s = ((Ay - Cy) * (Bx - Ax) - (Ax - Cx) * (By - Ay)) / ((Bx - Ax) * (Dy - Cy) - (By - Ay) * (Dx - Cx))

            Px = Ax + R * (Bx - Ax)
            Py = Ay + R * (By - Ay)
        End If

    End Sub

    ''' <summary>
    ''' Intersects the lines through segments ra and rb and reports the result in Jinterno: 1 if the
    ''' crossing lies within ra only, 2 if within rb only, 3 if within both, 0 if within neither, 4
    ''' for coincident lines and 5 for separate parallel lines. x and Y receive the crossing for
    ''' codes 0 to 3 and are left unchanged for 4 and 5.
    ''' </summary>
    Public Sub Inters1(
                   ByRef raSx As Double,
                   ByRef raSy As Double,
                   ByRef raDx As Double,
                   ByRef raDy As Double,
                   ByRef rbSx As Double,
                   ByRef rbSy As Double,
                   ByRef rbDx As Double,
                   ByRef rbDy As Double,
                   ByRef x As Double,
                   ByRef Y As Double,
                   ByRef Jinterno As Double)
        Jinterno = 0

        Dim epsilon As Double, pendenzaR As Double, pendenzaS As Double, intR As Double, intS As Double

        Dim RetSxDx As Double, RetSyDy As Double

        ' Both tolerances are absolute 0.005 and do not scale with the coordinates. epsilon widens
        ' the extent checks and decides what counts as vertical; eps compares slopes and
        ' intercepts.
        epsilon = 5 / 1000

        Dim eps As Double

        eps = 5 / 1000

        ' Each segment is copied with its endpoints ordered by x, so a is the left end. The extent
        ' tests below rely on this order, whatever order the caller used.
        Dim tmpRax As Double, tmpRay As Double, tmpRbx As Double, tmpRby As Double, _
            tmpSax As Double, tmpSay As Double, tmpSbx As Double, tmpSby As Double

        'Se è verticale x
        If raSx <= raDx Then
            tmpRax = raSx
            tmpRay = raSy
            tmpRbx = raDx
            tmpRby = raDy
        Else
            tmpRax = raDx
            tmpRay = raDy
            tmpRbx = raSx
            tmpRby = raSy
        End If


        If rbSx <= rbDx Then
            tmpSax = rbSx
            tmpSay = rbSy
            tmpSbx = rbDx
            tmpSby = rbDy
        Else
            tmpSax = rbDx
            tmpSay = rbDy
            tmpSbx = rbSx
            tmpSby = rbSy
        End If


        ' An exactly vertical segment has no finite slope, so the code jumps to latino. There the
        ' other segment's line is evaluated at the vertical x.
        If tmpRax = tmpRbx Or tmpSax = tmpSbx Then GoTo latino

        ' The intercept (xb·ya − xa·yb)/(xb − xa) is the y value at x = 0. For (0,1) to (2,5) this
        ' gives slope 2 and intercept (2·1 − 0·5)/2 = 1.
        pendenzaR = (tmpRby - tmpRay) / (tmpRbx - tmpRax)
        intR = (tmpRbx * tmpRay - tmpRax * tmpRby) / _
               (tmpRbx - tmpRax)
        pendenzaS = (tmpSby - tmpSay) / (tmpSbx - tmpSax)
        intS = (tmpSbx * tmpSay - tmpSax * tmpSby) / _
               (tmpSbx - tmpSax)


        'se sono parallele
        If Abs(pendenzaR - pendenzaS) < eps Then
            'sono proprio parallele
            If Abs(intR - intS) >= eps Then
                Jinterno = 5
            Else
                Jinterno = 4
            End If
            Exit Sub
            'parallele
        End If


        ' Solving mR·x + iR = mS·x + iS gives x = (iS − iR)/(mR − mS), written here with the sign
        ' moved outside. For y = 2x + 1 and y = −x + 4: x = −(3/−3) = 1 and Y = 3.
        x = -((intS - intR) / (pendenzaS - pendenzaR))
        Y = pendenzaR * x + intR


        ' The Boolean results are stored in Doubles and read back as Booleans. The point lies on
        ' both non-vertical lines, so testing x against a segment's x-span, widened by epsilon,
        ' decides whether it lies on that segment.
        RetSxDx = x >= tmpRax - epsilon And x <= tmpRbx + epsilon

        RetSyDy = x >= tmpSax - epsilon And x <= tmpSbx + epsilon


        ' If neither test passes, Jinterno keeps its initial 0, but x and Y still hold the
        ' crossing.
        If RetSxDx And Not RetSyDy Then
            Jinterno = 1
        End If
        If Not RetSxDx And RetSyDy Then
            Jinterno = 2
        End If
        If RetSxDx And RetSyDy Then
            Jinterno = 3
            Exit Sub
        End If
        Exit Sub

        'esce lo xy della retta
latino:
        ' ra is vertical and rb is not, so the crossing has ra's x and takes Y from rb's line.
        ' From here on, "vertical" means the x ends differ by at most epsilon, not that they are
        ' exactly equal.
        If Abs(tmpRax - tmpRbx) <= epsilon And Abs(tmpSax - tmpSbx) >= epsilon Then
            pendenzaS = (tmpSby - tmpSay) / (tmpSbx - tmpSax)
            intS = (tmpSbx * tmpSay - tmpSax * tmpSby) / _
                   (tmpSbx - tmpSax)
            x = tmpRax
            Y = pendenzaS * x + intS

            ' Ordering by x says nothing about y for a vertical segment, so its y ends are sorted
            ' before Y is tested against its span.
            If tmpRay > tmpRby Then Swap(tmpRay, tmpRby)

            RetSxDx = Y >= tmpRay - epsilon And Y <= tmpRby + epsilon

            RetSyDy = x >= tmpSax - epsilon And x <= tmpSbx + epsilon 'x es uguale ma ok

            If RetSxDx And Not RetSyDy Then
                Jinterno = 1
            End If
            If Not RetSxDx And RetSyDy Then
                Jinterno = 2
            End If
            If RetSxDx And RetSyDy Then
                Jinterno = 3
                Exit Sub
            End If

        ElseIf Abs(tmpRax - tmpRbx) >= epsilon And Abs(tmpSax - tmpSbx) <= epsilon Then
            'x verticale!
            pendenzaR = (tmpRby - tmpRay) / (tmpRbx - tmpRax)
            ' Mirror case: rb is vertical, so ra's line is evaluated at rb's x. ra's extent is
            ' checked by x, and rb's by its sorted y range.
            intR = (tmpRbx * tmpRay - tmpRax * tmpRby) / _
                   (tmpRbx - tmpRax)
            x = tmpSax

            Y = pendenzaR * x + intR

            RetSxDx = x >= tmpRax - epsilon And x <= tmpRbx + epsilon 'x es uguale ma ok 

            If tmpSay > tmpSby Then Swap(tmpSay, tmpSby)
            RetSyDy = Y >= tmpSay - epsilon And Y <= tmpSby + epsilon

            If RetSxDx And Not RetSyDy Then
                Jinterno = 1
            End If
            If Not RetSxDx And RetSyDy Then
                Jinterno = 2
            End If
            If RetSxDx And RetSyDy Then
                Jinterno = 3
                Exit Sub
            End If

        Else
            ' Both segments are vertical within epsilon. Matching x values give code 4 and
            ' different ones give code 5; the y ranges are not compared.
            If Abs(tmpRax - tmpSax) <= epsilon Then
                Jinterno = 4
                Exit Sub
            Else
                Jinterno = 5
            End If
        End If
    End Sub
    ''' <summary>
    ''' Exchanges two Double variables by reference; Inters1 uses it to order the y ends of a
    ''' vertical segment.
    ''' </summary>
    Public Sub Swap(ByRef v1 As Double, ByRef v2 As Double)
        Dim tmp As Double
        tmp = v2
        v2 = v1
        v1 = tmp

    End Sub

    ''' <summary>
    ''' Classifies the point by summing the signed angle that each edge i→i+1 subtends at it. The
    ''' loop stops at i = napex − 1, so the edge from the last vertex back to the first is measured
    ''' only if the array repeats the first vertex at the end.
    ''' </summary>
    Public Function INSIDEP(ByRef Apex() As Module_Grafica.Coord, ByRef napex As Short, ByRef xpt As Double, ByRef ypt As Double) As Short
        'INSIDEP = 0 ---> punto esterno
        'INSIDEP = 1 ---> punto interno
        'INSIDEP = 2 ---> punto su un vertice
        'INSIDEP = 3 ---> punto su un lato
        'INSIDEP = 4 ---> errore
        If napex < 2 Then
            INSIDEP = 0
            Exit Function
        End If
        Dim i As Short
        ' An exact match with any vertex returns 2 before any angle is computed.
        For i = 1 To napex
            If xpt = Apex(i).x And ypt = Apex(i).Y Then
                INSIDEP = 2
                Exit Function
            End If
        Next i
        Dim theta As Double
        Dim x1 As Double, y1 As Double
        ' The field must be cleared here, because the loop adds to it and would otherwise build on
        ' the previous call's total.
        Angle = 0
        Application.DoEvents()
        For i = 1 To napex - 1
            theta = Atan2(Apex(i).Y - ypt, (Apex(i).x - xpt))

            ' Rotates vertex i+1 about the point by −theta, which puts vertex i on the +x axis, so
            ' Atan2 of the result is the signed angle between the two vertices. Example: point
            ' (0,0), vertex i at (1,0), vertex i+1 at (0,1): theta = 0, rotated vertex (0,1),
            ' angle π/2.
            x1 = (Apex(i + 1).x - xpt) * Cos(theta) + (Apex(i + 1).Y - ypt) * Sin(theta)
            y1 = (Apex(i + 1).Y - ypt) * Cos(theta) - (Apex(i + 1).x - xpt) * Sin(theta)

            theta = Atan2(y1, x1)
            ' An angle of ±π means the two vertices lie in opposite directions from the point, so
            ' the point is on that edge.
            If Abs(Abs(theta) - PI) < 0.000001 Then
                INSIDEP = 3
                Exit Function
            End If
            Angle += theta
        Next i
        ' A total within 0.0001 of zero returns 1, and a total larger than π in magnitude returns
        ' 4. Any other total leaves the default 0.
        If Abs(Angle) < 0.0001 Then
            INSIDEP = 1
            Exit Function
        Else
            If Abs(Angle) > PI Then
                INSIDEP = 4
                Exit Function
            End If
        End If

    End Function
    ''' <summary>
    ''' Wraps Math.Atan2 but returns a Single, so the angle in −π to π is rounded to single
    ''' precision.
    ''' </summary>
    Public Function Atan2(ByRef Y As Double, ByRef x As Double) As Single

        Return Math.Atan2(Y, x)

    End Function
    ''' <summary>
    ''' Builds two points one unit from v1, on opposite sides of v1–v2, using Perpend2 with +1 and
    ''' −1. It returns 1 if P1 is nearer the first point or equally near, and −1 otherwise. Dmin
    ''' receives the distance to that nearer point, not the distance to the line.
    ''' </summary>
    Public Function PointSide(ByRef v1 As Module_Grafica.Coord, ByRef v2 As Module_Grafica.Coord, ByRef P1 As Module_Grafica.Coord, Optional ByRef Dmin As Double = 0) As Short

        Dim d1 As Double, d2 As Double
        Dim m1 As Module_Grafica.Coord, m2 As Module_Grafica.Coord
        m1 = Perpend2(v1, v2, v1, 1)
        m2 = Perpend2(v1, v2, v1, -1)
        d1 = Dist(P1.x, P1.Y, m1.x, m1.Y)
        d2 = Dist(P1.x, P1.Y, m2.x, m2.Y)
        If d1 > d2 Then
            PointSide = -1
            Dmin = d2
        Else
            PointSide = 1
            Dmin = d1
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Returns P3 moved by Dis perpendicular to P1–P2. Axis-parallel segments shift x or y
    ''' directly. Otherwise P3 is rotated by minus the P1→P2 angle, moved Dis downward and rotated
    ''' back. The net result is P3 + Dis·(sin θ, −cos θ); for P1 (0,0), P2 (1,1) and Dis 1 this is a
    ''' shift of about (0.707, −0.707).
    ''' </summary>
    Public Function Perpend2(ByRef P1 As Module_Grafica.Coord, ByRef P2 As Module_Grafica.Coord, ByRef P3 As Module_Grafica.Coord, ByRef Dis As Double) As Module_Grafica.Coord
        Dim Angolo As Single
        Dim x0t As Double, y0t As Double
        Dim P1t, P2t, P3r, Pt, Pr As Module_Grafica.Coord
        If P1.x = P2.x Then
            Perpend2.x = P3.x + Dis
            Perpend2.Y = P3.Y
        ElseIf P1.Y = P2.Y Then
            Perpend2.x = P3.x
            Perpend2.Y = P3.Y + Dis
        Else 'Normale
            x0t = Min(P1.x, P2.x)
            y0t = Min(P1.Y, P2.Y)

            P1t.x = P1.x - x0t
            P1t.Y = P1.Y - y0t
            P2t.x = P2.x - x0t
            P2t.Y = P2.Y - y0t

            ' The third point (P2.x, P1.y) is the right-angle corner, so the angle that
            ' CalcolaAngolo finds at P1 is the direction of P1→P2. The translation cancels when it
            ' is added back.
            Pt.x = P2t.x
            Pt.Y = P1t.Y

            Angolo = CalcolaAngolo(P1t, P2t, Pt)

            P3r.x = P3.x - x0t
            P3r.Y = P3.Y - y0t

            Pr = Ruota(P3r, -Angolo)

            Pt.x = Pr.x
            Pt.Y = Pr.Y - Dis

            Pt = Ruota(Pt, Angolo)

            Pt.x = Pt.x + x0t
            Pt.Y = Pt.Y + y0t

            Perpend2 = Pt
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Rotates P counter-clockwise about the origin by Angolo degrees; an angle of exactly 0
    ''' returns P unchanged. Example: (1,0) rotated by 90 gives about (0,1), with single-precision
    ''' rounding.
    ''' </summary>
    Public Function Ruota(ByRef P As Module_Grafica.Coord, ByRef Angolo As Single) As Module_Grafica.Coord
        Dim seno As Double, Coseno As Double, x1 As Double, y1 As Double
        If Angolo <> 0 Then 'da metterlo
            seno = Sin(Rad(Angolo)) '(calcolato in radianti)
            Coseno = Cos(Rad(Angolo))
            x1 = Coseno * P.x - seno * P.Y
            y1 = seno * P.x + Coseno * P.Y
            Ruota = New Module_Grafica.Coord With {.x = x1, .Y = y1}
        Else
            Ruota = P 'Punto di rotazione
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Converts degrees to radians as a Single: 180 gives π rounded to single precision.
    ''' </summary>
    Public Function Rad(ByRef Angle As Single) As Single
        Rad = Angle * PI / 180
        Exit Function

    End Function
    ''' <summary>
    ''' With P3 at the corner (P2.x, P1.y), as its callers pass it, returns the direction of P1→P2
    ''' in degrees, from 0 up to 360, counter-clockwise from +x. If any two points coincide, the
    ''' triangle step is skipped and m starts at 0.
    ''' </summary>
    Public Function CalcolaAngolo(ByRef P1 As Module_Grafica.Coord, ByRef P2 As Module_Grafica.Coord, ByRef P3 As Module_Grafica.Coord) As Single
        'O in OrigXX
        Dim m As Single 'l'angolo in gradi
        Dim A, B, C As Double 'i lati del triangolo
        Dim p As Double 'il semiperimetro 
        Dim BB As Double, CC As Double ' gli angoli in gradi
        A = Sqrt((P1.x - P2.x) ^ 2 + (P1.Y - P2.Y) ^ 2)
        C = Sqrt((P1.x - P3.x) ^ 2 + (P1.Y - P3.Y) ^ 2)
        B = Sqrt((P2.x - P3.x) ^ 2 + (P2.Y - P3.Y) ^ 2)
        If A = 0 Or B = 0 Or C = 0 Then 'E' un punto Penso
        Else
            p = (A + B + C) * 0.5
            If p >= C Then
                If p >= A And p >= B Then 'triangolo formato da 3 punti
                    'calcolo degli angoli
                    On Error Resume Next
                    ' Half-angle formula: the angle opposite side a is
                    ' 2·Atan(Sqrt((p−b)(p−c)/(p(p−a)))). The three lines give the angles at P3, P1
                    ' and P2.
                    m = 2 * Atan(((p - B) * (p - C) / p / (p - A)) ^ 0.5) * 180 / PI
                    BB = 2 * Atan(((p - A) * (p - C) / p / (p - B)) ^ 0.5) * 180 / PI
                    CC = 2 * Atan(((p - A) * (p - B) / p / (p - C)) ^ 0.5) * 180 / PI
                    'oppure con l'area
                    Dim Ar = (p * (p - A) * (p - B) * (p - C)) ^ 0.5

                    ' The direction of P1 to P2 is built on the angle at P1, already in degrees.
                    m = BB

                End If
            End If
        End If
        ' Axis-parallel directions are set directly to 0, 90, 180 or 270, which replaces the
        ' triangle result.
        If P1.x = P2.x Then '   PE punto in avanti
            If P1.Y > P2.Y Then
                m = 270 ' pe voi sta in basso
            ElseIf P1.Y < P2.Y Then
                m = 90
            End If
        ElseIf P1.Y = P2.Y Then
            If P1.x > P2.x Then
                m = 180 '   pe voi e' indietro
            ElseIf P1.x < P2.x Then
                m = 0
            End If
        ElseIf P1.x > P2.x And P1.Y < P2.Y Then '   punto in basso a dx
            ' Fix-ups from the first-quadrant value: second quadrant 180 − m, third m + 180,
            ' fourth 360 − m. Example: P1 (0,0), P2 (−1,−1), P3 (−1,0) give m = 45 and then 225.
            m = 90 - m + 90
        ElseIf P1.x > P2.x And P1.Y > P2.Y Then
            m = m + 180
        ElseIf P1.x < P2.x And P1.Y > P2.Y Then
            m = 90 - m + 270
        End If
        CalcolaAngolo = m

    End Function

    ''' <summary>
    ''' Takes the angle at P3 of triangle P1-P2-P3 and passes it through An360. It then rotates P3
    ''' about P1 by the P1→P2 direction, so P1→P2 runs along +x; if P3 ends up below P1, the result
    ''' becomes 360 − m. Coincident points, or a zero value from An360, return 0.
    ''' </summary>
    Public Function CAngolo(ByRef P1 As Module_Grafica.Coord, ByRef P2 As Module_Grafica.Coord, ByRef P3 As Module_Grafica.Coord) As Single
        'O in OrigXX
        Dim m As Single 'l'angolo in gradi
        Dim A, B, C As Double 'i lati del triangolo
        Dim p As Double 'il semiperimetro 
        Dim p4 As Module_Grafica.Coord
        Dim Pnt4 As Module_Grafica.Coord, Tmp As Single

        ' P2 is passed by reference, so this 0.01 nudge for a horizontal P1–P2 stays in the
        ' caller's variable.
        If P1.Y = P2.Y Then
            P2.Y = P2.Y + 0.01
        End If
        A = Dist(P1.x, P1.Y, P2.x, P2.Y)
        C = Dist(P1.x, P1.Y, P3.x, P3.Y)
        B = Dist(P3.x, P3.Y, P2.x, P2.Y)

        If A = 0 Or B = 0 Or C = 0 Then 'E' un punto Penso
            Exit Function
        End If
        p = (A + B + C) * 0.5
        If p >= C Then
            If p >= A And p >= B Then 'triangolo formato da 3 punti
                'calcolo degli angoli
                On Error Resume Next
                m = 2 * Atan(((p - B) * (p - C) / p / (p - A)) ^ 0.5) * 180 / PI
                m = An360(m)
                If m = 0 Then
                    Exit Function
                Else
                    Tmp = CalcolaAngolo(P1, P2, New Module_Grafica.Coord With {.x = P2.x, .Y = P1.Y})
                    If Tmp <> 0 Then
                        p4.x = P3.x - P1.x
                        p4.Y = P3.Y - P1.Y

                        Pnt4 = Ruota(p4, -Tmp)

                        p4.x = Pnt4.x + P1.x
                        p4.Y = Pnt4.Y + P1.Y
                    End If

                    If p4.Y < P1.Y Then 'pert toppo
                        m = 360 - m
                    End If
                    CAngolo = m
                    Exit Function
                End If
            End If
        End If
        CAngolo = 0
        Exit Function
    End Function
    ''' <summary>
    ''' A nonzero angle is divided by the constant; zero is returned as 0.
    ''' </summary>
    Public Function An360(ByRef an As Single) As Single
        If an <> 0 Then
            An360 = an / 1.11111111111111
        Else
            An360 = 0
        End If
    End Function

    ''' <summary>
    ''' Inserts (x1, y1, z1) into the 1-based arrays X, Y and z, which hold np points. It grows them
    ''' by one, increments np and sets jk to the new index. When test is True, a point left of every
    ''' x is put first and one right of every x is put last. Otherwise the point goes after the
    ''' start of the nearest edge whose perpendicular foot falls on that edge.
    ''' </summary>
    Public Sub InsertPt(ByRef np As Short, _
                    ByRef X() As Single, _
                    ByRef Y() As Single, _
                    ByRef z() As Single, _
                    ByRef x1 As Single, _
                    ByRef y1 As Single, _
                    ByRef z1 As Single, _
                    ByRef jk As Short, _
                    Optional ByRef test As Object = False)
        Dim dis As Double, I As Integer, imin As Integer

        Dim Dmin As Double = BIG, Pdist As Module_Grafica.Coord, P1 As Module_Grafica.Coord
        Dim P2 As Module_Grafica.Coord, P3 As Module_Grafica.Coord
        Dim A As Single
        Dim Pmin As Module_Grafica.Coord

        Pmin.x = x1
        Pmin.Y = y1
        Pmin.z = z1
        Dim xmin As Double, ymin As Double
        xmin = x1
        ymin = y1
        Dim Perp1() As Module_Grafica.Coord
        Dim PminTmp As Module_Grafica.Coord

        ' Only the x extent is scanned, because only x decides the first and last cases; the ±BIG
        ' seeds are always replaced by the first point.
        PminTmp.x = BIG
        PminTmp.Y = BIG

        Dim PmaxTmp As Module_Grafica.Coord

        PmaxTmp.x = -BIG
        PmaxTmp.Y = -BIG
        For I = 1 To np
            If X(I) < PminTmp.x Then PminTmp.x = X(I)
            If X(I) > PmaxTmp.x Then PmaxTmp.x = X(I)
        Next I
        If test = True Then
            If x1 < PminTmp.x Then
                ' Copies the points aside and shifts each one place to the right, freeing index 1
                ' for the new point.
                ReDim Perp1(np)
                For I = 1 To np
                    Perp1(I).x = X(I)
                    Perp1(I).Y = Y(I)
                    Perp1(I).z = z(I)
                Next I
                np = np + 1
                ReDim Preserve X(np), Y(np), z(np)
                For I = 1 To np - 1
                    X(I + 1) = Perp1(I).x
                    Y(I + 1) = Perp1(I).Y
                    z(I + 1) = Perp1(I).z
                Next I
                X(1) = x1
                Y(1) = y1
                z(1) = z1
                jk = 1
                Exit Sub
            ElseIf x1 > PmaxTmp.x Then
                np = np + 1
                ReDim Preserve X(np), Y(np), z(np)
                X(np) = x1
                Y(np) = y1
                z(np) = z1
                jk = np
                Exit Sub
            End If
        End If
        ' Every edge is checked, including the closing edge from point np back to point 1.
        For I = 1 To np
            If I < np Then
                P2.x = X(I)
                P2.Y = Y(I)
                P3.x = X(I + 1)
                P3.Y = Y(I + 1)
            Else
                P2.x = X(I)
                P2.Y = Y(I)
                P3.x = X(1)
                P3.Y = Y(1)
            End If
            ' Only an edge whose perpendicular foot lies between its ends (PntOnLine returns 2)
            ' competes on distance.
            P1 = Perpend3(P2, P3, Pmin)
            xmin = P1.x
            ymin = P1.Y
            imin = I
            A = PntOnLine(P2.x, P2.Y, P3.x, P3.Y, P1.x, P1.Y)
            If A = 2 Then
                dis = Dist(Pmin.x, Pmin.Y, P1.x, P1.Y)
                If dis < Dmin Then
                    Pdist = P1
                    Dmin = dis
                    jk = I
                End If
            End If
        Next I
        ' jk is never cleared in this routine, so if no edge qualified it still holds the caller's
        ' value. A caller that wants no insertion in that case must pass 0.
        If jk > 0 Then
            xmin = Pdist.x
            ymin = Pdist.Y
            imin = jk
            ReDim Perp1(np)
            For I = 1 To np
                Perp1(I).x = X(I)
                Perp1(I).Y = Y(I)
                Perp1(I).z = z(I)
            Next I
            ' Example: np = 3 and nearest edge 2→3 give jk = 2. The arrays become [P1, P2, new,
            ' P3], with np = 4 and jk = 3 on return.
            np = np + 1
            ReDim Preserve X(np), Y(np), z(np)
            For I = 1 To np - 1
                If I <= jk Then
                    X(I) = Perp1(I).x
                    Y(I) = Perp1(I).Y
                    z(I) = Perp1(I).z
                Else
                    X(I + 1) = Perp1(I).x
                    Y(I + 1) = Perp1(I).Y
                    z(I + 1) = Perp1(I).z
                End If
            Next I
            X(jk + 1) = x1
            Y(jk + 1) = y1
            z(jk + 1) = z1
            jk = jk + 1
        End If
    End Sub

    ''' <summary>
    ''' Returns the foot of the perpendicular from P3 to the line P1–P2. Example: P1 (0,0), P2
    ''' (2,2), P3 (0,2): rotating by −45° gives about (1.414, 1.414), dropping y and rotating back
    ''' gives (1,1).
    ''' </summary>
    Public Function Perpend3(ByRef P1 As Module_Grafica.Coord, ByRef P2 As Module_Grafica.Coord, ByRef P3 As Module_Grafica.Coord) As Module_Grafica.Coord
        Dim Angolo As Single
        Dim x0t As Double, y0t As Double
        Dim P1t, P2t, P3r, Pt, Pr As Module_Grafica.Coord
        If P1.x = P2.x Then
            Perpend3 = New Module_Grafica.Coord With {.x = P1.x, .Y = P3.Y}
        ElseIf P1.Y = P2.Y Then
            Perpend3 = New Module_Grafica.Coord With {.x = P3.x, .Y = P1.Y}
        Else 'Normale
            x0t = P1.x
            y0t = P1.Y

            P1t.x = P1.x - x0t
            P1t.Y = P1.Y - y0t
            P2t.x = P2.x - x0t
            P2t.Y = P2.Y - y0t

            Pt.x = P2t.x
            Pt.Y = P1t.Y

            Angolo = CalcolaAngolo(P1t, P2t, Pt)

            P3r.x = P3.x - x0t
            P3r.Y = P3.Y - y0t

            Pr = Ruota(P3r, -Angolo)

            Pt.x = Pr.x
            Pt.Y = 0

            Pt = Ruota(Pt, Angolo)

            Pt.x = Pt.x + x0t
            Pt.Y = Pt.Y + y0t

            Perpend3 = Pt
        End If
    End Function

    ''' <summary>
    ''' Returns 0 if T is off the line, 1 if it lies beyond P, 3 if beyond Q, and 2 if it lies
    ''' between the ends or on one of them. T counts as on the line when the cross product is below
    ''' max(|Δx|, |Δy|), which is a perpendicular distance of about 0.71 to 1 unit. Example: P
    ''' (0,0), Q (10,0): T (5,0.5) gives 5 &lt; 10, so 2; T (5,2) gives 20 ≥ 10, so 0.
    ''' </summary>
    Public Function PntOnLine(ByRef Px As Single, ByRef Py As Single, ByRef qx As Single, ByRef qy As Single, ByRef Tx As Single, ByRef Ty As Single) As Short
        If Not (Abs((qy - Py) * (Tx - Px) - (Ty - Py) * (qx - Px)) >= Max(Abs(qx - Px), Abs(qy - Py))) Then
            If qx < Px And Px < Tx Or qy < Py And Py < Ty Then
                PntOnLine = 1
            ElseIf Tx < Px And Px < qx Or Ty < Py And Py < qy Then
                PntOnLine = 1
            ElseIf Px < qx And qx < Tx Or Py < qy And qy < Ty Then
                PntOnLine = 3
            ElseIf Tx < qx And qx < Px Or Ty < qy And qy < Py Then
                PntOnLine = 3
            Else
                PntOnLine = 2
            End If
        End If
    End Function

    Public Function ConvStr(ByRef D1 As Object, Optional ByRef nl As Object = Nothing) As String
        Dim Resto As Object
        Dim Decimali As String, Zeri As String, Testo As String
        Dim Lunghezza As Short, Posizione As Short
        Zeri = ""
        Testo = CStr(D1)
        ' When nl is Nothing, the text's own length is used as the Mid length.
        If IsNothing(nl) Then
            Lunghezza = CShort(Len(Testo))
        Else
            Lunghezza = CShort(nl)
        End If
        Posizione = CShort(InStr(Testo, "", CompareMethod.Binary))
        If Posizione > 0 Then
            Decimali = Mid(Testo, Posizione + 1, Lunghezza)
            If Not IsNothing(nl) Then
                Resto = nl - Len(Decimali)
            End If
            If Resto > 0 Then
                Decimali &= Mid(Zeri, 1, CInt(Resto))
            End If
            ConvStr = Mid(Testo, 1, Posizione - 1) & "" & Decimali
        Else
            If Len(Testo) = 0 Then
                Testo = ""
            End If
            If Not IsNothing(nl) Then
                ConvStr = Testo & "" & Mid(Zeri, 1, CInt(nl))
            Else
                ConvStr = Testo
            End If
        End If
    End Function

    Public Function Distanza_Double(ByRef x1c As Double, ByRef y1c As Double, ByRef x2c As Double, ByRef y2c As Double) As Double
        Distanza_Double = Sqrt((x1c - x2c) ^ 2 + (y1c - y2c) ^ 2)
    End Function

    ''' <summary>
    ''' Bearing from (xOne, yOne) to (x, Y) in degrees, clockwise from +x when y points up: right is
    ''' 0, down 90, left 180 and up 270. Coincident points return 0. Example: (1,1) from the origin
    ''' gives 45 from +y, then 45 − 90 = −45, which wraps to 315.
    ''' </summary>
    Public Function cAngle2(ByVal xOne As Double, ByVal yOne As Double, ByVal x As Double, ByVal Y As Double) As Double
        Dim Seno As Double, Angolo As Double
        If Not (xOne = x And Y = yOne) Then
            x = x - xOne
            Y = Y - yOne
            ' Seno is the sine of the angle from +y. Atan(s/Sqrt(1 − s²)) is its arcsine, and ±1
            ' is handled directly because the denominator is zero there.
            Seno = x / Sqrt(Y ^ 2 + x ^ 2)
            If Abs(Seno) = 1 Then
                Angolo = 90 * Seno
            Else
                Angolo = Atan(Seno / Sqrt(-Seno * Seno + 1)) * (180 / PI)
            End If
            ' The arcsine only covers −90 to 90, so targets below the start become 180 − angle and
            ' targets to the left become angle + 360. Subtracting 90 then measures the angle
            ' clockwise from +x instead of from +y.
            If Y < 0 Then
                Angolo = 90 - Angolo + 90
            ElseIf x < 0 Then
                Angolo = Angolo + 360
            End If
            Angolo = Angolo - 90
            If Angolo < 0 Then
                Angolo = Angolo + 360
            End If
            cAngle2 = Angolo
        End If
    End Function

    Public Function SEGMENT_INTERSECT(ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double, ByRef X3 As Double, ByRef Y3 As Double, ByRef x4 As Double, ByRef y4 As Double) As Boolean
        Dim Taglia1 As Boolean, Taglia2 As Boolean
        If Not (x1 = x2 And X3 = x4 Or y1 = y2 And Y3 = y4) Then
            If x1 = x2 Then
                Taglia1 = X3 <= x1 And x4 >= x1 Or X3 >= x1 And x4 <= x1
            ElseIf y1 = y2 Then
                Taglia1 = Y3 <= y1 And y4 >= y1 Or Y3 >= y1 And y4 <= y1
            Else
                Taglia1 = (X3 - x1) * (y2 - y1) >= (Y3 - y1) * (x2 - x1) And (x4 - x1) * (y2 - y1) <= (y4 - y1) * (x2 - x1) Or _
                          (X3 - x1) * (y2 - y1) <= (Y3 - y1) * (x2 - x1) And (x4 - x1) * (y2 - y1) >= (y4 - y1) * (x2 - x1)
            End If
            If X3 = x4 Then
                Taglia2 = x1 <= X3 And x2 >= X3 Or x1 >= X3 And x2 <= X3
            ElseIf Y3 = y4 Then
                Taglia2 = y1 <= Y3 And y2 >= Y3 Or y1 >= Y3 And y2 <= Y3
            Else
                Taglia2 = (x1 - X3) * (y4 - Y3) >= (y1 - Y3) * (x4 - X3) And (x2 - X3) * (y4 - Y3) <= (y2 - Y3) * (x4 - X3) Or _
                          (x1 - X3) * (y4 - Y3) <= (y1 - Y3) * (x4 - X3) And (x2 - X3) * (y4 - Y3) >= (y2 - Y3) * (x4 - X3)
            End If
            SEGMENT_INTERSECT = Taglia1 And Taglia2
        End If
    End Function

    ''' <summary>
    ''' Each coordinate is max − half the difference, which equals the average whichever point comes
    ''' first; e.g. (4,2) and (0,6) give (2,4).
    ''' </summary>
    Public Function MidLine(ByRef P1 As Module_Grafica.Coord, ByRef P2 As Module_Grafica.Coord) As Module_Grafica.Coord

        Dim x0 As Double, y0 As Double, x1 As Double, y1 As Double, xm As Double
        If P1.x = P2.x Then 'parallela a x
            xm = Max(P1.Y, P2.Y) - Abs(P1.Y - P2.Y) * 0.5
            MidLine.x = P2.x
            MidLine.Y = xm
        ElseIf P1.Y = P2.Y Then

            xm = Max(P1.x, P2.x) - Abs(P1.x - P2.x) * 0.5

            MidLine.x = xm
            MidLine.Y = P2.Y
        Else 'Normale
            x0 = Min(P1.x, P2.x)
            y0 = Min(P1.Y, P2.Y)
            x1 = Max(P1.x, P2.x)
            y1 = Max(P1.Y, P2.Y)
            MidLine.x = x1 - (x1 - x0) * 0.5
            MidLine.Y = y1 - (y1 - y0) * 0.5
        End If

    End Function
#Region "Boxes"

    ''' <summary>
    ''' Returns 0 if Box2 lies wholly beyond Box1 on some axis, 1 if it is strictly inside, and 2
    ''' otherwise. With Box1 (0,0)–(10,10): Box2 (2,2)–(5,5) gives 1, (0,2)–(5,5) gives 2 because
    ''' the Min.x values are equal, and (11,0)–(12,5) gives 0.
    ''' </summary>
    Public Function CompareBoxes(ByRef Box1 As Module_Grafica.Box_Struct, ByRef Box2 As Module_Grafica.Box_Struct) As Short
        'Box2 interno a box1?

        If Box2.Max.x < Box1.Min.x Or Box2.Max.Y < Box1.Min.Y Or Box2.Min.x > Box1.Max.x Or Box2.Min.Y > Box1.Max.Y Then
            CompareBoxes = 0
        ElseIf Box2.Max.x < Box1.Max.x And Box2.Max.Y < Box1.Max.Y And Box2.Min.x > Box1.Min.x And Box2.Min.Y > Box1.Min.Y Then
            CompareBoxes = 1
        Else
            CompareBoxes = 2
        End If

    End Function

#End Region

End Module
