' The codice fiscale of a person, and a pie chart of some numbers saved as a PNG.
Imports System.Drawing
Imports System.Globalization
Imports fenlaVio.Common.Controls

Module Program

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 7 Then
            Console.Error.WriteLine("Usage: fenlaVio.Example SURNAME NAME yyyy-mm-dd M|F TOWNCODE n1,n2,... chart.png")
            Return 1
        End If

        Dim cf As String = FiscalCodeBox.Utility.GetCF(args(0), args(1), Date.Parse(args(2), CultureInfo.InvariantCulture), args(3), args(4))
        Console.WriteLine("Codice fiscale: " & cf & If(FiscalCodeBox.Utility.Check(cf), " (valido)", " (non valido)"))

        Dim colors As Color() = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.Firebrick, Color.Gold}
        Dim serie As New Chart.PointCollection
        For Each value As String In args(5).Split(","c)
            Dim pt As New Chart.Point
            pt.Y = Double.Parse(value, CultureInfo.InvariantCulture)
            pt.Caption = value
            pt.Color = colors(serie.Count Mod colors.Length)
            serie.Add(pt)
        Next

        Dim info As New fenlaVio.Drawing.Chart.CreateGraphics.DrawInfo
        info.Width = 400
        info.Height = 300
        info.Series = New Chart.SerieCollection
        info.Series.Add(serie)
        info.Font = New Font("verdana", 8)
        info.ForeColor = Color.Black
        info.BackColor = Color.LightSteelBlue
        info.BackStyle = New fenlaVio.Drawing.Style.Chart.BackStyle
        info.BorderStyle = New fenlaVio.Drawing.Style.Chart.BorderStyle
        info.LabelStyle = New fenlaVio.Drawing.Style.Chart.LabelStyle
        info.TitleStyle = New fenlaVio.Drawing.Style.Chart.TitleStyle
        info.TitleStyle.Text = "Valori"
        info.DrawStyle = New fenlaVio.Drawing.Style.Chart.DrawStyle
        info.DrawStyle.Gallery = fenlaVio.Drawing.Style.Chart.GalleryType.Pie

        Using bmp As New Bitmap(info.Width, info.Height), gr As Graphics = Graphics.FromImage(bmp)
            fenlaVio.Drawing.Chart.CreateGraphics.GetPie(info, gr)
            bmp.Save(args(6), Imaging.ImageFormat.Png)
        End Using
        Console.WriteLine("Grafico a torta: " & args(6))
        Return 0
    End Function

End Module
