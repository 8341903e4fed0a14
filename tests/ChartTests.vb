Imports fenlaVio.Common.Controls.Chart
Imports fenlaVio.Drawing.Chart
Imports fenlaVio.Drawing.Format
Imports ChartStyle = fenlaVio.Drawing.Style.Chart

Public Class ChartTests

    Private Shared ReadOnly Colors As Color() = {Color.Red, Color.Lime, Color.Blue}

    ''' <summary>
    ''' A 400x300 pie of the values 1, 1 and 2, so the slices take 0-90, 90-180 and 180-360 degrees.
    ''' </summary>
    Private Shared Function Info(ByVal ParamArray values As Double()) As CreateGraphics.DrawInfo
        Dim result As New CreateGraphics.DrawInfo
        result.Width = 400
        result.Height = 300
        result.Series = New SerieCollection
        If values.Length > 0 Then
            Dim serie As New PointCollection
            For i As Integer = 0 To values.Length - 1
                Dim pt As New Point
                pt.Y = values(i)
                pt.Color = Colors(i)
                pt.Caption = "P" & i
                serie.Add(pt)
            Next
            result.Series.Add(serie)
        End If
        result.Font = New Font("verdana", 8)
        result.ForeColor = Color.Black
        result.BackColor = Color.Gray
        result.BackStyle = New ChartStyle.BackStyle
        result.BorderStyle = New ChartStyle.BorderStyle
        result.LabelStyle = New ChartStyle.LabelStyle
        result.LabelStyle.Visible = False
        result.TitleStyle = New ChartStyle.TitleStyle
        result.DrawStyle = New ChartStyle.DrawStyle
        result.DrawStyle.Gallery = ChartStyle.GalleryType.Pie
        Return result
    End Function

    Private Shared Function Draw(ByVal info As CreateGraphics.DrawInfo, ByVal pie3D As Boolean) As Bitmap
        Dim bmp As New Bitmap(info.Width, info.Height)
        Using gr As Graphics = Graphics.FromImage(bmp)
            If pie3D Then
                CreateGraphics.GetPie3D(info, gr)
            Else
                CreateGraphics.GetPie(info, gr)
            End If
        End Using
        Return bmp
    End Function

    Private Shared Function At(ByVal bmp As Bitmap, ByVal x As Double, ByVal y As Double) As Integer
        Return bmp.GetPixel(CInt(x), CInt(y)).ToArgb()
    End Function

    ''' <summary>
    ''' The legend's swatches stand right of the pie, where the background is a gradient.
    ''' </summary>
    Private Shared Sub AssertLegend(ByVal bmp As Bitmap, ByVal fromX As Integer)
        For Each c As Color In Colors
            Dim count As Integer = 0
            For x As Integer = fromX To bmp.Width - 1
                For y As Integer = 0 To bmp.Height - 1
                    If bmp.GetPixel(x, y).ToArgb() = c.ToArgb() Then count += 1
                Next
            Next
            Assert.InRange(count, 100, 144)
        Next
    End Sub

    <Fact>
    Public Sub GetPieDrawsSlicesAndLegend()
        Dim data As CreateGraphics.DrawInfo = Info(1, 1, 2)
        Dim bmp As Bitmap = Draw(data, False)
        Dim d As Integer = CShort(data.Height - data.TitleStyle.Font.GetHeight - 20)
        Dim cx As Double = 10 + d / 2, cy As Double = data.TitleStyle.Font.GetHeight + 10 + d / 2
        Assert.Equal(Color.Red.ToArgb(), At(bmp, cx + d / 5, cy + d / 5))
        Assert.Equal(Color.Lime.ToArgb(), At(bmp, cx - d / 5, cy + d / 5))
        Assert.Equal(Color.Blue.ToArgb(), At(bmp, cx, cy - d / 3))
        AssertLegend(bmp, d + 12)
        ' The default border is Insert: dark on the top and left edges.
        Assert.Equal(Color.DimGray.ToArgb(), At(bmp, 0, 150))

        data.BorderStyle.Style = Border.BorderStyle.Raised
        data.DrawStyle.Legend = False
        bmp = Draw(data, False)
        Assert.Equal(Color.White.ToArgb(), At(bmp, 0, 150))
        ' Without a legend the pie is centred.
        Assert.Equal(Color.Blue.ToArgb(), At(bmp, 200, data.Font.GetHeight + 10 + d / 6))

        ' Solid draws the configured border; None draws none at all.
        data.BorderStyle.Color = Color.Yellow
        data.BorderStyle.Style = Border.BorderStyle.Solid
        Assert.Equal(Color.Yellow.ToArgb(), At(Draw(data, False), 1, 150))
        data.BorderStyle.Style = Border.BorderStyle.None
        bmp = Draw(data, False)
        For Each edge As Integer In {0, 1}
            Assert.DoesNotContain(At(bmp, edge, 150), {Color.Yellow.ToArgb(), Color.DimGray.ToArgb(), Color.White.ToArgb()})
        Next
    End Sub

    <Fact>
    Public Sub GetPie3DDrawsTopWallAndLegend()
        Dim data As CreateGraphics.DrawInfo = Info(1, 1, 2)
        Dim bmp As Bitmap = Draw(data, True)
        Dim w As Integer = 190
        Dim h As Integer = CShort(data.Height - data.TitleStyle.Font.GetHeight - 20 - 16 - 10)
        Dim cx As Double = 10 + w / 2, cy As Double = data.TitleStyle.Font.GetHeight + 10 + h / 2
        Assert.Equal(Color.Red.ToArgb(), At(bmp, cx + w / 6, cy + h / 6))
        Assert.Equal(Color.Lime.ToArgb(), At(bmp, cx - w / 6, cy + h / 6))
        Assert.Equal(Color.Blue.ToArgb(), At(bmp, cx, cy - h / 4))
        ' Below the top face, the wall of the first slice is its colour darkened to 80%.
        Dim wall As New HLS_RGB(Color.Red)
        wall.DarkenColor(0.8)
        Assert.Equal(wall.Color.ToArgb(), At(bmp, cx + w / 8, cy + h / 2 + 8))
        AssertLegend(bmp, w + 12)
    End Sub

    <Fact>
    Public Sub EmptySeriesDrawsNoData()
        For Each pie3D As Boolean In {False, True}
            Dim data As CreateGraphics.DrawInfo = Info()
            data.BackColor = Color.White
            Dim bmp As Bitmap = Draw(data, pie3D)
            Dim dark As Integer = 0
            For x As Integer = 100 To 300
                For y As Integer = 140 To 160
                    If bmp.GetPixel(x, y).A = 255 AndAlso bmp.GetPixel(x, y).R < 100 Then dark += 1
                Next
            Next
            Assert.True(dark > 20)
        Next
    End Sub

    <Fact>
    Public Sub ZeroValuesDrawOnlyTheLegend()
        For Each pie3D As Boolean In {False, True}
            AssertLegend(Draw(Info(0, 0, 0), pie3D), 202)
        Next
    End Sub

    <Fact>
    Public Sub HlsDarkensAndLightens()
        Dim hls As New HLS_RGB(Color.FromArgb(200, 255, 0, 0))
        hls.DarkenColor(0.8)
        Assert.Equal(Color.FromArgb(200, 204, 0, 0), hls.Color)
        hls = New HLS_RGB(Color.FromArgb(255, 0, 0))
        hls.LightenColor(0.5)
        Assert.Equal(Color.FromArgb(255, 255, 128, 128), hls.Color)
        hls.Color = Color.FromArgb(40, 40, 40)
        hls.LightenColor(1)
        Assert.Equal(Color.White.ToArgb(), hls.Color.ToArgb())
    End Sub

    <Fact>
    Public Sub DrawStyleRules()
        Dim style As New ChartStyle.DrawStyle
        Dim inits As New List(Of Boolean)
        AddHandler style.Refresh, Sub(init) inits.Add(init)

        style.Gallery = ChartStyle.GalleryType.Pie
        Assert.Equal(10.0F, style.MarginStyle.All)
        Assert.Equal(CShort(255), style.Alpha)
        Assert.True(inits.Last())
        Assert.True(inits.Take(inits.Count - 1).All(Function(i) Not i))

        style.Alpha = 300
        Assert.Equal(CShort(255), style.Alpha)
        style.Alpha = -5
        Assert.Equal(CShort(0), style.Alpha)
        Assert.False(style.IstogramStyle.Gradient)
        style.IstogramStyle.LinearGradientMode = Drawing2D.LinearGradientMode.Vertical
        Assert.True(style.IstogramStyle.Gradient)

        style.Gallery = ChartStyle.GalleryType.Trend
        Assert.Equal(CShort(0), style.Alpha)
        style.Gallery = ChartStyle.GalleryType.Istogram
        Assert.Equal(CShort(100), style.Alpha)
        Assert.Equal(-1.0F, style.MarginStyle.All)

        inits.Clear()
        style.MarginStyle.Top = 3
        style.PieStyle.Depth = 4
        Assert.Equal({False, False}, inits.ToArray())
    End Sub

    <Fact>
    Public Sub StylesForThePropertyGrid()
        Dim margin As New fenlaVio.Drawing.Style.BarCodePicture.MarginStyle
        Assert.IsType(Of System.ComponentModel.ExpandableObjectConverter)(System.ComponentModel.TypeDescriptor.GetConverter(margin))
        Dim refreshed As Integer = 0
        AddHandler margin.Refresh, Sub() refreshed += 1
        margin.All = 4
        Assert.Equal("4;4;4;4", margin.ToString())
        margin.Left = 2
        Assert.Equal(-1.0F, margin.All)
        Assert.Equal(3, refreshed)
    End Sub

End Class
