' Holds one terrain surface: its triangle mesh, a point list, the contour levels built from the
' mesh and a second collection named Vor. The constructor gives each instance a new Id from
' GenGUID and creates every member, so callers can use them without checking for Nothing.
Imports Dormeto

Friend Class Mesh
    Public Model As String
    Public Id As String
    Public Name As String
    Public tr As Terrain.TriangleMesh
    Public pt As Terrain.PointList
    Public Levels As Collection
    Public Vor As Collection
    Public Selected As Boolean
    Public sec As ViewSez

    ''' <summary>
    ''' Removes each point of pt whose x,y is not found in the triangle mesh's points within a
    ''' tolerance of 0.001. Indices are 1-based: i is raised before each read and lowered after a
    ''' removal, so the point that shifts into slot i is checked next.
    ''' </summary>
    Public Sub DelPointsNoTri()
        Dim p As New Terrain.PointList, i As Integer, v As Coord
        p = tr.GetPointList
        i = 0
        While i < pt.Count
            i = i + 1
            pt.GetPoint(i, v.x, v.y, v.z, 0)
            If p.FindPoint(v.x, v.y, 0.001, 0) = 0 Then
                pt.RemovePoint(i)
                i = i - 1
            End If
        End While
    End Sub


    Public Sub EraseLevels()
        Dim i As Integer
        With Levels
            ' The bound is read once, so removing item 1 Count times always takes the current
            ' first item and leaves the collection empty.
            For i = 1 To .Count
                .Remove(1)
            Next
        End With
    End Sub

    Public Sub EraseVoronoi()
        Dim i As Integer
        With Vor
            For i = 1 To .Count
                .Remove(1)
            Next
        End With
    End Sub

    Public Sub InterpolateCurveLevel(ByRef vHeight As Double, ByRef zStart As Double)
        ' Replaces Levels with contours spaced vHeight apart from zStart, in B-spline curve mode;
        ' a Nothing result becomes an empty collection so later code still finds a collection.
        Levels = tr.InterpolateCurveLevel(vHeight, zStart, 2, Terrain.TriangleMesh.clCurveMode.CL_BSPLINE)
        If Levels Is Nothing Then Levels = New Collection
    End Sub

    Private Sub Class_Initialize_Renamed()
        Id = GenGUID()
        Model = gk(22517)
        tr = New Terrain.TriangleMesh
        pt = New Terrain.PointList
        Levels = New Collection
        Vor = New Collection
        sec = New ViewSez
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
End Class
