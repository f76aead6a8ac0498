' Collects the shared geometry, colour, text and drawing helpers for the terrain code, together
' with module-wide state such as the licence key, the abort flag and the Status instance in
' Teller. Points travel as Coord values; most planar helpers read only X and Y and treat
' coordinates within mZero as equal, and arrays are mostly used from index 1 with their count
' passed beside them. Direction angles are built from a half-angle formula in 400-unit measure and
' turned into degrees by An360, while Ruota and Rotate take degrees through Rad. Bounding boxes
' start from InitBox3D and grow point by point in AssignBox3D, and polygons handed to Inside must
' repeat their first vertex at the end.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports Dormeto.Terrain

Public Module TerrModule
    Public Const KEY_REG As String = "TERRAIN"
    ''' <summary>
    ''' First word of the text files that list unconnected faces, as QuadMesh.SaveToTXT writes it.
    ''' </summary>
    Public Const FIRMA As String = "UNCONNECTEDFACES"

    ''' <summary>
    ''' Stands for an unbounded coordinate. Boxes start with Min at BIG and Max at -1.0E+30, probe
    ''' lines reach out to it, and LinesToPointList writes it into v2.X to mark a segment as used,
    ''' so real data must stay far below it.
    ''' </summary>
    Public Const BIG As Double = 1.0E+30

    Public Const Pi As Double = 3.141592653589793
    Public Const PI_2 As Double = Pi / 2.0
    Public Const PG As Double = 6.283186
    ''' <summary>
    ''' Coordinate tolerance shared by Equal, ComparePoint, Inside and others. Two values count as
    ''' the same when they differ by less than 0.001 on each axis separately, not by Euclidean
    ''' distance.
    ''' </summary>
    Public Const mZero As Double = 0.001

    Public ProtDone As Boolean
    Public Const ComparingCD As String = "{XXX-XXX-XXX-XXX-XXX-XXX-XXX-XXX}"
    Public LicKey As String
    Public AbortProc As Boolean

    Public Teller As New Status

    ''' <summary>
    ''' Read by EscKey on Windows NT-family systems.
    ''' </summary>
    Public Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Short
    Public Declare Function GetKeyboardState Lib "user32" (ByRef pbKeyState As Byte) As Integer
    Public Declare Function SetKeyboardState Lib "user32" (ByRef lppbKeyState As Byte) As Integer

    '====== Used to set keyboard state ================
    Public Declare Function MoveToEx Lib "gdi32" (ByVal hDC As Integer, ByVal X As Integer, ByVal Y As Integer,
                                                  ByRef lpPoint As POINTAPI) As Integer

    Public Declare Function LineTo Lib "gdi32" (ByVal hDC As Integer, ByVal X As Integer, ByVal Y As Integer) _
        As Integer

    Public Declare Function GetTempPath Lib "kernel32" Alias "GetTempPathA" (ByVal nBufferLength As Integer,
                                                                             ByVal lpBuffer As String) As Integer

    Public Declare Function CreatePenIndirect Lib "gdi32" (ByRef lpLogPen As LOGPEN) As Integer

    Public Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Integer) _
        As Integer

    Public Declare Function SelectObject Lib "gdi32" (ByVal hDC As Integer,
                                                      ByVal hObject As Integer) As Integer

    ''' <summary>
    ''' Axis-aligned box. A box fresh from InitBox3D has every Min above every Max until AssignBox3D
    ''' receives a point.
    ''' </summary>
    Public Structure Box3D
        Dim Min As Coord
        Dim Max As Coord
    End Structure

    Public Structure Catena
        Dim Quota As Double
        Dim cor() As XY
        Dim chiusa As Byte
    End Structure

    Public Structure Coord
        Dim X As Double
        Dim Y As Double
        Dim z As Double
        Dim t As Double
    End Structure

    Public Structure DEMimg
        Dim Col() As Integer
    End Structure

    Public Structure LOGBRUSH
        Dim lbstyle As Integer
        Dim lbcolor As Integer
        Dim lbhatch As Integer
    End Structure

    ''' <summary>
    ''' Laid out as the Win32 LOGPEN passed to CreatePenIndirect; the pen width is read from the X
    ''' member of lopnwidth.
    ''' </summary>
    Public Structure LOGPEN
        Dim lopnstyle As Integer
        Dim lopnwidth As POINTAPI
        Dim lopncolor As Integer
    End Structure

    Public Structure LONG_Wrapper
        Dim Color As Integer
    End Structure

    Public Structure POINTAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure

    Public Structure RGB_Wrapper
        Dim R As Byte
        Dim G As Byte
        Dim b As Byte
        Dim A As Byte
    End Structure

    Public Structure Rami
        Dim Quota As Double
        Dim L() As linee
    End Structure

    Public Structure Rect
        Dim Left_Renamed As Integer
        Dim Top As Integer
        Dim Right_Renamed As Integer
        Dim Bottom As Integer
    End Structure

    Public Structure TabSect
        Dim v1 As Coord
        Dim v2 As Coord
        Dim DistP As Double
        Dim DistTot As Double
        Dim Slope1 As Single
        Dim Slope2 As Single
        Dim Description As String
    End Structure

    Public Structure TriMin
        Dim idx As triangleint
        Dim Color As Integer
        Dim Group As Integer
    End Structure

    Public Structure Triangolo
        Dim A As Coord
        Dim b As Coord
        Dim C As Coord
        Dim Color As Integer
        Dim Selected As Boolean
        Dim Group As Integer
    End Structure

    Public Structure XY
        Dim X As Double
        Dim Y As Double
    End Structure

    Public Structure attr_grp_type
        Dim prop() As attr_type
        Dim np As Integer
        Dim deleted As Boolean
    End Structure

    Public Structure attr_type
        Dim key As String
        Dim value As Object
    End Structure

    Public Structure edge
        Dim p1 As Integer
        Dim p2 As Integer
    End Structure

    Public Structure label_type
        Dim Quota As Double
        Dim Pt As Coord
        Dim Angle As Single
    End Structure

    Public Structure linee
        Dim x1 As Double
        Dim y1 As Double
        Dim z1 As Double
        Dim x2 As Double
        Dim y2 As Double
        Dim z2 As Double
    End Structure

    Public Structure rPointTree
        Dim idx() As XY
        Dim n As Integer
    End Structure

    Public Structure rQuad
        Dim v1 As Coord
        Dim v2 As Coord
        Dim v3 As Coord
        Dim v4 As Coord
    End Structure

    Public Structure rVor
        Dim A As Integer
        Dim b As Integer
        Dim TriIdx As Integer
        Dim Done As Boolean
        Dim eShared As Integer
    End Structure

    ''' <summary>
    ''' Segment record for LinesToPointList, which marks a segment as consumed by setting its v2.X
    ''' to BIG.
    ''' </summary>
    Public Structure rkMLine
        Dim Flag As Byte
        Dim v1 As Coord
        Dim v2 As Coord
    End Structure

    Public Structure triangleint
        Dim p1 As Integer
        Dim p2 As Integer
        Dim P3 As Integer
    End Structure

    ''' <summary>
    ''' Returns 0 when the boxes are apart on any axis, 1 when Box2 lies strictly inside Box1 on all
    ''' three axes, and 2 in every other case, including boxes that only touch and a Box2 that
    ''' encloses Box1. Example: Box1 from (0,0,0) to (10,10,10) and Box2 from (10,2,2) to (12,5,5)
    ''' give 2, because Box2.Min.X equals Box1.Max.X and the disjoint test is strict.
    ''' </summary>
    Public Function Compare3DBoxes(ByRef Box1 As Box3D, ByRef Box2 As Box3D) As Short
        If Box2.Max.X < Box1.Min.X Or Box2.Max.Y < Box1.Min.Y Or Box2.Max.z < Box1.Min.z Or
            Box2.Min.X > Box1.Max.X Or Box2.Min.Y > Box1.Max.Y Or Box2.Min.z > Box1.Max.z Then
            Compare3DBoxes = 0
        ElseIf Box2.Max.X < Box1.Max.X And Box2.Max.Y < Box1.Max.Y And Box2.Max.z < Box1.Max.z And
            Box2.Min.X > Box1.Min.X And Box2.Min.Y > Box1.Min.Y And Box2.Min.z > Box1.Min.z Then
            Compare3DBoxes = 1
        Else
            Compare3DBoxes = 2
        End If
    End Function

    ''' <summary>
    ''' Diagonalises a symmetric 3 by 3 matrix, stored at indices 1 to 3, by repeated plane
    ''' rotations that each zero one off-diagonal element. On return EignenValues(1..3) holds the
    ''' eigenvalues, unsorted, and column j of VectorMatrix holds the eigenvector of
    ''' EignenValues(j). Only the upper triangle and the diagonal of TensorMatrix are read, and the
    ''' upper off-diagonal elements are overwritten. NumIter counts the rotations applied. IterError
    ''' becomes 1 when 50 sweeps pass without the off-diagonal sum reaching exactly zero.
    ''' </summary>
    Public Sub Jacobi(ByRef TensorMatrix As Double(,), ByRef EignenValues As Double(), ByRef VectorMatrix As Double(,),
                      ByRef NumIter As Integer, ByRef IterError As Integer)
        Dim x1 As Integer
        Dim y1 As Integer
        Dim Iter As Integer
        Dim k1 As Integer
        Dim Vec(3) As Double
        Dim Vec2(3) As Double
        Dim Sum As Double
        Dim TreshSml As Double
        Dim Small As Double
        Dim Temp1 As Double
        Dim Temp2 As Double
        Dim Temp3 As Double
        Dim invTemp3 As Double
        Dim uuTemp1 As Double
        Dim uuTemp2 As Double
        Const IteracyMax As Short = 50
        IterError = 0

        ' VectorMatrix starts as the identity so that it accumulates the product of all rotations,
        ' whose columns are the eigenvectors.
        For y1 = 1 To 3
            For x1 = 1 To 3
                VectorMatrix(y1, x1) = 0.0#
            Next
            VectorMatrix(y1, y1) = 1.0#
        Next

        ' Vec keeps the diagonal as it stood at the start of the sweep, and Vec2 collects this
        ' sweep's changes to it. Folding Vec2 in once per sweep limits rounding build-up in the
        ' diagonal.
        For y1 = 1 To 3
            Vec(y1) = TensorMatrix(y1, y1)
            EignenValues(y1) = Vec(y1)
            Vec2(y1) = 0.0#
        Next

        NumIter = 0
        ' One sweep visits the three upper pairs (1,2), (1,3) and (2,3). The loop ends early once
        ' their absolute sum is exactly zero, leaving IterError at 0.
        For Iter = 1 To IteracyMax
            Sum = 0.0#
            For y1 = 1 To 2
                For x1 = y1 + 1 To 3
                    Sum = Sum + Math.Abs(TensorMatrix(y1, x1))
                Next
            Next
            If Sum = 0.0# Then
                GoTo ExitJac
            End If
            ' During the first three sweeps only elements larger than 0.2 * Sum / 9 are rotated
            ' away, so the large ones go first. From the fourth sweep on, every non-zero element
            ' is rotated.
            If Iter < 4 Then
                TreshSml = 0.2 * Sum / 3 ^ 2
            Else
                TreshSml = 0.0#
            End If
            For y1 = 1 To 2
                For x1 = y1 + 1 To 3
                    Small = 100.0# * Math.Abs(TensorMatrix(y1, x1))
                    ' After the fourth sweep, an element too small to change either diagonal value
                    ' in floating point is set to zero without a rotation. The test is that adding
                    ' 100 times the element leaves the diagonal value unchanged.
                    If Iter > 4 And (Math.Abs(EignenValues(y1)) + Small = Math.Abs(EignenValues(y1))) And
                        (Math.Abs(EignenValues(x1)) + Small = Math.Abs(EignenValues(x1))) Then
                        TensorMatrix(y1, x1) = 0.0
                    ElseIf Math.Abs(TensorMatrix(y1, x1)) > TreshSml Then
                        ' Temp3 is the gap between the two diagonal values, and Temp2 becomes the
                        ' tangent of the rotation angle. It is taken as the smaller root of the
                        ' quadratic, so the angle stays at most 45 degrees. When the element is
                        ' negligible beside the gap, the tangent is approximated by element over
                        ' gap.
                        Temp3 = EignenValues(x1) - EignenValues(y1)
                        If (Math.Abs(Temp3) + Small) = Math.Abs(Temp3) Then
                            Temp2 = TensorMatrix(y1, x1) / Temp3
                        Else
                            Temp1 = 0.5 * Temp3 / TensorMatrix(y1, x1)
                            Temp2 = 1.0# / (Math.Abs(Temp1) + Math.Sqrt(1.0# + Temp1 ^ 2))
                            If Temp1 < 0.0# Then Temp2 = -Temp2
                        End If
                        ' invTemp3 is the cosine, uuTemp1 the sine, and uuTemp2 the sine divided
                        ' by one plus the cosine. The updates below use this form to change each
                        ' element by a small correction rather than recomputing it.
                        invTemp3 = 1.0# / Math.Sqrt(1.0# + Temp2 ^ 2)
                        uuTemp1 = Temp2 * invTemp3
                        uuTemp2 = uuTemp1 / (1.0# + invTemp3)
                        Temp3 = Temp2 * TensorMatrix(y1, x1)
                        ' The two diagonal values move by tangent times the eliminated element, in
                        ' opposite directions, and the element itself becomes exactly zero.
                        Vec2(y1) = Vec2(y1) - Temp3
                        Vec2(x1) = Vec2(x1) + Temp3

                        EignenValues(y1) = EignenValues(y1) - Temp3
                        EignenValues(x1) = EignenValues(x1) + Temp3

                        TensorMatrix(y1, x1) = 0.0#

                        ' These three loops rotate the remaining upper-triangle elements of rows
                        ' and columns y1 and x1. They are split by where k1 falls relative to y1
                        ' and x1, so that only indices whose row is below their column are
                        ' touched.
                        For k1 = 1 To y1 - 1
                            Small = TensorMatrix(k1, y1)
                            Temp3 = TensorMatrix(k1, x1)
                            TensorMatrix(k1, y1) = Small - uuTemp1 * (Temp3 + Small * uuTemp2)
                            TensorMatrix(k1, x1) = Temp3 + uuTemp1 * (Small - Temp3 * uuTemp2)
                        Next

                        For k1 = y1 + 1 To x1 - 1
                            Small = TensorMatrix(y1, k1)
                            Temp3 = TensorMatrix(k1, x1)
                            TensorMatrix(y1, k1) = Small - uuTemp1 * (Temp3 + Small * uuTemp2)
                            TensorMatrix(k1, x1) = Temp3 + uuTemp1 * (Small - Temp3 * uuTemp2)
                        Next
                        For k1 = x1 + 1 To 3
                            Small = TensorMatrix(y1, k1)
                            Temp3 = TensorMatrix(x1, k1)

                            TensorMatrix(y1, k1) = Small - uuTemp1 * (Temp3 + Small * uuTemp2)
                            TensorMatrix(x1, k1) = Temp3 + uuTemp1 * (Small - Temp3 * uuTemp2)
                        Next
                        ' Applies the same rotation to columns y1 and x1 of VectorMatrix, building
                        ' up the eigenvectors.
                        For k1 = 1 To 3
                            Small = VectorMatrix(k1, y1)
                            Temp3 = VectorMatrix(k1, x1)
                            VectorMatrix(k1, y1) = Small - uuTemp1 * (Temp3 + Small * uuTemp2)
                            VectorMatrix(k1, x1) = Temp3 + uuTemp1 * (Small - Temp3 * uuTemp2)
                        Next
                        NumIter = NumIter + 1

                    End If
                Next
            Next
            ' End of sweep: the accumulated changes are added to the diagonal copy, and Vec2 is
            ' cleared for the next sweep.
            For y1 = 1 To 3
                Vec(y1) = Vec(y1) + Vec2(y1)
                EignenValues(y1) = Vec(y1)
                Vec2(y1) = 0.0#
            Next
        Next
        ' Reached only when all 50 sweeps run without convergence.
        IterError = 1

ExitJac:
    End Sub

    ''' <summary>
    ''' Swaps one ad.bw text for another in v, then converts the result to Double through the
    ''' implicit conversion that Option Strict Off allows. Empty input returns 0. Text the
    ''' conversion rejects also returns 0, because On Error Resume Next skips the failing
    ''' assignment.
    ''' </summary>
    Public Function ConvDBL(ByRef v As String) As Double
        On Error Resume Next
        If Len(v) = 0 Then Exit Function
        ConvDBL = Replace(v, ad.bw(19262), ad.bw(20164))
    End Function

    ''' <summary>
    ''' Chains segments whose ends meet into one polyline PointList, starting from m2(1). At each
    ''' step it follows the first unused segment (index 1 to n2) whose v1 matches the current v2
    ''' within mZero in X, Y and z. Segments not reached from m2(1) are left out, and fewer than two
    ''' segments return Nothing. The caller's m2 is changed: each consumed segment keeps BIG in its
    ''' v2.X. Example: segments A to B, C to D and B to C give the vertices A, B, C, D.
    ''' </summary>
    Public Function LinesToPointList(ByRef m2() As rkMLine, ByRef n2 As Integer) As PointList
        Dim v0 As Coord
        Dim v2 As Coord
        Dim x1 As Integer
        Dim y1 As Integer
        Dim Found As Integer
        If n2 >= 2 Then
            LinesToPointList = New PointList
            LinesToPointList.Model = Triangulator.cEnumModel.tdPolyline
            x1 = 1
            Do
                Found = 0
                v0 = m2(x1).v1
                v2 = m2(x1).v2
                ' Marking the segment before the search keeps it from being found again; without
                ' the mark a closed ring would be walked forever.
                m2(x1).v2.X = BIG
                LinesToPointList.AddVertex(v0.X, v0.Y, v0.z, 0)
                For y1 = 1 To n2
                    If m2(y1).v2.X <> BIG Then
                        If ComparePoint(v2, m2(y1).v1) Then
                            x1 = y1
                            Found = 1
                            Exit For
                        End If
                    End If
                Next
            Loop While Found = 1
            ' The chain stops when no unused segment starts where the last one ends, and that end
            ' point closes the list.
            LinesToPointList.AddVertex(v2.X, v2.Y, v2.z, 0)
        End If
    End Function

    ''' <summary>
    ''' Right-handed cross product of the X, Y and z parts; t of the result is left at 0.
    ''' </summary>
    Public Function CrossProduct(ByRef A As Coord, ByRef b As Coord) As Coord
        Dim ris As Coord

        ris.X = A.Y * b.z - A.z * b.Y
        ris.Y = A.z * b.X - A.X * b.z
        ris.z = A.X * b.Y - A.Y * b.X

        CrossProduct = ris
    End Function

    Public Function DotProduct(ByRef A As Coord, ByRef b As Coord) As Double
        DotProduct = A.X * b.X + A.Y * b.Y + A.z * b.z
    End Function

    ''' <summary>
    ''' Each axis is compared on its own against mZero. Points 0.0009 apart in both X and Y
    ''' therefore count as equal, even though their distance is about 0.0013. CheckZ False ignores
    ''' z.
    ''' </summary>
    Public Function Equal(ByRef p1 As Coord, ByRef p2 As Coord, Optional ByRef CheckZ As Boolean = True) As Boolean
        If CheckZ Then
            Equal = (Math.Abs(p1.X - p2.X) < mZero) And (Math.Abs(p1.Y - p2.Y) < mZero) And
                    (Math.Abs(p1.z - p2.z) < mZero)
        Else
            Equal = (Math.Abs(p1.X - p2.X) < mZero) And (Math.Abs(p1.Y - p2.Y) < mZero)
        End If

    End Function

    ''' <summary>
    ''' Uses the .NET temporary path, which ends with a directory separator, rather than the
    ''' GetTempPath declaration above.
    ''' </summary>
    Public Function GetTempDir() As String

        GetTempDir = System.IO.Path.GetTempPath()

    End Function

    ''' <summary>
    ''' Scales A to unit length in X, Y and z. A zero vector gives NaN components, because 0 / 0 is
    ''' NaN for Double, and t of the result is 0.
    ''' </summary>
    Public Function Normalise(ByRef A As Coord) As Coord
        Dim L As Double
        Dim ris As Coord

        L = Math.Sqrt(Math.Abs(A.X * A.X + A.Y * A.Y + A.z * A.z))
        ris.X = A.X / L
        ris.Y = A.Y / L
        ris.z = A.z / L
        Normalise = ris
    End Function

    ''' <summary>
    ''' Splits the trimmed input at the first occurrence of chrDelimit. The text before it is
    ''' returned as is, and the trimmed text after it goes to strRest; without a delimiter, the
    ''' whole trimmed input is returned and strRest becomes empty. Example: "  12 34 56 " with " "
    ''' gives "12" and "34 56", while "12 , 34" with "," gives "12 " with its space kept. An empty
    ''' chrDelimit is found at position 1, so the result is empty and strRest receives the whole
    ''' trimmed input.
    ''' </summary>
    Public Function GetFirstWord(ByRef strIn As String, ByRef strRest As String, ByRef chrDelimit As String) _
        As String
        'Extract the first word from strIn
        'Return the remaining sting to strRest
        Dim posSep As Integer
        Dim strTmp As String
        On Error GoTo GetFirstWord_error
        strTmp = Trim(strIn)
        posSep = InStr(strTmp, chrDelimit)
        If posSep = 0 Then
            GetFirstWord = strTmp
            strRest = ""
            Exit Function
        End If
        GetFirstWord = VB6Replacer.Left(strTmp, posSep - 1)
        strRest = Trim(Mid(strTmp, posSep + Len(chrDelimit)))
GetFirstWord_exit:
        Exit Function

GetFirstWord_error:
        MsgBox(ad.bw(20162) & Err.Number & ad.bw(20212) & Err.Description, , ad.bw(20209))
        Resume GetFirstWord_exit
    End Function

    ''' <summary>
    ''' Val reads only the leading numeric part of the formatted text, always with a period as the
    ''' decimal mark, and returns 0 when it finds none.
    ''' </summary>
    Public Function GetDBL(ByRef v As String) As Double
        GetDBL = Val(Format(v, ad.bw(20196)))
    End Function

    ''' <summary>
    ''' Maps every character code c to (c - 20) Xor 20 and joins the results. The step is not its
    ''' own inverse; reversing it takes (code Xor 20) + 20. Example: "A" (65) becomes 45 Xor 20 =
    ''' 57, which is "9". Empty input returns Nothing, since enc is never assigned.
    ''' </summary>
    Public Function Encript(ByRef k As String) As String
        Dim enc As String
        For i As Integer = 1 To Len(k)
            enc = enc & Chr((Asc(Mid(k, i, 1)) - 20) Xor 20)
        Next
        Return enc
    End Function

    ''' <summary>
    ''' Splits an OLE colour laid out as &amp;H00BBGGRR by integer division. Example: 33023
    ''' (&amp;H0080FF) gives Blue 0, Green 128 and Red 255. A value above &amp;HFFFFFF carries its
    ''' high byte into Blue.
    ''' </summary>
    Public Sub GetRGB(ByRef Rg As Integer, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer)
        Blue = Rg \ 65536
        Green = (Rg - (65536 * Blue)) \ 256
        Red = Fix(Rg - (Blue * 65536 + Green * 256))
    End Sub

    ''' <summary>
    ''' Same test as Equal with CheckZ True: all three axes within mZero, strictly.
    ''' </summary>
    Public Function ComparePoint(ByRef p1 As Coord, ByRef p2 As Coord) As Boolean

        ComparePoint = (Math.Abs(p1.X - p2.X) < mZero) And (Math.Abs(p1.Y - p2.Y) < mZero) And
                       (Math.Abs(p1.z - p2.z) < mZero)
    End Function

    ''' <summary>
    ''' Ignores z. Because it rejects only differences above mZero, a difference of exactly mZero
    ''' still counts as equal here, unlike in ComparePoint.
    ''' </summary>
    Public Function ComparePoint2D(ByRef p1 As Coord, ByRef p2 As Coord) As Boolean

        If Math.Abs(p1.X - p2.X) > mZero Then Exit Function
        If Math.Abs(p1.Y - p2.Y) > mZero Then Exit Function
        ComparePoint2D = True
    End Function

    ''' <summary>
    ''' Returns False only when LicKey equals the ad.bw(20348) value; otherwise it returns True and
    ''' first shows the FProt form modally. When ProtDone is already True, it returns True at once
    ''' and shows nothing.
    ''' </summary>
    Public Function IsDemo() As Boolean
        If ProtDone Then
            IsDemo = True
            Exit Function
        Else
            Select Case LicKey
                Case ad.bw(20348)
                    IsDemo = False
                Case Else
                    IsDemo = True
            End Select
        End If

        If IsDemo Then
            Using F As New FProt
                F.ShowDialog()
            End Using
        End If
    End Function

    ''' <summary>
    ''' Integer form of the 2D cross product of (u1, u2) and (v1, v2), with u1 and u2 rounded to
    ''' Integer first and the result rounded again. Results beyond 250 either way collapse to 1 or
    ''' -1, while smaller magnitudes come back unchanged, so only the sign is uniform. Example: (3,
    ''' 0) and (0, 2) give 6, and (100, 0) and (0, 10) give 1000, returned as 1.
    ''' </summary>
    Public Function Orientation(ByRef u1 As Double, ByRef u2 As Double, ByRef v1 As Double, ByRef v2 As Double) _
        As Integer
        Dim Difference As Integer
        Difference = CInt(u1) * v2 - CInt(u2) * v1
        If Difference < -250 Then
            Difference = -1
        ElseIf Difference > 250 Then
            Difference = 1
        End If
        Orientation = Difference
    End Function

    ''' <summary>
    ''' Tells which side of the line through v1 and v2 the point p1 lies on. It compares p1's
    ''' distances to the two points one unit from v1 along the normal, built by Perpend2 with +1 and
    ''' -1. Returns 1 on the +1 side, -1 on the other, and 0 when both distances are equal, which
    ''' happens on the line itself.
    ''' </summary>
    Public Function PointSide(ByRef v1 As Coord, ByRef v2 As Coord, ByRef p1 As Coord) As Integer
        Dim pp1 As Coord, pp2 As Coord
        Dim d1 As Double, d2 As Double
        pp1 = Perpend2(v1, v2, v1, 1)
        pp2 = Perpend2(v1, v2, v1, -1)
        d1 = dist(p1.X, p1.Y, pp1.X, pp1.Y)
        d2 = dist(p1.X, p1.Y, pp2.X, pp2.Y)
        If d1 > d2 Then PointSide = -1 Else If d1 < d2 Then PointSide = 1
    End Function

    ''' <summary>
    ''' Angle at p1, in degrees from 0 to 360, turning counterclockwise from direction p1-to-p2 to
    ''' direction p1-to-P3. The interior angle comes from the half-angle formula on the three side
    ''' lengths. P3 is then rotated about p1 by minus the direction angle of p1 to p2; if it ends up
    ''' below p1, the result is 360 minus the interior angle. Example: p1 (0,0), p2 (1,1) with P3
    ''' (-1,1) gives 90, and with P3 (1,-1) gives 270.
    ''' </summary>
    Public Function CAngolo(ByRef p1 As Coord, ByRef p2 As Coord, ByRef P3 As Coord) As Single
        Dim aa As Single
        Dim Z1 As Double
        Dim Z2 As Double
        Dim z3 As Double
        Dim ZP As Double
        Dim PA As Double
        Dim VisPointFrom As Coord, VisPointTo As Coord, GirPoint As Coord, AngNord As Single, AngRet As Single

        ' A horizontal p1-to-p2 is tilted by 0.01 in Y before measuring. Since p2 is ByRef, the
        ' caller's point keeps the change.
        If p1.Y = p2.Y Then
            p2.Y = p2.Y + 0.01
        End If

        Z1 = dist(p1.X, p1.Y, p2.X, p2.Y)
        z3 = dist(p1.X, p1.Y, P3.X, P3.Y)
        Z2 = dist(P3.X, P3.Y, p2.X, p2.Y)

        ' The distances are reordered so that Z1 is the side opposite p1, as the half-angle
        ' formula below needs; any zero-length side returns 0.
        ZP = Z2
        Z2 = Z1
        Z1 = ZP
        If Z1 = 0 Or Z2 = 0 Or z3 = 0 Then
            Exit Function
        End If
        'STEP 1 CALCOLA IL SEMIPERIMETRO
        PA = (Z2 + Z1 + z3) * 0.5

        'VERIFICA SE UNO DEI SEGMENTI NON COMPONGONO UN TRIANGOLO
        If PA < z3 Then GoTo Trovata

        ' PA is the semiperimeter. A side longer than it means the lengths cannot form a triangle,
        ' and the function returns 0.
        If PA < Z1 Or PA < Z2 Then GoTo Trovata

        On Error Resume Next
        'STEP 4 CALCOLA GLI ANGOLI
        aa = 2 * Math.Atan(((PA - Z2) * (PA - z3) / PA / (PA - Z1)) ^ 0.5) * 63.66197723675813

        ' The formula gives 400-unit measure (63.66... is 200 divided by pi), and An360 turns it
        ' into degrees. An angle of exactly 0 returns 0 without the side test.
        aa = An360(aa)
        If aa = 0 Then Exit Function

        ' GirPoint starts as the foot (p2.X, p1.Y), so CalcolaAngolo yields the direction angle of
        ' p1 to p2. P3 is then rotated about p1 by minus that angle, which puts p1-to-p2 along the
        ' positive X axis.
        VisPointFrom = p1
        VisPointTo = p2
        GirPoint.X = p2.X
        GirPoint.Y = p1.Y
        AngNord = CalcolaAngolo(VisPointFrom, VisPointTo, GirPoint)
        If AngNord <> 0 Then
            GirPoint.X = P3.X - p1.X
            GirPoint.Y = P3.Y - p1.Y
            AngRet = -AngNord
            GirPoint = Ruota(GirPoint, AngRet)
            GirPoint.X = GirPoint.X + p1.X
            GirPoint.Y = GirPoint.Y + p1.Y
        End If
        ' Below p1 after the rotation means P3 is clockwise from p1-to-p2, so the counterclockwise
        ' angle is the reflex one.
        If GirPoint.Y < VisPointFrom.Y Then
            aa = 360 - aa
        End If
        CAngolo = aa
        Exit Function

Trovata:
        CAngolo = 0
    End Function

    ''' <summary>
    ''' Two-dimensional form of Compare3DBoxes on X and Y only, with the same 0, 1 and 2 results and
    ''' strict comparisons.
    ''' </summary>
    Public Function Compare2DBoxes(ByRef Box1 As Box3D, ByRef Box2 As Box3D) As Short
        If Box2.Max.X < Box1.Min.X Or Box2.Max.Y < Box1.Min.Y Or Box2.Min.X > Box1.Max.X Or Box2.Min.Y > Box1.Max.Y _
            Then
            Compare2DBoxes = 0
        ElseIf Box2.Max.X < Box1.Max.X And Box2.Max.Y < Box1.Max.Y And Box2.Min.X > Box1.Min.X And
            Box2.Min.Y > Box1.Min.Y Then
            Compare2DBoxes = 1
        Else
            Compare2DBoxes = 2
        End If
    End Function

    ''' <summary>
    ''' True when the first ends p1 and S1 match, or the second ends p2 and S2 match, within mZero
    ''' in X and Y; one matching end is enough. A segment given in reverse order does not match
    ''' unless an end lines up. The Boolean comes back boxed in an Object.
    ''' </summary>
    Public Function EqualSegment(ByRef p1 As Coord, ByRef p2 As Coord, ByRef S1 As Coord,
                                 ByRef S2 As Coord) As Object
        Dim dx As Double, d2x As Double, dy As Double, d2y As Double
        dx = Math.Abs(p1.X - S1.X)
        d2x = Math.Abs(p2.X - S2.X)
        dy = Math.Abs(p1.Y - S1.Y)
        d2y = Math.Abs(p2.Y - S2.Y)
        EqualSegment = (dx < mZero And dy < mZero) Or (d2x < mZero And d2y < mZero)
    End Function

    ''' <summary>
    ''' Offsets the polyline Vert(1..nv) sideways by OffDim times OffDir and writes the result to
    ''' v2(1..nv), which is re-dimensioned here. Each segment is moved with Perpend2 at both ends,
    ''' and interior vertices become the crossings of consecutive moved segments. The input z of
    ''' each vertex is copied across. Returns False, leaving v2 untouched, when nv is below 2.
    ''' </summary>
    Public Function OffsetLine(ByRef Vert() As Coord, ByRef nv As Short, ByRef v2() As Coord, ByRef OffDim As Double,
                               ByRef OffDir As Short) As Boolean
        Dim i As Short, J As Short
        ' Inside this function Pi is a local Coord holding each crossing point; it hides the
        ' module constant of the same name.
        Dim P01 As Coord, P02 As Coord, P1 As Coord, P2 As Coord, Pi As Coord
        If nv < 2 Then Exit Function
        ' OffDim is ByRef, so the caller's value is multiplied by OffDir too. Two calls with
        ' OffDir -1 on the same variable therefore offset to opposite sides.
        OffDim = OffDim * OffDir
        Dim rLine(nv) As rkMLine
        ReDim v2(nv)
        Dim Pi2(nv - 2) As Coord

        ' rLine(i) is segment i moved off the line: both ends of Vert(i) to Vert(i+1) are pushed
        ' by the same Perpend2 distance.
        For i = 1 To nv - 1
            J = i + 1
            rLine(i).v1 = Perpend2(Vert(i), Vert(J), Vert(i), OffDim)
            rLine(i).v2 = Perpend2(Vert(i), Vert(J), Vert(J), OffDim)
        Next
        ' A single segment needs no joins; its moved ends are the result.
        If nv = 2 Then
            v2(1) = rLine(1).v1
            v2(2) = rLine(1).v2
            v2(1).z = Vert(1).z
            v2(2).z = Vert(2).z
        Else
            ' Pi2(i) is the join at Vert(i+1), where moved segments i and i+1 meet.
            ' LINE_INTERSECTION returns False when it has computed a point, so the point is stored
            ' only then.
            For i = 1 To nv - 2
                J = i + 1
                P01 = rLine(i).v1
                P02 = rLine(i).v2
                P1 = rLine(J).v1
                P2 = rLine(J).v2
                If Not LINE_INTERSECTION(P01.X, P01.Y, P02.X, P02.Y, P1.X, P1.Y, P2.X, P2.Y, Pi.X, Pi.Y) Then Pi2(i) = Pi
            Next
            ' When the first and last vertices share X and Y, the line is treated as closed. Both
            ' ends are replaced by the crossing of the first and last moved segments, so the
            ' output stays closed.
            If Vert(1).X = Vert(nv).X And Vert(1).Y = Vert(nv).Y Then
                P01 = rLine(1).v1
                P02 = rLine(1).v2
                P1 = rLine(nv - 1).v1
                P2 = rLine(nv - 1).v2
                LINE_INTERSECTION(P01.X, P01.Y, P02.X, P02.Y, P1.X, P1.Y, P2.X, P2.Y, Pi.X, Pi.Y)
                v2(1) = Pi
                For i = 1 To nv - 2
                    v2(i + 1) = Pi2(i)
                Next
                v2(nv) = Pi
            Else
                ' An open line keeps its moved end points as they are.
                v2(1) = rLine(1).v1
                For i = 1 To nv - 2
                    v2(i + 1) = Pi2(i)
                Next
                v2(nv) = rLine(nv - 1).v2
            End If
            ' Every output vertex takes the height of the input vertex at the same index.
            For i = 1 To nv
                v2(i).z = Vert(i).z
            Next
        End If

        OffsetLine = True
    End Function

    ''' <summary>
    ''' Moves every vertex of the polygon va(1..nCount) inward by size along the bisector of its
    ''' corner and writes the result back into va. For each corner, the points size either side of
    ''' the vertex along the bisector are tested with Inside against the original outline, and the
    ''' one inside is kept. As soon as a corner has both points on or inside the outline, or
    ''' neither, it returns False and leaves va unchanged. A closed input, whose last vertex repeats
    ''' the first, keeps that repetition.
    ''' </summary>
    Public Function ShrinkPoly(ByRef va() As Coord, ByRef nCount As Integer, ByRef size As Double) As Boolean
        Dim i As Integer, iB As Integer, iC As Integer, OldN As Integer, k1 As Integer, i1 As Integer
        Dim PA As Coord, pb As Coord, pc As Coord, R1 As Coord, d1 As Coord, D2 As Coord
        Dim DAC As Double, DBC As Double
        Dim Dim1 As Short, Dim2 As Short
        Dim vD() As Coord, rlist() As XY, Rest() As Coord

        OldN = nCount
        ' Works on a copy, vD, shifted by 100000 in X and Y. The shift is removed before the
        ' points are returned, so callers see original coordinates.
        CopyArrayNET(va, vD)
        ReDim Rest(nCount)
        k1 = nCount
        ReDim rlist(OldN)
        For i = 1 To OldN
            vD(i).X = vD(i).X + 100000
            vD(i).Y = vD(i).Y + 100000
        Next
        For i = 1 To OldN
            rlist(i).X = vD(i).X
            rlist(i).Y = vD(i).Y
        Next
        ' rlist becomes a closed ring for Inside. An input already closed (first and last vertex
        ' equal within mZero, z included) is used as is, with OldN reduced to the distinct
        ' vertices; otherwise the first vertex is appended.
        If Equal(vD(1), vD(OldN)) Then
            OldN = OldN - 1
        Else
            k1 = OldN + 1
            ReDim Preserve rlist(k1)
            rlist(k1) = rlist(1)
        End If
        ' Iteration i handles the corner at vertex iB = i + 1, with neighbours PA and pc, wrapping
        ' past OldN; its result is stored in Rest(i).
        For i = 1 To OldN
            iB = i + 1
            iC = i + 2
            If iB > OldN Then iB = iB - OldN
            If iC > OldN Then iC = iC - OldN
            PA = vD(i)
            pb = vD(iB)
            pc = vD(iC)
            DAC = cdist(PA, pb)
            DBC = cdist(pc, pb)
            ' R1 is put on the longer of the two edges, at the length of the shorter, measured
            ' from pb. This forms an isosceles pair at pb, so the midpoint of R1 and the shorter
            ' edge's far end lies on the corner's bisector. Example: pb (0,0), PA (2,0) and pc
            ' (0,5) give R1 (0,2) and midpoint (1,1), so d1 and D2 lie along 45 degrees.
            If DAC < DBC Then
                R1 = ResizeLine(pb, pc, DAC, 0)
                R1 = MidLine(PA, R1)
                ' When the midpoint falls on pb, the two edges are collinear and there is no
                ' bisector direction, so the candidates are taken on the perpendicular of PA to pb
                ' instead.
                If cdist(pb, R1) > mZero Then
                    d1 = ResizeLine(pb, R1, size, 0)
                    D2 = ResizeLine(pb, R1, -size, 0)
                Else
                    d1 = Perpend2(PA, pb, pb, size)
                    D2 = Perpend2(PA, pb, pb, -size)
                End If
            Else
                R1 = ResizeLine(pb, PA, DBC, 0)
                R1 = MidLine(pc, R1)
                If cdist(pb, R1) > mZero Then
                    d1 = ResizeLine(pb, R1, size, 0)
                    D2 = ResizeLine(pb, R1, -size, 0)
                Else
                    d1 = Perpend2(PA, pb, pb, size)
                    D2 = Perpend2(PA, pb, pb, -size)
                End If
            End If
            ' Inside reports 2 on a vertex, 3 on an edge and 4 inside, so a value above 1 means
            ' not outside.
            Inside(rlist, k1, d1.X, d1.Y, Dim1)
            Inside(rlist, k1, D2.X, D2.Y, Dim2)
            ' An ambiguous corner, with both candidates on the same side of the outline, aborts
            ' the whole shrink.
            If Dim1 > 1 And Dim2 > 1 Then
                Rest(i) = vD(i)
                Exit Function
            ElseIf Dim1 < 2 And Dim2 < 2 Then
                Rest(i) = vD(i)
                Exit Function
            ElseIf Dim1 > 1 Then
                Rest(i) = d1
                Rest(i).z = pb.z
            ElseIf Dim2 > 1 Then
                Rest(i) = D2
                Rest(i).z = pb.z
            End If
        Next
        ' Undoes the 100000 shift.
        For i = 1 To OldN
            Rest(i).X = Rest(i).X - 100000
            Rest(i).Y = Rest(i).Y - 100000
        Next
        ' Rest is one position behind the vertex numbering, since Rest(i) belongs to vertex i + 1.
        ' So va(1) takes Rest(OldN) and va(i) takes Rest(i - 1).
        i1 = OldN
        For i = 1 To OldN
            va(i) = Rest(i1)
            i1 = i1 + 1
            If i1 > OldN Then i1 = 1
        Next

        ' A closed input is re-closed by copying the new first vertex to the end.
        If OldN < nCount Then va(nCount) = va(1)
        ShrinkPoly = True
    End Function

    ''' <summary>
    ''' Point at distance Dis from P3, measured perpendicular to the line p1-to-p2. In the general
    ''' case the frame is moved to the low corner of p1 and p2 and turned by minus the direction
    ''' angle of p1-to-p2, so the line runs along positive X. Y is then lowered by Dis, and the
    ''' frame is turned and moved back. Positive Dis therefore lands to the right of the direction
    ''' p1-to-p2. The result has z = 0.
    ''' </summary>
    Public Function Perpend2(ByRef p1 As Coord, ByRef p2 As Coord, ByRef P3 As Coord, ByRef Dis As Double) As Coord
        Dim d3x As Double, d3y As Double
        Dim A As Single
        Dim d01 As Coord, d02 As Coord, d0p As Coord, PP As Coord
        ' Lines vertical within mZero move the point along X by Dis, and lines horizontal within
        ' mZero move it along Y by minus Dis, whichever way p1-to-p2 points.
        If Math.Abs(p1.X - p2.X) < mZero Then
            Perpend2.X = P3.X + Dis
            Perpend2.Y = P3.Y
        ElseIf Math.Abs(p1.Y - p2.Y) < mZero Then
            Perpend2.X = P3.X
            Perpend2.Y = P3.Y - Dis
        Else
            ' Example: p1 (0,0), p2 (1,1), P3 (0,0) and Dis 1 give about (0.707, -0.707), to the
            ' right of the 45-degree direction.
            d3x = Min(p1.X, p2.X)
            d3y = Min(p1.Y, p2.Y)
            d01.X = p1.X - d3x
            d01.Y = p1.Y - d3y
            d02.X = p2.X - d3x
            d02.Y = p2.Y - d3y
            PP.X = d02.X
            PP.Y = d01.Y
            A = CalcolaAngolo(d01, d02, PP)
            PP.X = P3.X - d3x
            PP.Y = P3.Y - d3y
            PP = Ruota(PP, -A)
            d0p.X = PP.X
            d0p.Y = PP.Y - Dis
            Perpend2 = Ruota(d0p, A)
            Perpend2.X = Perpend2.X + d3x
            Perpend2.Y = Perpend2.Y + d3y
        End If

    End Function

    ''' <summary>
    ''' Turns P counterclockwise about the origin by Angolo degrees. A zero angle returns P
    ''' unchanged; any other angle returns only X and Y, with z and t set to 0. Example: (1, 0)
    ''' turned by 90 gives about (0, 1).
    ''' </summary>
    Public Function Ruota(ByRef P As Coord, ByRef Angolo As Single) As Coord
        Dim Seno As Double, Coseno As Double, Rp1 As Double, Rp2 As Double
        If Angolo = 0 Then
            Ruota = P
            Exit Function
        Else
            Seno = Math.Sin(Rad(Angolo))
            Coseno = Math.Cos(Rad(Angolo))
            Rp1 = Coseno * P.X - Seno * P.Y
            Rp2 = Seno * P.X + Coseno * P.Y
            Ruota.X = Rp1
            Ruota.Y = Rp2
        End If

    End Function

    '-------------------------------------------------------------------------------
    '   Scopo della funzione è determinare se il punto (Qx,Qy) è
    '    interno, estremo o esterno al segmento definito dagli
    '    estremi (Px,Py) e (tx,ty).
    Public Function PntOnLine(ByRef Px As Double, ByRef Py As Double, ByRef QX As Double, ByRef QY As Double,
                              ByRef tx As Double, ByRef ty As Double) As Short
        ' Return codes, checked in this order. 0 when Q is not near the line through P and t,
        ' which includes Q equal to P. 1 when P lies strictly between Q and t on the X or the Y
        ' axis. 3 when Q lies strictly between P and t on either axis. 2 when none of these holds
        ' but t lies within mZero of the line through P and Q, as with Q at t or beyond it.
        ' Otherwise 0.
        Dim Dist As Double
        Dim Dx As Double
        Dim Dy As Double
        ' Dist is the cross product of P-to-Q and P-to-t, which equals the length of P-to-t times
        ' the offset of Q from that line. Q counts as near when this is below the larger of Q's X
        ' and Y offsets from P, so a longer segment demands a smaller offset.
        Dist = Math.Abs((QY - Py) * (tx - Px) - (ty - Py) * (QX - Px))

        Dx = Math.Abs(QX - Px)
        Dy = Math.Abs(QY - Py)
        If Dist >= Max(Dx, Dy) Then Exit Function
        If (QX < Px And Px < tx) Or (QY < Py And Py < ty) Then
            PntOnLine = 1
        ElseIf (tx < Px And Px < QX) Or (ty < Py And Py < QY) Then
            PntOnLine = 1
        ElseIf (Px < QX And QX < tx) Or (Py < QY And QY < ty) Then
            PntOnLine = 3
        ElseIf (tx < QX And QX < Px) Or (ty < QY And QY < Py) Then
            PntOnLine = 3
        ElseIf LINE_DISTANCE(tx, ty, Px, Py, QX, QY) < mZero Then
            PntOnLine = 2
        End If
    End Function

    ''' <summary>
    ''' Foot of the perpendicular from P3 onto the infinite line through p1 and p2, with z = 0.
    ''' Exactly vertical or horizontal lines, tested by exact equality unlike in Perpend2, are
    ''' handled directly. Otherwise the frame is moved to p1 and turned so the line lies on the X
    ''' axis; Y is dropped and the frame is turned back. Example: p1 (0,0), p2 (2,2) and P3 (2,0)
    ''' give (1,1).
    ''' </summary>
    Public Function Perpend3(ByRef p1 As Coord, ByRef p2 As Coord, ByRef P3 As Coord) As Coord
        Dim d3x As Double, d3y As Double
        Dim A As Single
        Dim d01 As Coord, d02 As Coord, d0p As Coord, PP As Coord
        If p1.X = p2.X Then
            Perpend3.X = p1.X
            Perpend3.Y = P3.Y
        ElseIf p1.Y = p2.Y Then
            Perpend3.X = P3.X
            Perpend3.Y = p1.Y
        Else
            d3x = p1.X
            d3y = p1.Y
            d01.X = p1.X - d3x
            d01.Y = p1.Y - d3y
            d02.X = p2.X - d3x
            d02.Y = p2.Y - d3y
            PP.X = d02.X
            PP.Y = d01.Y
            A = CalcolaAngolo(d01, d02, PP)
            PP.X = P3.X - d3x
            PP.Y = P3.Y - d3y
            PP = Ruota(PP, -A)
            d0p.X = PP.X
            d0p.Y = 0
            Perpend3 = Ruota(d0p, A)
            Perpend3.X = Perpend3.X + d3x
            Perpend3.Y = Perpend3.Y + d3y
        End If

    End Function

    ''' <summary>
    ''' Distance from (Px, Py) to the infinite line through (x1, y1) and (x2, y2): the absolute
    ''' cross product divided by the segment length. Example: (0, 1) to the line through (0,0) and
    ''' (2,2) gives 2 / sqrt(8), about 0.707.
    ''' </summary>
    Public Function LINE_DISTANCE(ByRef Px As Double, ByRef Py As Double, ByRef x1 As Double, ByRef y1 As Double,
                                  ByRef x2 As Double, ByRef y2 As Double) As Double
        Dim A As Double
        Dim b As Double
        Dim PxI As Double
        Dim PyI As Double
        PxI = Px
        PyI = Py
        ' The vertical test comes first, so two equal end points give the X distance only.
        If x1 = x2 Then
            LINE_DISTANCE = Math.Abs(x1 - PxI)
        ElseIf y1 = y2 Then
            LINE_DISTANCE = Math.Abs(y1 - PyI)
        Else
            A = x2 - x1
            b = y2 - y1
            LINE_DISTANCE = Math.Abs(b * PxI - A * PyI + x2 * y1 - x1 * y2) / Math.Sqrt(A * A + b * b)
        End If

    End Function

    ''' <summary>
    ''' Turns the vertices v(1..nv) in place by the tilt of their plane (taken from the first three
    ''' vertices), first about the Y axis and then about the X axis, each about the centre of the
    ''' current bounding box. For each turn, a probe line through the box centre is crossed with the
    ''' polygon edges, the heights at the crossings come from the plane, and the slope between the
    ''' two outermost crossings gives the angle. Returns the z range left afterwards; -1 for fewer
    ''' than three vertices; and 0 when the points are already flat in z or a step cannot find two
    ''' crossings. RetAY and RetAX return the angles used, and CeY and CeX the box centres after
    ''' each step.
    ''' </summary>
    Public Function RotatePlane(ByRef v() As Coord, ByRef nv As Integer, ByRef CeX As Coord, ByRef CeY As Coord,
                                ByRef RetAX As Single, ByRef RetAY As Single) As Double
        'CALCOLA IL BARICENTRO
        Dim p1 As Coord, p2 As Coord, p3 As Coord, Box As Box3D, i As Short, j As Integer, Cross As Boolean
        Dim AngY As Single, AngX As Single, ySol As Coord, xSol As Coord, nPt As Short,
            pt() As Coord, Pf As Coord
        Dim pMin As Coord, pMax As Coord
        Dim va As Double, vb As Double, vc As Double, d As Double, Dt As Double, zI As Double
        CeX.X = 0
        CeX.Y = 0
        CeX.z = 0
        CeY.X = 0
        CeY.Y = 0
        CeY.z = 0
        RetAX = 0
        RetAY = 0
        If nv < 3 Then
            RotatePlane = -1
            Exit Function
        End If
        ' (va, vb, vc) is the normal of the plane through v(1), v(2) and v(3), and Pf is the
        ' centre of the bounding box of all the vertices.
        GoSub_GetPlane(p1, p2, p3, v, va, vb, vc, Box, i, nv, Pf)
        ' A polygon already flat in z is not turned; the function returns 0 with both angles at 0.
        If Math.Abs(Box.Max.z - Box.Min.z) < mZero Then Exit Function
        'Rotate around Y Axiz: assegna a XY l'angolo
        If Math.Abs(Box.Max.Y - Box.Min.Y) > mZero Then
            If Math.Abs(Box.Max.X - Box.Min.X) > mZero Then
                ' The probe runs parallel to X through the box centre, from -1.0E+30 to BIG, so it
                ' spans the whole polygon.
                ySol.Y = Pf.Y
                ySol.X = -1.0E+30
                xSol.Y = Pf.Y
                xSol.X = BIG
                GoSub_CrossPlanes(pt, nPt, i, nv, j, v, ySol, xSol, Cross, d, Dt, zI, p1, va, vb, vc)
                If nPt >= 2 Then
                    ' Keeps only the crossings with the least and the greatest X, in pt(1) and
                    ' pt(2).
                    GoSub_SortByX(pMin, pMax, i, pt, nPt)
                    ' Two crossings at the same X and Y give 90 degrees. Equal heights leave AngY
                    ' at 0, and no turn is made.
                    If Math.Abs(pt(1).X - pt(2).X) < mZero And Math.Abs(pt(1).Y - pt(2).Y) < mZero Then
                        AngY = 90.0#
                    ElseIf Math.Abs(pt(1).z - pt(2).z) > 0 Then
                        ' cAngle2 gives the clockwise direction in the X-z plane, so 360 minus it
                        ' is the counterclockwise slope angle of the cut. Example: crossings at (X
                        ' 0, z 0) and (X 10, z 10) give cAngle2 315 and AngY 45.
                        AngY = 360 - cAngle2(pt(1).X, pt(1).z, pt(2).X, pt(2).z)
                    End If
                Else
                    MsgBox(ad.bw(20466), , Nothing)
                    Exit Function
                End If
            Else
                AngY = 90
            End If
            RetAY = AngY
            ' AngX is still 0 here, so GoSub_Rotate turns about Y only.
            GoSub_Rotate(AngX, AngY, j, nv, v, Pf)
        End If
        'rotate around X axiz
        AngX = 0
        AngY = 0
        GoSub_GetPlane(p1, p2, p3, v, va, vb, vc, Box, i, nv, Pf)
        CeY = Pf
        ' With no X extent left after the first turn, the function returns 0, leaving RetAX and
        ' CeX at zero.
        If Math.Abs(Box.Max.X - Box.Min.X) < mZero Then
            RotatePlane = 0
            Exit Function
        End If
        If Math.Abs(Box.Max.z - Box.Min.z) < mZero Then Exit Function
        ' No Y extent means the polygon lies along X, and the turn is taken as 90 degrees.
        If Math.Abs(Box.Max.Y - Box.Min.Y) < mZero Then
            AngX = 90
        Else
            ySol.X = Pf.X
            ySol.Y = -1.0E+30
            xSol.X = Pf.X
            xSol.Y = BIG
            GoSub_CrossPlanes(pt, nPt, i, nv, j, v, ySol, xSol, Cross, d, Dt, zI, p1, va, vb, vc)
            If nPt >= 2 Then
                GoSub_SortByY(pMin, pMax, i, pt, nPt)
                If Math.Abs(pt(1).X - pt(2).X) < mZero And Math.Abs(pt(1).Y - pt(2).Y) < mZero Then
                    AngX = 90.0#
                ElseIf Math.Abs(pt(1).z - pt(2).z) > 0 Then
                    AngX = cAngle2(pt(1).Y, pt(1).z, pt(2).Y, pt(2).z)
                End If
            Else
                MsgBox(ad.bw(20466), , Nothing)
                Exit Function
            End If
        End If
        RetAX = AngX
        GoSub_Rotate(AngX, AngY, j, nv, v, Pf)
        ' The box is measured once more after the last turn; its centre goes to CeX and its z
        ' range is returned.
        GoSub_GetPlane(p1, p2, p3, v, va, vb, vc, Box, i, nv, Pf)
        CeX = Pf
        'x vedere l'altezza
        d = Math.Abs(Box.Max.z - Box.Min.z)
        RotatePlane = d
    End Function

    ''' <summary>
    ''' Moves each vertex so that Pf is the origin, applies Rotate about X and then Y, and moves it
    ''' back; it returns at once when both angles are 0. Rotate works through Single values, so
    ''' turning about Pf rather than the world origin keeps the numbers, and the digits lost, small.
    ''' </summary>
    Private Sub GoSub_Rotate(ByRef AngX As Single, ByRef AngY As Single, ByRef j As Integer, ByRef nv As Integer,
                             ByRef v() As Coord, ByRef Pf As Coord)
        If AngY = 0 And AngX = 0 Then Return
        For j = 1 To nv
            v(j).X = v(j).X - Pf.X
            v(j).Y = v(j).Y - Pf.Y
            v(j).z = v(j).z - Pf.z
            v(j) = Rotate(v(j), AngX, AngY, 0)
            v(j).X = v(j).X + Pf.X
            v(j).Y = v(j).Y + Pf.Y
            v(j).z = v(j).z + Pf.z
        Next
    End Sub

    ''' <summary>
    ''' Not a full sort: copies the least-X and greatest-X crossings into pt(1) and pt(2), with the
    ''' first one found winning ties. The other entries keep their values.
    ''' </summary>
    Private Sub GoSub_SortByX(ByRef pMin As Coord, ByRef pMax As Coord, ByRef i As Short, ByRef pt() As Coord,
                              ByRef nPt As Short)
        pMin.X = BIG
        pMax.X = -1.0E+30
        For i = 1 To nPt
            If pt(i).X < pMin.X Then pMin = pt(i)
            If pt(i).X > pMax.X Then pMax = pt(i)
        Next
        pt(1) = pMin
        pt(2) = pMax
    End Sub

    ''' <summary>
    ''' Same as GoSub_SortByX, on Y.
    ''' </summary>
    Private Sub GoSub_SortByY(ByRef pMin As Coord, ByRef pMax As Coord, ByRef i As Short, ByRef pt() As Coord,
                              ByRef nPt As Short)
        pMin.Y = BIG
        pMax.Y = -1.0E+30
        For i = 1 To nPt
            If pt(i).Y < pMin.Y Then pMin = pt(i)
            If pt(i).Y > pMax.Y Then pMax = pt(i)
        Next
        pt(1) = pMin
        pt(2) = pMax
    End Sub

    ''' <summary>
    ''' Normal of the plane through v(1), v(2) and v(3), as the cross product of (v(2) - v(3)) and
    ''' (v(1) - v(3)); it then refreshes the box and its centre.
    ''' </summary>
    Private Sub GoSub_GetPlane(ByRef p1 As Coord, ByRef p2 As Coord, ByRef p3 As Coord, ByRef v() As Coord,
                               ByRef va As Double, ByRef vb As Double, ByRef vc As Double, ByRef Box As Box3D,
                               ByRef i As Short, ByRef nv As Integer, ByRef Pf As Coord)
        p1 = v(1)
        p2 = v(2)
        p3 = v(3)
        va = (p2.Y - p3.Y) * (p1.z - p3.z) - (p2.z - p3.z) * (p1.Y - p3.Y)
        vb = (p2.z - p3.z) * (p1.X - p3.X) - (p2.X - p3.X) * (p1.z - p3.z)
        vc = (p2.X - p3.X) * (p1.Y - p3.Y) - (p2.Y - p3.Y) * (p1.X - p3.X)
        GoSub_GetBox(Box, i, nv, v, Pf)
    End Sub

    ''' <summary>
    ''' Bounding box of v(1..nv) and its centre Pf.
    ''' </summary>
    Private Sub GoSub_GetBox(ByRef Box As Box3D, ByRef i As Short, ByRef nv As Integer, ByRef v() As Coord,
                             ByRef Pf As Coord)
        Box = InitBox3D()
        For i = 1 To nv
            AssignBox3D(Box, v(i))
        Next
        Pf.X = Box.Min.X + (Box.Max.X - Box.Min.X) * 0.5
        Pf.Y = Box.Min.Y + (Box.Max.Y - Box.Min.Y) * 0.5
        Pf.z = Box.Min.z + (Box.Max.z - Box.Min.z) * 0.5
    End Sub

    ''' <summary>
    ''' Collects the crossings of the probe segment ySol-to-xSol with each polygon edge, including
    ''' the closing edge from v(nv) to v(1), as the points pt(1..nPt). X and Y come from
    ''' LINE_INTERSECTION, and z from the plane through p1 with normal (va, vb, vc). A vertex lying
    ''' on the probe belongs to two edges and can be added twice.
    ''' </summary>
    Private Sub GoSub_CrossPlanes(ByRef pt() As Coord, ByRef nPt As Short, ByRef i As Short, ByRef nv As Integer,
                                  ByRef j As Integer, ByRef v() As Coord, ByRef ySol As Coord, ByRef xSol As Coord,
                                  ByRef Cross As Boolean, ByRef d As Double, ByRef Dt As Double, ByRef zI As Double,
                                  ByRef p1 As Coord, ByRef va As Double, ByRef vb As Double, ByRef vc As Double)
        Erase pt
        nPt = 0
        For i = 1 To nv
            j = i + 1
            If j > nv Then j = 1
            If SEGMENT_INTERSECT(v(i).X, v(i).Y, v(j).X, v(j).Y, ySol.X, ySol.Y, xSol.X, xSol.Y) Then
                Cross = LINE_INTERSECTION(v(i).X, v(i).Y, v(j).X, v(j).Y, ySol.X, ySol.Y, xSol.X, xSol.Y, d, Dt)
                ' Plane height at (d, Dt): z = p1.z - (va (x - p1.x) + vb (y - p1.y)) / vc. For a
                ' vertical plane vc is 0, Div returns 0, and the height is p1.z.
                zI = p1.z - Div(va * (d - p1.X) + vb * (Dt - p1.Y), vc)
                GoSub_AddPt(nPt, pt, d, Dt, zI)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends one point, growing pt by one element each time; pt is used from index 1.
    ''' </summary>
    Private Sub GoSub_AddPt(ByRef nPt As Short, ByRef pt() As Coord, ByRef d As Double, ByRef Dt As Double,
                            ByRef Pfz As Double)
        nPt = nPt + 1
        ReDim Preserve pt(nPt)
        pt(nPt).X = d
        pt(nPt).Y = Dt
        pt(nPt).z = Pfz
    End Sub

    ''' <summary>
    ''' Returns A / b, or 0 when b is exactly 0. Example: Div(6, 3) is 2 and Div(6, 0) is 0.
    ''' </summary>
    Public Function Div(ByRef A As Double, ByRef b As Double) As Double

        If b <> 0.0# Then
            Div = A / b
        End If
    End Function

    ''' <summary>
    ''' Clockwise direction, in degrees from 0 up to 360, of the vector from (xOne, yOne) to (X, Y),
    ''' with positive X at 0; coincident points give 0. Example: towards (0, 1) gives 270, and
    ''' towards (1, -1) gives 45. X and Y are passed by value, so the subtraction below does not
    ''' reach the caller.
    ''' </summary>
    Public Function cAngle2(xOne As Double, ByVal yOne As Double, X As Double, Y As Double) As Double
        If xOne = X And Y = yOne Then Exit Function
        X = X - xOne
        Y = Y - yOne
        Dim r As Double
        Dim Ris As Double
        ' r is the cosine of the counterclockwise angle from positive X, and the Atan expression
        ' is its arcsine in degrees. Exactly plus or minus 1 is handled separately to avoid
        ' dividing by zero.
        r = X / Math.Sqrt(Y ^ 2 + X ^ 2)
        If Math.Abs(r) = 1.0# Then
            Ris = 90.0# * r
        Else
            Ris = Math.Atan(r / Math.Sqrt(-r * r + 1)) * 57.29577951308232
        End If
        ' The arcsine covers only -90 to 90, so these branches use the signs of Y and X to place
        ' the angle. The final shift by -90 and the wrap into 0..360 make the result run
        ' clockwise.
        If Y < 0 Then
            Ris = 90 - Ris + 90
        Else
            If X < 0 Then Ris = Ris + 360
        End If
        Ris = Ris - 90
        If Ris < 0 Then Ris = Ris + 360
        cAngle2 = Ris
    End Function

    Public Function Rotate(ByRef P As Coord, ByRef x1 As Single, ByRef y1 As Single, ByRef z1 As Single) As Coord
        ' Each turned pair passes through the Single variables Rp1 and Rp2, so the coordinates
        ' keep about seven significant digits.
        Dim Seno As Double, Coseno As Double, Rp1 As Single, Rp2 As Single, Pr As Coord
        Pr = P
        If x1 <> 0.0# Then
            Seno = Math.Sin(Rad(x1))
            Coseno = Math.Cos(Rad(x1))
            Rp1 = Coseno * Pr.Y - Seno * Pr.z
            Rp2 = Seno * Pr.Y + Coseno * Pr.z
            Pr.Y = Rp1
            Pr.z = Rp2
        End If
        If y1 <> 0.0# Then
            Seno = Math.Sin(Rad(y1))
            Coseno = Math.Cos(Rad(y1))
            Rp1 = Coseno * Pr.z - Seno * Pr.X
            Rp2 = Seno * Pr.z + Coseno * Pr.X
            Pr.z = Rp1
            Pr.X = Rp2
        End If
        If z1 <> 0.0# Then
            Seno = Math.Sin(Rad(z1))
            Coseno = Math.Cos(Rad(z1))
            Rp1 = Coseno * Pr.X - Seno * Pr.Y
            Rp2 = Seno * Pr.X + Coseno * Pr.Y
            Pr.X = Rp1
            Pr.Y = Rp2
        End If

        Rotate = Pr
    End Function

    ''' <summary>
    ''' Degrees to radians, returned as Single, so the angle keeps about seven significant digits.
    ''' </summary>
    Public Function Rad(ByRef Angle As Single) As Single
        Rad = Angle * Pi / 180
    End Function

    ''' <summary>
    ''' Direction angle of p1 to p2 in degrees, counterclockwise from positive X, when P3 is the
    ''' foot (p2.X, p1.Y), as every caller in this module passes it. The angle at p1 in the triangle
    ''' p1, p2, P3 comes from the half-angle formula, and the signs of p2 - p1 then place it in the
    ''' right quadrant. Axis-parallel directions are set directly to 0, 90, 180 or 270. Example: p1
    ''' (0,0), p2 (1,1) and P3 (1,0) have sides 1, sqrt 2 and 1 and give 45; p2 (-1,-1) with P3
    ''' (-1,0) gives 225.
    ''' </summary>
    Public Function CalcolaAngolo(ByRef p1 As Coord, ByRef p2 As Coord, ByRef P3 As Coord) As Single
        Dim x1 As Double, y1 As Double
        Dim X2 As Double, y2 As Double
        Dim aa As Single, aaa As Single, bbb As Single, Z1 As Double, Z2 As Double, z3 As Double
        Dim p1i As Double, p2i As Double, p3i As Double, PA As Double, kk2 As Single
        x1 = p1.X
        y1 = p1.Y
        X2 = p2.X
        y2 = p2.Y
        Z1 = Math.Sqrt((x1 - X2) ^ 2 + (y1 - y2) ^ 2)
        X2 = P3.X
        y2 = P3.Y
        z3 = Math.Sqrt((x1 - X2) ^ 2 + (y1 - y2) ^ 2)
        x1 = p2.X
        y1 = p2.Y
        Z2 = Math.Sqrt((x1 - X2) ^ 2 + (y1 - y2) ^ 2)
        p1i = Z2
        p2i = Z1
        p3i = z3
        ' p1i is the side opposite p1, and the aa line computes the angle at p1 in 400-unit
        ' measure, which An360 converts to degrees. With any side 0 the formula is skipped, and aa
        ' stays 0 for the direction steps below.
        If p1i <> 0 And p2i <> 0 And p3i <> 0 Then
            PA = (p1i + p2i + p3i) * 0.5
            ' A side longer than the semiperimeter cannot close a triangle, and the function
            ' returns 0.
            If PA < p3i Then GoTo Trovata
            If PA < p1i Then GoTo Trovata
            If PA < p2i Then GoTo Trovata
            On Error Resume Next
            aa = 2 * Math.Atan(((PA - p2i) * (PA - p3i) / PA / (PA - p1i)) ^ 0.5) * 63.66197723675813
            bbb = 2 * Math.Atan(((PA - p1i) * (PA - p3i) / PA / (PA - p2i)) ^ 0.5) * 63.66197723675813
            aaa = 2 * Math.Atan(((PA - p1i) * (PA - p2i) / PA / (PA - p3i)) ^ 0.5) * 63.66197723675813
            kk2 = (PA * (PA - p1i) * (PA - p2i) * (PA - p3i)) ^ 0.5
            aa = An360(aa)
        End If

        x1 = p1.X
        y1 = p1.Y
        X2 = p2.X
        y2 = p2.Y
        ' Axis-parallel directions are fixed without the triangle; coincident p1 and p2 give 0.
        If x1 = X2 Then
            If y1 > y2 Then
                aa = 270.0#
            ElseIf y1 < y2 Then
                aa = 90.0#
            End If
        ElseIf y1 = y2 Then
            If x1 > X2 Then
                aa = 180.0#
            ElseIf x1 < X2 Then
                aa = 0.0#
            End If
        Else
            ' Quadrants: up-left gives 180 - aa, down-left 180 + aa, and down-right 360 - aa,
            ' while up-right keeps aa.
            If x1 > X2 And y1 < y2 Then
                aa = 90.0# - aa + 90.0#
            ElseIf x1 > X2 And y1 > y2 Then
                aa = aa + 180.0#
            ElseIf x1 < X2 And y1 > y2 Then
                aa = 90.0# - aa + 270.0#
            End If
        End If
        CalcolaAngolo = aa
        Exit Function
Trovata:
        CalcolaAngolo = 0
    End Function

    ''' <summary>
    ''' Unit normal of the triangle, as the normalised cross product of (p2 - p1) and (p3 - p1).
    ''' Points running counterclockwise seen from above give a positive nz. Example: (0,0,0),
    ''' (1,0,0) and (0,1,0) give (0, 0, 1).
    ''' </summary>
    Public Sub TriangleNormal(ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, ByRef X2 As Double,
                              ByRef y2 As Double, ByRef z2 As Double, ByRef x3 As Double, ByRef y3 As Double,
                              ByRef z3 As Double, ByRef nx As Double, ByRef ny As Double, ByRef nz As Double)
        Dim Qx As Double, QY As Double
        Dim PX0 As Double, PY0 As Double
        Dim QZ As Double
        Dim PZ0 As Double
        Dim VX As Double, VY As Double, VZ As Double
        Dim len1 As Double
        Qx = X2 - x1
        QY = y2 - y1
        QZ = z2 - z1
        PX0 = x3 - x1
        PY0 = y3 - y1
        PZ0 = z3 - z1
        VX = QY * PZ0 - QZ * PY0
        VY = QZ * PX0 - Qx * PZ0
        VZ = Qx * PY0 - QY * PX0
        '
        len1 = Div(1.0#, Math.Sqrt(VX * VX + VY * VY + VZ * VZ))
        ' A degenerate triangle has a zero cross product; Div then returns 0, and the normal comes
        ' out as (0, 0, 0) rather than NaN.
        nx = VX * len1
        ny = VY * len1
        nz = VZ * len1
    End Sub

    ''' <summary>
    ''' The OLE colour C made darker (value below 0) or lighter (value above 0) by value percent of
    ''' the way to black or white. Example: 255 (red) with -50 gives 128 (dark red).
    ''' </summary>
    Public Function ColorBrightNess(ByRef C As Integer, ByRef value As Integer) As Integer
        Dim ch(2) As Integer
        GetRGB(C, ch(0), ch(1), ch(2))
        For i As Integer = 0 To 2
            If value < 0 Then
                ' CInt rounds halves to even, so the summary's 127.5 becomes 128. Values beyond
                ' -100 or 100 are clamped, giving full black or full white.
                ch(i) = CInt(ch(i) * (100 + Math.Max(value, -100)) / 100)
            Else
                ch(i) = CInt(ch(i) + (255 - ch(i)) * Math.Min(value, 100) / 100)
            End If
        Next
        ColorBrightNess = RGB(ch(0), ch(1), ch(2))
    End Function

    ''' <summary>
    ''' Colour ramp of nColors ARGB values, index 0 to nColors - 1, running evenly through blue,
    ''' cyan, green, yellow, red and magenta.
    ''' </summary>
    Public Function TabellaColori(ByVal nColors As Integer) As Integer()
        Dim Anchors() As System.Drawing.Color = {System.Drawing.Color.Blue, System.Drawing.Color.Cyan, System.Drawing.Color.Lime,
                                                 System.Drawing.Color.Yellow, System.Drawing.Color.Red, System.Drawing.Color.Magenta}
        ' The array has at least one entry: nColors of 0 or less still returns a one-element
        ' array.
        Dim Cols(Math.Max(nColors, 1) - 1) As Integer
        Dim f As Double, k As Integer
        For i As Integer = 0 To UBound(Cols)
            ' f is the position along the five gaps between the six anchors; with a single entry,
            ' f stays 0 and the colour is blue. Example: with nColors 11, entry 2 gets f = 1,
            ' which is cyan.
            If UBound(Cols) > 0 Then f = i * UBound(Anchors) / UBound(Cols)
            ' k is capped at 4. The last entry, f = 5, thus becomes k 4 with fraction 1, which is
            ' magenta, and Anchors(k + 1) stays in range.
            k = Math.Min(Int(f), UBound(Anchors) - 1)
            f = f - k
            Cols(i) = System.Drawing.Color.FromArgb(CInt(Anchors(k).R + (CInt(Anchors(k + 1).R) - Anchors(k).R) * f),
                                                     CInt(Anchors(k).G + (CInt(Anchors(k + 1).G) - Anchors(k).G) * f),
                                                     CInt(Anchors(k).B + (CInt(Anchors(k + 1).B) - Anchors(k).B) * f)).ToArgb()
        Next
        TabellaColori = Cols
    End Function

    ''' <summary>
    ''' Spins until secs seconds have passed on the Timer clock, which counts seconds since
    ''' midnight.
    ''' </summary>
    Public Sub Wait(ByRef secs As Double)
        Dim Done As Double
        Done = Microsoft.VisualBasic.DateAndTime.Timer

        Do While Microsoft.VisualBasic.DateAndTime.Timer - Done < secs
            ' DoEvents lets the interface process messages while waiting, so event handlers,
            ' including ones that call back into this code, can run inside the wait.
            System.Windows.Forms.Application.DoEvents()  ' Yield to other processes.
        Loop

    End Sub

    ''' <summary>
    ''' Draws a line from (x1, y1) to (X2, y2) in the OLE colour Color, on either a Graphics object
    ''' or a GDI device-context handle.
    ''' </summary>
    Public Sub xLineTo(ByRef hDC As Object, ByRef x1 As Integer, ByRef y1 As Integer, ByRef X2 As Integer,
                       ByRef y2 As Integer, ByRef Color As Integer)
        ' A device that hands a Graphics instead of a Windows hDC is drawn on with GDI+.
        If TypeOf hDC Is System.Drawing.Graphics Then
            Using Pen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(Color))
                ' hDC is typed Object, so DrawLine is resolved at run time, which Option Strict
                ' Off permits.
                hDC.DrawLine(Pen, x1, y1, X2, y2)
            End Using
            Exit Sub
        End If
        Dim oth As Integer
        Dim lp As LOGPEN
        Dim NewPen As Integer
        Dim PPoint As POINTAPI
        ' Style 0 and width 1 make a solid one-pixel pen in Color.
        lp.lopnstyle = 0
        lp.lopnwidth.X = 1
        lp.lopnwidth.Y = 1
        lp.lopncolor = Color
        NewPen = CreatePenIndirect(lp)
        oth = SelectObject(hDC, NewPen)

        MoveToEx(hDC, x1, y1, PPoint)
        LineTo(hDC, X2, y2)
        ' The previous object is selected back before the pen is deleted, since a pen still
        ' selected into a device context should not be deleted. Skipping either call would leave
        ' one GDI pen behind per line drawn.
        SelectObject(hDC, oth)
        DeleteObject(NewPen)
    End Sub

    ''' <summary>
    ''' Writes four lines to the file open under number hF, each taken from ad.bw, with the first
    ''' and third the same.
    ''' </summary>
    Public Sub AddEOFToDXF(ByRef hF As Integer)
        PrintLine(hF, ad.bw(19535))
        PrintLine(hF, ad.bw(17382))
        PrintLine(hF, ad.bw(19535))
        PrintLine(hF, ad.bw(17311))
    End Sub

    '================================================================
    Public Function EscKey() As Boolean

        ' 27 is the Escape virtual-key code, and bit &H8000 of GetAsyncKeyState is set while the
        ' key is down. Where user32 is missing, the program's key messages are watched instead,
        ' and an Esc pressed since the last check counts.
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            EscKey = (GetAsyncKeyState(27) And &H8000) <> 0
        Else
            ' The filter is created and registered on the first call that needs it and stays
            ' installed for the rest of the run.
            If EscWatch Is Nothing Then EscWatch = New EscKeyFilter : System.Windows.Forms.Application.AddMessageFilter(EscWatch)
            EscKey = EscWatch.Pressed
            ' Reading clears the flag, so one key press is reported to one call only.
            EscWatch.Pressed = False
        End If
    End Function

    ''' <summary>
    ''' Single message filter shared by all EscKey calls; Nothing until first needed.
    ''' </summary>
    Private EscWatch As EscKeyFilter

    ''' <summary>
    ''' Notes an Esc key-down message (WM_KEYDOWN, virtual-key code 27) passing through the
    ''' message loop.
    ''' </summary>
    Private Class EscKeyFilter
        Implements System.Windows.Forms.IMessageFilter
        ''' <summary>
        ''' Set by PreFilterMessage and cleared by EscKey when it is read.
        ''' </summary>
        Public Pressed As Boolean

        Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
            ' Returning False lets the key message continue to its control, so the filter only
            ' watches.
            If m.Msg = &H100 AndAlso m.WParam.ToInt64() = 27 Then Pressed = True
            Return False
        End Function
    End Class

    ''' <summary>
    ''' Fills bn(0..npi_1) with the values at parameter ut of the npi_1 + 1 B-spline basis functions
    ''' of order k, over a clamped uniform knot vector: k zeros, then 1, 2 and so on, and finally
    ''' npi_1 - k + 2 repeated. The order-1 functions are 1 on the half-open knot span holding ut.
    ''' The order is then raised one step at a time up to k. At ut equal to the last knot no span
    ''' holds it, so all the values are 0; B_Spline sets its last point directly.
    ''' </summary>
    Private Sub B_Basis(ByVal npi_1 As Integer, ByVal ut As Double, ByVal k As Integer, ByRef bn() As Double)
        ReDim bn(npi_1 + 1)

        Dim JC As Integer ' j counter
        Dim IC As Integer ' i counter
        Dim btj As Double
        Dim bjkaux As Double
        Dim btjm1 As Double
        Dim bjkauxp1 As Double
        Dim demom1 As Double
        Dim demo As Double

        Dim BiP(npi_1 + 1) As Object
        Dim ti(npi_1 + k + 1) As Object
        ' Gestione dell'indicizzazione di Ti: 
        ' (da cui TI(0)->T(1) ; TI(nPi+k)->T(nPi+k+1)= T(m))

        For JC = 0 To npi_1 + k + 1

            ' Example: npi_1 = 3 and k = 3 give the knots 0, 0, 0, 1, 2, 2, 2, 2, so ut runs from
            ' 0 to 2.
            If JC < k Then
                ti(JC) = 0.0#
            End If
            If JC >= k And JC <= npi_1 Then
                ti(JC) = CDbl(JC - k + 1)
            End If
            If JC > npi_1 Then
                ti(JC) = CDbl(npi_1 - k + 2)
            End If

        Next JC

        ' Definizione delle B0

        For IC = 0 To npi_1
            BiP(IC) = 0.0#

            If ut >= ti(IC) And ut < ti(IC + 1) Then
                BiP(IC) = 1.0#
            End If
            If ti(IC) = 0.0# And ti(IC + 1) = 0.0# Then BiP(IC) = 0.0#

        Next IC

        ' Definizione delle Bjk

        For JC = 2 To k

            For IC = 0 To npi_1
                ' Each basis function of the next order blends functions IC and IC + 1 of the
                ' current one, weighted by (ut - t_IC) / (t_IC+JC-1 - t_IC) and by (t_IC+JC - ut)
                ' / (t_IC+JC - t_IC+1).
                btj = (ut - ti(IC)) * BiP(IC)

                demo = ti(IC + JC - 1) - ti(IC)

                ' A zero-width knot interval makes that term 0 instead of dividing by zero.
                If demo = 0.0# Then
                    bjkaux = 0.0#
                Else
                    bjkaux = btj / demo
                End If
                btjm1 = (ti(IC + JC) - ut) * BiP(IC + 1)

                demom1 = ti(IC + JC) - ti(IC + 1)

                If demom1 = 0.0# Then
                    bjkauxp1 = 0.0#
                Else
                    bjkauxp1 = btjm1 / demom1

                End If
                bn(IC) = bjkaux + bjkauxp1

            Next IC
            ' The new order becomes the input of the next round. BiP and ti are Object arrays, so
            ' this arithmetic is late-bound.
            For IC = 0 To npi_1
                BiP(IC) = bn(IC)
            Next
        Next JC

    End Sub

    ''' <summary>
    ''' Samples the B-spline of order nk with control points Pi(0..npi_1) at UBound(Pc) + 1 evenly
    ''' spaced parameters and writes them into the caller-sized Pc. The first and last samples are
    ''' set to the first and last control points; interior samples are the basis-weighted sums from
    ''' B_Basis. nk must be at least 2: for smaller orders the recursion in B_Basis never runs, and
    ''' the interior samples come out at (0, 0). The parameter Pi here hides the module constant of
    ''' the same name.
    ''' </summary>
    Public Sub B_Spline(ByRef Pi() As XY, ByVal nk As Integer, ByRef Pc() As XY)
        Dim npi_1 As Integer ' Numero dei punti forniti-1
        Dim npc_1 As Integer ' Numero dei punti richiesti-1
        npi_1 = UBound(Pi)
        npc_1 = UBound(Pc)
        Dim tau As Double ' valore corrente del parametro tau
        Dim taumax As Double ' valore massimo che il parametro tau può assumere
        Dim Epsilon As Double ' tolleranza per la verifica che il parametro tau
        ' non abbia raggiunto o superato il valore massimo

        Dim bn() As Double
        Dim KC As Integer ' kc è il contatore di k
        Dim IC As Integer ' Contatore del vettore Pc(IC,2)
        Epsilon = 0.0000001#

        ' The last knot; samples run from 0 up to it. Example: 4 control points and nk 3 give
        ' taumax 2, so Pc(0..4) is sampled at 0, 0.5, 1, 1.5 and 2.
        taumax = npi_1 - nk + 2

        ' Inizializzazione del vettore punti ottenendo quindi la soluzione al t=0

        Pc(0).X = Pi(0).X
        Pc(0).Y = Pi(0).Y

        ' Calcolo della soluzione Pc(ic)

        For IC = 1 To npc_1 - 1
            ' Interior samples use a tau strictly below taumax, so each lies in a real knot span.
            tau = (IC / npc_1) * taumax

            If Math.Abs(tau - (npi_1 + nk - 2)) <= Epsilon Then
                ' tau è uguale al suo valore massimo
                Pc(IC).X = Pi(npi_1).X
                Pc(IC).Y = Pi(npi_1).Y
            Else
                B_Basis(npi_1, tau, nk, bn)

                Pc(IC).X = 0
                Pc(IC).Y = 0
                For KC = 0 To npi_1
                    Pc(IC).X = Pc(IC).X + bn(KC) * Pi(KC).X

                    Pc(IC).Y = Pc(IC).Y + bn(KC) * Pi(KC).Y
                Next KC
            End If
        Next IC
        ' The end sample is pinned to the last control point, since no basis function is non-zero
        ' at tau = taumax.
        Pc(npc_1).X = Pi(npi_1).X
        Pc(npc_1).Y = Pi(npi_1).Y

    End Sub

    ''' <summary>
    ''' Texture coordinates for the polygon Vert(1..nv) within the extent Bx, written to the
    ''' caller-sized vTx. For a polygon with both width and height, the arithmetic reduces to the
    ''' vertex's offset from Bx.Min divided by the width or height of Bx. So a vertex at X 25 in a
    ''' Bx running from 0 to 100 gets 0.25. A coordinate is 0 when the vertex is at or below Bx.Min
    ''' on that axis, or when the polygon has no extent on it. Polygons with fewer than three
    ''' vertices are skipped.
    ''' </summary>
    Public Sub ComputeTextureCoordinate(ByRef Vert() As Coord, ByRef nv As Integer, ByRef Bx As Box3D,
                                        ByRef vTx() As Coord)
        Dim i As Integer
        Dim ddx As Double
        Dim ddy As Double
        Dim dx As Double
        Dim kx As Double
        Dim ky As Double
        Dim tx As Double
        Dim Ty As Double
        Dim sx As Double
        Dim kxt As Double
        Dim kyt As Double
        Dim Box As Box3D
        On Error Resume Next
        If nv < 3 Then Exit Sub
        Box = InitBox3D()
        For i = 1 To nv
            AssignBox3D(Box, Vert(i))
        Next
        ' kx and ky are the reciprocal width and height of Bx; a zero extent gives infinity, not
        ' an error.
        kx = 1 / (Bx.Max.X - Bx.Min.X)
        ky = 1 / (Bx.Max.Y - Bx.Min.Y)
        ddx = Box.Max.X - Box.Min.X
        ddy = Box.Max.Y - Box.Min.Y
        ' tx is the polygon's width over its height, so Ty = width / tx gives back its height.
        If ddx <> 0 And ddy <> 0 Then
            tx = ddx / ddy
        End If
        sx = Box.Max.X - Box.Min.X
        If tx <> 0 Then
            Ty = sx / tx
        Else
            Ty = 1
        End If
        sx = sx * kx
        Ty = Ty * ky

        For i = 1 To nv
            dx = Vert(i).X - Bx.Min.X
            If dx > 0 And ddx <> 0 Then
                kxt = sx / (ddx / dx)
            Else
                kxt = 0
            End If
            dx = Vert(i).Y - Bx.Min.Y
            If dx > 0 And ddy <> 0 Then
                kyt = Ty / (ddy / dx)
            Else
                kyt = 0
            End If
            vTx(i).X = kxt
            vTx(i).Y = kyt
        Next
    End Sub

    ''' <summary>
    ''' Fills ColorRange(0..UBound) with a gradient from BackColor towards ForeColor, moving each
    ''' channel by (fore - back) / UBound per entry and clamping it to 0..255. The step is added
    ''' before each entry is stored, so entry 0 is already one step away from BackColor. The array
    ''' needs at least two entries, because the step divides by UBound.
    ''' </summary>
    Public Sub CreateGradateColors(ByRef BackColor As Integer, ByRef ForeColor As Integer, ByRef ColorRange() As Integer)

        Dim ir As Double
        Dim iv As Double
        Dim ib As Double
        Dim bm As Double
        Dim bv As Double
        Dim bb As Double
        Dim Blue As Double
        Dim Green As Double
        Dim Red As Double
        Dim i2 As Integer
        ir = BackColor And 255
        iv = (BackColor And 65280) / 255
        ib = (BackColor And 16711680) / 65280

        bm = ForeColor And 255
        bv = (ForeColor And 65280) / 255
        bb = (ForeColor And 16711680) / 65280

        Blue = (bm - ir) / UBound(ColorRange)
        Green = (bv - iv) / UBound(ColorRange)
        Red = (bb - ib) / UBound(ColorRange)

        For i2 = 0 To UBound(ColorRange)
            ir = ir + Blue
            iv = iv + Green
            ib = ib + Red
            If ir > 255 Then ir = 255
            If iv > 255 Then iv = 255
            If ib > 255 Then ib = 255

            If ir < 0 Then ir = 0
            If iv < 0 Then iv = 0
            If ib < 0 Then ib = 0

            ColorRange(i2) = RGB(ir, iv, ib)
        Next

        For i As Integer = 0 To ColorRange.Length - 1
            ColorRange(i) =
                System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(ColorRange(i)))
        Next
    End Sub

    ''' <summary>
    ''' Substring from iStart to iEnd inclusive, both 1-based. Example: ("ABCDEF", 2, 4) gives
    ''' "BCD".
    ''' </summary>
    Public Function GetV(ByRef st As String, ByRef iStart As Integer, ByRef iEnd As Integer) As String
        GetV = Mid(st, iStart, iEnd - iStart + 1)
    End Function

    ''' <summary>
    ''' Returns the n-th non-empty field of st, counting from 1, with fields separated by the
    ''' ad.bw(17290) value. Runs of separators are skipped rather than producing empty fields, but a
    ''' trailing separator still leaves one last, empty field. Returns Nothing when n is beyond the
    ''' last field.
    ''' </summary>
    Public Function GetV2(ByRef st As String, ByRef n As Integer) As String
        Dim s As String
        Dim Acc As String
        Dim i As Integer
        Dim c As Integer
        For i = 1 To Len(st)
            s = Mid(st, i, 1)
            ' Each single character is compared with that value, so only a one-character separator
            ' can ever match.
            If s <> ad.bw(17290) Then
                Acc = Acc & s
            Else
                If Len(Acc) > 0 Then
                    c = c + 1
                    If c = n Then
                        GetV2 = Acc
                        Exit Function
                    Else
                        Acc = ""
                    End If
                End If
            End If
        Next i

        ' The text after the last separator counts as the final field.
        c = c + 1
        If c = n Then
            GetV2 = Acc
        End If
    End Function

    ''' <summary>
    ''' Samples row Y of the triangle p1, p2, P3 from xmin to xmax in steps of StepX. For every
    ''' sample on or inside the triangle, it appends the height of the triangle's plane to
    ''' zete(1..zn). Sampling stops at the first outside sample after an inside run. On return xmin
    ''' and xmax hold the first and last inside sample positions, or stay unchanged when no sample
    ''' falls inside. StepX must be positive, since a For loop with Step 0 never advances.
    ''' </summary>
    Public Sub GetTriaScanLineZ(ByRef p1 As Coord, ByRef p2 As Coord, ByRef P3 As Coord, ByRef Y As Double,
                                ByRef xmin As Double, ByRef xmax As Double, ByRef zete() As Double, ByRef zn As Integer,
                                ByRef StepX As Double)
        Dim CurX As Double
        Dim ris As Short
        Dim xmin_ As Double
        Dim xMax_ As Double
        Dim pt(4) As XY
        Dim A As Double
        Dim b As Double
        Dim C As Double
        Dim Pc As Double
        xmin_ = BIG
        xMax_ = -1.0E+30
        zn = 0
        ' zete and zn are reset, so results from an earlier call are discarded.
        Erase zete
        pt(1).X = p1.X
        pt(1).Y = p1.Y
        pt(2).X = p2.X
        pt(2).Y = p2.Y
        pt(3).X = P3.X
        pt(3).Y = P3.Y
        ' The ring is closed by repeating the first vertex, as Inside expects.
        pt(4) = pt(1)

        For CurX = xmin To xmax Step StepX
            Inside(pt, 4, CurX, Y, ris)
            ' A ris above 1 covers vertex, edge and interior results from Inside.
            If ris > 1 Then
                If xmin_ = BIG Then xmin_ = CurX
                If CurX > xMax_ Then
                    xMax_ = CurX
                End If
                ' Plane normal (A, b, C) from the three vertices; a vertical triangle, with C = 0,
                ' reports height 0.
                A = (p2.Y - P3.Y) * (p1.z - P3.z) - (p2.z - P3.z) * (p1.Y - P3.Y)
                b = (p2.z - P3.z) * (p1.X - P3.X) - (p2.X - P3.X) * (p1.z - P3.z)
                C = (p2.X - P3.X) * (p1.Y - P3.Y) - (p2.Y - P3.Y) * (p1.X - P3.X)
                If C <> 0.0# Then
                    Pc = p1.z - (A * (CurX - p1.X) + b * (Y - p1.Y)) / C
                Else
                    Pc = 0
                End If

                zn = zn + 1
                ReDim Preserve zete(zn)

                zete(zn) = Pc

            ElseIf xmin_ <> BIG Then
                Exit For
            End If

        Next
        ' xmin and xmax are ByRef, so the caller's scan range narrows to the inside samples.
        If xmin_ <> BIG Then
            xmin = xmin_
            xmax = xMax_
        End If

    End Sub

    ''' <summary>
    ''' Height at (X, Y) of the plane through the three given points, from its normal (N1, N2, N3).
    ''' Returns 0 when the plane is vertical (N3 = 0). Example: points (0,0,0), (1,0,1) and (0,1,0)
    ''' give z = X.
    ''' </summary>
    Public Function GetZFromPlane(ByRef X As Double, ByRef Y As Double, ByRef x1 As Double, ByRef y1 As Double,
                                  ByRef z1 As Double, ByRef X2 As Double, ByRef y2 As Double, ByRef z2 As Double,
                                  ByRef x3 As Double, ByRef y3 As Double, ByRef z3 As Double) As Double
        Dim N1 As Double
        Dim N2 As Double
        Dim N3 As Double
        N1 = (y2 - y3) * (z1 - z3) - (z2 - z3) * (y1 - y3)
        N2 = (z2 - z3) * (x1 - x3) - (X2 - x3) * (z1 - z3)
        N3 = (X2 - x3) * (y1 - y3) - (y2 - y3) * (x1 - x3)
        If N3 <> 0 Then
            GetZFromPlane = z1 - (N1 * (X - x1) + N2 * (Y - y1)) / N3
        End If
    End Function

    '============================================================================
    Public Sub QuickSortPoints(ByRef Top As Integer, ByRef Bottom As Integer, ByRef ar() As Coord)
        ' Sorts ar(Top..Bottom) in place by ascending X with a recursive quicksort around the
        ' middle element; points with equal X may change order.
        Dim i As Integer
        Dim J As Integer
        Dim Pivot As Double
        Dim t As Coord
        '
        '-------- Quicksort
        '
        If Bottom > Top Then
            i = Top
            J = Bottom
            ' The pivot is copied out as a value, so the swaps do not move it.
            Pivot = ar(Int((Top + Bottom) / 2)).X
            Do While i <= J
                Do While (ar(i).X < Pivot)
                    i = i + 1
                Loop
                Do While (Pivot < ar(J).X)
                    J = J - 1
                Loop
                If (i < J) Then
                    t = ar(i)
                    ar(i) = ar(J)
                    ar(J) = t
                End If
                If (i <= J) Then
                    i = i + 1
                    J = J - 1
                End If
            Loop
            ' After partitioning, Top..J holds the lower part and i..Bottom the upper part, and
            ' each is sorted in turn.
            If Top < J Then QuickSortPoints(Top, J, ar)
            If i < Bottom Then QuickSortPoints(i, Bottom, ar)
        End If
    End Sub

    '============================================================================
    Public Sub QSortEx(ByRef Top As Integer, ByRef Bottom As Integer, ByRef ar(,) As Double, ByRef vComp As Integer)
        ' Sorts the rows Top..Bottom of ar in place by ascending value in column vComp, with the
        ' same quicksort as QuickSortPoints.
        Dim i As Integer
        Dim J As Integer
        Dim Pivot As Double
        Dim t As Double
        Dim vTmp As Integer
        '
        '-------- Quicksort
        '
        If Bottom > Top Then
            i = Top
            J = Bottom
            Pivot = ar(Int((Top + Bottom) / 2), vComp)
            Do While i <= J
                Do While (ar(i, vComp) < Pivot)
                    i = i + 1
                Loop
                Do While (Pivot < ar(J, vComp))
                    J = J - 1
                Loop
                If (i < J) Then
                    ' Swaps only columns 0 to 3, so ar needs at least four columns, and any column
                    ' past 3 is not moved with its row.
                    For vTmp = 0 To 3
                        t = ar(i, vTmp)
                        ar(i, vTmp) = ar(J, vTmp)
                        ar(J, vTmp) = t
                    Next
                End If
                If (i <= J) Then
                    i = i + 1
                    J = J - 1
                End If
            Loop
            If Top < J Then QSortEx(Top, J, ar, vComp)
            If i < Bottom Then QSortEx(i, Bottom, ar, vComp)
        End If
    End Sub

    '============================================================================
    Public Sub CircleOutTriangle(ByRef p1 As Coord, ByRef p2 As Coord, ByRef P3 As Coord, ByRef Pc As Coord,
                                 ByRef R As Double, ByRef v1 As Coord, ByRef v2 As Coord, ByRef v3 As Coord)
        '
        'p1 first point of triangle
        'p2 second point of triangle
        'p3 third point of triangle
        'Pc Center of circle
        'R radius
        '
        v1 = MidLine(p1, p2)
        ' Circumcircle: Pc is the point equally far from p1, p2 and P3, and R its distance to
        ' them. v1, v2 and v3 get the midpoints of sides p1-p2, p2-P3 and p1-P3. Example: (0,0),
        ' (2,0) and (0,2) give Pc (1,1) and R = sqrt 2.
        v2 = MidLine(p2, P3)
        v3 = MidLine(p1, P3)
        'Determination of distances
        Dim A1 As Double
        Dim B1 As Double
        Dim A2 As Double
        Dim B2 As Double
        Dim i As Double
        Dim AA As Double
        Dim BB As Double
        Dim CC As Double
        Dim denominator As Double
        ' Equal distance to p1 and p2, and to p2 and P3, gives two linear equations in Pc. A1, B1,
        ' A2 and B2 are their coefficients, and i + AA and BB + CC are their right-hand sides.
        A1 = p1.X - p2.X
        B1 = p1.Y - p2.Y
        A2 = p2.X - P3.X
        B2 = p2.Y - P3.Y
        i = p1.X * p1.X - p2.X * p2.X
        AA = p1.Y * p1.Y - p2.Y * p2.Y
        BB = p2.X * p2.X - P3.X * P3.X
        CC = p2.Y * p2.Y - P3.Y * P3.Y
        ' The denominator is 0 for collinear points; Pc and R are then left as the caller passed
        ' them.
        denominator = 2 * (A1 * B2 - B1 * A2)
        'calculation of circle's center coordinates
        If denominator <> 0.0# Then
            Pc.X = (B2 * (i + AA) - B1 * (BB + CC)) / denominator
            Pc.Y = (A1 * (BB + CC) - A2 * (i + AA)) / denominator
            R = Math.Sqrt((p1.X - Pc.X) ^ 2 + (p1.Y - Pc.Y) ^ 2)
        End If
    End Sub

    ''' <summary>
    ''' Midpoint of p1 and p2 in X and Y; z of the result is 0.
    ''' </summary>
    Public Function MidLine(ByRef p1 As Coord, ByRef p2 As Coord) As Coord
        Dim mx As Double
        Dim my As Double
        Dim Mmx As Double
        Dim Mmy As Double
        Dim kk As Double
        Dim pm As Coord
        If p1.X = p2.X Then
            kk = Max(p1.Y, p2.Y)
            kk = kk - Math.Abs(p1.Y - p2.Y) * 0.5
            pm.X = p2.X
            pm.Y = kk
        ElseIf p1.Y = p2.Y Then
            kk = Max(p1.X, p2.X)
            kk = kk - Math.Abs(p1.X - p2.X) * 0.5
            pm.X = kk
            pm.Y = p2.Y
        Else
            Mmx = Min(p1.X, p2.X)
            Mmy = Min(p1.Y, p2.Y)
            mx = Max(p1.X, p2.X)
            my = Max(p1.Y, p2.Y)
            pm.X = mx - (mx - Mmx) * 0.5
            pm.Y = my - (my - Mmy) * 0.5
        End If

        MidLine = pm
    End Function

    '============================================================================
    Public Sub CircleInTriangle(ByRef p1 As Coord, ByRef p2 As Coord, ByRef P3 As Coord, ByRef Pc As Coord,
                                ByRef R As Double, ByRef q1 As Coord, ByRef q2 As Coord, ByRef q3 As Coord,
                                Optional ByRef GetOnlyCentroid As Boolean = False)
        ' Inscribed circle: Pc is where the bisectors of the corners at p1 and P3 cross. q1, q2
        ' and q3 are the feet of the perpendiculars from Pc onto sides p1-p2, p2-P3 and P3-p1, and
        ' R is the distance from Pc to q1. When GetOnlyCentroid is True, only Pc is set, and q1,
        ' q2, q3 and R keep the caller's values.
        Dim dist1 As Double
        Dim px1 As Coord
        Dim px2 As Coord
        Dim px3 As Coord
        Dim px As Coord
        Dim LA0 As Coord, LA1 As Coord
        Dim LB0 As Coord, LB1 As Coord
        px1 = p1
        px2 = p2
        px3 = P3
        ' Stretches the copy px3 along p1-to-P3 until its distance from p1 equals side p1-p2. The
        ' midpoint of px2 and px3 then lies on the bisector of the corner at p1.
        dist1 = dist(px1.X, px1.Y, px2.X, px2.Y) - dist(px1.X, px1.Y, px3.X, px3.Y)
        RedimLine(px1, px3, dist1, 1)
        px = MidLine(px2, px3)
        LA0 = p1
        LA1 = px
        px1 = p1
        px2 = p2
        px3 = P3
        ' Likewise, px1 is moved along P3-to-p1 until its distance from P3 equals side p2-P3,
        ' giving a point on the bisector at P3.
        dist1 = dist(px2.X, px2.Y, px3.X, px3.Y) - dist(px1.X, px1.Y, px3.X, px3.Y)
        RedimLine(px3, px1, dist1, 1)
        px = MidLine(px2, px1)
        LB0 = px3
        LB1 = px
        ' The return value is not checked; for a triangle with three distinct corners, the two
        ' bisectors always cross.
        LINE_INTERSECTION(LA0.X, LA0.Y, LA1.X, LA1.Y, LB0.X, LB0.Y, LB1.X, LB1.Y, Pc.X, Pc.Y)
        If GetOnlyCentroid Then Exit Sub
        q1 = CalcPerpend(p1.X, p1.Y, p2.X, p2.Y, Pc.X, Pc.Y)
        q2 = CalcPerpend(p2.X, p2.Y, P3.X, P3.Y, Pc.X, Pc.Y)
        q3 = CalcPerpend(P3.X, P3.Y, p1.X, p1.Y, Pc.X, Pc.Y)
        R = dist(Pc.X, Pc.Y, q1.X, q1.Y)
    End Sub

    '============================================================================
    Public Function SEGMENT_INTERSECT(ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double,
                                      ByRef x3 As Double, ByRef y3 As Double, ByRef X4 As Double,
                                      ByRef Y4 As Double) As Boolean
        ' True when each segment's ends lie on opposite sides of the line through the other, or on
        ' it; touching at an end counts. isXSegment tests segment 3-4 against the line through
        ' 1-2, and isYSegment the reverse.
        Dim isXSegment As Boolean
        Dim isYSegment As Boolean
        ' Vertical and horizontal lines are tested by comparing the other segment's X or Y range.
        ' The general case compares the cross products of the other segment's two ends.
        If (x1 = x2) Then
            isXSegment =
                ((x3 <= x1 And X4 >= x1) Or (x3 >= x1 And X4 <= x1))
        ElseIf (y1 = y2) Then
            isXSegment =
                ((y3 <= y1 And Y4 >= y1) Or (y3 >= y1 And Y4 <= y1))
        Else
            isXSegment = (((x3 - x1) * (y2 - y1) >= (y3 - y1) * (x2 - x1) And
                           (X4 - x1) * (y2 - y1) <= (Y4 - y1) * (x2 - x1)) Or
                          ((x3 - x1) * (y2 - y1) <= (y3 - y1) * (x2 - x1) And
                           (X4 - x1) * (y2 - y1) >= (Y4 - y1) * (x2 - x1)))
        End If
        If (x3 = X4) Then
            isYSegment =
                ((x1 <= x3 And x2 >= x3) Or (x1 >= x3 And x2 <= x3))
        ElseIf (y3 = Y4) Then
            isYSegment =
                ((y1 <= y3 And y2 >= y3) Or (y1 >= y3 And y2 <= y3))
        Else
            isYSegment = (((x1 - x3) * (Y4 - y3) >= (y1 - y3) * (X4 - x3) And
                           (x2 - x3) * (Y4 - y3) <= (y2 - y3) * (X4 - x3)) Or
                          ((x1 - x3) * (Y4 - y3) <= (y1 - y3) * (X4 - x3) And
                           (x2 - x3) * (Y4 - y3) >=
                           (y2 - y3) * (X4 - x3)))
        End If
        SEGMENT_INTERSECT = (isXSegment And isYSegment)
    End Function

    ''' <summary>
    ''' True when (X, Y) lies in the bounding rectangle of the triangle A, B, C, edges included.
    ''' </summary>
    Public Function MinMax(ByRef X As Double, ByRef Y As Double, ByRef A As Coord, ByRef b As Coord, ByRef C As Coord) _
        As Boolean
        Dim MinX As Double
        Dim MinY As Double
        Dim MaxX As Double
        Dim maxy As Double
        MinX = Min(A.X, Min(b.X, C.X))
        MinY = Min(A.Y, Min(b.Y, C.Y))
        MaxX = Max(A.X, Max(b.X, C.X))
        maxy = Max(A.Y, Max(b.Y, C.Y))
        MinMax = X >= MinX And X <= MaxX And Y >= MinY And Y <= maxy
    End Function

    Public Function dist(ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double) As Double
        dist = Math.Sqrt((x1 - x2) ^ 2 + (y1 - y2) ^ 2)
    End Function

    ''' <summary>
    ''' Distance in the XY plane only; z is ignored. cdist3 and dist3 include z.
    ''' </summary>
    Public Function cdist(ByRef p1 As Coord, ByRef p2 As Coord) As Double
        cdist = Math.Sqrt((p1.X - p2.X) ^ 2 + (p1.Y - p2.Y) ^ 2)
    End Function

    Public Function cdist3(ByRef p1 As Coord, ByRef p2 As Coord) As Double
        cdist3 = Math.Sqrt((p1.X - p2.X) ^ 2 + (p1.Y - p2.Y) ^ 2 + (p1.z - p2.z) ^ 2)
    End Function

    Public Function dist3(ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, ByRef x2 As Double,
                          ByRef y2 As Double, ByRef z2 As Double) As Double
        Dim ris As Double

        ris = Math.Sqrt((x1 - x2) ^ 2 + (y1 - y2) ^ 2 + (z1 - z2) ^ 2)
        dist3 = ris
    End Function

    '
    Public Function CalcPerpend(ByRef Xm1 As Double, ByRef Ym1 As Double, ByRef xm2 As Double, ByRef ym2 As Double,
                                ByRef xp As Double, ByRef yp As Double) As Coord
        ' Foot of the perpendicular from (xp, yp) onto the infinite line through (Xm1, Ym1) and
        ' (xm2, ym2), built from distances. Coincident line points return a zero Coord. The point
        ' itself is returned when it lies within 0.01 of the line, and an end point is returned
        ' when the foot is within 0.01 of it. Example: for the line (0,0) to (4,0) and the point
        ' (1,3), the offset is 3, the distances along the line are 1 from the start and 3 from the
        ' end, and the foot is (1,0).
        Dim dxx As Double      ' Differenza delle X
        Dim dyy As Double      '     "           "    Y
        Dim A1 As Double       ' Primo angolo
        Dim Az As Double
        Dim rG As Double
        Dim R As Double
        Dim d4 As Double
        Dim d1 As Double
        Dim d2 As Double
        Dim d3 As Double
        Dim P As Coord          ' punto proiezione
        Dim x1 As Double
        Dim Y1 As Double
        Dim x2 As Double
        Dim Y2 As Double
        Dim XP_ As Double
        Dim YP_ As Double
        x1 = Xm1             ' X primo punto
        Y1 = Ym1             ' Y primo punto
        x2 = xm2             ' X secondo punto
        Y2 = ym2             ' Y secondo punto
        XP_ = xp             ' X punto proiezione
        YP_ = yp             ' Y punto proiezione
        rG = 63.66197723675813
        If GoSub_CalcAB1(dxx, dyy, x1, x2, Y1, Y2, d1, A1, Az, rG) Then Exit Function
        ' Perpendicular offset of the point: twice the triangle's area over the base length d1.
        d2 = Math.Abs((Ym1 * (xm2 - XP_) + ym2 * (XP_ - Xm1) + yp * (Xm1 - xm2)) / d1)
        d4 = d1
        If d2 < 0.01 Then
            P.X = XP_
            P.Y = YP_
        Else

            x2 = XP_
            Y2 = YP_

            If GoSub_CalcAB1(dxx, dyy, x1, x2, Y1, Y2, d1, A1, Az, rG) Then Exit Function
            On Error Resume Next

            ' d3 is the distance along the line from the first point to the foot, by Pythagoras on
            ' the distance to the point and the offset.
            d3 = (d1 ^ 2 - d2 ^ 2) ^ 0.5
            If d3 < 0.01 Then
                P.X = x1
                P.Y = Y1
            Else
                x1 = xm2
                Y1 = ym2

                If GoSub_CalcAB1(dxx, dyy, x1, x2, Y1, Y2, d1, A1, Az, rG) Then Exit Function
                ' R is the same along-line distance, measured from the second point.
                R = (d1 ^ 2 - d2 ^ 2) ^ 0.5
                If R < 0.01 Then
                    P.X = xm2
                    P.Y = ym2
                ElseIf d4 > d3 And d4 > R Then
                    P.X = Xm1 + (d3 / d4) * (xm2 - Xm1)
                    P.Y = Ym1 + (d3 / d4) * (ym2 - Ym1)
                Else
                    ' Otherwise the foot lies outside. Beyond the second point, d3 - R equals the
                    ' base and the factor is d3 / base; before the first point, d3 - R equals
                    ' minus the base and the factor is negative.
                    P.X = Xm1 + (xm2 - Xm1) * d3 / (d3 - R)
                    P.Y = Ym1 + (ym2 - Ym1) * d3 / (d3 - R)
                End If
            End If
        End If
        CalcPerpend = P
    End Function

    ''' <summary>
    ''' Sets the deltas, the distance between (x1, Y1) and (X2, y2), and the bearing aB1 in 400-unit
    ''' measure, clockwise from positive Y. The bearing is 0 towards +Y, 100 towards +X, 200 towards
    ''' -Y and 300 towards -X. Returns True, leaving the bearing unset, when the points coincide.
    ''' </summary>
    Private Function GoSub_CalcAB1(ByRef dELTAX As Double, ByRef dELTAY As Double, ByRef x1 As Double,
                                   ByRef X2 As Double, ByRef Y1 As Double, ByRef y2 As Double, ByRef dist1 As Double,
                                   ByRef aB1 As Double, ByRef az1 As Double, ByRef rg As Double) As Boolean
        dELTAX = X2 - x1
        dELTAY = y2 - Y1
        dist1 = (((x1 - X2) ^ 2 + (Y1 - y2) ^ 2) ^ 0.5)
        If dist1 = 0 Then Return True
        If dELTAY = 0 Then
            aB1 = (200 - (Math.Sign(dELTAX) * 100))
        ElseIf dELTAX = 0 Then
            aB1 = (100 - (Math.Sign(dELTAY) * 100))
        Else

            ' atan(dx / dy) is moved into 0..2 pi using the signs of dx and dy before conversion
            ' with rg.
            az1 = Math.Atan(dELTAX / dELTAY) ' Angolo di azimut (rad.)
            If az1 > 0 Then
                az1 = az1 + PI_2 - (PI_2 * Math.Sign(dELTAX))
            Else
                az1 = az1 + (3 * PI_2) - (PI_2 * Math.Sign(dELTAX))
            End If
            aB1 = az1 * rg
        End If

        Return False

    End Function

    ''' <summary>
    ''' 400-unit measure to degrees, by dividing by 400 / 360. Example: 100 gives 90.
    ''' </summary>
    Public Function An360(ByRef an As Single) As Single

        If an <> 0 Then
            An360 = an / 1.11111111111111
        Else
            An360 = 0
        End If
    End Function

    ''' <summary>
    ''' Moves one end of the segment p1-to-p2 along its own direction, changing the caller's point.
    ''' Operatore 1 moves p2 so the segment becomes rLen longer (shorter when rLen is negative);
    ''' Operatore 2 moves p1 back so that length is measured from p2. Zero-length segments, and
    ''' values other than 0, 1 and 2, leave the points as they are. Example: (0,0) to (3,4) with
    ''' rLen 5 and Operatore 1 moves p2 to (6,8).
    ''' </summary>
    Public Sub RedimLine(ByRef p1 As Coord, ByRef p2 As Coord, ByRef rLen As Double, ByRef Operatore As Short)
        Dim dx As Double
        Dim d01 As Double
        Dim a As Double, b As Double, c As Double
        d01 = dist(p1.X, p1.Y, p2.X, p2.Y)

        If d01 <= 0.0# Then Exit Sub
        ' (b, a) times c steps from p1 to p2 exactly, so scaling c changes the length without
        ' changing the direction.
        Coefficente_Angolare(p1.X, p1.Y, p2.X, p2.Y, b, a, c)
        Select Case Operatore
            Case 0
                dx = rLen - d01
                If Not dx = 0.0# Then
                    c = c + c / d01 / dx
                End If
                p2.X = p1.X + b * c
                p2.Y = p1.Y + a * c
            Case 1
                If Not rLen = 0.0# Then
                    c = c * (d01 + rLen) / d01
                End If
                p2.X = p1.X + b * c
                p2.Y = p1.Y + a * c
            Case 2
                If Not rLen = 0.0# Then
                    c = c * (d01 + rLen) / d01
                End If
                p1.X = p2.X - b * c
                p1.Y = p2.Y - a * c
        End Select
    End Sub

    ''' <summary>
    ''' Returns a point on the line from q1 through q2 without changing either. Operatore 0 gives
    ''' the point at distance rLen from q1, going the other way for a negative rLen; Operatore 1
    ''' gives the point rLen past q2. Coincident q1 and q2 give a zero Coord. Example: q1 (0,0), q2
    ''' (3,4) and rLen 10 give (6,8) with Operatore 0, and (9,12) with Operatore 1.
    ''' </summary>
    Public Function ResizeLine(ByRef q1 As Coord, ByRef q2 As Coord, ByRef rLen As Double, ByRef Operatore As Short) _
        As Coord
        Dim p1 As Coord
        Dim p2 As Coord
        Dim dy As Double, d01 As Double

        Dim A As Double
        Dim b As Double
        Dim c As Double
        p1 = q1
        p2 = q2
        d01 = cdist(p1, p2)
        If d01 <= 0.0# Then Exit Function
        Dim p0 As Coord
        ' Vertical and horizontal lines are handled by adding along the single axis that changes.
        If p1.X = p2.X Then
            p0.X = p1.X

            Select Case Operatore
                Case 0
                    If p2.Y > p1.Y Then
                        p0.Y = p1.Y + rLen
                    Else
                        p0.Y = p1.Y - rLen
                    End If
                Case 1
                    If p2.Y > p1.Y Then
                        p0.Y = p1.Y + d01 + rLen
                    Else
                        p0.Y = p1.Y - d01 - rLen
                    End If
            End Select
        ElseIf p1.Y = p2.Y Then
            p0.Y = p1.Y
            Select Case Operatore
                Case 0
                    If p2.X > p1.X Then
                        p0.X = p1.X + rLen
                    Else
                        p0.X = p1.X - rLen
                    End If
                Case 1
                    If p2.X > p1.X Then
                        p0.X = p1.X + d01 + rLen
                    Else
                        p0.X = p1.X - d01 - rLen
                    End If
            End Select
        Else
            Coefficente_Angolare(p1.X, p1.Y, p2.X, p2.Y, b, A, c)
            Select Case Operatore
                ' c + c * (rLen - d01) / d01 equals c * rLen / d01, which scales the q1-to-q2 step
                ' to length rLen.
                Case 0
                    dy = rLen - d01
                    If Not dy = 0.0# Then
                        c = c + c / (d01 / dy)
                    End If
                    p0.X = p1.X + b * c
                    p0.Y = p1.Y + A * c
                Case 1
                    If Not rLen = 0.0# Then
                        c = c * (d01 + rLen) / d01
                    End If
                    p0.X = p1.X + b * c
                    p0.Y = p1.Y + A * c
            End Select
        End If

        ResizeLine = p0
    End Function

    '
    Public Sub Coefficente_Angolare(ByRef x1 As Double, ByRef Y1 As Double, ByRef X2 As Double, ByRef y2 As Double,
                                    ByRef Step_X As Double, ByRef Step_Y As Double, ByRef Step_ As Double)
        ' Splits the vector from (x1, Y1) to (X2, y2) into Step_ = max(|dx|, |dy|) + 1 equal steps
        ' of (Step_X, Step_Y), so Step_X * Step_ is dx. Example: (0,0) to (3,4) gives Step_ 5 and
        ' steps 0.6 and 0.8. The added 1 keeps Step_ above 0 for coincident points.
        Dim dy As Double
        Dim dx As Double
        Dim XX As Double
        Dim yy As Double
        dx = X2 - x1
        dy = y2 - Y1
        XX = Math.Abs(dx)
        yy = Math.Abs(dy)
        If XX > yy Then
            Step_ = XX
        Else
            Step_ = yy
        End If
        Step_ = Step_ + 1
        Step_X = dx / Step_
        Step_Y = dy / Step_
    End Sub

    '============================================================================
    Public Function LINE_INTERSECTION(ByRef x1 As Double, ByRef Y1 As Double, ByRef X2 As Double, ByRef y2 As Double,
                                      ByRef x3 As Double, ByRef y3 As Double, ByRef X4 As Double, ByRef Y4 As Double,
                                      ByRef XI As Double, ByRef YI As Double) As Boolean
        ' Crosses the infinite lines through (x1, Y1)-(X2, y2) and (x3, y3)-(X4, Y4). Returns True
        ' when the lines are parallel (both vertical, or with equal slopes), leaving XI and YI
        ' untouched. Returns False after writing the crossing to XI and YI. Example: y = x and y =
        ' 2 - x give False with (1, 1).
        Dim m1 As Double
        Dim m2 As Double
        Dim c1 As Double
        Dim c2 As Double
        If (x1 = X2) Then
            If (x3 = X4) Then
                LINE_INTERSECTION = True
            Else
                XI = x1
                YI = (Y4 - y3) * (XI - x3) / (X4 - x3) + y3
            End If
        ElseIf (x3 = X4) Then
            XI = x3
            YI = (y2 - Y1) * (XI - x1) / (X2 - x1) + Y1
        Else
            m1 = (y2 - Y1) / (X2 - x1)
            c1 = Y1 - x1 * m1
            m2 = (Y4 - y3) / (X4 - x3)
            c2 = y3 - x3 * m2
            ' Slopes are compared exactly, so nearly parallel lines get a very distant crossing.
            If (m1 = m2) Then
                LINE_INTERSECTION = True
            Else
                XI = (c2 - c1) / (m1 - m2)
                YI = XI * m1 + c1
            End If
        End If
    End Function

    '=====================================
    Public Sub Inside(ByRef punti() As XY, ByRef napex As Integer, ByRef xpt As Double, ByRef ypt As Double,
                      ByRef Loc_Renamed As Short)
        ' Locates (xpt, ypt) against the closed ring punti(1..napex), whose last vertex repeats
        ' the first, by summing the signed angles each edge subtends at the point. Loc_Renamed
        ' becomes 0 for fewer than three ring points, 2 on a vertex (within mZero per axis), 3 on
        ' an edge, 1 outside (sum near 0) and 4 inside (sum above pi in size). In any other case
        ' it is left as the caller passed it. Example: for the unit-square ring and the point
        ' (0.5, 0.5), four quarter turns sum to 2 pi, giving 4.
        Dim i As Integer
        Dim alfa0 As Double
        Dim XYT As Double
        Dim YYT As Double
        Dim Beta As Double
        Dim vcur_ As Double
        If napex < 3 Then Loc_Renamed = 0 : Exit Sub
        For i = 1 To napex
            If Math.Abs(xpt - punti(i).X) < mZero And Math.Abs(ypt - punti(i).Y) < mZero Then
                Loc_Renamed = 2
                Exit Sub
            End If
        Next i
        alfa0 = 0.0#
        For i = 1 To napex - 1
            Beta = atan2((punti(i).Y - ypt), (punti(i).X - xpt))
            ' The next vertex is expressed in a frame turned so the current vertex lies along
            ' positive X, which makes vcur_ the signed angle between the two directions.
            XYT = (punti(i + 1).X - xpt) * Math.Cos(Beta) + (punti(i + 1).Y - ypt) * Math.Sin(Beta)
            YYT = (punti(i + 1).Y - ypt) * Math.Cos(Beta) - (punti(i + 1).X - xpt) * Math.Sin(Beta)
            vcur_ = atan2(YYT, XYT)
            ' An angle of pi means the point sits between the two ends of that edge.
            If (Math.Abs(vcur_ - Pi) < mZero) Then
                Loc_Renamed = 3
                Exit Sub
            Else
                alfa0 = alfa0 + vcur_
            End If
        Next i
        If (Math.Abs(alfa0) < mZero) Then Loc_Renamed = 1 : Exit Sub
        If (Math.Abs(alfa0) > Pi) Then
            Loc_Renamed = 4
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Quadrant-aware arctangent of Y / X in radians, from -pi to pi, returned as Single. (0, 0)
    ''' gives 0, and Y = 0 with a negative X gives pi.
    ''' </summary>
    Public Function atan2(ByRef Y As Double, ByRef X As Double) As Single

        If (X = 0.0#) Then
            If (Y > 0.0#) Then
                atan2 = Pi / 2
            ElseIf (Y < 0.0#) Then
                atan2 = -Pi / 2
            Else
                atan2 = 0
            End If
        ElseIf (Y = 0.0#) Then
            If (X < 0.0#) Then
                atan2 = Pi
            Else
                atan2 = 0
            End If
        ElseIf (X < 0.0#) Then
            If (Y > 0.0#) Then
                atan2 = (Math.Atan(Y / X) + Pi)
            Else
                atan2 = (Math.Atan(Y / X) - Pi)
            End If
        Else
            atan2 = Math.Atan(Y / X)
        End If
    End Function
    '=====================================

    Public Sub WriteDXFHeader(ByRef hF As Integer, ByRef xmin As Double, ByRef ymin As Double, ByRef zmin As Double,
                              ByRef xmax As Double, ByRef ymax As Double, ByRef zmax As Double,
                              ByRef Layers() As String)
        ' Writes a fixed block of lines, each taken from ad.bw, to the file open under number hF.
        ' The six extents are each written after their own label line as an ad.bw prefix joined to
        ' ConvStr of the value, minimums first. One block per name follows for Layers(1..UBound),
        ' with index 0 not written, before the closing lines.
        Dim i As Integer
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(18008))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(17998))
        PrintLine(hF, ad.bw(17991))
        PrintLine(hF, ad.bw(17989))
        PrintLine(hF, ad.bw(18036))
        PrintLine(hF, ad.bw(18033) & ConvStr(xmin))
        PrintLine(hF, ad.bw(18025))
        PrintLine(hF, ad.bw(18033) & ConvStr(ymin))
        PrintLine(hF, ad.bw(18022))
        PrintLine(hF, ad.bw(18033) & ConvStr(zmin))
        PrintLine(hF, ad.bw(17991))
        PrintLine(hF, ad.bw(18019))
        PrintLine(hF, ad.bw(18036))
        PrintLine(hF, ad.bw(18033) & ConvStr(xmax))
        PrintLine(hF, ad.bw(18025))
        PrintLine(hF, ad.bw(18033) & ConvStr(ymax))
        PrintLine(hF, ad.bw(18022))
        PrintLine(hF, ad.bw(18033) & ConvStr(zmax))
        PrintLine(hF, ad.bw(17991))
        PrintLine(hF, ad.bw(17947))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(17933))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17931))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(18008))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(17924))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17981))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(17975))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(17991))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17975))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(17969))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17956))
        PrintLine(hF, ad.bw(17954))
        PrintLine(hF, ad.bw(18165))
        PrintLine(hF, ad.bw(18162))
        PrintLine(hF, ad.bw(18159))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(18156))
        PrintLine(hF, ad.bw(18153))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18145))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17975))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(18071))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17956))
        PrintLine(hF, ad.bw(18062))
        PrintLine(hF, ad.bw(18165))
        PrintLine(hF, ad.bw(18162))
        PrintLine(hF, ad.bw(18159))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(18156))
        PrintLine(hF, ad.bw(18266))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18241))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18283))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17975))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(18180))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17956))
        PrintLine(hF, ad.bw(18229))
        PrintLine(hF, ad.bw(18165))
        PrintLine(hF, ad.bw(18162))
        PrintLine(hF, ad.bw(18159))
        PrintLine(hF, ad.bw(18376))
        PrintLine(hF, ad.bw(18156))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18374))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18266))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17975))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(18334))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17956))
        PrintLine(hF, ad.bw(18317))
        PrintLine(hF, ad.bw(18165))
        PrintLine(hF, ad.bw(18162))
        PrintLine(hF, ad.bw(18159))
        PrintLine(hF, ad.bw(17486))
        PrintLine(hF, ad.bw(18156))
        PrintLine(hF, ad.bw(17418))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18374))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18266))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18266))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17975))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(17414))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17956))
        PrintLine(hF, ad.bw(17466))
        PrintLine(hF, ad.bw(18165))
        PrintLine(hF, ad.bw(18162))
        PrintLine(hF, ad.bw(18159))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(18156))
        PrintLine(hF, ad.bw(18266))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17975))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(17602))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17956))
        PrintLine(hF, ad.bw(17563))
        PrintLine(hF, ad.bw(18165))
        PrintLine(hF, ad.bw(18162))
        PrintLine(hF, ad.bw(18159))
        PrintLine(hF, ad.bw(18376))
        PrintLine(hF, ad.bw(18156))
        PrintLine(hF, ad.bw(17574))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18145))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17975))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(17568))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17956))
        PrintLine(hF, ad.bw(17752))
        PrintLine(hF, ad.bw(18165))
        PrintLine(hF, ad.bw(18162))
        PrintLine(hF, ad.bw(18159))
        PrintLine(hF, ad.bw(17486))
        PrintLine(hF, ad.bw(18156))
        PrintLine(hF, ad.bw(17767))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18145))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18145))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17975))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(17859))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17956))
        PrintLine(hF, ad.bw(23156))
        PrintLine(hF, ad.bw(18165))
        PrintLine(hF, ad.bw(18162))
        PrintLine(hF, ad.bw(18159))
        PrintLine(hF, ad.bw(17486))
        PrintLine(hF, ad.bw(18156))
        PrintLine(hF, ad.bw(18374))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18145))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(18077))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17975))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(23306))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17956))
        PrintLine(hF, ad.bw(23299))
        PrintLine(hF, ad.bw(18165))
        PrintLine(hF, ad.bw(18162))
        PrintLine(hF, ad.bw(18159))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(18156))
        PrintLine(hF, ad.bw(23356))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(23345))
        PrintLine(hF, ad.bw(18148))
        PrintLine(hF, ad.bw(23516))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(23501))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17981))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(23544))
        PrintLine(hF, ad.bw(17936))
        PrintLine(hF, ad.bw(18376))
        ' From here on, a failing statement does not stop the routine; execution moves on to the
        ' next statement.
        On Error Resume Next
        For i = 1 To UBound(Layers)
            PrintLine(hF, ad.bw(18010))
            PrintLine(hF, ad.bw(23544))
            PrintLine(hF, ad.bw(18000))
            PrintLine(hF, Layers(i))
            PrintLine(hF, ad.bw(17936))
            PrintLine(hF, ad.bw(18010))
            PrintLine(hF, ad.bw(23439))
            PrintLine(hF, ad.bw(23436))
            PrintLine(hF, ad.bw(17486))
            PrintLine(hF, ad.bw(23431))
        Next
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(23501))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(17931))
        PrintLine(hF, ad.bw(18010))
        PrintLine(hF, ad.bw(18008))
        PrintLine(hF, ad.bw(18000))
        PrintLine(hF, ad.bw(23484))

    End Sub

    Public Function ConvStr(ByRef d1 As Object, Optional ByRef nl As Object = Nothing) As String
        ' Converts d1 to text and rebuilds it around a marker. The text is split at the first
        ' ad.bw(23461), and the head is joined to the tail by ad.bw(23459). With nl given, the
        ' tail is cut to nl characters without rounding, or padded from the start of ad.bw(23457).
        ' Text without the marker is returned as is, or, when nl is given, followed by the joiner
        ' and nl filler characters; empty text is first replaced by ad.bw(22610).
        Dim maxDec As Short
        Dim maxInt As Integer
        Dim intPart As String
        Dim decPart As String
        Dim nd As Integer
        Select Case ad.bw(23461)
            Case ad.bw(23461)
            Case ad.bw(23459)

        End Select
        decPart = ad.bw(23457)
        ' This implicit conversion under Option Strict Off follows the current culture's number
        ' formatting.
        intPart = d1
        If IsNothing(nl) Then
            maxInt = Len(intPart)
        Else
            maxInt = nl
        End If
        maxDec = InStr(intPart, ad.bw(23461))

        If maxDec > 0 Then
            decPart = Mid(intPart, maxDec + 1, maxInt)
            If Not IsNothing(nl) Then nd = nl - Len(decPart)
            If nd > 0 Then decPart += Mid(ad.bw(23457), 1, nd)
            ConvStr = Mid(intPart, 1, maxDec - 1) & ad.bw(23459) & decPart
            Exit Function
        End If
        If Len(intPart) = 0 Then intPart = ad.bw(22610)

        If Not IsNothing(nl) Then
            ConvStr = intPart & ad.bw(23459) & Mid(ad.bw(23457), 1, nl)
        Else
            ConvStr = intPart
        End If
    End Function

    ''' <summary>
    ''' Starts Min at BIG and Max at -1.0E+30, so the first point given to AssignBox3D becomes both
    ''' corners.
    ''' </summary>
    Public Function InitBox3D() As Box3D
        Dim b As Box3D
        b.Min.X = BIG
        b.Min.Y = BIG
        b.Min.z = BIG
        b.Max.X = -1.0E+30
        b.Max.Y = -1.0E+30
        b.Max.z = -1.0E+30
        InitBox3D = b
    End Function

    ''' <summary>
    ''' Widens b to include P, on each axis separately.
    ''' </summary>
    Public Sub AssignBox3D(ByRef b As Box3D, ByRef P As Coord)
        If P.X < b.Min.X Then b.Min.X = P.X
        If P.Y < b.Min.Y Then b.Min.Y = P.Y
        If P.z < b.Min.z Then b.Min.z = P.z
        If P.X > b.Max.X Then b.Max.X = P.X
        If P.Y > b.Max.Y Then b.Max.Y = P.Y
        If P.z > b.Max.z Then b.Max.z = P.z
    End Sub

    Public Sub TriangleSplit(ByRef Tr() As Coord, ByRef zPiano As Double, ByRef Pol1() As Coord, ByRef n1 As Integer,
                             ByRef Pol2() As Coord, ByRef n2 As Integer)
        ' Cuts the triangle Tr(0..2) by the level plane z = zPiano, appending the part above to
        ' Pol1 and the rest to Pol2; the counts n1 and n2 carry on from the caller's values.
        ' Vertices above zPiano go to Pol1, and the others, those on the plane included, to Pol2.
        ' Both polygons then receive the two cut points at height zPiano. Nothing is added unless
        ' PlaneIntersectTriangle returns 2.
        Dim P1 As Coord
        Dim P2 As Coord
        Dim f(2) As Coord
        Dim i As Integer
        Dim ris As Short
        ris = PlaneIntersectTriangle(Tr, zPiano, P1, P2)
        If ris <> 2 Then Exit Sub
        P1.z = zPiano
        P2.z = zPiano
        For i = 0 To 2
            f(i) = Tr(i)
            If f(i).z > zPiano Then
                GoSub_AddSu(n1, Pol1, f, i)
            Else
                GoSub_AddGiu(n2, Pol2, f, i)
            End If
        Next
        GoSub_Complete2Poly(Pol1, Pol2, P1, P2, f, i, n1, n2)
    End Sub

    Private Sub GoSub_Complete2Poly(ByRef pol1() As Coord, ByRef pol2() As Coord, ByRef p1 As Coord, ByRef p2 As Coord,
                                    ByRef f() As Coord, ByRef i As Integer, ByRef n1 As Integer, ByRef n2 As Integer)
        ' f(1) is reused as a scratch slot for the points passed to GoSub_AddSu and GoSub_AddGiu.
        i = 1
        ' The cut points go after the last vertex in the order that keeps the closing edges apart.
        ' If the segment from the first vertex to p1 crosses the segment from the last vertex to
        ' p2, p1 is appended first, so the edges run from the last vertex to p1 and from p2 to the
        ' first vertex.
        If SEGMENT_INTERSECT(pol1(1).X, pol1(1).Y, p1.X, p1.Y, pol1(n1).X, pol1(n1).Y, p2.X, p2.Y) Then
            f(i) = p1
            GoSub_AddSu(n1, pol1, f, i)
            f(i) = p2
            GoSub_AddSu(n1, pol1, f, i)
        Else
            f(i) = p2
            GoSub_AddSu(n1, pol1, f, i)
            f(i) = p1
            GoSub_AddSu(n1, pol1, f, i)
        End If

        ' The same ordering rule, for the lower polygon.
        If SEGMENT_INTERSECT(pol2(1).X, pol2(1).Y, p1.X, p1.Y, pol2(n2).X, pol2(n2).Y, p2.X, p2.Y) Then
            f(i) = p1
            GoSub_AddGiu(n2, pol2, f, i)
            f(i) = p2
            GoSub_AddGiu(n2, pol2, f, i)
        Else
            f(i) = p2
            GoSub_AddGiu(n2, pol2, f, i)
            f(i) = p1
            GoSub_AddGiu(n2, pol2, f, i)
        End If
    End Sub

    ''' <summary>
    ''' Appends f(i) to pol2, growing it by one.
    ''' </summary>
    Private Sub GoSub_AddGiu(ByRef n2 As Integer, ByRef pol2() As Coord, ByRef f() As Coord, ByRef i As Integer)
        n2 = n2 + 1
        ReDim Preserve pol2(n2)
        pol2(n2) = f(i)
    End Sub

    Private Sub GoSub_AddSu(ByRef n1 As Integer, ByRef pol1() As Coord, ByRef f() As Coord, ByRef i As Integer)
        n1 = n1 + 1
        ReDim Preserve pol1(n1)
        pol1(n1) = f(i)
    End Sub

    'Check if plane intersect the triangle
    'If true performs that set p1 and p2 with intersection
    'points between plane-triangle.
    Public Function PlaneIntersectTriangle(ByRef Tr() As Coord, ByRef zPiano As Double, ByRef P1 As Coord,
                                           ByRef P2 As Coord) As Short
        ' Classifies the triangle Tr(0..2) against the plane z = zPiano. Returns -1 when every
        ' vertex is below it and 1 when every vertex is above it. Returns 2 when a cut segment was
        ' found and written to P1 and P2, X and Y only. Returns 0 when the plane only touches a
        ' single vertex.
        Dim StateMap(2, 2, 2) As Short
        Dim i As Integer
        Dim Va As Short, Vb As Short
        Dim sA() As Double
        Dim xx() As Double
        Dim Ty() As Double
        Dim Top() As Double
        Dim Case_Renamed As Short
        Dim MaxV As Double
        ReDim sA(2)
        ReDim xx(2)
        ReDim Ty(2)
        ReDim Top(2)
        ' StateMap(a, t, b) gives the cut case from the states of Va, the highest vertex and Vb,
        ' each 0 below, 1 on and 2 above the plane. Cases 1 to 3 join two vertices on the plane; 4
        ' to 6 join one vertex on the plane to a point on an opposite edge; 7 to 9 join points on
        ' two edges; 0 means no cut.
        StateMap(0, 0, 0) = 0
        StateMap(0, 1, 0) = 0
        StateMap(0, 2, 0) = 7
        StateMap(0, 0, 1) = 0
        StateMap(0, 1, 1) = 2
        StateMap(0, 2, 1) = 6

        StateMap(0, 0, 2) = 8
        StateMap(0, 1, 2) = 5
        StateMap(0, 2, 2) = 9
        '
        StateMap(1, 0, 0) = 0
        StateMap(1, 1, 0) = 1
        StateMap(1, 2, 0) = 4
        StateMap(1, 0, 1) = 3
        StateMap(1, 1, 1) = 3
        StateMap(1, 2, 1) = 3
        StateMap(1, 0, 2) = 4
        StateMap(1, 1, 2) = 1
        StateMap(1, 2, 2) = 0

        StateMap(2, 0, 0) = 9
        StateMap(2, 1, 0) = 5
        StateMap(2, 2, 0) = 8
        StateMap(2, 0, 1) = 6
        StateMap(2, 1, 1) = 2
        StateMap(2, 2, 1) = 0
        StateMap(2, 0, 2) = 7
        StateMap(2, 1, 2) = 0
        StateMap(2, 2, 2) = 0
        Dim Above As Integer
        Dim Top_pos As Short
        MaxV = -1.0E+30
        Dim MinV As Double
        MinV = BIG
        ' Above is the index of the highest vertex, the first one found on ties.
        For i = 0 To 2
            If Tr(i).z > MaxV Then
                Above = i
                MaxV = Tr(i).z
            End If
            If Tr(i).z < MinV Then
                MinV = Tr(i).z
            End If
        Next
        ' The tests are strict, so a triangle whose top or bottom vertex lies exactly on the plane
        ' goes on to classification.
        If MaxV < zPiano Then
            PlaneIntersectTriangle = -1
            Exit Function
        ElseIf MinV > zPiano Then
            PlaneIntersectTriangle = 1
            Exit Function
        End If
        For i = 0 To 2
            sA(i) = Tr(i).z - zPiano
            xx(i) = Tr(i).X
            Ty(i) = Tr(i).Y

            If sA(i) > 0 Then
                Top(i) = 2
            ElseIf sA(i) < 0 Then
                Top(i) = 0
            Else
                Top(i) = 1
            End If
        Next i
        ' Va and Vb are the other two vertices, in index order.
        Top_pos = Above
        If Top_pos = 0 Then
            Va = 1
            Vb = 2
        ElseIf Top_pos = 1 Then
            Va = 0
            Vb = 2
        ElseIf Top_pos = 2 Then
            Va = 0
            Vb = 1
        End If
        Case_Renamed = StateMap(Top(Va), Top(Top_pos), Top(Vb))
        Select Case Case_Renamed
            Case 1
                P1.X = xx(Va)
                P1.Y = Ty(Va)
                P2.X = xx(Top_pos)
                P2.Y = Ty(Top_pos)
            Case 2
                P1.X = xx(Top_pos)
                P1.Y = Ty(Top_pos)
                P2.X = xx(Vb)
                P2.Y = Ty(Vb)
            Case 3
                P1.X = xx(Vb)
                P1.Y = Ty(Vb)
                P2.X = xx(Va)
                P2.Y = Ty(Va)
            Case 4
                P1.X = xx(Va)
                P1.Y = Ty(Va)
                ' Crossing on an edge, by linear interpolation of the heights above the plane: x =
                ' (s_b x_a - s_a x_b) / (s_b - s_a). Example: heights +2 at X 0 and -1 at X 3 give
                ' X 2.
                P2.X = (sA(Vb) * xx(Top_pos) - sA(Top_pos) * xx(Vb)) / (sA(Vb) - sA(Top_pos))
                P2.Y = (sA(Vb) * Ty(Top_pos) - sA(Top_pos) * Ty(Vb)) / (sA(Vb) - sA(Top_pos))
            Case 5
                P1.X = xx(Top_pos)
                P1.Y = Ty(Top_pos)
                P2.X = (sA(Va) * xx(Vb) - sA(Vb) * xx(Va)) / (sA(Va) - sA(Vb))
                P2.Y = (sA(Va) * Ty(Vb) - sA(Vb) * Ty(Va)) / (sA(Va) - sA(Vb))
            Case 6
                P1.X = xx(Vb)
                P1.Y = Ty(Vb)
                P2.X = (sA(Top_pos) * xx(Va) - sA(Va) * xx(Top_pos)) / (sA(Top_pos) - sA(Va))
                P2.Y = (sA(Top_pos) * Ty(Va) - sA(Va) * Ty(Top_pos)) / (sA(Top_pos) - sA(Va))
            Case 7
                P1.X = (sA(Top_pos) * xx(Va) - sA(Va) * xx(Top_pos)) / (sA(Top_pos) - sA(Va))
                P1.Y = (sA(Top_pos) * Ty(Va) - sA(Va) * Ty(Top_pos)) / (sA(Top_pos) - sA(Va))

                P2.X = (sA(Vb) * xx(Top_pos) - sA(Top_pos) * xx(Vb)) / (sA(Vb) - sA(Top_pos))
                P2.Y = (sA(Vb) * Ty(Top_pos) - sA(Top_pos) * Ty(Vb)) / (sA(Vb) - sA(Top_pos))
            Case 8
                P1.X = (sA(Vb) * xx(Top_pos) - sA(Top_pos) * xx(Vb)) / (sA(Vb) - sA(Top_pos))
                P1.Y = (sA(Vb) * Ty(Top_pos) - sA(Top_pos) * Ty(Vb)) / (sA(Vb) - sA(Top_pos))
                P2.X = (sA(Va) * xx(Vb) - sA(Vb) * xx(Va)) / (sA(Va) - sA(Vb))
                P2.Y = (sA(Va) * Ty(Vb) - sA(Vb) * Ty(Va)) / (sA(Va) - sA(Vb))
            Case 9
                P1.X = (sA(Va) * xx(Vb) - sA(Vb) * xx(Va)) / (sA(Va) - sA(Vb))
                P1.Y = (sA(Va) * Ty(Vb) - sA(Vb) * Ty(Va)) / (sA(Va) - sA(Vb))
                P2.X = (sA(Top_pos) * xx(Va) - sA(Va) * xx(Top_pos)) / (sA(Top_pos) - sA(Va))
                P2.Y = (sA(Top_pos) * Ty(Va) - sA(Va) * Ty(Top_pos)) / (sA(Top_pos) - sA(Va))
        End Select
        ' Every non-zero case counts as a cut.
        If Case_Renamed > 0 And Case_Renamed < 10 Then
            PlaneIntersectTriangle = 2
        End If
    End Function

    ''' <summary>
    ''' Smaller of two Doubles, giving v2 on ties; Max below mirrors it.
    ''' </summary>
    Public Function Min(ByRef v1 As Double, ByRef v2 As Double) As Double
        If v1 < v2 Then
            Min = v1
        Else
            Min = v2
        End If
    End Function

    Public Function Max(ByRef v1 As Double, ByRef v2 As Double) As Double
        If v1 > v2 Then
            Max = v1
        Else
            Max = v2
        End If
    End Function

End Module
