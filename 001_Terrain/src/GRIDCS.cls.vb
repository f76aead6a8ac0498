' Builds a regular grid of nodes over a rectangle and fills it by evaluating a tensor-product
' B-spline surface through a smaller grid of control knots. SetGridSize stores the bounds first.
' Init then sizes the node Table from CellSize and lays out the knot grid, and SetKnot can give
' knots their heights. SPlineSurface then evaluates the surface into Table. The SPS_* values
' written by Init tie the control-point counts and the output resolution to the Table size, so
' Init must run before SPlineSurface. Progress goes to Teller, and an abort request becomes
' LastErrorCode = 1.
Option Strict Off
Option Explicit On

Friend Class cCubicSurface
     
    ''' <summary>
    ''' Bounds stored by SetGridSize; Init measures the spans from them, and GetOriginalNode returns
    ''' offsets from cMin.
    ''' </summary>
    Dim cMax As Coord
    Dim cMin As Coord

    ''' <summary>
    ''' Node columns (mx) and rows (my_Renamed) of Table, both set by Init.
    ''' </summary>
    Public mx As Integer
    Public my_Renamed As Integer

    Private Structure Mesh
        Dim Col() As Coord
    End Structure

    ''' <summary>
    ''' Indexed as Table(row).Col(column), both 1-based; element 0 of each is allocated but never
    ''' filled.
    ''' </summary>
    Dim Table() As Mesh
    Public CellSize As Double

    Dim vertices(16) As Coord
    ''' <summary>
    ''' Control rows and columns minus one, plus output rows and columns, written by Init and read
    ''' by SPlineSurface.
    ''' </summary>
    Dim SPS_NI As Integer
    Dim SPS_NJ As Integer
    Dim SPS_RESOLUTIONI As Integer
    Dim SPS_RESOLUTIONJ As Integer
    Public nSPLKnots As Integer
    Public KnotsCount As Integer
    ''' <summary>
    ''' Control knots, 1-based, ordered row by row with X varying fastest; KnotsCount is the highest
    ''' index.
    ''' </summary>
    Dim kCT() As Coord

    Public LastErrorCode As Integer


    ''' <summary>
    ''' i runs from 1 to KnotsCount; Init never fills index 0.
    ''' </summary>
    Public Sub GetKnot(ByRef i As Integer, ByRef X As Double, ByRef y As Double, ByRef z As Double)
        X = kCT(i).X
        y = kCT(i).Y
        z = kCT(i).Z
    End Sub

    Public Sub SetKnot(ByRef i As Integer, ByRef X As Double, ByRef y As Double, ByRef z As Double)
        kCT(i).X = X
        kCT(i).Y = y
        kCT(i).Z = z
    End Sub

    ''' <summary>
    ''' Cox-de Boor recursion giving basis function k of order t at parameter v over knot vector u.
    ''' Order 1 is 1 on the half-open span [u(k), u(k+1)) and 0 elsewhere, so at the top knot every
    ''' basis is 0. Higher orders mix two order t-1 bases, and a term whose knot span is zero is
    ''' dropped instead of dividing by zero.
    ''' </summary>
    Private Function SPLineBlend(ByRef k As Integer, ByRef t As Integer, ByRef u() As Integer, ByRef v As Double) As Double

        Dim SPLB As Double

        If t = 1 Then
            If u(k) <= v And v < u(k + 1) Then
                SPLB = 1
            Else
                SPLB = 0
            End If
        Else
            If u(k + t - 1) = u(k) And u(k + t) = u(k + 1) Then
                SPLB = 0
            ElseIf u(k + t - 1) = u(k) Then
                SPLB = (u(k + t) - v) / (u(k + t) - u(k + 1)) * SPLineBlend(k + 1, t - 1, u, v)
            ElseIf u(k + t) = u(k + 1) Then
                SPLB = (v - u(k)) / (u(k + t - 1) - u(k)) * SPLineBlend(k, t - 1, u, v)
            Else
                SPLB = ((v - u(k)) / (u(k + t - 1) - u(k))) * SPLineBlend(k, t - 1, u, v) + ((u(k + t) - v) / (u(k + t) - u(k + 1))) * SPLineBlend(k + 1, t - 1, u, v)
            End If
        End If
        SPLineBlend = SPLB

    End Function

    ''' <summary>
    ''' Fills a clamped uniform knot vector u(0..n+t): t zeros, then 1, 2, ..., then the top value
    ''' n-t+2 repeated. For n = 4 and t = 3 it gives 0,0,0,1,2,3,3,3.
    ''' </summary>
    Private Sub SpLineKnots(ByRef u() As Integer, ByRef n As Integer, ByRef t As Integer)

        Dim i As Integer
        For i = 0 To n + t Step 1
            If i < t Then
                u(i) = 0
            ElseIf i <= n Then
                u(i) = i - t + 1
            ElseIf i > n Then
                u(i) = n - t + 2
            End If
        Next i

    End Sub

    Public Sub SPlineSurface(ByRef Base As Double)

        Dim NI As Integer
        Dim NJ As Integer
        Dim RESOLUTIONI As Integer
        Dim RESOLUTIONJ As Integer
        Dim P(,) As Coord
        Dim UI() As Integer
        Dim UJ() As Integer
        Dim S(,) As Coord
        Dim NKNTJ As Integer
        Dim NKNTI As Integer
        Dim SOSTA As Double
        Dim GALOP As Double
        Dim ni1 As Double
        Dim nj1 As Double
        Dim n As Integer
        Dim I As Integer
        Dim j As Integer
        Dim ki As Integer
        Dim kj As Integer
        Dim TI As Integer
        Dim TJ As Integer


        NI = SPS_NI
        NJ = SPS_NJ
        RESOLUTIONI = SPS_RESOLUTIONI
        RESOLUTIONJ = SPS_RESOLUTIONJ
        ' Order 3 (quadratic) unless a direction has fewer than three control points.
        TI = Math.Min(3, NI + 1)
        TJ = Math.Min(3, NJ + 1)

        ReDim P(NI + 1, NJ + 1)
        ReDim UI(NI + 3 + 1)
        ReDim UJ(NJ + 3 + 1)
        ReDim S(RESOLUTIONI, RESOLUTIONJ)
        LastErrorCode = 0

        ' Copies knots 1..(NI+1)*(NJ+1) into P(row, column) in the same row-major order in which
        ' Init created them.
        n = 0
        For I = 0 To NI Step 1
            For j = 0 To NJ Step 1
                n = n + 1
                P(I, j) = kCT(n)
            Next j
        Next I

        NKNTJ = RESOLUTIONI - 1
        NKNTI = RESOLUTIONJ - 1
        ' The parameter advances from 0 to the top knot NI-TI+2 over RESOLUTIONI-1 steps. Example NI
        ' = 4, RESOLUTIONI = 7 gives a step of 0.5.
        SOSTA = (NI - TI + 2) / NKNTJ
        GALOP = (NJ - TJ + 2) / NKNTI

        SpLineKnots(UI, NI, TI)
        SpLineKnots(UJ, NJ, TJ)

        n = 1
        GoSub_SendET(n)
        ni1 = 0

        ' Interior nodes: every control point adds P times its row basis times its column basis.
        ' The last row and column are skipped here because the half-open order-1 span makes every
        ' basis zero at the top parameter.
        For I = 0 To RESOLUTIONI - 2 Step 1

            nj1 = 0
            For j = 0 To RESOLUTIONJ - 2 Step 1
                S(I, j).X = 0
                S(I, j).Y = 0
                S(I, j).Z = 0
                For ki = 0 To NI Step 1
                    For kj = 0 To NJ Step 1
                        n = TI
                        Dim si As Double = SPLineBlend(ki, n, UI, ni1)
                        n = TJ
                        Dim sj As Double = SPLineBlend(kj, n, UJ, nj1)
                        S(I, j).X = S(I, j).X + P(ki, kj).X * si * sj
                        S(I, j).Y = S(I, j).Y + P(ki, kj).Y * si * sj
                        S(I, j).Z = S(I, j).Z + P(ki, kj).Z * si * sj
                    Next kj
                Next ki
                nj1 = nj1 + GALOP
            Next j
            ni1 = ni1 + SOSTA
        Next I

        n = 25
        GoSub_SendET(n)
        ni1 = 0

        ' Last column: at the top column parameter the surface reduces to the spline of the last
        ' control column P(ki, NJ), blended only in the row direction.
        For I = 0 To RESOLUTIONI - 2 Step 1

            S(I, RESOLUTIONJ - 1).X = 0
            S(I, RESOLUTIONJ - 1).Y = 0
            S(I, RESOLUTIONJ - 1).Z = 0
            For ki = 0 To NI Step 1
                n = TI
                Dim si As Double = SPLineBlend(ki, n, UI, ni1)
                S(I, RESOLUTIONJ - 1).X = S(I, RESOLUTIONJ - 1).X + P(ki, NJ).X * si
                S(I, RESOLUTIONJ - 1).Y = S(I, RESOLUTIONJ - 1).Y + P(ki, NJ).Y * si
                S(I, RESOLUTIONJ - 1).Z = S(I, RESOLUTIONJ - 1).Z + P(ki, NJ).Z * si
            Next ki
            ni1 = ni1 + SOSTA

        Next I

        S(I, RESOLUTIONJ - 1) = P(NI, NJ)
        nj1 = 0
        n = 50
        GoSub_SendET(n)

        ' Last row, built in the same way from the last control row P(NI, kj) and blended only in
        ' the column direction.
        For j = 0 To RESOLUTIONJ - 2 Step 1

            S(RESOLUTIONI - 1, j).X = 0
            S(RESOLUTIONI - 1, j).Y = 0
            S(RESOLUTIONI - 1, j).Z = 0
            For kj = 0 To NJ Step 1
                n = TJ
                Dim sj As Double = SPLineBlend(kj, n, UJ, nj1)
                S(RESOLUTIONI - 1, j).X = S(RESOLUTIONI - 1, j).X + P(NI, kj).X * sj
                S(RESOLUTIONI - 1, j).Y = S(RESOLUTIONI - 1, j).Y + P(NI, kj).Y * sj
                S(RESOLUTIONI - 1, j).Z = S(RESOLUTIONI - 1, j).Z + P(NI, kj).Z * sj
            Next kj

            nj1 = nj1 + GALOP

        Next j

        ' After the loop j equals RESOLUTIONJ - 1, so this sets the same corner again.
        S(RESOLUTIONI - 1, j) = P(NI, NJ)
        n = 75

        GoSub_SendET(n)

        ' Copies S into the 1-based Table; this relies on RESOLUTIONI and RESOLUTIONJ matching
        ' my_Renamed and mx as set by Init.
        For I = 0 To RESOLUTIONI - 1 Step 1
            For j = 0 To RESOLUTIONJ - 1 Step 1
                Table(I + 1).Col(j + 1) = S(I, j)
            Next j
        Next I

        Teller.SendEvents(100, False)

    End Sub

    ''' <summary>
    ''' Reports progress step ET (1, 25, 50 and 75 from SPlineSurface, which sends 100 itself at the
    ''' end). If the shared AbortProc flag was raised, it clears the flag and records LastErrorCode
    ''' = 1.
    ''' </summary>
    Private Sub GoSub_SendET(ByRef ET As Integer)

        Teller.SendEvents(ET, True)

        If AbortProc Then
            AbortProc = False
            LastErrorCode = 1
        End If

    End Sub


    ''' <summary>
    ''' X is the column and y the row, both 1-based.
    ''' </summary>
    Public Sub GetNode(ByRef X As Integer, ByRef y As Integer, ByRef x1 As Double, ByRef y1 As Double, ByRef z As Double)

        x1 = Table(y).Col(X).X
        y1 = Table(y).Col(X).Y
        z = Table(y).Col(X).Z

    End Sub

    Public Sub GetOriginalNode(ByRef X As Integer, ByRef y As Integer, ByRef x1 As Single, ByRef y1 As Single)

        ' serve a calcolare il centro del pixel utilizzato per identificare le coordinate del punto da aggiungere sulle linee di isovalore

        x1 = CSng(Table(y).Col(X).X - cMin.X)
        y1 = CSng(Table(y).Col(X).Y - cMin.Y)

    End Sub

    ''' <summary>
    ''' Each axis gets Int(span / CellSize) + 1 nodes spaced CellSize from cMin, so the last node
    ''' can fall short of cMax. A span of 100 with CellSize 30 gives 4 nodes, at offsets 0, 30, 60
    ''' and 90.
    ''' </summary>
    Public Sub Init()

        '   Retrieves the grid size
        Dim i As Object, j As Integer
        Dim xSpan As Single, ySpan As Single, rx As Single, ry As Single
        Dim kDeltaX As Single, kDeltaY As Single, nDX As Integer, nDY As Integer

        xSpan = CSng(cMax.X - cMin.X)
        ySpan = CSng(cMax.Y - cMin.Y)


        kDeltaX = Int(xSpan / CellSize)
        kDeltaY = Int(ySpan / CellSize)

        my_Renamed = CInt(kDeltaY + 1)
        mx = CInt(kDeltaX + 1)
        ReDim Table(my_Renamed)


        For j = 1 To my_Renamed
            ReDim Table(j).Col(mx)
        Next j

        For j = 1 To my_Renamed

            For i = 1 To mx
                Table(j).Col(i).X = cMin.X + CellSize * (i - 1)
                Table(j).Col(i).Y = cMin.Y + CellSize * (j - 1)
                ' Node heights stay 0 until SPlineSurface overwrites the nodes.
                Table(j).Col(i).Z = 0
            Next i

        Next j

        ' Knot grid of nDY columns by nDX rows, both floor(sqrt(nSPLKnots)), with any shortfall
        ' added as extra rows. For 10 knots this gives 3 columns and 3 + 1 = 4 rows, so 12 knots.
        nDY = CInt(Int(Math.Sqrt(nSPLKnots)))
        nDX = CInt(Int(Math.Sqrt(nSPLKnots)))

        If (nDY * nDX) < nSPLKnots Then
            nDX = nDX + (nSPLKnots - (nDY * nDX))
        End If

        ' The spacing spreads knots over the full span, with the first at cMin and the last at
        ' cMax. Each axis needs at least two knots for a finite spacing.
        rx = CSng(xSpan / (nDY - 1))
        ry = CSng(ySpan / (nDX - 1))

        KnotsCount = 0

        For j = 1 To nDX
            For i = 1 To nDY

                KnotsCount = KnotsCount + 1
                ' Knot Z is not assigned here; heights are supplied through SetKnot.
                ReDim Preserve kCT(KnotsCount)
                kCT(KnotsCount).X = cMin.X + rx * (i - 1)
                kCT(KnotsCount).Y = cMin.Y + ry * (j - 1)
            Next i
        Next j

        ' Control counts minus one feed the spline, and the output resolution equals the Table
        ' size, so SPlineSurface fills every node.
        SPS_NI = nDX - 1
        SPS_NJ = nDY - 1
        SPS_RESOLUTIONI = my_Renamed
        SPS_RESOLUTIONJ = mx

    End Sub

    Public Sub SetGridSize(ByRef xmin As Double, ByRef ymin As Double, ByRef zmin As Double, ByRef xmax As Double, ByRef ymax As Double, ByRef zmax As Double)

        cMin.X = xmin
        cMin.Y = ymin
        cMin.Z = zmin
        cMax.X = xmax
        cMax.Y = ymax
        cMax.Z = zmax

    End Sub

End Class
