''' <summary>
''' Settings of the surface generators. procent is the subdivision mode handed to
''' Butterfly.DoButterfly: the full split.
''' </summary>
Module modMarchingCube
    Public procent As String = ad.bw(19368)
End Module
