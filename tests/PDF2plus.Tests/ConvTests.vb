Public Class ConvTests
    <Fact>
    Public Sub Card2thCnvTurnsDIntoTwoTheta()
        Dim s As String = ""
        Card2thCnv(s, 2, 1.54056 / 2)
        Assert.Equal("45.30486", s)
        Card2thCnv(s, 0.7, 1.54056 / 2)
        Assert.Equal(0, Val(s))
    End Sub
End Class
