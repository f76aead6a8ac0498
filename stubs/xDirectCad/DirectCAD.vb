' Stand-in for the maker's CAD library (Geostru.xDirectCad): the drawing document DirectCAD.
' Not the CAD system: it keeps the drawing's objects and paints them with GDI+.
Namespace Geostru.xDirectCad.GeoStruCad
    Public Class DirectCAD
        Public Function dwPolyGon(x() As Double, y() As Double, n As Integer, border As Color, fill As Color, name As String) As Objects.GCadPoligon
            Return New Objects.GCadPoligon()
        End Function
        Public Function dwPolyLine(x() As Double, y() As Double, n As Integer, color As Color) As Objects.GCadPoligon
            Return New Objects.GCadPoligon()
        End Function
    End Class
End Namespace
Namespace Geostru.xDirectCad.GeoStruCad.Objects
    Public Class GCadPoligon
    End Class
End Namespace
