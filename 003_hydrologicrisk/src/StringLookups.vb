' The numbered string look-ups the program calls. Their tables are not in the repository:
' each look-up gives back the id's digits as text.

Friend NotInheritable Class StringTable
    Public Shared Function GetString(id As Integer) As String
        Return CStr(id)
    End Function
    Public Shared Function Lookup(id As Integer) As String
        Return CStr(id)
    End Function
End Class

Friend Module aq
    Public Function gk(id As Integer) As String
        Return CStr(id)
    End Function
    Public Function getCell(id As Integer) As String
        Return CStr(id)
    End Function
End Module

Friend NotInheritable Class Translation
    Public Shared Function GetString(id As Integer) As String
        Return CStr(id)
    End Function
End Class

Friend NotInheritable Class EncodedStrings
    Public Shared Function Decode(id As Integer) As String
        Return CStr(id)
    End Function
End Class

Friend NotInheritable Class LrsDoc
    Public Shared Function Lr(id As Integer) As String
        Return CStr(id)
    End Function
End Class

Friend NotInheritable Class ResourceService
    Public Shared Function Lr(id As Integer) As String
        Return CStr(id)
    End Function
End Class

Partial Module Utility
    ' Font family names of the designers' fonts (no id): empty, so the default family is used.
    Public Function L() As String
        Return ""
    End Function
    Public Function K() As String
        Return ""
    End Function

    ' Translation look-ups of the same kind as Lr.
    Public Function TL(Id As Object, Optional s As String = "") As String
        Return Lr(Id, s)
    End Function
    Public Function Lg(Id As Object) As String
        Return Lr(Id)
    End Function
End Module
