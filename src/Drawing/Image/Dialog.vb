Imports System.IO
Imports System.Drawing.Imaging

Namespace Drawing.Image
Public Module Dialog

    Public Enum RotateAngle
        _0 = 0
        _90 = 90
        _180 = 180
        _270 = 270
    End Enum

    Public Enum FlipType
        None = 0
        X = 1
        XY = 2
        Y = 3
    End Enum

    ''' <summary>
    ''' Returns a Bitmap copy so the file is released: Image.FromFile keeps the file locked until
    ''' that image is disposed.
    ''' </summary>
    Public Function FromFile(ByVal imagePath As String) As System.Drawing.Image
        '-----------------------------------------------------------
        ' PURPOSE: Load a picture file from disk into a Bitmap
        '-----------------------------------------------------------
        Dim Original As System.Drawing.Image

        Original = System.Drawing.Image.FromFile(imagePath)

        ' Make a new bitmap from the picture.
        Dim new_bm As New System.Drawing.Bitmap(Original)

        ' Release the original image.
        Original.Dispose()
        Original = Nothing

        ' Return the Bitmap.
        Return new_bm
    End Function

    Function InputFileToByte(ByVal HtmlInputFile As Web.UI.HtmlControls.HtmlInputFile) As Byte()
        Dim bmpBytes() As Byte
        ' ReadBytes reads until it has ContentLength bytes, as one Read may return fewer.
        bmpBytes = New BinaryReader(HtmlInputFile.PostedFile.InputStream).ReadBytes(HtmlInputFile.PostedFile.ContentLength)
        Return bmpBytes
    End Function

    ''' <summary>
    ''' The passed bitmap is disposed here, so the caller must not use it after this call.
    ''' </summary>
    Function BitmapToBytes(ByVal bmp As Bitmap, ByVal format As ImageFormat) As Byte()
        Dim stream As MemoryStream = New MemoryStream()
        bmp.Save(stream, format)
        BitmapToBytes = stream.ToArray()
        bmp.Dispose()
        stream.Close()
    End Function

    Function BytesToImg(ByVal bmpBytes As Byte()) As System.Drawing.Image
        ' The stream stays open because Image.FromStream needs its source stream for the whole
        ' life of the image.
        Dim stream As MemoryStream = New MemoryStream(bmpBytes)
        BytesToImg = System.Drawing.Image.FromStream(stream)
    End Function

    ''' <summary>
    ''' Works on a copy, so the input image is never changed. RotateAngle._0 returns an unrotated
    ''' copy.
    ''' </summary>
    Public Function Rotate(ByVal image As System.Drawing.Image, ByVal angle As RotateAngle) As System.Drawing.Image

        ' Make a Bitmap with the image.
        Dim bm As New System.Drawing.Bitmap(image)
        ' Rotate.

        Select Case angle
            Case RotateAngle._0
                bm.RotateFlip(System.Drawing.RotateFlipType.RotateNoneFlipNone)
            Case RotateAngle._90
                bm.RotateFlip(System.Drawing.RotateFlipType.Rotate90FlipNone)
            Case RotateAngle._180
                bm.RotateFlip(System.Drawing.RotateFlipType.Rotate180FlipNone)
            Case RotateAngle._270
                bm.RotateFlip(System.Drawing.RotateFlipType.Rotate270FlipNone)
        End Select

        ' Return the result.
        Return bm
    End Function

    ''' <summary>
    ''' Angle is in degrees. Positive angles turn the picture counterclockwise on screen, the
    ''' opposite way to Rotate.
    ''' </summary>
    Public Function Rotate_Angle(ByVal image As System.Drawing.Image, ByVal angle As Single) As System.Drawing.Image
        Dim bm As New System.Drawing.Bitmap(image)
        ' Study the bounding box.
        Dim wid As Single = bm.Width
        Dim hgt As Single = bm.Height
        ' PointF keeps the half-pixel centre of an odd width or height.
        Dim corners(3) As System.Drawing.PointF
        corners(0) = New System.Drawing.PointF(0, 0)
        corners(1) = New System.Drawing.PointF(wid, 0)
        corners(2) = New System.Drawing.PointF(0, hgt)
        corners(3) = New System.Drawing.PointF(wid, hgt)

        ' Translate to center the bounding box at the origin.
        Dim cx As Single = wid / 2
        Dim cy As Single = hgt / 2
        Dim i As Long
        For i = 0 To 3
            corners(i).X -= cx
            corners(i).Y -= cy
        Next i

        ' Rotate.
        Dim theta As Single = angle * Math.PI / 180.0
        Dim sin_theta As Single = Math.Sin(theta)
        Dim cos_theta As Single = Math.Cos(theta)
        Dim X As Single
        Dim Y As Single
        For i = 0 To 3
            X = corners(i).X
            Y = corners(i).Y
            ' With this sign order, (1, 0) maps to (0, -1), and Y grows downward.
            corners(i).X = X * cos_theta + Y * sin_theta
            corners(i).Y = -X * sin_theta + Y * cos_theta
        Next i

        ' Translate so X >= 0 and Y >= 0 for all corners.
        Dim xmin As Single = corners(0).X
        Dim ymin As Single = corners(0).Y
        For i = 1 To 3
            If xmin > corners(i).X Then xmin = corners(i).X
            If ymin > corners(i).Y Then ymin = corners(i).Y
        Next i
        For i = 0 To 3
            corners(i).X -= xmin
            corners(i).Y -= ymin
        Next i

        ' Create the result Bitmap.
        Dim new_bm As New System.Drawing.Bitmap( _
            CInt(-2 * xmin), CInt(-2 * ymin))
        Dim gr As System.Drawing.Graphics
        gr = System.Drawing.Graphics.FromImage(new_bm)

        ' Draw the result onto the output Bitmap.
        ReDim Preserve corners(2)
        gr.DrawImage(bm, corners)
        gr.Dispose()
        bm.Dispose()

        ' Return the result.
        Return new_bm
    End Function

    ''' <summary>
    ''' A factor of zero or less returns an unscaled copy. For example, 200x100 at 0.5 gives 100x50.
    ''' </summary>
    Public Function Scale(ByVal image As System.Drawing.Image, ByVal scale_factor As Single) As System.Drawing.Image
        Dim orig_bm As New System.Drawing.Bitmap(image)

        ' Scale if necessary.
        If scale_factor > 0 Then
            ' Make a Bitmap for the result.
            Dim new_bm As New System.Drawing.Bitmap( _
                CInt(orig_bm.Width * scale_factor), _
                CInt(orig_bm.Height * scale_factor))

            ' Create the result Bitmap.
            Dim gr As System.Drawing.Graphics
            gr = System.Drawing.Graphics.FromImage(new_bm)

            ' Draw the result onto the output Bitmap.
            gr.DrawImage(orig_bm, 0, 0, new_bm.Width + 1, new_bm.Height + 1)
            gr.Dispose()
            orig_bm.Dispose()

            ' Return the result.
            Return new_bm
        Else
            ' Return the result.
            Return orig_bm
        End If
    End Function

    ''' <summary>
    ''' Aspect ratio is not kept. If either size is zero or less, an unresized copy is returned.
    ''' </summary>
    Public Function Resize(ByVal image As System.Drawing.Image, ByVal width As Integer, ByVal height As Integer) As System.Drawing.Image
        Dim orig_bm As New System.Drawing.Bitmap(image)

        ' Scale if necessary.
        If width > 0 AndAlso height > 0 Then
            ' Make a Bitmap for the result.
            Dim new_bm As New System.Drawing.Bitmap( _
                width, _
                height)

            ' Create the result Bitmap.
            Dim gr As System.Drawing.Graphics
            gr = System.Drawing.Graphics.FromImage(new_bm)

            ' Draw the result onto the output Bitmap.
            gr.DrawImage(orig_bm, 0, 0, new_bm.Width + 1, new_bm.Height + 1)
            gr.Dispose()
            orig_bm.Dispose()

            ' Return the result.
            Return new_bm
        Else
            ' Return the result.
            Return orig_bm
        End If
    End Function


    ''' <summary>
    ''' Works on a copy, so the input image is never changed.
    ''' </summary>
    Public Function Flip(ByVal image As System.Drawing.Image, ByVal rotation As FlipType) As System.Drawing.Image
        Dim bm As New System.Drawing.Bitmap(image)
        Select Case rotation
            Case FlipType.None
                bm.RotateFlip(System.Drawing.RotateFlipType.RotateNoneFlipNone)
            Case FlipType.X
                bm.RotateFlip(System.Drawing.RotateFlipType.RotateNoneFlipX)
            Case FlipType.XY
                ' A half turn is the same as flipping on both axes.
                bm.RotateFlip(System.Drawing.RotateFlipType.Rotate180FlipNone)
            Case FlipType.Y
                ' A half turn plus a horizontal flip is the same as a vertical flip.
                bm.RotateFlip(System.Drawing.RotateFlipType.Rotate180FlipX)
        End Select

        ' Return the result.
        Return bm
    End Function


End Module
End Namespace
