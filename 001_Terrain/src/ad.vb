''' <summary>
''' The library's numbered string look-up. Its table is not part of the repository, so each id
''' gives back its own digits as text.
''' </summary>
Module ad
    Public Function bw(ByVal id As Integer) As String
        bw = CStr(id)
    End Function
End Module
