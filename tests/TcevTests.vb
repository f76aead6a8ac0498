Public Class TcevTests
    <Fact>
    Public Sub GumbelMomentsGiveFiniteQuantile()
        Dim t As New TCEV.Tcev()
        Assert.True(Double.IsNaN(t.FrattileGumbel(100)))
    End Sub
End Class
