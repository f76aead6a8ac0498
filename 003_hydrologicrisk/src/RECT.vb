''' <summary>
''' Four Integer edges of a rectangle, with no methods or checks.
''' </summary>
Public Structure RECT
    Public Left As Integer
    Public Top As Integer
    Public Right As Integer
    Public Bottom As Integer
End Structure
