' Stand-in for the ComponentOne icon types (C1.Framework.C1Icon, C1BitmapIcon, C1IconSet) that the
' ribbon's items hold, which cannot be had here. Written from the program's callers.

Namespace C1.Framework

    Public Class C1Icon
        Public Property Size As Size
    End Class

    Public Class C1BitmapIcon
        Inherits C1Icon
        Public Sub New(name As String, size As Size, color As Color, image As Image)
            Me.Size = size
            Me.Image = image
        End Sub
        Public ReadOnly Property Image As Image
    End Class

    Public Class C1IconSet
        Inherits Collection(Of C1Icon)
        ''' <summary>The image of the largest bitmap icon (or of the first one at most maxSide pixels).</summary>
        Friend Function Best(Optional maxSide As Integer = Integer.MaxValue) As Image
            Dim pick As C1BitmapIcon = Nothing
            For Each i In Me.OfType(Of C1BitmapIcon)()
                If i.Image Is Nothing OrElse i.Size.Width > maxSide Then Continue For
                If pick Is Nothing OrElse i.Size.Width > pick.Size.Width Then pick = i
            Next
            Return pick?.Image
        End Function
    End Class

End Namespace
