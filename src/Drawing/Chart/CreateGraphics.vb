' Draws flat and 3D pie charts onto a caller-supplied Graphics, taking size, data and styles from
' a DrawInfo value. Each public entry paints the background, the title and the border. It then
' draws the slices of the first series, followed by labels (flat pie only), the legend and an
' optional outline. When there are no series it draws a "no data" message instead. Each slice's
' angle is its Y share of the series total times 360, accumulated from 0 degrees. Any exception is
' rethrown as a new Exception that carries only the Italian prefix and the original message text.
Namespace Drawing.Chart
Public Module CreateGraphics

    ''' <summary>
    ''' Value type bundling every input of the drawing routines; it is passed ByVal, so each helper
    ''' gets a copy of the structure, but the Font, series and style objects it points to are
    ''' shared.
    ''' </summary>
    Public Structure DrawInfo
        Public Width As Integer
        Public Height As Integer
        ''' <summary>
        ''' Pie slices, labels and pie legend entries come only from Series(0); the Istogram legend
        ''' walks every collection in it.
        ''' </summary>
        Public Series As Common.Controls.Chart.SerieCollection
        Public Font As Font
        Public ForeColor As System.Drawing.Color
        Public BackColor As System.Drawing.Color
        Public BackStyle As Drawing.Style.Chart.BackStyle
        Public BorderStyle As Drawing.Style.Chart.BorderStyle
        Public GridStyle As Drawing.Style.Chart.GridStyle
        Public LabelStyle As Drawing.Style.Chart.LabelStyle
        Public DrawStyle As Drawing.Style.Chart.DrawStyle
        Public TitleStyle As Drawing.Style.Chart.TitleStyle
    End Structure

    ''' <summary>
    ''' Crea la torta
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GetPie(ByVal Info As DrawInfo, ByRef gr As System.Drawing.Graphics)
        Try
            DrawBackGround(Info, gr)

            DrawTitle(Info, gr)

            DrawBorder(Info, gr)

            ' With no series at all, only the empty-data message is drawn; a first series with no
            ' points draws no slices and no legend rows.
            If Info.Series.Count > 0 Then

                Dim cntTotal As Single = 0
                For Each vPoint As Common.Controls.Chart.Point In Info.Series(0)
                    cntTotal += vPoint.Y
                Next
                ' When every Y is zero, each slice gets a zero sweep instead of 0 / 0.
                If cntTotal = 0 Then cntTotal = 1

                ' Side of the square bounding box, taken from the height left under the title;
                ' e.g. Height 300, title font 20, margins 10 and 10 give 260. The Single result is
                ' rounded when narrowed to Int16.
                Dim widthPie As Int16 = Info.Height - Info.TitleStyle.Font.GetHeight - Info.DrawStyle.MarginStyle.Top - Info.DrawStyle.MarginStyle.Bottom
                Dim heightpie = widthPie
                Dim centerPie As System.Drawing.Point
                ' Despite its name, centerPie is the top-left corner of the bounding rectangle
                ' handed to FillPie, not the pie's centre; with a legend the pie sits at the left
                ' margin so the legend fits on its right.
                centerPie.X = Info.DrawStyle.MarginStyle.Left
                centerPie.Y = Info.TitleStyle.Font.GetHeight + Info.DrawStyle.MarginStyle.Top

                If Not Info.DrawStyle.Legend Then
                    ' Without a legend the pie is centred horizontally, e.g. Width 400 and side
                    ' 260 give X = 70; Y here uses Info.Font rather than the title font.
                    centerPie.X = (Info.Width / 2) - (widthPie / 2)
                    centerPie.Y = Info.Font.GetHeight + Info.DrawStyle.MarginStyle.Top
                End If

                Dim StartAngle As Single = 0
                Dim SweepAngle As Single

                For Each pt As Common.Controls.Chart.Point In Info.Series(0)
                    ' E.g. Y values 1, 1, 2 give a total of 4 and sweeps of 90, 90, 180 starting
                    ' at 0, 90 and 180; GDI+ measures angles clockwise from the positive x axis.
                    SweepAngle = (360 * pt.Y) / cntTotal
                    gr.FillPie(New SolidBrush(pt.Color), centerPie.X, centerPie.Y, widthPie, heightpie, StartAngle, SweepAngle)
                    StartAngle += SweepAngle
                Next

                ' The labels follow all the slices, so no later slice paints over a long label.
                StartAngle = 0
                For Each pt As Common.Controls.Chart.Point In Info.Series(0)
                    SweepAngle = (360 * pt.Y) / cntTotal
                    ' The label is placed at the slice's middle angle, so it needs the same start
                    ' and sweep as the fill pass.
                    DrawLabelPie(Info, pt, centerPie, widthPie, heightpie, StartAngle, SweepAngle, gr)
                    StartAngle += SweepAngle
                Next

                ' Legend columns start right of the pie's right edge (left margin plus side);
                ' DrawLegend does nothing when the legend is off.
                DrawLegend(Info, gr, widthPie + Info.DrawStyle.MarginStyle.Left)

                'bordo torta
                If Info.DrawStyle.PieStyle.Border Then
                    ' Outline over the slice ellipse, one pixel shorter in height.
                    gr.DrawEllipse(New Pen(System.Drawing.Color.Black, 1), centerPie.X, centerPie.Y, widthPie, heightpie - 1)
                End If

            Else
                DrawDataEmpty(Info, gr)
            End If

        Catch ex As Exception
            Throw New Exception("Errore nella creazione dell'immagine: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Crea al torta 3D
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GetPie3D(ByVal Info As DrawInfo, ByRef gr As System.Drawing.Graphics)
        Try
            DrawBackGround(Info, gr)

            DrawTitle(Info, gr)

            DrawBorder(Info, gr)

            If Info.Series.Count > 0 Then

                Dim cntTotal As Single = 0
                For Each vPoint As Common.Controls.Chart.Point In Info.Series(0)
                    cntTotal += vPoint.Y
                Next
                ' When every Y is zero, each slice gets a zero sweep instead of 0 / 0.
                If cntTotal = 0 Then cntTotal = 1

                ' With a legend the ellipse gets half the inner width and a height reduced by the
                ' title, margins, Depth and 10 more pixels; e.g. Width 500 and margins 20 and 20
                ' give 230.
                Dim widthPie As Int16 = ((Info.Width - Info.DrawStyle.MarginStyle.Left - Info.DrawStyle.MarginStyle.Right) / 2)
                Dim heightpie As Int16 = Info.Height - Info.TitleStyle.Font.GetHeight - Info.DrawStyle.MarginStyle.Top - Info.DrawStyle.MarginStyle.Bottom - Info.DrawStyle.PieStyle.Depth - 10
                Dim centerPie As System.Drawing.Point
                centerPie.X = Info.DrawStyle.MarginStyle.Left
                centerPie.Y = Info.TitleStyle.Font.GetHeight + 10

                If Not Info.DrawStyle.Legend Then
                    ' Without a legend the ellipse spans the full inner width, so it is usually
                    ' wider than tall and reads as tilted.
                    widthPie = Info.Width - Info.DrawStyle.MarginStyle.Left - Info.DrawStyle.MarginStyle.Right
                    heightpie = Info.Height - Info.Font.GetHeight - Info.DrawStyle.MarginStyle.Top - Info.DrawStyle.MarginStyle.Bottom - Info.DrawStyle.PieStyle.Depth
                    centerPie.X = Info.DrawStyle.MarginStyle.Left
                    centerPie.Y = Info.Font.GetHeight + Info.DrawStyle.MarginStyle.Top
                End If

                Dim StartAngle As Single = 0
                Dim SweepAngle As Single

                'disegna pie
                ' One HLS_RGB is reused; its Color is reset from each point before darkening, so
                ' darkening never accumulates.
                Dim hls As New HLS_RGB
                ' The bottom, wall and rim passes walk the points backwards, with StartAngle
                ' counting down from 360. Each slice therefore gets the same start angle as in the
                ' forward pass (360 minus its own and later sweeps equals the sum of earlier
                ' sweeps), and earlier slices are painted last.
                StartAngle = 360
                For index As Integer = Info.Series(0).Count - 1 To 0 Step -1
                    Dim pt As Common.Controls.Chart.Point = Info.Series(0).Item(index)

                    SweepAngle = (360 * pt.Y) / cntTotal
                    StartAngle -= SweepAngle
                    ' The bottom face is the same ellipse shifted down by Depth pixels.
                    gr.FillPie(New SolidBrush(pt.Color), centerPie.X, centerPie.Y + Info.DrawStyle.PieStyle.Depth, widthPie, heightpie, StartAngle, SweepAngle)
                Next

                StartAngle = 360
                For index As Integer = Info.Series(0).Count - 1 To 0 Step -1
                    Dim pt As Common.Controls.Chart.Point = Info.Series(0).Item(index)

                    SweepAngle = (360 * pt.Y) / cntTotal
                    StartAngle -= SweepAngle
                    hls.Color = pt.Color
                    hls.DarkenColor(0.8)
                    Dim wallPen As New Pen(hls.Color)
                    ' Depth+1 outlines stacked from Y+Depth up to Y, in the point colour after
                    ' DarkenColor(0.8), build the side wall; a Depth of 0 still draws one outline.
                    For i As Integer = 0 To Info.DrawStyle.PieStyle.Depth
                        gr.DrawPie(wallPen, centerPie.X, centerPie.Y + Info.DrawStyle.PieStyle.Depth - i, widthPie, heightpie, StartAngle, SweepAngle)
                    Next
                    wallPen.Dispose()

                Next
                'disegna pie 3D
                StartAngle = 360
                ' Repeats the wall pass with DrawArc, which strokes only the curved rim and no
                ' radius lines, on top of what the DrawPie pass left.
                For index As Integer = Info.Series(0).Count - 1 To 0 Step -1
                    Dim pt As Common.Controls.Chart.Point = Info.Series(0).Item(index)

                    SweepAngle = (360 * pt.Y) / cntTotal
                    StartAngle -= SweepAngle
                    hls.Color = pt.Color
                    hls.DarkenColor(0.8)
                    Dim wallPen As New Pen(hls.Color)
                    For i As Integer = 0 To Info.DrawStyle.PieStyle.Depth
                        gr.DrawArc(wallPen, centerPie.X, centerPie.Y + Info.DrawStyle.PieStyle.Depth - i, widthPie, heightpie, StartAngle, SweepAngle)
                    Next
                    wallPen.Dispose()

                Next

                ' The top face is drawn last and forward, at the unshifted Y, so it covers the
                ' wall lines inside the ellipse.
                StartAngle = 0
                For Each pt As Common.Controls.Chart.Point In Info.Series(0)

                    SweepAngle = (360 * pt.Y) / cntTotal

                    gr.FillPie(New SolidBrush(pt.Color), centerPie.X, centerPie.Y, widthPie, heightpie, StartAngle, SweepAngle)
                    StartAngle += SweepAngle

                Next

                ' Unlike GetPie, this path draws no slice labels before the legend.
                DrawLegend(Info, gr, widthPie + Info.DrawStyle.MarginStyle.Left)


                'bordo torta
                If Info.DrawStyle.PieStyle.Border Then
                    gr.DrawEllipse(New Pen(System.Drawing.Color.Black, 1), centerPie.X, centerPie.Y, widthPie, heightpie - 1)
                End If

            Else
                DrawDataEmpty(Info, gr)
            End If

        Catch ex As Exception
            Throw New Exception("Errore nella creazione dell'immagine: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Disegna lo sfondo
    ''' </summary>
    ''' <param name="Info"></param>
    ''' <param name="gr"></param>
    ''' <remarks></remarks>
    Private Sub DrawBackGround(ByVal Info As DrawInfo, ByRef gr As System.Drawing.Graphics)
        ' Only the gradient style paints anything; otherwise the Graphics keeps whatever it
        ' already held under the title and border.
        If Info.BackStyle.Gradient Then

            Dim lgBrush As System.Drawing.Drawing2D.LinearGradientBrush
            ' Both ends derive from BackColor, one lightened by 0.5 and one darkened by 0.8; the
            ' gradient's direction comes from LinearGradientMode, so "left" and "right" only name
            ' the two colours.
            Dim hlscolor_right As HLS_RGB = New HLS_RGB(Info.BackColor)
            Dim hlscolor_left As HLS_RGB = New HLS_RGB(Info.BackColor)
            hlscolor_left.LightenColor(0.5)
            hlscolor_right.DarkenColor(0.8)
            ' The gradient covers the whole image; a zero Width or Height makes the
            ' LinearGradientBrush constructor throw, which the callers rewrap.
            Dim rect As New System.Drawing.Rectangle(0, 0, Info.Width, Info.Height)
            lgBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, _
                hlscolor_left.Color, _
                hlscolor_right.Color, _
                Info.BackStyle.LinearGradientMode)
            gr.FillRectangle(lgBrush, rect)
            lgBrush.Dispose()

        End If
    End Sub
    ''' <summary>
    ''' Disegna il Titolo
    ''' </summary>
    ''' <param name="Info"></param>
    ''' <param name="gr"></param>
    ''' <remarks></remarks>
    Private Sub DrawTitle(ByVal Info As DrawInfo, ByRef gr As System.Drawing.Graphics)
        'titolo
        Dim strFormat As New StringFormat

        strFormat.Alignment = StringAlignment.Center
        strFormat.LineAlignment = StringAlignment.Center

        ' A band as wide as the image, starting 5 pixels down and one title-font line high; the
        ' title is centred in it both ways.
        Dim rect As New RectangleF(0, 5, Info.Width, Info.TitleStyle.Font.GetHeight)
        gr.DrawString(Info.TitleStyle.Text, Info.TitleStyle.Font, _
                 New SolidBrush(Info.TitleStyle.Color), rect, strFormat)

    End Sub
    ''' <summary>
    ''' Disegna il bordo
    ''' </summary>
    ''' <param name="Info"></param>
    ''' <param name="gr"></param>
    ''' <remarks></remarks>
    Private Sub DrawBorder(ByVal Info As DrawInfo, ByRef gr As System.Drawing.Graphics)
        ' Insert and Raised swap DimGray and White between the top/left and bottom/right edges. The
        ' far edges use Width-1 and Height-1 to stay inside the image.
        Select Case Info.BorderStyle.Style
            Case Drawing.Format.Border.BorderStyle.Insert
                gr.DrawLine(System.Drawing.Pens.DimGray, 0, 0, Info.Width, 0)
                gr.DrawLine(System.Drawing.Pens.DimGray, 0, 0, 0, Info.Height)
                gr.DrawLine(System.Drawing.Pens.White, Info.Width - 1, 0, Info.Width - 1, Info.Height)
                gr.DrawLine(System.Drawing.Pens.White, 0, Info.Height - 1, Info.Width, Info.Height - 1)
            Case Drawing.Format.Border.BorderStyle.Raised
                gr.DrawLine(System.Drawing.Pens.White, 0, 0, Info.Width, 0)
                gr.DrawLine(System.Drawing.Pens.White, 0, 0, 0, Info.Height)
                gr.DrawLine(System.Drawing.Pens.DimGray, Info.Width - 1, 0, Info.Width - 1, Info.Height)
                gr.DrawLine(System.Drawing.Pens.DimGray, 0, Info.Height - 1, Info.Width, Info.Height - 1)
            ' Only this case uses the configured colour, width and dash style; None draws no border.
            Case Drawing.Format.Border.BorderStyle.Solid
                Dim pen As Pen
                pen = New Pen(Info.BorderStyle.Color, Info.BorderStyle.Width)
                pen.DashStyle = Info.BorderStyle.LineStyle
                pen.Alignment = System.Drawing.Drawing2D.PenAlignment.Inset
                ' The Solid frame is drawn from (1,1) to (Width-1, Height-1), one pixel inside the
                ' bevel lines used by the other styles.
                gr.DrawLine(pen, 1, 1, Info.Width - 1, 1)
                gr.DrawLine(pen, 1, 1, 1, Info.Height - 1)
                gr.DrawLine(pen, Info.Width - 1, 1, Info.Width - 1, Info.Height - 1)
                gr.DrawLine(pen, 1, Info.Height - 1, Info.Width - 1, Info.Height - 1)
        End Select
    End Sub
    ''' <summary>
    ''' Disegna nessun dato da visualizzare
    ''' </summary>
    ''' <param name="Info"></param>
    ''' <param name="gr"></param>
    ''' <remarks></remarks>
    Private Sub DrawDataEmpty(ByVal Info As DrawInfo, ByRef gr As System.Drawing.Graphics)
        'nessun dato
        Dim strFormat As New StringFormat

        strFormat.Alignment = StringAlignment.Center
        strFormat.LineAlignment = StringAlignment.Center

        ' The message is centred in the whole image, using the general font and ForeColor.
        Dim rect As New RectangleF(0, 0, Info.Width, Info.Height)
        gr.DrawString("Nessun dato da visualizzare.", Info.Font, _
                 New SolidBrush(Info.ForeColor), rect, strFormat)
    End Sub
    ''' <summary>
    ''' Disegna la legenda
    ''' </summary>
    ''' <param name="Info"></param>
    ''' <param name="gr"></param>
    ''' <remarks></remarks>
    Private Sub DrawLegend(ByVal Info As DrawInfo, ByRef gr As System.Drawing.Graphics, ByVal RightX As Single)
        'legenda
        If Info.DrawStyle.Legend Then

            Dim cnt As Int16 = 0
            ' The first legend column starts 16 pixels right of RightX, and rows begin 20 pixels
            ' below the title-font height.
            Dim xPos As Int16 = RightX + 16
            Dim yPos As Single = Info.TitleStyle.Font.GetHeight + 20
            ' Keeps the longest text seen so far, by character count, across all columns; its
            ' measured width sets how far the next column moves right.
            Dim totalString As String = ""

            ' Only the Pie and Istogram galleries produce entries; any other gallery value leaves
            ' the legend empty.
            Select Case Info.DrawStyle.Gallery
                Case Drawing.Style.Chart.GalleryType.Pie

                    For Each pt As Common.Controls.Chart.Point In Info.Series(0)
                        ' Each entry is a 12x12 swatch in the point colour, outlined in ForeColor.
                        gr.FillRectangle(New SolidBrush(pt.Color), xPos, yPos, 12, 12)
                        gr.DrawRectangle(New Pen(Info.ForeColor, 1), xPos, yPos, 12, 12)
                        Select Case Info.LabelStyle.Format
                            Case Drawing.Style.Chart.LabelStyle.LabelFormatType.Number
                                ' Text starts 5 pixels right of the swatch and is centred
                                ' vertically on its middle (yPos + 6), using Info.Font's height
                                ' even though the text is drawn with the label font.
                                gr.DrawString(pt.Y, Info.LabelStyle.Font, _
                                    New SolidBrush(Info.ForeColor), xPos + 12 + 5, yPos + 6 - Info.Font.GetHeight / 2)
                                ' IIf keeps the current longest text and takes the new one on ties
                                ' or when it is longer; the Number format compares the digits of
                                ' Y, while other formats compare the caption.
                                totalString = IIf(totalString.Length > pt.Y.ToString.Length, totalString, pt.Y)

                            Case Else
                                gr.DrawString(pt.Caption, Info.LabelStyle.Font, _
                                    New SolidBrush(Info.ForeColor), xPos + 12 + 5, yPos + 6 - Info.Font.GetHeight / 2)
                                totalString = IIf(totalString.Length > pt.Caption.ToString.Length, totalString, pt.Caption)

                        End Select

                        ' Wraps to a new column when the next row would pass the bottom; e.g.
                        ' Height 300, title font 20, Info.Font 15 and bottom margin 10 give rows
                        ' at 40, 67, 94 and so on. The row at 283 is drawn, and then the test (283
                        ' + 24 + 15 - 10 > 300) moves on to a new column.
                        If yPos + 12 + 12 + Info.Font.GetHeight - Info.DrawStyle.MarginStyle.Bottom > Info.Height Then
                            xPos = xPos + (gr.MeasureString(totalString, Info.LabelStyle.Font).Width + 12 + 10)
                            yPos = Info.TitleStyle.Font.GetHeight + 20
                        Else
                            ' Row pitch is the swatch size plus one Info.Font line.
                            yPos += 12 + Info.Font.GetHeight
                        End If

                        cnt += 1
                    Next
                Case Drawing.Style.Chart.GalleryType.Istogram

                    ' Istogram legends list one entry per point collection, using its Name and
                    ' Color. The wrap test here ignores the bottom margin, and a new column
                    ' restarts from Info.Font's height rather than the title font's.
                    For Each pts As Common.Controls.Chart.PointCollection In Info.Series
                        gr.FillRectangle(New SolidBrush(pts.Color), xPos, yPos, 12, 12)
                        gr.DrawRectangle(New Pen(Info.ForeColor, 1), xPos, yPos, 12, 12)
                        gr.DrawString(pts.Name, Info.LabelStyle.Font, _
                            New SolidBrush(Info.ForeColor), xPos + 12 + 5, yPos + 6 - Info.Font.GetHeight / 2)
                        cnt += 1
                        totalString = IIf(totalString.Length > pts.Name.Length, totalString, pts.Name)

                        If yPos + 12 + 12 + Info.Font.GetHeight > Info.Height Then
                            xPos = xPos + (gr.MeasureString(totalString, Info.LabelStyle.Font).Width + 12 + 10)
                            yPos = Info.Font.GetHeight + 20
                        Else
                            yPos += 12 + Info.Font.GetHeight
                        End If
                    Next

            End Select


        End If

    End Sub
    ''' <summary>
    ''' Disegna le etichette della torta
    ''' </summary>
    ''' <param name="Info"></param>
    ''' <param name="point"></param>
    ''' <param name="o"></param>
    ''' <param name="widthPie"></param>
    ''' <param name="heightPie"></param>
    ''' <param name="StartAngle"></param>
    ''' <param name="SweepAngle"></param>
    ''' <param name="gr"></param>
    ''' <remarks></remarks>
    Friend Sub DrawLabelPie(ByVal Info As DrawInfo, ByVal point As Common.Controls.Chart.Point, ByVal o As System.Drawing.Point, ByVal widthPie As Int16, ByVal heightPie As Int16, ByVal StartAngle As Single, ByVal SweepAngle As Single, ByRef gr As System.Drawing.Graphics)
        ' Nothing is drawn when labels are hidden.
        If Info.LabelStyle.Visible Then

            Dim CenterPie As System.Drawing.Point = New System.Drawing.Point
            ' Turns the bounding box's top-left corner into the ellipse centre.
            CenterPie.X = o.X + widthPie / 2
            CenterPie.Y = o.Y + heightPie / 2

            ' GetPointPie halves r again, so labels sit a quarter of the width from the centre,
            ' about halfway to the rim of a round pie.
            Dim r As Single = widthPie / 2
            Dim pt As System.Drawing.Point = GetPointPie(StartAngle + SweepAngle / 2, r, CenterPie)
            Dim rect As RectangleF

            Dim strFormat As New StringFormat

            strFormat.Alignment = StringAlignment.Center
            strFormat.LineAlignment = StringAlignment.Center

            ' The text rectangle is as wide as the whole image and centred on the label point, so
            ' long text is not clipped; it is one label-font line high, centred on pt.Y.
            rect = New RectangleF(pt.X - (Info.Width / 2), pt.Y - Info.LabelStyle.Font.GetHeight / 2, Info.Width, Info.LabelStyle.Font.GetHeight)
            ' Always shows the numeric Y, implicitly converted to text, whatever LabelStyle.Format
            ' says.
            gr.DrawString(point.Y, Info.LabelStyle.Font, _
                     New SolidBrush(Info.LabelStyle.Color), rect, strFormat)

        End If
    End Sub
    ''' <summary>
    ''' Recupera la coordinata della torta
    ''' </summary>
    ''' <param name="angle"></param>
    ''' <param name="r"></param>
    ''' <param name="c"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetPointPie(ByVal angle As Single, ByVal r As Single, ByVal c As System.Drawing.Point) As System.Drawing.Point
        ' Polar-to-screen conversion at radius r/2, with degrees turned into radians. Because
        ' screen Y grows downward, positive angles turn clockwise, the same way FillPie does. E.g.
        ' angle 90, r 130 and centre (200,150) give (200,215).
        Dim p As System.Drawing.Point = New System.Drawing.Point
        ' The Double result is rounded into the Integer field, so tiny values such as Cos(90°)
        ' become 0.
        p.X = (r / 2) * System.Math.Cos((angle * System.Math.PI) / 180)
        p.Y = (r / 2) * System.Math.Sin((angle * System.Math.PI) / 180)

        p.X = c.X + p.X
        p.Y = c.Y + p.Y

        Return p
    End Function

End Module
End Namespace
