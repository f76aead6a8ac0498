''' <summary>
''' One face of a SolidMesh: its vertex numbers (1-based, in order around the face), the group it
''' belongs to and whether it is known not to be planar.
''' </summary>
Public Class cFace
    Public Indexes As New Collection
    Public GroupID As Integer
    Public UnPlanarFace As Boolean
End Class
