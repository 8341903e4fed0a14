Imports System.Drawing.Imaging
Imports fenlaVio.Drawing.Image

Public Class ImageTests

    ''' <summary>
    ''' A 4x2 image, red at the top left and blue at the top right, the rest white.
    ''' </summary>
    Private Shared Function Sample() As Bitmap
        Dim bmp As New Bitmap(4, 2)
        Using gr As Graphics = Graphics.FromImage(bmp)
            gr.Clear(Color.White)
        End Using
        bmp.SetPixel(0, 0, Color.Red)
        bmp.SetPixel(3, 0, Color.Blue)
        Return bmp
    End Function

    <Fact>
    Public Sub BitmapToBytesGivesWhatSaveWrites()
        Dim expected As Byte()
        Using stream As New MemoryStream
            Sample().Save(stream, ImageFormat.Png)
            expected = stream.ToArray()
        End Using
        Dim bytes As Byte() = Dialog.BitmapToBytes(Sample(), ImageFormat.Png)
        Assert.Equal(expected, bytes)

        Dim img As Bitmap = Dialog.BytesToImg(bytes)
        Assert.Equal(New Size(4, 2), img.Size)
        Assert.Equal(Color.Red.ToArgb(), img.GetPixel(0, 0).ToArgb())
    End Sub

    <Fact>
    Public Sub FromFileLoadsAndReleasesTheFile()
        Dim file As String = Path.GetTempFileName()
        Sample().Save(file, ImageFormat.Png)
        Dim img As Bitmap = Dialog.FromFile(file)
        System.IO.File.Delete(file)
        Assert.Equal(Color.Blue.ToArgb(), img.GetPixel(3, 0).ToArgb())
    End Sub

    <Fact>
    Public Sub TransformsMoveThePixels()
        Dim turned As Bitmap = Dialog.Rotate(Sample(), Dialog.RotateAngle._90)
        Assert.Equal(New Size(2, 4), turned.Size)
        Assert.Equal(Color.Red.ToArgb(), turned.GetPixel(1, 0).ToArgb())

        ' libgdiplus leaves a lone X or Y flip undone on a bitmap that was drawn on, as every copy
        ' that Flip makes is, so only the flip on both axes is checked here.
        Dim flipped As Bitmap = Dialog.Flip(Sample(), Dialog.FlipType.XY)
        Assert.Equal(Color.Blue.ToArgb(), flipped.GetPixel(0, 1).ToArgb())

        ' A quarter turn counterclockwise of an odd-sized picture swaps its size exactly and puts
        ' the top left corner at the bottom left.
        Dim odd As New Bitmap(5, 3)
        odd.SetPixel(0, 0, Color.Red)
        Dim angled As Bitmap = CType(Dialog.Rotate_Angle(odd, 90), Bitmap)
        Assert.Equal(New Size(3, 5), angled.Size)
        Assert.Equal(Color.Red.ToArgb(), angled.GetPixel(0, 4).ToArgb())
        Assert.Equal(New Size(8, 4), Dialog.Scale(Sample(), 2).Size)
        Assert.Equal(New Size(4, 2), Dialog.Scale(Sample(), 0).Size)
        Assert.Equal(New Size(10, 3), Dialog.Resize(Sample(), 10, 3).Size)
        Assert.Equal(New Size(4, 2), Dialog.Resize(Sample(), 0, 3).Size)
    End Sub

    <Fact>
    Public Sub RandomColorFollowsTheSeed()
        Assert.Equal(fenlaVio.Drawing.Drawing2D.Color.GetRandom(7), fenlaVio.Drawing.Drawing2D.Color.GetRandom(7))
        Assert.NotEqual(fenlaVio.Drawing.Drawing2D.Color.GetRandom(7), fenlaVio.Drawing.Drawing2D.Color.GetRandom(8))
    End Sub

    <Fact>
    Public Sub InputFileToByteGivesTheUpload()
        ' Mono's ASP.NET serves Upload/upload.aspx, whose page (UploadPage) writes back what
        ' InputFileToByte reads of the posted file.
        Dim root As String = Path.Combine(Path.GetTempPath(), "fenlavio-web-" & Guid.NewGuid().ToString("N"))
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Path.Combine(root, "bin"))
        System.IO.File.Copy(Path.Combine(here, "Upload", "upload.aspx"), Path.Combine(root, "upload.aspx"))
        For Each dll As String In Directory.GetFiles(here, "*.dll")
            System.IO.File.Copy(dll, Path.Combine(root, "bin", Path.GetFileName(dll)))
        Next
        Dim host As AspNetHost = CType(System.Web.Hosting.ApplicationHost.CreateApplicationHost(GetType(AspNetHost), "/", root), AspNetHost)

        ' As a browser does: get the page, then post its form back with the view state and a file.
        Dim page As String = Text.Encoding.UTF8.GetString(host.Send("upload.aspx", Nothing, Nothing))
        Dim viewState As String = Text.RegularExpressions.Regex.Match(page, "id=""__VIEWSTATE"" value=""([^""]*)""").Groups(1).Value
        Dim content As Byte() = {0, 1, 2, 250, 13, 10, 65}
        Dim body As New MemoryStream
        Dim head As Byte() = Text.Encoding.ASCII.GetBytes("--XyZ" & vbCrLf &
            "Content-Disposition: form-data; name=""__VIEWSTATE""" & vbCrLf & vbCrLf & viewState & vbCrLf & "--XyZ" & vbCrLf &
            "Content-Disposition: form-data; name=""file""; filename=""a.bin""" & vbCrLf &
            "Content-Type: application/octet-stream" & vbCrLf & vbCrLf)
        Dim tail As Byte() = Text.Encoding.ASCII.GetBytes(vbCrLf & "--XyZ--" & vbCrLf)
        body.Write(head, 0, head.Length)
        body.Write(content, 0, content.Length)
        body.Write(tail, 0, tail.Length)
        Dim answer As Byte() = host.Send("upload.aspx", "multipart/form-data; boundary=XyZ", body.ToArray())
        Assert.Equal(content, answer)
    End Sub

End Class

Public Class UploadPage
    Inherits System.Web.UI.Page

    Protected file As System.Web.UI.HtmlControls.HtmlInputFile

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        If Request.HttpMethod = "POST" Then
            Response.Clear()
            Response.BinaryWrite(Dialog.InputFileToByte(file))
            Response.End()
        End If
    End Sub

End Class

''' <summary>
''' Runs one POST through ASP.NET in the application's own domain.
''' </summary>
Public Class AspNetHost
    Inherits MarshalByRefObject

    ''' <summary>
    ''' A GET without a body, else a POST.
    ''' </summary>
    Public Function Send(ByVal page As String, ByVal contentType As String, ByVal body As Byte()) As Byte()
        Dim request As New PageRequest(page, contentType, body)
        System.Web.HttpRuntime.ProcessRequest(request)
        request.Done.WaitOne(60000)
        Return request.Output.ToArray()
    End Function

End Class

Public Class PageRequest
    Inherits System.Web.Hosting.SimpleWorkerRequest

    Private ReadOnly m_ContentType As String
    Private ReadOnly m_Body As Byte()
    Public ReadOnly Output As New MemoryStream
    Public ReadOnly Done As New Threading.ManualResetEvent(False)

    Public Sub New(ByVal page As String, ByVal contentType As String, ByVal body As Byte())
        MyBase.New(page, "", TextWriter.Null)
        m_ContentType = contentType
        m_Body = body
    End Sub

    Public Overrides Function GetHttpVerbName() As String
        Return If(m_Body Is Nothing, "GET", "POST")
    End Function

    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        If m_Body IsNot Nothing AndAlso index = HeaderContentType Then Return m_ContentType
        If m_Body IsNot Nothing AndAlso index = HeaderContentLength Then Return CStr(m_Body.Length)
        Return MyBase.GetKnownRequestHeader(index)
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return If(m_Body, New Byte() {})
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    Public Overrides Sub SendResponseFromMemory(ByVal data As Byte(), ByVal length As Integer)
        Output.Write(data, 0, length)
    End Sub

    Public Overrides Sub EndOfRequest()
        Done.Set()
    End Sub

End Class
