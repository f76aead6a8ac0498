'*-------------------------------------------------------------------------------------------*
'*    Routine: Triangulator
'*   Funzione: Class Module

'* INPUT: matrice di punti ( X, Y, Z, ... ; X, Y, Z, ....)
'* OUTPUT: Triangulazione che passa per i punti ( TriangleMesh
'*-------------------------------------------------------------------------------------------*

Imports Dormeto.DirectCad
Imports System.Runtime.InteropServices

''' <summary>
''' Builds a constrained triangulation of a PointList into a TriangleMesh and offers related mesh
''' helpers. Initialise must run first: it resets the per-run state, reads hull, path and hole
''' constraints from a collection, stores constraint segments as consecutive endpoint pairs in
''' vincoli, and fills punti_tr and the box Bx with the points to triangulate. GetTriangleMesh then
''' inserts those points one at a time into a large enclosing triangle, removing every triangle
''' whose circumcircle holds the new point. It then drops the enclosing triangle's vertices, forces
''' each constraint segment into the mesh through sistema_vincolo, and removes triangles outside the
''' hull or inside holes. The Ruppert routines share Vinc, nl and punti_tr and refine segments by
''' adding midpoints and circumcentres. Other methods read VRML files, fit a plane through three
''' points, and retriangulate two meshes against the XOR of their hulls.
''' </summary>
<ProgId("Triangulator_NET.Triangulator")>
Public Class Triangulator

    ''' <summary>
    ''' Model codes compared with the Model property of PointList objects: tdPoint is the only model
    ''' Initialise accepts as input, and csHull, csHole and csPath select how each constraint in the
    ''' collection is used.
    ''' </summary>
    Public Enum cEnumModel As Integer
        tdTerrain = 0
        tdPoint = 1
        tdSection = 3
        tdCurveLevel = 4
        tdMesher = 5
        tdPolyline = 6
        tdPolygon = 7
        tdTriangleMesh = 30
        tdSquareQuadMesh = 40
        csHull = 1100
        csHole = 1200
        csPath = 1300
    End Enum

    ''' <summary>
    ''' Integer codes exposed to callers: negative values, the small variogram selectors 1 to 4, and
    ''' the 101 to 133 block are separate ranges.
    ''' </summary>
    Public Enum cKrigingConstants As Integer
        KG_DEFAULT = 0
        KG_DialogShow = -1
        KG_DialogStatus = -3
        KG_DialogWasCancelled = -4
        KG_DialogWasConfirmed = -5
        KG_DialogLangItalian = -151
        KG_DialogLangEnglish = -150
        KG_LoadFile = -2
        KG_Spherical = 1
        KG_Exponential = 2
        KG_Gaussian = 3
        KG_PowerAndLinear = 4
        KG_MinTrimLim = 101
        KG_MaxTrimLim = 102
        KG_NdiscX = 103
        KG_NdiscY = 104
        KG_MinDataNum = 105
        KG_MaxDataNum = 106
        KG_MaxPntRadius = 107
        KG_KrigeType = 108
        KG_zMean = 109
        KG_Nugget = 110
        KG_TotalVariograms = 111
        KG_VariogramType1 = 112
        KG_VariogramType2 = 113
        KG_VariogramType3 = 114
        KG_VariogramType4 = 115
        KG_Scale1 = 116
        KG_Scale2 = 117
        KG_Scale3 = 118
        KG_Scale4 = 119
        KG_Azimuth1 = 120
        KG_Azimuth2 = 121
        KG_Azimuth3 = 122
        KG_Azimuth4 = 123
        KG_Coeff1 = 124
        KG_Coeff2 = 125
        KG_Coeff3 = 126
        KG_Coeff4 = 127
        KG_Aniso1 = 128
        KG_Aniso2 = 129
        KG_Aniso3 = 130
        KG_Aniso4 = 131
        KG_xCells = 132
        KG_yCells = 133
    End Enum

    ''' <summary>
    ''' Values stored in LastErrorCode: GetTriangleMesh sets ecNoErrors on entry and may replace it
    ''' with ecMissingData, ecInterruptByUser or ecWrongConstraints.
    ''' </summary>
    Public Enum cExitCodes As Integer
        ecNoErrors = 0
        ecInterruptByUser = 1
        ecWrongConstraints = 2
        ecMissingData = 3
        ecWrongPolygon = 4
        ecGeneralFailure = 1000
        ecProtectionError = 1001
        ecWrongFormat = 1002
    End Enum

    Public Model As cEnumModel
    Public LastErrorCode As cExitCodes

    Private RuppertMinAngle As Single
    Private RefineMesh As Boolean
    ''' <summary>
    ''' Sets the size and centre of the enclosing triangle: in HullMode 1 it is the extent of all
    ''' points, in HullMode 2 it grows only from the points kept inside the hull.
    ''' </summary>
    Private Bx As Box3D
    Private AutoHull As Boolean
    Private HasConstrains As Boolean
    ''' <summary>
    ''' Holds a 1-based copy of every input point, including hull, path and hole vertices that
    ''' Initialise added; Num is its count and verti, verti_L and verti_A store positions in it.
    ''' </summary>
    Private pxyz() As Coord
    Private Num As Integer
    ''' <summary>
    ''' Holds the Points positions of the hull vertices in their listed order; SetupHull fills it
    ''' and numver counts them.
    ''' </summary>
    Private verti() As Integer
    Private numver As Integer
    ''' <summary>
    ''' Holds path vertex positions arranged so that each consecutive odd and even entry is the
    ''' start and end of one segment.
    ''' </summary>
    Private verti_L() As Integer
    Private numver_L As Integer
    ''' <summary>
    ''' Has one row per hole and one column per hole vertex, and is sized from the largest hole.
    ''' </summary>
    Private verti_A(,) As Integer
    ''' <summary>
    ''' Has one row per hole: column 0 is the vertex count, and columns 1 and 2 are the first and
    ''' last vincoli slots of that hole.
    ''' </summary>
    Private indici(,) As Integer
    Private nHoles As Integer
    ''' <summary>
    ''' Set to 1 when the convex hull of the points is the boundary and to 2 when an explicit csHull
    ''' constraint is given; point filtering, box building and hull exclusion depend on it.
    ''' </summary>
    Private HullMode As Short
    ''' <summary>
    ''' Holds constraint segments as 1-based endpoint pairs (slot 2i-1 to slot 2i) in this order:
    ''' hull edges, then path segments, then hole edges. TotVinc is the last used slot and numver2
    ''' is the number of hull slots.
    ''' </summary>
    Private vincoli() As XY
    Private numver2 As Integer
    Private TotVinc As Integer
    ''' <summary>
    ''' Holds the points that are actually triangulated, with count Num2; GetTriangleMesh appends
    ''' the three enclosing-triangle vertices after them.
    ''' </summary>
    Private punti_tr() As Coord
    Private Num2 As Integer
    ''' <summary>
    ''' Holds the segment list used by the Ruppert routines; nl is its count, and splitting a
    ''' segment shortens it in place and appends its second half.
    ''' </summary>
    Private Vinc() As linee
    Private nl As Integer
    ''' <summary>
    ''' Holds hull vertex coordinates in their input order, with count LHCount, for the Ruppert
    ''' segment list and point-in-hull test.
    ''' </summary>
    Private LocHull() As XY
    Private LHCount As Integer

    ''' <summary>
    ''' Returns the Z of point (xp, yp) on the plane through the three points. A, B and C form the
    ''' cross product of (P2-P3) and (P1-P3), and the plane equation is solved for z. Example:
    ''' (0,0,0), (1,0,1) and (0,1,0) give A=1, B=0, C=-1, so at (1,1) z = 0 - (1+0)/(-1) = 1. If C
    ''' is zero (the three points are in line when seen from above), the Double division gives
    ''' infinity or NaN rather than an exception.
    ''' </summary>
    Public Function GetZFromPlane(ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double,
                                    ByRef x2 As Double, ByRef y2 As Double, ByRef z2 As Double,
                                    ByRef x3 As Double, ByRef y3 As Double, ByRef z3 As Double,
                                    ByRef xp As Double, ByRef yp As Double) As Double

        Dim A, B, C As Double
        Dim d As Double

        A = (y2 - y3) * (z1 - z3) - (z2 - z3) * (y1 - y3)
        B = (z2 - z3) * (x1 - x3) - (x2 - x3) * (z1 - z3)
        C = (x2 - x3) * (y1 - y3) - (y2 - y3) * (x1 - x3)
        d = z1 - (A * (xp - x1) + B * (yp - y1)) / C
        GetZFromPlane = d

    End Function

    ''' <summary>
    ''' Retriangulates two meshes when their concave hulls differ. The XOR of the two hulls becomes
    ''' a hull constraint for both meshes, and its vertices get heights from each mesh in turn, so
    ''' both meshes end on the same outline. m1 and m2 are replaced by new meshes.
    ''' </summary>
    Sub OptimizeMeshes(ByRef m1 As TriangleMesh, ByRef m2 As TriangleMesh)
        '
        Dim iso As Collection : iso = New Collection
        Dim c As Integer

        Dim h As Double
        Dim c1 As Coord
        Dim p1(2) As Coord

        Dim oc1 As PointList : oc1 = New PointList : Dim oc2 As PointList : oc2 = New PointList

        Dim ci As PointList : ci = New PointList
        Dim d As Triangulator
        Dim oc1T As PointList

        oc1 = m1.GetConcaveHull(False)
        oc2 = m2.GetConcaveHull(False)

        c = 0
        ' Counts the m1 hull vertices that have a match within 0.001 in plan on the m2 hull; the
        ' meshes are rebuilt only when at least one has no match.
        For i As Integer = 1 To oc1.Count
            oc1.GetPoint(i, c1.X, c1.Y, c1.Z, 0)
            If oc2.FindPoint(c1.X, c1.Y, 0.001, 0) > 0 Then c = c + 1
        Next

        If c <> oc1.Count Then

            ' The XOR outline is tagged csHull so Initialise treats it as the outer boundary. The
            ' clone is taken before any heights change, so each copy can take its Z from a
            ' different mesh.
            ci = oc1.BooleanXOR(oc2)
            ci.Model = cEnumModel.csHull
            oc1T = ci.Clone

            For i As Integer = 1 To ci.Count

                ci.GetPoint(i, c1.X, c1.Y, c1.Z, 0)

                ' Vertices of ci take their height from m1, and later oc1T takes its heights from
                ' m2; a vertex's stored Z is replaced only when the interpolated value differs
                ' from it.
                h = m1.InterpolateZ(c1.X, c1.Y, c1.Z)
                If h <> c1.Z Then ci.ChangePoint(i, Nothing, Nothing, h, Nothing)
            Next

            For i As Integer = 1 To oc1T.Count

                oc1T.GetPoint(i, c1.X, c1.Y, c1.Z, 0)
                h = m2.InterpolateZ(c1.X, c1.Y, c1.Z)
                If h <> c1.Z Then oc1T.ChangePoint(i, Nothing, Nothing, h, Nothing)

            Next

            ' Reads the vertices of both meshes before the meshes are replaced, so the new
            ' triangulations start from the same points.
            oc1 = m1.GetPointList()
            oc2 = m2.GetPointList()

            m1 = New TriangleMesh
            m2 = New TriangleMesh

            ' The collection holds one constraint at a time: ci is removed after the m1 run so
            ' that only oc1T constrains the m2 run. Initialise may append outline vertices to oc1
            ' and oc2.
            iso.Add(ci)
            d = New Triangulator
            d.Initialise(oc1, iso)
            m1 = d.GetTriangleMesh
            iso.Remove(1)

            iso.Add(oc1T)
            d = New Triangulator
            d.Initialise(oc2, iso)
            m2 = d.GetTriangleMesh

            d = Nothing
            oc1 = Nothing
            oc2 = Nothing
            ci = Nothing
            oc1T = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Returns the value of Int_Triangle_Triangle for the two triangles, with the end points of the
    ''' intersection written back through the xInt and yInt/zInt arguments. When IsDemo reports
    ''' True, the routine is not called and 0 is returned with the outputs left unchanged.
    ''' </summary>
    Function TriangleIntersectTriangle(
            ByRef t1x1 As Double, ByRef t1y1 As Double, ByRef t1z1 As Double,
            ByRef t1x2 As Double, ByRef t1y2 As Double, ByRef t1z2 As Double,
            ByRef t1x3 As Double, ByRef t1y3 As Double, ByRef t1z3 As Double,
            ByRef t2x1 As Double, ByRef t2y1 As Double, ByRef t2z1 As Double,
            ByRef t2x2 As Double, ByRef t2y2 As Double, ByRef t2z2 As Double,
            ByRef t2x3 As Double, ByRef t2y3 As Double, ByRef t2z3 As Double,
            ByRef xInt1 As Double, ByRef yInt1 As Double, ByRef zInt1 As Double,
            ByRef xInt2 As Double, ByRef yInt2 As Double, ByRef zInt2 As Double) As Integer

        ' Static locals keep the IsDemo result between calls, so the check runs only on the first
        ' call for each process.
        Static demoChecked As Boolean
        Static demoMode As Boolean

        If Not demoChecked Then
            demoChecked = True
            demoMode = IsDemo()
        End If

        Dim j As Integer

        If Not demoMode Then
            j = Int_Triangle_Triangle(
                                      t1x1, t1y1, t1z1, t1x2, t1y2, t1z2, t1x3, t1y3, t1z3,
                                      t2x1, t2y1, t2z1, t2x2, t2y2, t2z2, t2x3, t2y3, t2z3,
                                      xInt1, yInt1, zInt1, xInt2, yInt2, zInt2, 0
                                     )
        End If

        Return j

    End Function

    ''' <summary>
    ''' Reads a VRML file in three passes over the same file: it first scans header lines, then
    ''' reads the vertex triples, and then reads the face index triples. Vertices are stored with
    ''' swapped axes, and triangles are added before the point list. When a searched section is not
    ''' found, a message is shown and Nothing is returned; any file or parsing error closes the file
    ''' and is raised again.
    ''' </summary>
    Public Function LoadFromWRL(ByRef WRLFile As String) As TriangleMesh

        Dim fnumb As Short
        Dim in_stringa As String
        Dim in_prima_parola As String

        Dim i As Integer, j As Integer
        Dim X As Double, Y As Double, Z As Double

        Dim c(3) As Double, v(3) As Double, n(3) As Double : Dim ic(4) As Integer

        Dim ca(3) As Double

        Dim altro As Boolean
        Dim valore_intestazione As Double

        Dim file_wrl As String

        Dim punti_input As PointList
        Dim mesh_WRL As TriangleMesh

        file_wrl = WRLFile

        punti_input = New PointList
        mesh_WRL = New TriangleMesh

        '' Open input WRL VRML 1.0 file.
        fnumb = FreeFile()
        Try
        ' The file is opened several times with new FreeFile handles; each earlier handle is
        ' closed first, so only one is open at a time.
        FileOpen(fnumb, file_wrl, OpenMode.Input)

        '' Read in datas to valid portion of "IndexedFaceSet" object.
        '' Find the first "point .."
        Do While Not EOF(fnumb) And GetFirstWord(in_stringa, in_stringa, ad.bw(19173)) <> ad.bw(18740)
            in_stringa = LineInput(fnumb)
        Loop

        ' CDbl raises an exception for non-numeric text; the Catch block closes the file and
        ' raises it again.
        If Len(in_stringa) <> 0 Then valore_intestazione = CDbl(in_stringa)

        '' Skip lines to "coordinate3 ..".
        Do While Not EOF(fnumb) And GetFirstWord(in_stringa, in_stringa, ad.bw(19173)) <> ad.bw(18730)
            in_stringa = LineInput(fnumb)
        Loop

        If Len(in_stringa) <> 0 Then valore_intestazione = CDbl(in_stringa)
        '' Seek to next "point" field.

        FileClose(fnumb)
        fnumb = FreeFile()

        FileOpen(fnumb, file_wrl, OpenMode.Input)

        ' Each search loop tests the current in_stringa before reading, so a line left over from
        ' the earlier pass can already match the searched token.
        While Not EOF(fnumb) And Not altro

            If InStr(1, in_stringa, ad.bw(18726)) <= 0 Then
                in_stringa = LineInput(fnumb)
            Else
                altro = True
            End If

        End While

        altro = False
        If EOF(fnumb) Then
            GoTo NoDataHandler
        End If

' GoTo loops that keep reading lines until the line contains the token or the file ends; reaching
' end of file sends control to NoDataHandler.
iniziolettura:
        If InStr(1, in_stringa, ad.bw(18903)) <= 0 Then
            in_stringa = LineInput(fnumb)
        Else
            altro = True
        End If

        If Not EOF(fnumb) And Not altro Then
            GoTo iniziolettura
        End If

        altro = False
        If EOF(fnumb) Then
            GoTo NoDataHandler
        End If

iniziolettura2:
        If InStr(1, in_stringa, ad.bw(18892)) <= 0 Then
            in_stringa = LineInput(fnumb)
        Else
            altro = True
        End If

        If Not EOF(fnumb) And Not altro Then
            GoTo iniziolettura2
        End If

        altro = False
        While Not EOF(fnumb) And Not altro

            If InStr(1, in_stringa, ad.bw(19664)) <= 0 Then
                in_stringa = LineInput(fnumb)
            Else
                altro = True
            End If

        End While

        altro = False

        GetFirstWord(in_stringa, in_stringa, ad.bw(19664))

        j = 1
        ' The outer loop reads lines until the first word is the closing token; the inner loop
        ' reads coordinate triples from the same line until it is used up.
        While Not EOF(fnumb) And (in_prima_parola <> ad.bw(19601))

            in_prima_parola = GetFirstWord(in_stringa, in_stringa, ad.bw(19173))

            If in_prima_parola <> ad.bw(19601) Then

                ' Val returns 0 for text that does not start with a number, so a malformed value
                ' becomes zero.
                While in_prima_parola <> ad.bw(19589) And Len(in_stringa) <> 0
                    '' We can use the VBA function VAL since our C and z headers
                    '' only contain double format numeric charators.
                    ca(1) = Val(in_prima_parola)

                    ca(2) = Val(GetFirstWord(in_stringa, in_stringa, ad.bw(19173)))

                    ca(3) = Val(GetFirstWord(in_stringa, in_stringa, ad.bw(19589)))

                    in_prima_parola = GetFirstWord(in_stringa, in_stringa, ad.bw(19173))

                    ' The axes are swapped on import: a VRML point (1, 2, 3) is stored as X=1,
                    ' Y=-3, Z=2.
                    punti_input.AddVertex(ca(1), -ca(3), ca(2), 0)

                    j = j + 1
                End While

            End If

            in_stringa = LineInput(fnumb)

        End While

        '' Seek to "IndexedFaceSet" object.
        FileClose(fnumb)
        fnumb = FreeFile()
        FileOpen(fnumb, file_wrl, OpenMode.Input)

        ' Cerchiamo "Shape "

        While Not EOF(fnumb) And Not altro

            If InStr(1, in_stringa, ad.bw(18726)) <= 0 Then
                in_stringa = LineInput(fnumb)
            Else
                altro = True
            End If

        End While


        ' Cerchiamo "IndexedFaceSet {"

        altro = False
        While Not EOF(fnumb) And Not altro

            If InStr(1, in_stringa, ad.bw(19587)) <= 0 Then
                in_stringa = LineInput(fnumb)
            Else
                altro = True
            End If

        End While

        ' Cerchiamo " point "

        altro = False
        While Not EOF(fnumb) And Not altro

            If InStr(1, in_stringa, ad.bw(19664)) <= 0 Then
                in_stringa = LineInput(fnumb)
            Else
                altro = True
            End If

        End While

        altro = False
        in_prima_parola = GetFirstWord(in_stringa, in_stringa, ad.bw(19664))

        While Not EOF(fnumb) And (in_prima_parola <> ad.bw(19601))

            in_prima_parola = GetFirstWord(in_stringa, in_stringa, ad.bw(19589))

            If in_prima_parola <> ad.bw(19601) Then

                While Len(in_stringa) <> 0

                    '' The index set returned by VRML is base zero. This function
                    '' assumes that the data is base 1. Thus the imported index set
                    '' will be incremented by one.
                    ic(1) = Val(in_prima_parola) + 1

                    ic(2) = Val(GetFirstWord(in_stringa, in_stringa, ad.bw(19589))) + 1

                    ic(3) = Val(GetFirstWord(in_stringa, in_stringa, ad.bw(19589))) + 1

                    '' VRML requires each face to be ended with an index '-1'.
                    ic(4) = ic(1)
                    ' Triangle corners are looked up by their 1-based index in the vertex list
                    ' built in the previous pass, so faces must refer only to vertices already
                    ' read.
                    punti_input.GetPoint(ic(1), c(1), v(1), n(1), 0)
                    punti_input.GetPoint(ic(2), c(2), v(2), n(2), 0)
                    punti_input.GetPoint(ic(3), c(3), v(3), n(3), 0)

                    mesh_WRL.AddTriangle(
                        c(1), v(1), n(1), ic(1),
                        c(2), v(2), n(2), ic(2),
                        c(3), v(3), n(3), ic(3)
                        )

                    ' Skips the next token after the three indices before reading the first index
                    ' of the next face.
                    GetFirstWord(in_stringa, in_stringa, ad.bw(19589))
                    in_prima_parola = GetFirstWord(in_stringa, in_stringa, ad.bw(19589))

                End While

            End If

            in_stringa = LineInput(fnumb)

        End While

        ' Points are copied into the mesh after all triangles have been added, and Reindex then
        ' runs over the whole mesh.
        For i = 1 To punti_input.Count
            punti_input.GetPoint(i, X, Y, Z, 0)
            mesh_WRL.AddPoint(X, Y, Z, 0)
        Next

        FileClose(fnumb)

        mesh_WRL.Reindex()
        LoadFromWRL = mesh_WRL

        punti_input = Nothing
        mesh_WRL = Nothing

        Exit Function

' Reached only by GoTo when a searched section is missing; control then leaves the Try block
' normally and the function returns Nothing.
NoDataHandler:
        FileClose(fnumb)
        MsgBox(ad.bw(19640))

        Catch
            ' Closes the file on any error before the exception goes back to the caller.
            FileClose(fnumb)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Splits segment Vinc(i) at its midpoint whenever a point in punti_tr lies strictly inside the
    ''' circle that has the segment as its diameter, then checks both halves again by recursion.
    ''' Example: for segment (0,0)-(4,0) the centre is (2,0) and the radius is 2; point (2,1) is 1
    ''' away, so (2,0) is added and the segment becomes (0,0)-(2,0) and (2,0)-(4,0). Segment
    ''' endpoints are exactly one radius from the centre, so they never trigger a split.
    ''' </summary>
    Private Sub Encroach(ByRef i As Integer)
        Dim c1, c2 As Coord
        Dim c3 As Coord
        Dim radius As Double
        Dim j As Integer

        c1.X = Vinc(i).x1
        c1.Y = Vinc(i).y1
        c2.X = Vinc(i).x2
        c2.Y = Vinc(i).y2

        c3 = MidLine(c1, c2)

        radius = dist(c3.X, c3.Y, c1.X, c1.Y)

        ' The loop bound is read once, so points added during the loop are not scanned here.
        ' CShort limits the count to the Short range, and a larger Num2 throws OverflowException.
        For j = 1 To CShort(Num2)
            If dist(c3.X, c3.Y, punti_tr(j).X, punti_tr(j).Y) < radius Then
                Num2 = Num2 + 1
                ReDim Preserve punti_tr(Num2)

                punti_tr(Num2).X = c3.X
                punti_tr(Num2).Y = c3.Y

                Vinc(i).x2 = c3.X
                Vinc(i).y2 = c3.Y

                nl = nl + 1
                ReDim Preserve Vinc(nl)

                Vinc(nl).x1 = c3.X
                Vinc(nl).y1 = c3.Y

                Vinc(nl).x2 = c2.X
                Vinc(nl).y2 = c2.Y

                ' After a split, the new second half and then the shortened first half are checked
                ' by recursion, and Return ends the scan because punti_tr has changed.
                j = nl
                Encroach(j)
                Encroach(i)

                Return

            End If
        Next j

    End Sub

    Public Sub Initialise(ByRef Points As PointList, ByRef cCon As Collection)
        ''
        ''   Unpack points from the Points object to begin triangulation
        ''   points: the input pointlist
        ''   uses cCon only to check if we're dealing with holes

        If Not Points.Model = cEnumModel.tdPoint Then Exit Sub
        ' Returns before any state is reset when IsDemo reports True.
        If IsDemo() Then Exit Sub

        Dim i, j As Integer, nn As Integer, k As Integer, kk As Integer
        Dim vertilocale As PointList : vertilocale = New PointList

        Dim vincoli_local() As XY '' to store points for hull

        Dim localx As Double, localy As Double, quota As Double
        Dim Cod As Short

        ' Resets the vertex index lists and the hole count. vincoli is rebuilt further down and
        ' Num2 is reset just before filtering.
        numver_L = 0
        numver = 0
        Erase verti
        Erase verti_L
        Erase verti_A
        nHoles = 0

        '' the indici array has 3 columns and nHoles rows
        '' col0 stores no of points in each hole
        '' col1 stores pointer to where the first line of each hole is stored in the vincoli array
        '' col2 stores pointer to where the last line of each hole is stored in the vincoli array
        Erase indici

        Dim r As Integer

        ' A Nothing collection means there are no constraints, so the convex hull below becomes
        ' the boundary.
        If Not cCon Is Nothing Then

            Dim cc3 As Integer

            cc3 = -32000

            '' count how many holes
            For i = 1 To cCon.Count
                ' cc3 starts at -32000 so that the first hole's count always replaces it; after
                ' this loop it is the largest hole's vertex count.
                If cCon(i).Model = cEnumModel.csHole Then
                    nHoles = nHoles + 1
                    If cCon(i).count > cc3 Then
                        cc3 = cCon(i).count
                    End If
                End If
            Next

            ' verti_A and indici are sized only when at least one hole has vertices;
            ' GoSub_AddVerti_A writes into them without resizing.
            If cc3 > 0 Then ReDim verti_A(nHoles, cc3) : ReDim indici(nHoles, 2)
            kk = 0 : cc3 = 0

            For i = 1 To cCon.Count

                Select Case cCon(i).Model

                    ' Each hull constraint is passed to SetupHull, which clears the hull lists
                    ' first, so when several hulls are present the last one is used.
                    Case cEnumModel.csHull
                        SetupHull(Points, cCon(i))
                        HullMode = 2

                    ' Each path vertex is matched to an existing point within 0.001 in plan, or
                    ' added to Points. Middle vertices are recorded twice so verti_L forms start
                    ' and end pairs: path A,B,C gives A,B,B,C, which means segments A-B and B-C.
                    Case cEnumModel.csPath
                        For j = 1 To cCon(i).count
                            '' j is set to last coord at the bottom of for loop,
                            '' so now pick up at NEXTone
                            cCon(i).GetPoint(j, localx, localy, quota, 0)
                            nn = Points.FindPoint(localx, localy, 0.001, 0)
                            If nn = 0 Then
                                Points.AddVertex(localx, localy, quota, 0)
                                nn = Points.Count
                            End If

                            '' make a note of the pointer to this point
                            GoSub_AddVerti_L(numver_L, verti_L, nn)

                            '' add another copy of the FIRST point of each linear object (lit)
                            If j > 1 And j < cCon(i).count Then
                                GoSub_AddVerti_L(numver_L, verti_L, nn)
                            End If

                        Next j

                    ' Each hole gets the next row kk in verti_A, with its column counter reset;
                    ' its vertices are matched or added to Points in the same way as path
                    ' vertices.
                    Case cEnumModel.csHole

                        kk = kk + 1 : cc3 = 0 '' incr count of holes so far
                        '' and reset column pointer

                        indici(kk, 0) = cCon(i).count

                        For j = 1 To cCon(i).count
                            '' j is set to last coord at the bottom of for loop,
                            '' so now pick up at NEXTone
                            cCon(i).GetPoint(j, localx, localy, quota, 0)
                            nn = Points.FindPoint(localx, localy, 0.001, 0)
                            If nn = 0 Then
                                Points.AddVertex(localx, localy, quota, 0)
                                nn = Points.Count
                                '' make a note of the pointer to this point
                                GoSub_AddVerti_A(kk, cc3, nn, verti_A)
                            Else
                                GoSub_AddVerti_A(kk, cc3, nn, verti_A)
                            End If
                        Next j

                End Select

            Next i

        End If

        ' When no hull vertex was recorded, the convex hull of Points becomes the boundary and
        ' HullMode is set to 1.
        If numver = 0 Then
            '' Use the convex hull of the
            '' points as the constraints.
            HullMode = 1
            vertilocale = Points.GetConvexHull
            SetupHull(Points, vertilocale)
            vertilocale = Nothing
        End If

        '' Set up points to work with
        Num = Points.Count
        '' can't do anything if only have one or two points!
        If Num < 3 Then Exit Sub

        ' pxyz is filled after all constraint vertices have been added, so the verti, verti_L and
        ' verti_A positions are valid indexes into it.
        ReDim pxyz(Num)

        For j = 1 To Num
            Points.GetPoint(j, pxyz(j).X, pxyz(j).Y, pxyz(j).Z, pxyz(j).T)
        Next

        ' vincoli_local gets every hull vertex for the inside test. In HullMode 2, hull edges also
        ' go into vincoli: vertex 1 goes in slot 1, and each later vertex is written to slots nn-1
        ' and nn. Vertices v1,v2,v3 give v1,v2,v2,v3 plus a trailing v3 that is overwritten later,
        ' which means edges v1-v2 and v2-v3; no closing edge is added unless the list repeats its
        ' first vertex.
        k = 0
        nn = 1
        ReDim vincoli(0)

        For j = 1 To numver
            k = k + 1
            ReDim Preserve vincoli_local(k) '' local array for storing ALL vertexes
            vincoli_local(k).X = pxyz(verti(j)).X
            vincoli_local(k).Y = pxyz(verti(j)).Y

            If HullMode = 2 Then
                If j = 1 Then
                    ReDim Preserve vincoli(nn)
                    vincoli(nn).X = pxyz(verti(j)).X
                    vincoli(nn).Y = pxyz(verti(j)).Y
                Else
                    nn = nn + 2 '' leave a blank for a terminal point
                    ReDim Preserve vincoli(nn)
                    vincoli(nn - 1).X = pxyz(verti(j)).X
                    vincoli(nn - 1).Y = pxyz(verti(j)).Y

                    vincoli(nn).X = pxyz(verti(j)).X
                    vincoli(nn).Y = pxyz(verti(j)).Y

                End If
            End If

        Next

        ' From here to On Error GoTo 0, any runtime error is ignored and execution continues with
        ' the next statement.
        On Error Resume Next

        numver2 = 0

        ' In HullMode 2 this gives the number of hull slots (2n-2 for n vertices); in HullMode 1,
        ' vincoli has bound 0 and the result is -1, which later skips hull exclusion.
        numver2 = UBound(vincoli) - 1

        ' Moves nn to the last used slot: 0 when there are no hull edges, otherwise one before the
        ' trailing duplicate, so path and hole pairs start right after the hull pairs.
        If HullMode = 1 Then
            nn = 0
        Else
            nn = nn - 1
        End If

        r = nn + 1

        ' Appends path segments as pairs. Example: after a four-vertex hull nn is 6, and path
        ' entries A,B,B,C fill slots 7 to 10.
        If numver_L > 0 Then
            For j = 1 To numver_L - 1 Step 2
                nn = nn + 2
                ReDim Preserve vincoli(nn)
                vincoli(nn - 1).X = pxyz(verti_L(j)).X
                vincoli(nn - 1).Y = pxyz(verti_L(j)).Y

                vincoli(nn).X = pxyz(verti_L(j + 1)).X
                vincoli(nn).Y = pxyz(verti_L(j + 1)).Y
            Next
        End If

        j = 0

        ' Each hole is stored with the same duplication scheme, and its first and last slots are
        ' recorded in indici. A hole h1,h2,h3 starting at slot 11 fills slots 11 to 14 with
        ' h1,h2,h2,h3, so indici holds 11 and 14.
        For j = 1 To nHoles  '' Each Hole
            indici(j, 1) = nn + 1 '' col1 stores ptr to first line for this hole in vincoli array

            For i = 1 To indici(j, 0)  '' cycle through all points in each hole
                If i = 1 Then
                    nn = nn + 1
                    ReDim Preserve vincoli(nn)
                    vincoli(nn).X = pxyz(verti_A(j, i)).X
                    vincoli(nn).Y = pxyz(verti_A(j, i)).Y
                Else
                    nn = nn + 2 '' leave a blank for a terminal point
                    ReDim Preserve vincoli(nn)
                    vincoli(nn - 1).X = pxyz(verti_A(j, i)).X
                    vincoli(nn - 1).Y = pxyz(verti_A(j, i)).Y

                    vincoli(nn).X = pxyz(verti_A(j, i)).X
                    vincoli(nn).Y = pxyz(verti_A(j, i)).Y
                End If
            Next

            nn = nn - 1 '' Rewind back to last coordinate.
            indici(j, 2) = nn
            ReDim Preserve vincoli(nn)

        Next

        ' TotVinc is the last used slot, so there are TotVinc/2 constraint segments.
        TotVinc = nn
        On Error GoTo 0
        ' In HullMode 2 the box starts from InitBox3D and grows only from points kept in the loop
        ' below.
        If HullMode = 1 Then
            Points.GetExtents(Bx.Min.X, Bx.Min.Y, Bx.Min.Z, Bx.Max.X, Bx.Max.Y, Bx.Max.Z)
        Else
            Bx = InitBox3D()
        End If

        Num2 = 0

        ' In HullMode 2, a point is kept only when Inside reports a code above 1 for it against
        ' the hull vertices. In HullMode 1, every point is kept.
        For j = 1 To Num
            If HullMode = 2 Then
                Inside(vincoli_local, k, pxyz(j).X, pxyz(j).Y, Cod)
            Else
                Cod = 2
            End If
            If Cod > 1 Then
                Num2 = Num2 + 1
                ReDim Preserve punti_tr(Num2)
                punti_tr(Num2) = pxyz(j)
                If HullMode = 2 Then AssignBox3D(Bx, punti_tr(Num2))
            End If
        Next 'j

    End Sub

    ''' <summary>
    ''' Adds one entry to the path index list, growing the array by one element on each call.
    ''' </summary>
    Private Sub GoSub_AddVerti_L(ByRef numver_L As Integer, ByRef verti_L() As Integer, ByRef k As Integer)
        numver_L = numver_L + 1
        ReDim Preserve verti_L(numver_L)
        verti_L(numver_L) = k
    End Sub

    ''' <summary>
    ''' Stores a point index in the next column of the hole row; it relies on verti_A having been
    ''' sized from the largest hole.
    ''' </summary>
    Private Sub GoSub_AddVerti_A(ByRef na As Integer, ByRef ni As Integer, ByRef k As Integer, ByRef verti_A(,) As Integer)
        ni = ni + 1
        verti_A(na, ni) = k
    End Sub

    ''' <summary>
    ''' Runs one refinement stage chosen by RuppertStep. Step 0 appends the boundary and constraint
    ''' segments to Vinc. Step 1 splits every encroached segment. Step 2 handles skinny triangles
    ''' along each segment: it splits the segments that their circumcentres encroach on, or
    ''' otherwise adds the circumcentre when it lies inside the hull. The return value is Num2 minus
    ''' its value at the start of steps 1 and 2; in step 0, r stays 0, so Num2 itself is returned.
    ''' </summary>
    Private Function Ruppert(ByRef RuppertStep As Integer, ByRef MinAngle As Single, ByRef Edg() As triangleint, ByRef ntri As Integer) As Integer

        Dim cod2 As Short
        Dim tri, i, j As Integer

        Dim s1, s2, s3, p1, p2, pc As Coord
        Dim vs() As XY
        Dim vt As Integer
        Dim r As Integer
        Dim radius, zLin1 As Double

        Dim flag_skinny, enc1 As Boolean
        Dim an As Single '' minimum angle accepted
        Dim iv(4, 2) As Double

        Select Case RuppertStep

            Case 0

                '' sets up an array, Vinc(), of vertexlist type linee
                '' containing the hull segments and then the vincoli segments.

                If HullMode = 1 Then
                    ' Only in HullMode 1 are hull edges taken from LocHull, including the closing
                    ' edge from the last vertex back to the first; in HullMode 2 the hull edges
                    ' are already among the vincoli pairs.
                    For i = 1 To LHCount - 1
                        nl = nl + 1
                        ReDim Preserve Vinc(nl)
                        Vinc(nl).x1 = LocHull(i).X
                        Vinc(nl).y1 = LocHull(i).Y
                        Vinc(nl).x2 = LocHull(i + 1).X
                        Vinc(nl).y2 = LocHull(i + 1).Y
                    Next

                    '' Close off the hull
                    nl = nl + 1
                    ReDim Preserve Vinc(nl)
                    Vinc(nl).x1 = LocHull(LHCount).X
                    Vinc(nl).y1 = LocHull(LHCount).Y
                    Vinc(nl).x2 = LocHull(1).X
                    Vinc(nl).y2 = LocHull(1).Y

                End If

                '' Now add the vincoli segments
                For i = 1 To TotVinc - 1 Step 2

                    ' Each vincoli pair (i, i+1) becomes one segment; Vinc is not cleared, so
                    ' these entries are added after any existing ones.
                    nl = nl + 1
                    ReDim Preserve Vinc(nl)
                    Vinc(nl).x1 = vincoli(i).X
                    Vinc(nl).y1 = vincoli(i).Y
                    Vinc(nl).x2 = vincoli(i + 1).X
                    Vinc(nl).y2 = vincoli(i + 1).Y

                Next

            Case 1

                r = Num2

                i = 0
                ' A While loop is used because Encroach raises nl while the loop runs; a For loop
                ' would read its bound only once and miss the new halves.
                While i < nl '' While loop that allows to change nl
                    i = i + 1  '' in Encroach procedure
                    Encroach(i)
                End While

            Case 2

                '' vs() stores LocHull, plus the first point again to close the polyline

                For i = 1 To LHCount
                    vt = vt + 1
                    ReDim Preserve vs(vt)
                    vs(vt) = LocHull(i) '' storing in a local array to speed up iteration
                Next

                '' add an extra point to close the polyline
                vt = vt + 1
                ' The closing copy of the first hull vertex makes vs a closed ring for the Inside
                ' test.
                ReDim Preserve vs(vt)
                vs(vt) = vs(1)

                r = Num2

                i = 0
                While i < nl '' While loop that allows to change nl

                    i = i + 1

                    p1.X = Vinc(i).x1
                    p1.Y = Vinc(i).y1
                    p2.X = Vinc(i).x2
                    p2.Y = Vinc(i).y2

                    ' Finds the first triangle that has this segment as an edge; if that triangle
                    ' is skinny, tri is set and pc receives its circumcentre.
                    GoSub_FindTriData(tri, flag_skinny, j, ntri, s1, s2, s3, Edg, an, p1, p2, MinAngle, iv, pc, zLin1)

                    '' if tri is 0 then no triangle may be encroached within the current vincoli segment
                    If tri > 0 Then

                        ' When the circumcentre encroaches on any segment, that segment is split
                        ' instead, and the circumcentre itself is not added.
                        GoSub_EncroachUpon(enc1, s1, s2, s3, radius, pc, j)
                        If Not enc1 Then

                            '' Check that we can call this point an internal point
                            Inside(vs, vt, pc.X, pc.Y, cod2)

                            ' The circumcentre is added as a new point only when Inside reports a
                            ' code above 1 for the closed hull ring.
                            If cod2 > 1 Then
                                Num2 = Num2 + 1
                                ReDim Preserve punti_tr(Num2)
                                punti_tr(Num2).X = pc.X
                                punti_tr(Num2).Y = pc.Y

                            End If

                        End If

                    End If

                End While

        End Select

        Return Num2 - r

    End Function

    ''' <summary>
    ''' Tests point pc against the diametral circle of each segment and splits every segment that
    ''' contains pc, using the same midpoint scheme as Encroach but without recursion. The loop
    ''' bound is read once, so the new halves are not checked in this call. s1 to s3, radius and the
    ''' caller's j are overwritten.
    ''' </summary>
    Private Sub GoSub_EncroachUpon(ByRef encroached As Boolean, ByRef s1 As Coord, ByRef s2 As Coord, ByRef s3 As Coord, ByRef radius As Double, ByRef pc As Coord, ByRef j As Integer)

        encroached = False

        For j = 1 To CShort(nl)

            s1.X = Vinc(j).x1
            s1.Y = Vinc(j).y1
            s2.X = Vinc(j).x2
            s2.Y = Vinc(j).y2
            s3 = MidLine(s1, s2)

            radius = dist(s3.X, s3.Y, s1.X, s1.Y)

            If dist(pc.X, pc.Y, s3.X, s3.Y) < radius Then
                Num2 = Num2 + 1

                ReDim Preserve punti_tr(Num2)

                punti_tr(Num2).X = s3.X
                punti_tr(Num2).Y = s3.Y

                Vinc(j).x2 = s3.X
                Vinc(j).y2 = s3.Y

                nl = nl + 1

                ReDim Preserve Vinc(nl)
                Vinc(nl).x1 = s3.X
                Vinc(nl).y1 = s3.Y

                Vinc(nl).x2 = s2.X
                Vinc(nl).y2 = s2.Y

                encroached = True

            End If

        Next j

    End Sub

    ''' <summary>
    ''' Scans triangles for one that has segment p1-p2 as an edge and tests its three angles against
    ''' minAngle, stopping at the first angle that is too small. If that first matching triangle is
    ''' not skinny, the search ends with tri = 0. Otherwise tri is set to its index, and the
    ''' circumcentre goes into pc, with the radius in zLin1.
    ''' </summary>
    Private Sub GoSub_FindTriData(ByRef tri As Integer, ByRef skinny As Boolean, ByRef j As Integer, ByRef ntri As Integer, ByRef s1 As Coord, ByRef s2 As Coord, ByRef s3 As Coord, ByRef edg() As triangleint, ByRef an As Single, ByRef p1 As Coord, ByRef p2 As Coord, ByRef minAngle As Single, ByRef iv(,) As Double, ByRef pc As Coord, ByRef zLin1 As Double)

        tri = 0
        skinny = False

        For j = 1 To ntri

            s1 = punti_tr(edg(j).p1)
            s2 = punti_tr(edg(j).p2)
            s3 = punti_tr(edg(j).P3)

            If EqualSegment(p1, p2, s1, s2) Or EqualSegment(p1, p2, s1, s3) Or EqualSegment(p1, p2, s2, s3) Then

                an = 360 - CAngolo(s1, s2, s3)
                If an >= minAngle Then an = 360 - CAngolo(s2, s3, s1)

                If an >= minAngle Then
                    an = 360 - CAngolo(s3, s1, s2)
                End If

                skinny = (an < minAngle)

                If Not skinny Then Exit For

                tri = j

                iv(1, 1) = s1.X : iv(1, 2) = s1.Y
                iv(2, 1) = s2.X : iv(2, 2) = s2.Y
                iv(3, 1) = s3.X : iv(3, 2) = s3.Y

                calc_elem_cerch(iv, pc.X, pc.Y, zLin1)

                Exit Sub

            End If

        Next j

    End Sub

    ''' <summary>
    ''' Resets the hull lists and, for each vertex of C, records its coordinates in LocHull and its
    ''' position in Pt. The position is the point found within 0.001 in plan, or a newly added
    ''' point, so Pt can grow.
    ''' </summary>
    Private Sub SetupHull(ByRef Pt As PointList, ByRef C As PointList)
        ''
        ''   called by Initialise.
        ''   Finds the pointers to each of the situation hull for
        ''   later triangulation

        Dim n, k As Integer

        Dim Y, X, Z As Double

        '' add vertices to outer list
        '' assume anti-clockwise rotation
        '' ensure these are copies of those previously in the Points object

        numver = 0
        Erase verti

        LHCount = 0 : Erase LocHull

        For n = 1 To C.Count
            C.GetPoint(n, X, Y, Z, 0)
            LHCount = LHCount + 1 : ReDim Preserve LocHull(LHCount)
            LocHull(LHCount).X = X : LocHull(LHCount).Y = Y

            k = Pt.FindPoint(X, Y, 0.001, 0)

            If k = 0 Then
                Pt.AddVertex(X, Y, Z, 0)
                k = Pt.Count
            End If

            numver = numver + 1
            ReDim Preserve verti(numver)

            verti(numver) = k

        Next

    End Sub

    Public Function GetTriangleMes_ASC() As TriangleMesh
    End Function

    ''' <summary>
    ''' Triangulates punti_tr using the state left by Initialise. When Num or Num2 is zero, it
    ''' returns Nothing with ecMissingData, and a user abort returns Nothing with ecInterruptByUser.
    ''' When no triangle survives, it returns a mesh with no triangles and sets ecWrongConstraints.
    ''' vincoli is released at the end, so Initialise must run again before another call.
    ''' </summary>
    Public Function GetTriangleMesh() As TriangleMesh

        Dim v1 As Double
        Dim v2 As Double
        Dim v3 As Double
        Dim v4 As Double

        LastErrorCode = cExitCodes.ecNoErrors

        If Num = 0 Or Num2 = 0 Then
            LastErrorCode = cExitCodes.ecMissingData
            Exit Function
        End If

        Dim la_mesh As TriangleMesh
        ' Only the first Num2 points are triangulated; the three enclosing vertices go after them
        ' and are removed by the index test further down.
        Dim num_p As Integer = Num2
        Dim ntri As Integer

        ' Each Edg entry holds three punti_tr indexes. flag_edg marks a triangle whose
        ' circumcircle lies wholly left of the current point, so it is never tested again; this is
        ' valid only while points arrive in non-decreasing X.
        Dim Edg(1) As triangleint
        Dim flag_edg(1) As Boolean
        Dim lato_elim(1) As edge

        Dim i As Integer, j As Integer, q As Integer
        Dim n As Integer
        Dim k As Integer
        Dim cx As Double
        Dim cy As Double
        Dim ccer(4, 2) As Double

        Dim cxy As Double
        Dim cr As Double
        Dim ct As Double
        Dim sr As Double
        Dim st As Double
        Dim srt As Double
        Dim npunti_3 As Integer

        Dim p1 As Integer
        Dim p2 As Integer
        Dim p3 As Integer

        Dim perc As Integer
        Dim vtab() As XY

        Teller.SendPhase(ad.bw(18082))

        ' Created before the sort so that the later GoTo exits still return a mesh object.
        la_mesh = New TriangleMesh

        '' Ask Quicksort for this list of vertices.
        QuickSortPoints(1, num_p, punti_tr)

        '' Ok, ready to start now.
        '' Build the first bounding triangle by working out the height and width.

        v1 = Bx.Min.X
        ' The enclosing triangle is built from the larger box side srt. Example: a box from 0 to
        ' 10 in X and 0 to 4 in Y gives srt=10 and centre (5,2), so the vertices are (-195,-198),
        ' (5,202) and (205,-198).
        v2 = Bx.Min.Y
        v3 = Bx.Max.X
        v4 = Bx.Max.Y
        sr = v3 - v1
        st = v4 - v2

        If sr > st Then
            srt = sr
        Else
            srt = st
        End If

        cx = (v3 + v1) / 2
        cy = (v4 + v2) / 2
        ' ReDim Preserve keeps the sorted points and adds three slots for the enclosing vertices.
        ReDim Preserve punti_tr(num_p + 3)
        punti_tr(num_p + 1).X = cx - 20 * srt
        punti_tr(num_p + 1).Y = cy - srt * 20
        punti_tr(num_p + 1).Z = 0

        punti_tr(num_p + 2).X = cx
        punti_tr(num_p + 2).Y = cy + srt * 20
        punti_tr(num_p + 2).Z = 0

        punti_tr(num_p + 3).X = cx + 20 * srt
        punti_tr(num_p + 3).Y = cy - srt * 20
        punti_tr(num_p + 3).Z = 0

        '' We now have a simple super triangle into which all other points will be built.
        Edg(1).p1 = num_p + 1
        ' The whole mesh starts as this one triangle.
        Edg(1).p2 = num_p + 2
        Edg(1).P3 = num_p + 3
        flag_edg(1) = False

        ntri = 1

        Teller.SendPhase(ad.bw(18261))

        For i = 1 To num_p

            ' The Double result is rounded to Integer on assignment, so i=1 of num_p=3 reports 33.
            perc = i / num_p * 100
            If perc > 100 Then perc = 100

            Teller.SendEvents(perc, True)

            ' AbortProc is cleared before leaving, so the next run starts without an abort
            ' request.
            If AbortProc Then
                '' Tidy up and exit
                AbortProc = False
                LastErrorCode = cExitCodes.ecInterruptByUser
                Exit Function

            End If

            cx = punti_tr(i).X
            cy = punti_tr(i).Y

            n = 0
            k = 0

            ' Tests every triangle not yet completed. k is decremented after a removal so that the
            ' triangle moved into slot k is tested too, and the loop also ends correctly when ntri
            ' drops to 0.
            Do

                k = k + 1

                If Not flag_edg(k) Then

                    ccer(1, 1) = punti_tr(Edg(k).p1).X
                    ccer(1, 2) = punti_tr(Edg(k).p1).Y
                    ccer(2, 1) = punti_tr(Edg(k).p2).X
                    ccer(2, 2) = punti_tr(Edg(k).p2).Y
                    ccer(3, 1) = punti_tr(Edg(k).P3).X
                    ccer(3, 2) = punti_tr(Edg(k).P3).Y

                    ' For three points in a line, calc_elem_cerch returns radius 0 and leaves cxy
                    ' and cr unchanged, so such a triangle never passes the strict test below.
                    calc_elem_cerch(ccer, cxy, cr, ct)

                    ' A circumcircle whose right edge is left of the current X cannot contain this
                    ' point or any later one.
                    If (cxy + ct) < cx Then
                        flag_edg(k) = True
                    End If

                    sr = cxy - cx
                    st = cr - cy

                    ' A point exactly on a circumcircle, such as a repeat of an existing vertex,
                    ' is not inside it. A point inside no circle removes nothing, so it is not
                    ' joined to the mesh.
                    If Math.Sqrt(sr * sr + st * st) < ct Then

                        ReDim Preserve lato_elim(n + 3)
                        lato_elim(n + 1).p1 = Edg(k).p1
                        lato_elim(n + 1).p2 = Edg(k).p2
                        lato_elim(n + 2).p1 = Edg(k).p2
                        lato_elim(n + 2).p2 = Edg(k).P3
                        lato_elim(n + 3).p1 = Edg(k).P3
                        lato_elim(n + 3).p2 = Edg(k).p1

                        n = n + 3

                        ' The last triangle is moved into the removed triangle's slot, so the list
                        ' stays packed without shifting entries.
                        Edg(k) = Edg(ntri)
                        flag_edg(k) = flag_edg(ntri)
                        k = k - 1
                        ntri = ntri - 1

                    End If

                End If

            Loop While k < ntri

            ' Edges listed twice, in either direction, are shared by two removed triangles and are
            ' zeroed in both copies. Only the boundary of the hole left by the removals remains.
            k = n - 1

            For q = 1 To k
                For j = q + 1 To n

                    If lato_elim(q).p1 = lato_elim(j).p2 And lato_elim(q).p2 = lato_elim(j).p1 Then
                        lato_elim(q).p1 = 0
                        lato_elim(q).p2 = 0
                        lato_elim(j).p1 = 0
                        lato_elim(j).p2 = 0
                    End If

                    If lato_elim(q).p1 = lato_elim(j).p1 And lato_elim(q).p2 = lato_elim(j).p2 Then
                        lato_elim(q).p1 = 0
                        lato_elim(q).p2 = 0
                        lato_elim(j).p1 = 0
                        lato_elim(j).p2 = 0
                    End If

                Next j

            Next q

            ' Each remaining boundary edge is joined to the new point i as a new triangle, which
            ' fills the hole with a fan around i.
            For q = 1 To n

                If lato_elim(q).p1 <> 0 And lato_elim(q).p2 <> 0 Then

                    ntri = ntri + 1

                    ReDim Preserve flag_edg(ntri)

                    ReDim Preserve Edg(ntri)


                    Edg(ntri).p1 = lato_elim(q).p1
                    Edg(ntri).p2 = lato_elim(q).p2
                    Edg(ntri).P3 = i
                    flag_edg(ntri) = False

                End If

            Next q

        Next i

        ' ntri of zero means no triangle was left to filter, so the constraints are reported as
        ' wrong and an empty mesh is returned.
        If ntri = 0 Then
            LastErrorCode = cExitCodes.ecWrongConstraints
            GoTo FineTriangolazione
        End If

        i = 0

        Do

            i = i + 1
            ' Triangles that use any enclosing vertex (index above num_p) are removed by moving
            ' the last triangle into their slot.
            If Edg(i).p1 > num_p Or Edg(i).p2 > num_p Or Edg(i).P3 > num_p Then
                Edg(i) = Edg(ntri)
                i = i - 1
                ntri = ntri - 1
            End If

        Loop While i < ntri

        ReDim Preserve Edg(ntri)

        If TotVinc > 0 Then

            Teller.SendPhase(ad.bw(18299))

            ' Segment i uses slots 2i-1 and 2i. A result of -1 is recorded as ecWrongConstraints
            ' but the loop goes on, and ntri is re-read because the segment repair can add
            ' triangles.
            For i = 1 To Int(TotVinc / 2) '' number of lines in the constraint

                If sistema_vincolo(vincoli((i * 2) - 1), vincoli(i * 2), Edg, ntri, punti_tr) = -1 Then
                    LastErrorCode = cExitCodes.ecWrongConstraints
                End If
                ntri = UBound(Edg)

            Next i

            '' O.K., the constraints are done now.
            n = UBound(vincoli)

            ' Only an explicit hull (HullMode 2) gives numver2 above zero; the hull slots form a
            ' ring whose last slot is replaced with the first, and triangles whose centroid is not
            ' reported inside it are zeroed.
            If numver2 > 0 Then

                Teller.SendPhase(ad.bw(18203))

                ReDim vtab(numver2)

                '' Transfer data to local array to reduce time searches.

                For i = 1 To numver2
                    vtab(i) = vincoli(i)
                Next i

                vtab(numver2) = vtab(1)

                escludi_triangoli2(Edg, ntri, vtab, numver2, punti_tr)

            End If

            If nHoles > 0 Then

                Teller.SendPhase(ad.bw(18369))

                For j = 1 To nHoles
                    ' Each hole's slots from indici are copied into a ring closed by replacing its
                    ' last slot with its first; triangles whose centroid Inside reports as code 4
                    ' are zeroed.
                    If indici(j, 1) > 0 Then
                        p1 = indici(j, 1)
                        p2 = indici(j, 2)
                        npunti_3 = p2 - p1 + 1
                        ReDim vtab(npunti_3)
                        k = 0
                        For i = p1 To p2
                            k = k + 1
                            vtab(k) = vincoli(i)
                        Next i

                        vtab(npunti_3) = vtab(1)
                        escludi_triangoli(Edg, ntri, vtab, npunti_3, punti_tr)
                    End If
                Next j
            End If

            ' The constraint segments are released after use, while TotVinc keeps its value.
            Erase vincoli

        End If

        '' Now remove any triangles that are not to be included as internal 3D Meshes.

        k = 0
        ' Triangles zeroed by hull or hole filtering are removed below by moving the last triangle
        ' into their slot.
        ntri = UBound(Edg)

        If ntri = 0 Then
            LastErrorCode = cExitCodes.ecWrongConstraints
            GoTo FineTriangolazione
        End If

        i = 0
        Do
            i = i + 1
            If Edg(i).p1 = 0 Or Edg(i).p2 = 0 Or Edg(i).P3 = 0 Then
                Edg(i) = Edg(ntri)
                i = i - 1
                ntri = ntri - 1
            End If
        Loop While i < ntri

        ReDim Preserve Edg(ntri)

        Teller.SendPhase(ad.bw(18420))

        ' All num_p points are added, including any left outside every triangle, so the triangle
        ' indexes below match punti_tr positions 1 to num_p.
        For i = 1 To num_p
            la_mesh.AddPoint(punti_tr(i).X, punti_tr(i).Y, punti_tr(i).Z, punti_tr(i).T)
        Next i

        If ntri = 0 Then
            LastErrorCode = cExitCodes.ecWrongConstraints
            GoTo FineTriangolazione
        End If


        ' The closed ring in ccer gives sr = sum of (x2-x1)(y1+y2)/2 over the three sides. For the
        ' anticlockwise triangle (0,0),(1,0),(0,1), sr is -0.5, so corners 2 and 3 are swapped.
        ' Every triangle is therefore written in the order that gives sr >= 0, which is clockwise
        ' in a Y-up frame, and zero-area triangles keep their order.
        For i = 1 To ntri

            ccer(1, 1) = punti_tr(Edg(i).p1).X
            ccer(1, 2) = punti_tr(Edg(i).p1).Y
            ccer(2, 1) = punti_tr(Edg(i).p2).X
            ccer(2, 2) = punti_tr(Edg(i).p2).Y
            ccer(3, 1) = punti_tr(Edg(i).P3).X
            ccer(3, 2) = punti_tr(Edg(i).P3).Y
            ccer(4, 1) = punti_tr(Edg(i).p1).X
            ccer(4, 2) = punti_tr(Edg(i).p1).Y

            sr = 0.0#

            For k = 1 To 3
                sr = sr + (ccer(k + 1, 1) - ccer(k, 1)) * (ccer(k, 2) + ccer(k + 1, 2)) / 2.0
            Next k

            If sr >= 0 Then
                p1 = Edg(i).p1
                p2 = Edg(i).p2
                p3 = Edg(i).P3
            End If

            If sr < 0 Then
                p1 = Edg(i).p1
                p2 = Edg(i).P3
                p3 = Edg(i).p2
            End If

            ' A triangle is skipped when Equal reports any two of its corners as the same point.
            If Not Equal(punti_tr(p1), punti_tr(p2), True) And Not Equal(punti_tr(p2), punti_tr(p3), True) And Not Equal(punti_tr(p1), punti_tr(p3), True) Then

                la_mesh.AddTriangle(
                        punti_tr(p1).X, punti_tr(p1).Y, punti_tr(p1).Z, p1,
                        punti_tr(p2).X, punti_tr(p2).Y, punti_tr(p2).Z, p2,
                        punti_tr(p3).X, punti_tr(p3).Y, punti_tr(p3).Z, p3
                        )

            End If

        Next i

' The GoTo exits for an empty result land here, so they still return la_mesh and send the final
' progress events.
FineTriangolazione:
        GetTriangleMesh = la_mesh

        la_mesh = Nothing

        Teller.SendEvents(100, False)
        Teller.SendPhase(ad.bw(18403))

    End Function

    ''' <summary>
    ''' Fills Colors from TabellaColori for nColors colours; the function result itself is never
    ''' assigned, so it returns Nothing.
    ''' </summary>
    Public Function GetColorTable(ByRef Colors() As Integer, ByRef nColors As Integer) As Object

        Colors = TabellaColori(nColors)

    End Function

    ''' <summary>
    ''' Forces the segment v1-v2 into the triangulation. It collects the triangles the segment
    ''' crosses, splits their corners by side of the segment, chains their outer edges into a ring,
    ''' and retriangulates each side inside that ring. It returns -1 when the segment passes through
    ''' an existing vertex, when the edges cannot be chained, or when a removed triangle's slot is
    ''' not reused; otherwise it returns 0.
    ''' </summary>
    Private Function sistema_vincolo(ByRef v1 As XY, ByRef v2 As XY, ByRef v() As triangleint, ByRef ntri_i As Integer, ByRef punti() As Coord) As Integer
        '' The routine will check the contraint from v1 to v2.
        ''
        Dim i, j, k As Integer
        Dim x1, y1, x2, y2, coeff As Double
        Dim x1np, y1np, x2np, y2np, scambio, qa, itx, ity As Double
        Dim ma_x1, mi_x1, ma_y1, mi_y1, xr, yr As Double

        Dim vn() As Integer

        Dim lati() As edge
        Dim tri_elim() As Integer
        Dim pti_elim() As Integer
        Dim vp1 As Integer, vp2 As Integer

        Dim vi As Integer
        Dim v_il As Integer

        Dim gruppo(2) As Integer

        Dim vp_g1() As Integer
        Dim vp_g2() As Integer
        Dim num_lati_g1 As Integer
        Dim v_x1y1() As XY


        Dim num_p As Integer

        ' A vertical segment is given slope 9E9, so the line formulas below can use it without
        ' dividing by zero.
        If v2.X - v1.X <> 0 Then
            coeff = (v2.Y - v1.Y) / (v2.X - v1.X)
        Else
            coeff = 9000000000.0  '' 9.OE+09
        End If

        ' After the swaps, x1 and y1 are the largest X and Y of the segment and x2 and y2 the
        ' smallest, which gives GoSub_calcoli its bounding box.
        xr = v1.X : yr = v1.Y

        x1 = v1.X : x2 = v2.X : y1 = v1.Y : y2 = v2.Y

        If x2 > x1 Then
            scambio = x2 : x2 = x1 : x1 = scambio
        End If

        If y2 > y1 Then
            scambio = y2 : y2 = y1 : y1 = scambio
        End If

        vi = 0

        '' costruiamo le linee delimitanti l area ...
        For j = 1 To ntri_i

            ' Each triangle is tested three times, once per edge; a triangle crossed on two edges
            ' is recorded twice, and the copies are removed further down.
            x1np = punti(v(j).p1).X : y1np = punti(v(j).p1).Y
            x2np = punti(v(j).p2).X : y2np = punti(v(j).p2).Y

            If x2np - x1np <> 0 Then
                qa = (y2np - y1np) / (x2np - x1np)
            Else
                qa = 9000000000.0 '' 9.OE+09
            End If

            ' A True result means the segment passes through an edge endpoint; the function then
            ' ends at once with -1.
            If GoSub_calcoli(ma_x1, mi_x1, ma_y1, mi_y1, x1np, x2np, y1np, y2np, scambio, coeff, qa, itx, ity, xr, yr, x2, x1, y2, y1, v1, v2,
                             sistema_vincolo, vi, num_p, v_il, tri_elim, pti_elim, lati, v, j) Then
                Exit Function
            End If

            x1np = punti(v(j).p2).X : y1np = punti(v(j).p2).Y
            x2np = punti(v(j).P3).X : y2np = punti(v(j).P3).Y

            If x2np - x1np <> 0 Then
                qa = (y2np - y1np) / (x2np - x1np)
            Else
                qa = 9000000000.0 '' 9.OE+09
            End If

            If GoSub_calcoli(ma_x1, mi_x1, ma_y1, mi_y1, x1np, x2np, y1np, y2np, scambio, coeff, qa, itx, ity, xr, yr, x2, x1, y2, y1, v1, v2,
                             sistema_vincolo, vi, num_p, v_il, tri_elim, pti_elim, lati, v, j) Then
                Exit Function
            End If

            x1np = punti(v(j).P3).X : y1np = punti(v(j).P3).Y
            x2np = punti(v(j).p1).X : y2np = punti(v(j).p1).Y

            If x2np - x1np <> 0 Then
                qa = (y2np - y1np) / (x2np - x1np)
            Else
                qa = 9000000000.0 '' 9.OE+09
            End If

            If GoSub_calcoli(ma_x1, mi_x1, ma_y1, mi_y1, x1np, x2np, y1np, y2np, scambio, coeff, qa, itx, ity, xr, yr, x2, x1, y2, y1, v1, v2,
                             sistema_vincolo, vi, num_p, v_il, tri_elim, pti_elim, lati, v, j) Then
                Exit Function
            End If

        Next j

        If vi <> 0 Then

' Removes repeated point indexes by moving the last entry into the repeat's slot and restarting
' the scan after each removal.
elimina_punti_mult:
            For j = 1 To num_p - 1
                For k = j + 1 To num_p
                    If pti_elim(k) = pti_elim(j) Then
                        pti_elim(j) = pti_elim(num_p)
                        num_p = num_p - 1
                        GoTo elimina_punti_mult
                    End If
                Next k
            Next j

elimina_triangoli_mult:
            For j = 1 To vi - 1
                For k = j + 1 To vi
                    If tri_elim(k) = tri_elim(j) Then
                        tri_elim(j) = tri_elim(vi)
                        vi = vi - 1
                        GoTo elimina_triangoli_mult
                    End If
                Next k
            Next j

            ' The two points equal to the segment ends are stored as vp1 and vp2 and zeroed, so
            ' the side tests below see only the other corners. Matching uses exact coordinate
            ' equality.
            For j = 1 To num_p

                If punti(pti_elim(j)).X = v1.X And punti(pti_elim(j)).Y = v1.Y Then
                    vp1 = pti_elim(j)
                    pti_elim(j) = 0
                End If

                If punti(pti_elim(j)).X = v2.X And punti(pti_elim(j)).Y = v2.Y Then
                    vp2 = pti_elim(j)
                    pti_elim(j) = 0
                End If

            Next j

            '' pti_elim() not ordered yet ...
            Do
                ' Zeroed entries are filled with the last entry and the scan restarts until none
                ' is left.
                For j = 1 To num_p

                    If pti_elim(j) = 0 Then
                        pti_elim(j) = pti_elim(num_p)
                        num_p = num_p - 1
                        GoTo elimina_ordina
                    End If

                Next j
                Exit Do
elimina_ordina:
            Loop

            ReDim vp_g1(2)
            ReDim vp_g2(2)

            ' Both groups start with the two segment ends, so each side's triangles can use the
            ' segment as an edge.
            gruppo(1) = 2 : gruppo(2) = 2    '' Vertexes of constraint line

            vp_g1(1) = vp1 : vp_g1(2) = vp2
            vp_g2(1) = vp1 : vp_g2(2) = vp2

            '' ============================================================================= ''
            '' Reorder all triangles lying on Both Sides of the constraints in input       ''
            '' ============================================================================= ''
            '' (1) ...
            If Math.Abs(coeff) <= 1 Then

                ' For shallow segments, a point's Y is compared with the line's Y at the same X.
                ' Example: for the segment (0,0)-(4,2) with slope 0.5, point (2,3) is above the
                ' line height 1, so it joins group 2. Points exactly on the line join neither
                ' group.
                For j = 1 To num_p
                    y1np = coeff * punti(pti_elim(j)).X - coeff * xr + yr

                    If punti(pti_elim(j)).Y > y1np Then
                        gruppo(2) = gruppo(2) + 1
                        ReDim Preserve vp_g2(gruppo(2))
                        vp_g2(gruppo(2)) = pti_elim(j)
                    End If

                    If punti(pti_elim(j)).Y < y1np Then
                        gruppo(1) = gruppo(1) + 1
                        ReDim Preserve vp_g1(gruppo(1))
                        vp_g1(gruppo(1)) = pti_elim(j)
                    End If
                Next
            End If

            '' (2) ...
            If Math.Abs(coeff) > 1 Then

                For j = 1 To num_p
                    ' For steep segments the test uses X against the line's X at the point's Y,
                    ' which avoids dividing by a slope near zero.
                    x1np = (punti(pti_elim(j)).Y / coeff) + xr - yr / coeff

                    If punti(pti_elim(j)).X > x1np Then
                        gruppo(2) = gruppo(2) + 1
                        ReDim Preserve vp_g2(gruppo(2))
                        vp_g2(gruppo(2)) = pti_elim(j)
                    End If

                    If punti(pti_elim(j)).X < x1np Then
                        gruppo(1) = gruppo(1) + 1
                        ReDim Preserve vp_g1(gruppo(1))
                        vp_g1(gruppo(1)) = pti_elim(j)
                    End If
                Next

            End If

            ' Edges of removed triangles that cross the segment anywhere other than its ends are
            ' zeroed, leaving the outer edges of the hole.
            For j = 1 To v_il

                x1np = punti(lati(j).p1).X : y1np = punti(lati(j).p1).Y
                x2np = punti(lati(j).p2).X : y2np = punti(lati(j).p2).Y

                If x2np - x1np <> 0 Then
                    qa = (y2np - y1np) / (x2np - x1np)
                Else
                    qa = 9000000000.0 '' 9.OE+09
                End If

                GoSub_verifica_lato(ma_x1, mi_x1, ma_y1, mi_y1, x1np, x2np, y1np, y2np, scambio, coeff, qa, itx, ity, xr, yr, x2, y2, x1, y1, v1, v2, lati, j)
            Next j

            ' An edge shared by two removed triangles appears twice; only the later copy is
            ' zeroed.
            For j = 1 To v_il - 1
                For k = j + 1 To v_il
                    If (lati(j).p1 = lati(k).p1 And lati(j).p2 = lati(k).p2) Or (lati(j).p1 = lati(k).p2 And lati(j).p2 = lati(k).p1) Then
                        lati(k).p1 = 0
                        lati(k).p2 = 0
                    End If
                Next k
            Next j


            num_lati_g1 = 2

            ReDim vn(num_lati_g1)

            ' The first remaining edge starts the chain vn and is cleared so it is not used twice.
            For j = 1 To v_il
                If lati(j).p1 <> 0 And lati(j).p2 <> 0 Then
                    vn(1) = lati(j).p1
                    vn(2) = lati(j).p2
                    lati(j).p1 = 0
                    lati(j).p2 = 0
                    Exit For
                End If
            Next j

            '' loop to determine the integer pointers ...
            '' an array vn() containing the points of the sides
            '' ordered according to the direction of the constraint.
            Do
                ' The chain is extended with any edge that shares its last vertex, whatever the
                ' edge's direction.
                For j = 1 To v_il

                    If vn(num_lati_g1) = lati(j).p1 Then
                        num_lati_g1 = num_lati_g1 + 1
                        ReDim Preserve vn(num_lati_g1)
                        vn(num_lati_g1) = lati(j).p2
                        lati(j).p1 = 0 : lati(j).p2 = 0
                        GoTo sgombera
                    End If

                    If vn(num_lati_g1) = lati(j).p2 Then
                        num_lati_g1 = num_lati_g1 + 1

                        ReDim Preserve vn(num_lati_g1)
                        vn(num_lati_g1) = lati(j).p1
                        lati(j).p1 = 0 : lati(j).p2 = 0

                        GoTo sgombera
                    End If
                Next j

                ' When the chain returns to its first vertex, the ring is complete. If no edge
                ' continues an open chain, its last vertex is dropped and the search resumes from
                ' the vertex before it.
                If vn(1) = vn(num_lati_g1) Then
                    GoTo creatutto
                Else
                    num_lati_g1 = num_lati_g1 - 1
                    '' Errore: vincolo non contiene punti ... !!!
                End If

                If num_lati_g1 = 0 Then
                    '' Segmento non ha punti o non e' stato possibile riordinare
                    '' i lati !!!
                    sistema_vincolo = -1
                    Exit Function

                End If

sgombera:
            Loop

creatutto:

            ReDim v_x1y1(num_lati_g1)

            For i = 1 To num_lati_g1
                v_x1y1(i).X = punti(vn(i)).X
                v_x1y1(i).Y = punti(vn(i)).Y
                'Tengo in v_x1y1 i punti da verificare per creare i triangoli
            Next i

            ' Both sides are retriangulated inside the same ring, and each new triangle takes the
            ' slot of a removed one before the array grows.
            triangola_vincolo(vp_g2, gruppo(2), v, tri_elim, vi, punti, v_x1y1, num_lati_g1)

            triangola_vincolo(vp_g1, gruppo(1), v, tri_elim, vi, punti, v_x1y1, num_lati_g1)

            ' A slot still non-zero was not reused by either side and keeps its old triangle, so
            ' the result is -1.
            For i = 1 To vi
                If tri_elim(i) <> 0 Then
                    sistema_vincolo = -1
                    Exit For
                End If
            Next i

        End If

    End Function

    ''' <summary>
    ''' Zeroes lati(i) when the edge crosses the constraint segment inside both bounding boxes, with
    ''' 0.001 tolerance, unless the crossing is at a constraint end. Parallel lines leave the edge
    ''' untouched. It uses the same intersection formula as GoSub_calcoli.
    ''' </summary>
    Private Sub GoSub_verifica_lato(ByRef ma_x1 As Double, ByRef mi_x1 As Double, ByRef ma_y1 As Double, ByRef mi_y1 As Double, ByRef x1np As Double, ByRef x2np As Double, ByRef y1np As Double, ByRef y2np As Double,
                                    ByRef scambio As Double, ByRef qa As Double, ByRef qb As Double, ByRef itx As Double, ByRef ity As Double, ByRef xr As Double, ByRef yr As Double,
                                    ByRef mi_x As Double, ByRef mi_y As Double, ByRef ma_x As Double, ByRef ma_y As Double,
                                    ByRef v1 As XY, ByRef v2 As XY, ByRef lati() As edge, ByRef i As Integer)

        ma_x1 = x1np : mi_x1 = x2np : ma_y1 = y1np : mi_y1 = y2np
        If mi_x1 > ma_x1 Then scambio = mi_x1 : mi_x1 = ma_x1 : ma_x1 = scambio
        If mi_y1 > ma_y1 Then scambio = mi_y1 : mi_y1 = ma_y1 : ma_y1 = scambio

        If qa <> qb Then
            itx = ((xr * qa - yr) - (x1np * qb - y1np)) / (qa - qb)
            ity = (itx * qa) - (xr * qa - yr)

            If (itx >= mi_x - 0.001) And (itx <= ma_x + 0.001) And (ity >= mi_y - 0.001) And (ity <= ma_y + 0.001) Then
                If (itx >= mi_x1 - 0.001) And (itx <= ma_x1 + 0.001) And (ity >= mi_y1 - 0.001) And (ity <= ma_y1 + 0.001) Then
                    If Math.Abs(itx - v1.X) < 0.001 And Math.Abs(ity - v1.Y) < 0.001 Or Math.Abs(itx - v2.X) < 0.001 And Math.Abs(ity - v2.Y) < 0.001 Then Exit Sub

                    lati(i).p1 = 0 : lati(i).p2 = 0
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Intersects one triangle edge with the constraint line and, for a crossing inside both
    ''' segments, records the triangle, its three corners and its three edges. It returns True with
    ''' sistema_vincolo = -1 only when the crossing is at an edge endpoint, which means the
    ''' constraint passes through a vertex. Parallel lines, and crossings at the constraint ends,
    ''' return False without recording anything.
    ''' </summary>
    Private Function GoSub_calcoli(ByRef ma_x1 As Double, ByRef mi_x1 As Double, ByRef ma_y1 As Double, ByRef mi_y1 As Double, ByRef x1np As Double, ByRef x2np As Double, ByRef y1np As Double, ByRef y2np As Double,
                                    ByRef scambio As Double, ByRef qa As Double, ByRef qb As Double, ByRef itx As Double, ByRef ity As Double, ByRef xr As Double, ByRef yr As Double,
                                    ByRef mi_x As Double, ByRef ma_x As Double, ByRef mi_y As Double, ByRef ma_y As Double,
                                    ByRef v1 As XY, ByRef v2 As XY, ByRef sistema_vincolo As Integer, ByRef num_tri As Integer, ByRef num_p As Integer, ByRef num_lati As Integer,
                                    ByRef tri_elim() As Integer, ByRef pti_elim() As Integer, ByRef lati() As edge, ByRef v() As triangleint, ByRef i As Integer) As Boolean

        ma_x1 = x1np : mi_x1 = x2np : ma_y1 = y1np : mi_y1 = y2np

        If mi_x1 > ma_x1 Then scambio = mi_x1 : mi_x1 = ma_x1 : ma_x1 = scambio
        If mi_y1 > ma_y1 Then scambio = mi_y1 : mi_y1 = ma_y1 : ma_y1 = scambio

        If qa <> qb Then
            ' Here qa is the constraint slope and qb the edge slope; the two line equations
            ' through (xr,yr) and (x1np,y1np) are solved for the crossing. Example: constraint
            ' (0,0)-(4,4) with qa=1 and edge (0,4)-(4,0) with qb=-1 give itx = (0 - (0 - 4))/2 = 2
            ' and ity = 2.
            itx = ((xr * qa - yr) - (x1np * qb - y1np)) / (qa - qb)
            ity = (itx * qa) - (xr * qa - yr)
        Else
            Return False
        End If

        If (itx >= mi_x - 0.001) And (itx <= ma_x + 0.001) And (ity >= mi_y - 0.001) And (ity <= ma_y + 0.001) Then
            If (itx >= mi_x1 - 0.001) And (itx <= ma_x1 + 0.001) And (ity >= mi_y1 - 0.001) And (ity <= ma_y1 + 0.001) Then
                If Math.Abs(itx - v1.X) < 0.001 And Math.Abs(ity - v1.Y) < 0.001 Or Math.Abs(itx - v2.X) < 0.001 And Math.Abs(ity - v2.Y) < 0.001 Then
                    Return False
                End If

                If Math.Abs(itx - x1np) < 0.001 And Math.Abs(ity - y1np) < 0.001 Or Math.Abs(itx - x2np) < 0.001 And Math.Abs(ity - y2np) < 0.001 Then
                    sistema_vincolo = -1
                    Return True
                End If

                ' Each recorded triangle grows the three lists together, by one triangle, three
                ' points and three edges, so point and edge counts are always three times the
                ' triangle count.
                num_tri = num_tri + 1 '' Numero di triangoli da eliminare
                num_p = num_tri * 3 '' Numero di punti dei triangoli da eliminare
                num_lati = num_tri * 3 '' Numero di lati dei triangoli da eliminare

                ReDim Preserve tri_elim(num_tri)
                ReDim Preserve pti_elim(num_p)
                ReDim Preserve lati(num_lati)

                tri_elim(num_tri) = i

                pti_elim(num_p - 2) = v(i).p1
                pti_elim(num_p - 1) = v(i).p2
                pti_elim(num_p) = v(i).P3

                lati(num_lati - 2).p1 = v(i).p1
                lati(num_lati - 2).p2 = v(i).p2
                lati(num_lati - 1).p1 = v(i).p2
                lati(num_lati - 1).p2 = v(i).P3
                lati(num_lati).p1 = v(i).P3
                lati(num_lati).p2 = v(i).p1
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Builds triangles from every triple of points in the group. A triple is kept when it is not
    ''' in a line, no other group point lies inside its circumcircle, and its centroid lies in the
    ''' ring. New triangles first reuse the zeroed slots listed in tri_elim and then grow v. The Num
    ''' parameter hides the class field of the same name inside this method.
    ''' </summary>
    Private Sub triangola_vincolo(ByRef pti() As Integer, ByRef Num As Integer, ByRef v() As triangleint, ByRef tri_elim() As Integer, ByRef num_tri As Object, ByRef punti() As Coord, ByRef vertici() As XY, ByRef nv As Integer)

        Dim cateto, cat2 As Double
        Dim cx As Double, cy As Double
        Dim cod_p As Short
        Dim scambio As Double
        Dim i As Integer, j As Integer, k As Integer
        Dim vnat(0) As XY, vnat1(0) As XY, vnat2(0) As XY
        Dim distanza(3) As Double
        Dim vic As XY

        Dim r As Integer
        Dim r2 As Integer, r1 As Integer
        Dim raggio As Double

        Dim ccer(3, 2) As Double


        ' Triples are taken as i < j < k, so each combination is tested once.
        For i = 1 To Num - 2

            vnat1(0).X = punti(pti(i)).X
            vnat1(0).Y = punti(pti(i)).Y   '' punto1 ...

            For j = i + 1 To Num - 1

                vnat2(0).X = punti(pti(j)).X
                vnat2(0).Y = punti(pti(j)).Y  '' punto2 ...

                r = 0

                '' segmento c ...
                cateto = vnat2(0).X - vnat1(0).X
                cat2 = vnat2(0).Y - vnat1(0).Y
                distanza(1) = Math.Sqrt(cateto * cateto + cat2 * cat2)

                '' primo triangolo ...
                For k = j + 1 To Num

                    vnat(0).X = punti(pti(k)).X
                    vnat(0).Y = punti(pti(k)).Y   '' punto3

                    '' segmento a ...
                    cateto = vnat(0).X - vnat2(0).X
                    cat2 = vnat(0).Y - vnat2(0).Y
                    distanza(2) = Math.Sqrt(cateto * cateto + cat2 * cat2)

                    '' segmento b ...
                    cateto = vnat(0).X - vnat1(0).X
                    cat2 = vnat(0).Y - vnat1(0).Y
                    distanza(3) = Math.Sqrt(cateto * cateto + cat2 * cat2)

                    ' The three side lengths are sorted in ascending order; when the longest
                    ' equals the sum of the other two within 0.001, the points are in a line and
                    ' the triple is skipped. Example: (0,0), (1,0) and (2,0) give 1, 1 and 2.
                    For r1 = 1 To 2
                        For r2 = r1 + 1 To 3
                            If distanza(r2) < distanza(r1) Then
                                scambio = distanza(r2)
                                distanza(r2) = distanza(r1)
                                distanza(r1) = scambio
                            End If
                        Next r2
                    Next r1

                    '' tutto perfetto ...

                    If Math.Abs(distanza(3) - (distanza(1) + distanza(2))) < 0.001 Then
                        GoTo fine_for
                    End If

                    ' The centroid is used for the ring test because it is always inside the
                    ' triangle.
                    vic.X = (vnat1(0).X + vnat2(0).X + vnat(0).X) / 3
                    vic.Y = (vnat1(0).Y + vnat2(0).Y + vnat(0).Y) / 3

                    ccer(1, 1) = vnat1(0).X
                    ccer(1, 2) = vnat1(0).Y
                    ccer(2, 1) = vnat2(0).X
                    ccer(2, 2) = vnat2(0).Y
                    ccer(3, 1) = vnat(0).X
                    ccer(3, 2) = vnat(0).Y

                    calc_elem_cerch(ccer, cx, cy, raggio)

                    ' Any other group point strictly inside the circumcircle rejects the triple.
                    For r1 = 1 To Num
                        If r1 <> i And r1 <> j And r1 <> k Then
                            cateto = cx - punti(pti(r1)).X
                            cat2 = cy - punti(pti(r1)).Y
                            distanza(1) = Math.Sqrt(cateto * cateto + cat2 * cat2)
                            If distanza(1) < raggio Then GoTo fine_for
                        End If
                    Next r1

                    Inside(vertici, nv, vic.X, vic.Y, cod_p)

                    ' Only Inside code 4 or above for the centroid accepts the triangle; this
                    ' method does not test lower codes any further.
                    If cod_p >= 4 Then

                        ' The first unused slot of a removed triangle is filled and zeroed, so a
                        ' non-zero entry left in tri_elim means that slot was not refilled.
                        For r1 = 1 To num_tri
                            If tri_elim(r1) <> 0 Then
                                v(tri_elim(r1)).p1 = pti(i)
                                v(tri_elim(r1)).p2 = pti(j)
                                v(tri_elim(r1)).P3 = pti(k)

                                tri_elim(r1) = 0

                                GoTo controllo_tr
                            End If
                        Next r1

                        r1 = UBound(v) : r1 = r1 + 1
                        ReDim Preserve v(r1)
                        v(r1).p1 = pti(i) : v(r1).p2 = pti(j) : v(r1).P3 = pti(k)

controllo_tr:
                        ' At most two triangles are kept on one i-j base, one for each side of it,
                        ' and then the remaining k values are skipped.
                        r = r + 1 '' numero di triangoli inseriti ... '' si veda piu su (costante 2)
                        If r = 2 Then Exit For

                    End If
fine_for:
                Next k
            Next j
        Next i


    End Sub

    ''' <summary>
    ''' Zeroes every remaining triangle whose centroid Inside reports as code 4 for the hole ring,
    ''' so triangles inside the hole are removed later. Triangles already zeroed are skipped.
    ''' </summary>
    Private Sub escludi_triangoli(ByRef v() As triangleint, ByRef ntri_i As Integer, ByRef vincoli() As XY, ByRef k As Integer, ByRef punti() As Coord)

        Dim v_c As XY
        Dim i As Integer
        Dim cod As Short

        For i = 1 To ntri_i
            If v(i).p1 <> 0 And v(i).p2 <> 0 And v(i).P3 <> 0 Then
                v_c.X = (punti(v(i).p1).X + punti(v(i).p2).X + punti(v(i).P3).X) / 3
                v_c.Y = (punti(v(i).p1).Y + punti(v(i).p2).Y + punti(v(i).P3).Y) / 3

                Inside(vincoli, k, v_c.X, v_c.Y, cod)

                If cod = 4 Then
                    v(i).p1 = 0
                    v(i).p2 = 0
                    v(i).P3 = 0

                End If
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Zeroes every remaining triangle whose centroid does not get Inside code 4 for the hull ring,
    ''' which keeps only the triangles inside the hull.
    ''' </summary>
    Private Sub escludi_triangoli2(ByRef v() As triangleint, ByRef ntri_i As Integer, ByRef vincoli() As XY, ByRef k As Integer, ByRef punti() As Coord)

        Dim v_c As XY
        Dim i As Integer
        Dim cod As Short

        For i = 1 To ntri_i
            If v(i).p1 <> 0 And v(i).p2 <> 0 And v(i).P3 <> 0 Then
                v_c.X = (punti(v(i).p1).X + punti(v(i).p2).X + punti(v(i).P3).X) / 3
                v_c.Y = (punti(v(i).p1).Y + punti(v(i).p2).Y + punti(v(i).P3).Y) / 3

                Inside(vincoli, k, v_c.X, v_c.Y, cod)

                If cod <> 4 Then
                    v(i).p1 = 0
                    v(i).p2 = 0
                    v(i).P3 = 0
                End If
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Solves the two perpendicular-bisector equations of sides 1-2 and 2-3 for the centre.
    ''' Example: (0,0), (2,0) and (0,2) give dt = 8, centre (1,1) and R = 1.414. Only rows 1 to 3 of
    ''' iv are read.
    ''' </summary>
    Private Sub calc_elem_cerch(ByRef iv(,) As Double, ByRef X As Double, ByRef Y As Double, ByRef R As Double)
        '' Calculates the center and radius of a circle where it passes through three
        '' points are given. The inputs and outputs are in Double precision.

        '' Outputs:

        '' X : X co-ord of circle` center, Y : Y co-ord. R : Radius

        '' Inputs:

        '' iv(i,j) ; X co-ord of point i (x) Y co-ord of point i (y)
        '' i = 1,2,3

        Dim aa As Double, bb As Double, cc As Double, dd As Double, ee As Double, f As Double, g As Double, h As Double, dt As Double

        aa = iv(1, 1) - iv(2, 1) : bb = iv(1, 2) - iv(2, 2)
        cc = iv(2, 1) - iv(3, 1) : dd = iv(2, 2) - iv(3, 2)
        ee = iv(1, 1) * iv(1, 1) - iv(2, 1) * iv(2, 1) : f = iv(1, 2) * iv(1, 2) - iv(2, 2) * iv(2, 2)

        g = iv(2, 1) * iv(2, 1) - iv(3, 1) * iv(3, 1) : h = iv(2, 2) * iv(2, 2) - iv(3, 2) * iv(3, 2)

        dt = 2 * (aa * dd - bb * cc)

        ' dt is zero when the three points are in a line; R is then 0 and X and Y keep whatever
        ' values the caller passed in.
        If dt = 0 Then
            R = 0
        Else
            X = (dd * (ee + f) - bb * (g + h)) / dt
            Y = (aa * (g + h) - cc * (ee + f)) / dt
            R = Math.Sqrt((iv(1, 1) - X) ^ 2 + (iv(1, 2) - Y) ^ 2)
        End If

    End Sub

    ''' <summary>
    ''' Stores the given key in LicKey.
    ''' </summary>
    Public Sub RegisterDLL(ByVal key As String)
        LicKey = key
    End Sub

    Public Sub UnRegisterDLL()
    End Sub

    Public Function Version() As String
        Version = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision
    End Function

End Class
