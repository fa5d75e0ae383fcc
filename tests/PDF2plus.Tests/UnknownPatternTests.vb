''' <summary>
''' The unknown pattern's window (frmUser) is WPF here. Its chart routine runs: subChartLPic on
''' "Unknown" with the peaks as frmUser's Update leaves them (wUs, in d or 2θ, at gUlambda, no cards).
''' </summary>
<Collection("App")>
Public Class UnknownPatternTests
    <Fact>
    Public Sub ChartTakesThePeaksInDOrTwoTheta()
        gGraphCnt = 0 : gUlambda = 0.7093F
        wUs = {New wUser With {.wUDsp = 3.0F, .wUIts = 100}, New wUser With {.wUDsp = 2.0F, .wUIts = 40}}
        wUsNo = 1
        Try
            Using pic As New PictureBox With {.Size = New Drawing.Size(400, 180)}
                For Each unit As Short In {0S, 1S}
                    wUdsp2th = unit
                    Assert.Empty(Answer(Sub() subChartLPic(pic, "Unknown", 600, 400, 5800, 7850)))
                    Assert.NotNull(pic.Image)
                    Assert.Equal(If(unit = 0, 2 * Math.Asin(0.7093 / 6) * 180 / Math.PI, 3.0), gCInfo(1).tth, 3)
                    Assert.Equal(If(unit = 0, 3.0, 0.7093 / 2 / Math.Sin(1.5 * Math.PI / 180)), gCInfo(1).dsp, 3)
                Next
            End Using
        Finally
            gUlambda = 0 : wUdsp2th = 0 : wUsNo = -1 : ReDim wUs(0)
        End Try
    End Sub
End Class
