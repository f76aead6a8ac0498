Partial Module Butterfly

    ''' <summary>
    ''' Empties the grid used by AddQuadVertex and sizes its QT_CELLS by QT_CELLS cells on the box
    ''' Bx. A box with no width or height gets cells one unit wide on that axis.
    ''' </summary>
    Public Sub InitQuadTree(ByRef Bx As Box3D)
        ReDim QT(QT_CELLS, QT_CELLS)
        qWidth = (Bx.Max.X - Bx.Min.X) / QT_CELLS
        qHeight = (Bx.Max.Y - Bx.Min.Y) / QT_CELLS
        If qWidth <= 0 Then qWidth = 1
        If qHeight <= 0 Then qHeight = 1
    End Sub

End Module
