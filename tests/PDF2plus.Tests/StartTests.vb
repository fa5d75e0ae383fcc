''' <summary>
''' Checks what start-up leaves behind: values read from the settings file, and the index and card
''' databases opened so that card lookups work.
''' </summary>
<Collection("App")>
Public Class StartTests
    <Fact>
    Public Sub MainReadsTheSettingsFile()
        Assert.Equal(1.5406F, pUDefWlength)
        Assert.Equal(567.0, CDbl(pMargin), 3)
        ' The line that "New Default" writes back keeps millimetres.
        Assert.Equal("#Margin = 10", txtConfig(3))
    End Sub

    <Fact>
    Public Sub IndexAndCardDatabasesAreOpenBehindTheLicence()
        Dim seen = Answer(Sub() Assert.Equal(3S, PdfSeek("000019999", 1, 1)))
        Assert.Equal({"00-001-9999 : Invalid number!"}, seen.ToArray)
        ' CardRad reads the card named in pPIDNum, so the number is set first.
        pPIDNum = "000010001"
        Dim rad As String = "", lambda As String = "", lower As String = ""
        CardRad(rad, lambda, lower)
        Assert.Equal("1.54060", lambda)
    End Sub
End Class
