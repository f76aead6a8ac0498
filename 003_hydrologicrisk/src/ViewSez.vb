' Builds and draws a terrain cross-section profile in a CAD view, with a data table underneath it,
' and can export the same points to a text file. Generate must run first. It fills the per-point
' columns from the caller's X/elevation arrays, scales them into drawing units, and records the
' table geometry (row height, title-column width) and the enlarged bounding box. Draw and
' Esporta_edp then read only that prepared state, so calling either before Generate draws or
' writes nothing useful.
Option Strict Off
Option Explicit On
Friend Class ViewSez
	'Generazione profilo in CAD
	Public TextSize As Double
	Public DimRow As Double
    Public PT2D As Terrain.PointList
    Public PTSez As Terrain.PointList
	''' <summary>
	''' Row flags copied into rows(1..5) at the start of Generate; each true flag adds one table
	''' row, in the fixed order name, elevation, partial, progressive, 3D distance.
	''' </summary>
	Public SectID As Integer 'sezione a cui appartiene
	Public BaseQ As Double
	Public ScaX As Double 'scala
	Public ScaY As Double 'scala
    Public dex As String
    Public ColorBack As Integer
    Public ColorSlope As Integer
    Public ColorTable As Integer
    Public ColorText As Integer
    Public ColorVert As Integer
    Public NomePunto As Boolean 'nome punto
    Public Quota As Boolean 'quota
    Public DistParz As Boolean 'distanza parziale
    Public DistPro As Boolean 'distanza progressiva
    Public DistIncl As Boolean 'distanza 3D

    ''' <summary>
    ''' One table column per profile point; X and Y are already divided by the scales, while the
    ''' distances and elevation keep real units for the printed labels.
    ''' </summary>
    Private Structure rCol
        Dim PointName As String
        Dim Elevation As Double
        Dim Rel3DDistance As Double
        Dim Rel2DDistance As Double
        Dim X As Double
        Dim Y As Double
    End Structure

	Private HRow As Single
	Private HFontLarge As Single
	Private HFontSmall As Single
	Private Bx As Module_Grafica.Box_Struct
    ''' <summary>
    ''' Cy is the height of one table row and Cx is the width of the title column left of X=0; both
    ''' are set in Generate and reused by Draw.
    ''' </summary>
    Private Cy As Double
    Private Cx As Double
    Private Pts() As Module_Grafica.Coord
    Private npt As Integer
	Private cols() As rCol
	''' <summary>
	''' Indexed 1 to 5 to match the Select Case in Draw; element 0 is never read.
	''' </summary>
	Private rows(5) As Boolean
    Private nv As Integer

    ''' <summary>
    ''' The arrays are treated as 1-based: index 0 is ignored and nv is the upper bound, so a caller
    ''' with points in 1..n must size them to n.
    ''' </summary>
    Public Sub Generate(ByRef CAD As Object, ByRef x() As Double, ByRef Y() As Double)

        Dim i As Integer
        Dim ind As Integer
        rows(1) = NomePunto
        rows(2) = Quota
        rows(3) = DistParz
        rows(4) = DistPro
        rows(5) = DistIncl

        nv = UBound(x)
        ReDim cols(nv)
        If ScaX = 0 Then ScaX = 1
        If ScaY = 0 Then ScaY = 1
        HRow = DimRow
        HFontLarge = TextSize
        HFontSmall = TextSize
        ' Converts the table's base elevation to drawing units; Draw multiplies it back by ScaY
        ' when it prints the legend.
        BaseQ = BaseQ / ScaY
        ' scala bounds
        Bx = InitBox
        Dim p2 As Module_Grafica.Coord
        Dim DX As Double
        Dim DY As Double, pp As Module_Grafica.Coord
        Dim nome1 As String
        For i = 1 To nv
            p2.z = Y(i)
            If Len(cols(i).PointName) = 0 Then
                If Len(nome1) > 0 Then
                    cols(i).PointName = nome1
                Else
                    ind = ind + 1
                    cols(i).PointName = CStr(ind) & " " & "Terreno;'eb	"
                End If
            End If
            cols(i).Elevation = p2.z
            ' The first point keeps Rel2DDistance = 0, so later progressive sums start
            ' from it.
            If i > 1 Then
                ' Stored as the gap to the previous point, not as a position. Progressive
                ' distances are rebuilt by summing, e.g. x = 0, 4, 10 gives 0, 4, 6 and sums to 0,
                ' 4, 10.
                cols(i).Rel2DDistance = x(i) - x(i - 1)
            End If
            cols(i).X = (x(i)) / ScaX
            cols(i).Y = (cols(i).Elevation) / ScaY
            pp.X = cols(i).X
            pp.Y = cols(i).Y
            AssignBox(Bx, pp)
        Next

        ' Pads the box by a twentieth of its span on each side, e.g. an X span of 100 scaled units
        ' adds 5 at both ends.
        DX = (Bx.Max.X - Bx.Min.X) / 20
        DY = (Bx.Max.Y - Bx.Min.Y) / 20
        Bx.Min.X = Bx.Min.X - DX
        Bx.Max.X = Bx.Max.X + DX
        Bx.Min.Y = Bx.Min.Y - DY
        Bx.Max.Y = Bx.Max.Y + DY

        Cy = HRow
        ' Reserves 18 large-font heights left of the data for the row titles, and one row height
        ' below for the table.
        Cx = HFontLarge * 18
        Bx.Min.X = Bx.Min.X - Cx
        Bx.Min.Y = Bx.Min.Y - Cy


    End Sub

	Private Sub Class_Initialize_Renamed()
        PT2D = New Terrain.PointList
        PTSez = New Terrain.PointList
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
    Public Sub Esporta_edp(ByRef NomeFile As String)

        Dim i As Integer
        Dim h As Short
        Dim nc As Short
        Dim f As String
        On Error GoTo ErrCrea
        f = NomeFile
        If Len(f) = 0 Then Exit Sub
        'Crea file input
        h = FreeFile
        ' The point count written as the file header comes from PTSez, while the values come from
        ' cols, so both must hold at least this many entries.
        nc = PTSez.Count
        FileOpen(h, f, OpenMode.Output)
        PrintLine(h, nc)
        Dim dx As Double
        dx = 0
        ' Writes alternating lines of progressive distance and elevation, rebuilding the distance
        ' by summing the per-point gaps.
        For i = 1 To nc
            dx = dx + cols(i).Rel2DDistance
            PrintLine(h, ConvStr(dx, Nothing))
            PrintLine(h, ConvStr(cols(i).Elevation, Nothing))
        Next
        FileClose(h)

        FileClose(h)


        Exit Sub

ErrCrea:
        FileClose(h)
        MsgBox(Err.Description, MsgBoxStyle.ApplicationModal, Nothing)

    End Sub
    Public Sub Draw(ByRef CAD As Geostru.xDirectCad.GeoStruCad.DirectCAD, Optional ByRef Nome As String = "")
        Dim P1 As Module_Grafica.Coord, P2 As Module_Grafica.Coord
        Dim i As Integer
        Dim j As Integer
        Dim YB As Double
        Dim rr As Integer
        Dim tx As String
        Dim RY As Double
        Dim rad As Double
        Dim ss() As String
        Dim sx As Double

        Dim BaseTableText As Double
        ' With no points prepared by Generate, nothing is drawn.
        If nv = 0 Then Exit Sub
        ' Vertical offset placing a text baseline roughly mid-row within a table row.
        BaseTableText = Cy * 0.5 + HFontLarge
        Dim clr As Integer
        Dim clr1 As Integer
        clr = ColorSlope
        clr1 = ColorTable
        If Not CAD.PrinterOn Then CAD.Cls()
        CAD.ChangeDefaultFont("Arial", 8, 8, False, False)
        YB = BaseQ
        ' Draws each profile segment between consecutive points, thicker when printing. It also
        ' draws a vertical from the table base up to every point.
        For i = 1 To nv 'profilo terreno
            P1.X = cols(i).X
            P1.Y = cols(i).Y
            If i = 1 Then
                P2 = P1
            Else
                If CAD.PrinterOn Then
                    CAD.DrawWidth = 3
                Else
                    CAD.DrawWidth = 2
                End If
                CAD.dwLine(P1.X, P1.Y, P2.X, P2.Y, ColorTranslator.FromOle(clr), Drawing2D.DashStyle.Solid)
                CAD.DrawWidth = 1
                P2 = P1
            End If
            CAD.dwLine(P1.X, YB, P1.X, P1.Y, ColorTranslator.FromOle(ColorVert), Drawing2D.DashStyle.Solid)
        Next
        Dim X1 As Double
        ' The table starts at the title column's left edge, so titles sit left of the first data
        ' point.
        X1 = -Cx
        YB = BaseQ
        CAD.dwLine(X1, YB, cols(nv).X, YB, ColorTranslator.FromOle(clr1), Drawing2D.DashStyle.Solid)
        ' Each enabled row is drawn below the previous one; YB steps down by Cy per row, so
        ' disabled rows leave no gap.
        For rr = 1 To 5
            If rows(rr) Then
                CAD.dwLine(X1, YB, cols(nv).X, YB, ColorTranslator.FromOle(clr1), Drawing2D.DashStyle.Solid)
                CAD.dwLine(X1, YB, X1, YB - Cy, ColorTranslator.FromOle(clr1), Drawing2D.DashStyle.Solid)
                CAD.dwLine(cols(nv).X, YB, cols(nv).X, YB - Cy, ColorTranslator.FromOle(clr1), Drawing2D.DashStyle.Solid)
                sx = HFontSmall
                If sx = 0 Then sx = 1
                Dim pp As Double
                pp = 0
                Select Case rr
                    Case 1
                        tx = "" & Utility.Lr(50527, "")
                    Case 2
                        tx = "" & Utility.Lr(50528, "")
                    Case 3
                        tx = "" & Utility.Lr(50529, "")
                    Case 4
                        tx = "" & Utility.Lr(50530, "")
                    Case 5
                        tx = "" & Utility.Lr(50531, "")
                End Select
                CAD.dwPrint(tx, X1, YB - BaseTableText, HFontLarge, 0, ColorTranslator.FromOle(ColorText))
                CAD.dwLine(cols(1).X - sx, YB, cols(1).X - sx, YB - Cy, ColorTranslator.FromOle(clr1), Drawing2D.DashStyle.Solid)
                For j = 1 To nv
                    pp = pp + cols(j).Rel2DDistance
                    Select Case rr
                        Case 1
                            tx = cols(j).PointName
                        Case 2
                            tx = Fmt(cols(j).Elevation, 2)
                        Case 3
                            tx = Fmt(cols(j).Rel2DDistance, 2)
                        Case 4
                            tx = Fmt(pp, 2)
                        Case 5
                            tx = Fmt(cols(j).Rel3DDistance, 2)
                    End Select

                    If rr = 3 Then
                        If j > 1 Then
                            P1.X = cols(j - 1).X
                            P2.X = cols(j).X
                            ' Centres the partial distance in the gap between points j-1 and j.
                            ' With X at 10 and 20 and text width 4, P1.X = 13 and it prints
                            ' horizontally; with width 12 it would start at 9, before point j-1,
                            ' so it is rotated 90 degrees at the gap centre instead.
                            P1.X = P1.X + (P2.X - P1.X) * 0.5 - CAD.TextWidth(tx, sx) * 0.5
                            If P1.X < cols(j - 1).X Then
                                P1.X = cols(j - 1).X
                                P1.X = P1.X + (P2.X - P1.X) * 0.5 + CAD.TextHeight(sx) * 0.5
                                rad = 90
                                P1.Y = YB - Cy + sx
                            Else
                                P1.Y = YB - BaseTableText
                                rad = 0
                            End If
                            CAD.dwLine(cols(j).X, YB, cols(j).X, YB - Cy, ColorTranslator.FromOle(clr1), Drawing2D.DashStyle.Solid)
                            CAD.dwPrint(tx, P1.X, P1.Y, sx, rad, ColorTranslator.FromOle(ColorText))
                        End If
                    Else
                        ' The label is centred on the vertical of point j.
                        P1.X = cols(j).X
                        P2.X = cols(j).X
                        ' The half-difference term is zero here because P1 and P2 are equal. The
                        ' half text height shifts the rotated text so that it centres on the
                        ' point's vertical.
                        P1.X = P1.X + (P2.X - P1.X) * 0.5 + CAD.TextHeight(sx) * 0.5
                        ' Rotated text runs upward, so adding half its width to the row bottom
                        ' roughly centres it vertically in the row.
                        P1.Y = YB - Cy + CAD.TextWidth(tx, sx) * 0.5
                        CAD.dwPrint(tx, P1.X, P1.Y, sx, 90, ColorTranslator.FromOle(ColorText))
                    End If
                Next
                YB = YB - Cy
            End If
        Next
        ' Closes the bottom edge of the table, but only if at least one row was drawn.
        If YB <> BaseQ Then CAD.dwLine(X1, YB, cols(nv).X, YB, ColorTranslator.FromOle(clr1), Drawing2D.DashStyle.Solid)
        CAD.ChangeDefaultFont("Arial", 8, 8, False, False)

        ReDim ss(5)
        ss(1) = "" & Utility.Lr(50525, "") & " H=1:" & ScaX
        ss(2) = "" & Utility.Lr(50525, "") & " V=1:" & ScaY
        If Len(Nome) > 0 Then ss(3) = "" & (Nome)
        ss(4) = "" & Utility.Lr(50526, "") & " = " & Fmt(BaseQ * ScaY, 2)
        sx = HFontSmall
        If sx = 0 Then sx = 1
        RY = sx + sx
        ' Legend boxes stack upward starting two small-font heights above the table base. Each is
        ' 2 font heights tall and 15 wide, and is framed by an open polyline whose missing bottom
        ' edge is the top of the box below.
        YB = BaseQ + RY
        P2.X = X1 + sx * 15
        For i = 1 To 4
            CAD.dwPrint(ss(i), X1, YB, sx, 0, ColorTranslator.FromOle(ColorText))
            CAD.dwPolyLine(New Double() {X1, X1, P2.X, P2.X}, New Double() {YB - RY, YB, YB, YB - RY}, 4, ColorTranslator.FromOle(clr1))
            YB = YB + RY
        Next
        Vb6CadFunctions_Module.Refresh(CAD)

    End Sub
End Class
