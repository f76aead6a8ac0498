Imports hydrologicrisk.Module_Grafica

''' <summary>
''' Shared helpers: number reading, file test and the clicked-point list (Pts, 1-based, npt points)
''' that the drawing tools fill while a shape is entered.
''' </summary>
Module Module_Pub
    Public Pts(0) As Coord
    Public npt As Integer

    ''' <summary>
    ''' Val that accepts a comma as decimal separator, group separators and empty cells (0).
    ''' </summary>
    Public Function ValR(ByVal s As Object) As Double
        If s Is Nothing OrElse IsDBNull(s) Then Return 0
        If TypeOf s Is Double OrElse TypeOf s Is Single OrElse TypeOf s Is Integer OrElse TypeOf s Is Short OrElse TypeOf s Is Long OrElse TypeOf s Is Decimal OrElse TypeOf s Is Byte Then Return CDbl(s)
        If TypeOf s Is Boolean Then Return If(CBool(s), -1, 0)
        Dim t As String = CStr(s).Trim
        ' Group separators are dropped: a separator that occurs more than once, or that comes
        ' before the other one ("1,234,567.8", "1.234.567,8"), groups digits.
        For Each g As Char In ",."
            Dim other As Char = If(g = ","c, "."c, ","c)
            If t.Split(g).Length > 2 OrElse (t.Contains(g) AndAlso t.Contains(other) AndAlso t.IndexOf(g) < t.IndexOf(other)) Then t = t.Replace(g.ToString(), "")
        Next
        Return Val(t.Replace(","c, "."c))
    End Function

    Public Function FileExists(ByVal path As String) As Boolean
        Return VB6Replacer.FileExists(path)
    End Function

    Public Sub AddPoint(ByVal x As Double, ByVal y As Double, ByVal z As Double)
        npt += 1
        ReDim Preserve Pts(npt)
        Pts(npt).x = x
        Pts(npt).Y = y
        Pts(npt).z = z
    End Sub

    Public Sub ClearPts()
        npt = 0
        ReDim Pts(0)
    End Sub

    ''' <summary>The number with the given count of decimals.</summary>
    Public Function Fmt(ByVal value As Double, ByVal decimali As Integer) As String
        Return Format(value, If(decimali > 0, "0." & StrDup(decimali, "0"), "0"))
    End Function

    ''' <summary>An empty box (Min above Max), so the first AssignBox sets both ends.</summary>
    Public Function InitBox() As Box_Struct
        Dim b As Box_Struct
        b.Min.x = 1.0E+30 : b.Min.Y = 1.0E+30 : b.Min.z = 1.0E+30
        b.Max.x = -1.0E+30 : b.Max.Y = -1.0E+30 : b.Max.z = -1.0E+30
        Return b
    End Function

    ''' <summary>Widens the box to hold the point.</summary>
    Public Sub AssignBox(ByRef b As Box_Struct, ByVal p As Coord)
        If p.x < b.Min.x Then b.Min.x = p.x
        If p.Y < b.Min.Y Then b.Min.Y = p.Y
        If p.z < b.Min.z Then b.Min.z = p.z
        If p.x > b.Max.x Then b.Max.x = p.x
        If p.Y > b.Max.Y Then b.Max.Y = p.Y
        If p.z > b.Max.z Then b.Max.z = p.z
    End Sub

    ''' <summary>
    ''' The VB6 drawing mode of the canvas, here in the root namespace where
    ''' System.Windows.Forms.DrawMode would otherwise take the name.
    ''' </summary>
    Public Sub DrawMode(ByVal canvas As Geostru.xDirectCad.Canvas, ByVal mode As Integer)
        Vb6CadFunctions_Module.DrawMode(canvas, mode)
    End Sub

    ''' <summary>The text of item index of a combo box, empty when there is none.</summary>
    Public Function GetItemString(ByVal cmb As ComboBox, ByVal index As Integer) As String
        If index < 0 OrElse index >= cmb.Items.Count Then Return ""
        Return cmb.GetItemText(cmb.Items(index))
    End Function
End Module
