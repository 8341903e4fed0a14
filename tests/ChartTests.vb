Imports fenlaVio.Common.Controls.Chart
Imports fenlaVio.Drawing.Chart

Public Class ChartTests

    <Fact>
    Public Sub HlsDarkensAndLightens()
        Dim hls As New HLS_RGB(Color.FromArgb(200, 255, 0, 0))
        hls.DarkenColor(0.8)
        Assert.Equal(Color.FromArgb(200, 204, 0, 0), hls.Color)
        hls = New HLS_RGB(Color.FromArgb(255, 0, 0))
        hls.LightenColor(0.5)
        Assert.Equal(Color.FromArgb(255, 255, 128, 128), hls.Color)
    End Sub

End Class
