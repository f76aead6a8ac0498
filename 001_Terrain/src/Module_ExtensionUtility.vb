' Builds zero-based copies of one-based coordinate arrays so they can be drawn through the
' DirectCAD object, and copies Coord, Integer and Double arrays element by element into a freshly
' sized target array.
Imports Geostru.xDirectCad
Imports Geostru.xDirectCad.GeoStruCad
Imports Geostru.xDirectCad.GeoStruCad.Objects
Imports System.Drawing


Module Module_ExtensionUtility

    Public Function dwPolyGonBase1(ByVal cad As DirectCAD, ByVal xBase1() As Double, ByVal yBase1() As Double, ByVal nVert As Integer, ByVal cBordo As System.Drawing.Color, ByVal cFill As System.Drawing.Color) As GCadPoligon

        ' Element 0 is dropped, so Length-1 points remain: a 5-element input (indices 0..4) gives
        ' xB holding xBase1(1..4), and xB.Length is passed as the vertex count.
        Dim xB(xBase1.Length - 2) As Double, yB(yBase1.Length - 2) As Double
        For index As Integer = 0 To UBound(xB)
            xB(index) = xBase1(index + 1)
            yB(index) = yBase1(index + 1)
        Next

        dwPolyGonBase1 = cad.dwPolyGon(xB, yB, xB.Length, cBordo, cFill, "")

    End Function

    Public Function dwPolyLineBase1(ByVal cad As DirectCAD, ByVal xBase1() As Double, ByVal yBase1() As Double, ByVal nVert As Integer, ByVal cBordo As System.Drawing.Color) As GCadPoligon

        ' The same shift applies here: a one-element input yields empty arrays, and the loop does
        ' not run.
        Dim xB(xBase1.Length - 2) As Double, yB(yBase1.Length - 2) As Double
        For index As Integer = 0 To UBound(xB)
            xB(index) = xBase1(index + 1)
            yB(index) = yBase1(index + 1)
        Next

        dwPolyLineBase1 = cad.dwPolyLine(xB, yB, xB.Length, cBordo)

    End Function

    Public Sub CopyArrayNET(ByRef a() As Coord, ByRef b() As Coord)

        ' b is ByRef, so the caller's variable receives a new array with a's upper bound and loses
        ' its old contents, while a is left unchanged.
        ReDim b(UBound(a))
        For n As Integer = 0 To a.Length - 1
            b(n).x = a(n).x
            b(n).y = a(n).y
            b(n).z = a(n).z
            b(n).t = a(n).t
        Next

    End Sub

    Public Sub CopyArrayNET(ByRef a() As Integer, ByRef b() As Integer)

        ReDim b(UBound(a))
        For n As Integer = 0 To a.Length - 1
            b(n) = a(n)
        Next

    End Sub

    Public Sub CopyArrayNET(ByRef a() As Double, ByRef b() As Double)

        ReDim b(UBound(a))
        For n As Integer = 0 To a.Length - 1
            b(n) = a(n)
        Next

    End Sub


End Module
