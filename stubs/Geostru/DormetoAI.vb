' Stand-in for the maker's promotion library (namespace DormetoAI: Promo and AIPromoInfoBar) and for
' LAROUTINE.IA_URL, the address of what it promotes. Nothing is promoted: no bar is shown and the
' address is a blank page, so nothing reaches the network.
Namespace DormetoAI
    Public Class AIPromoInfoBar
        Inherits UserControl
    End Class

    Public Class Promo
        Private Sub New()
        End Sub

        Public Shared Function ShouldShow(productId As String) As Boolean
            Return False
        End Function

        ' A bar with nothing to promote is not shown.
        Public Shared Function CreateInfoBar(productId As String) As Control
            Return New AIPromoInfoBar With {.Visible = False}
        End Function

        ' There is no dismissed state to reset.
        Public Shared Sub ResetFlag(productId As String)
        End Sub
    End Class
End Namespace

Namespace Geostru.Utility
    Public Module LAROUTINE
        Public ReadOnly Property IA_URL As String
            Get
                Return "about:blank"
            End Get
        End Property
    End Module
End Namespace
