Imports Microsoft.Win32
Imports fenlaVio.Environment

Public Class EnvironmentTests

    <Fact>
    Public Sub DialogOpensEachApplet()
        Dim log As String = Path.GetTempFileName()
        System.Environment.SetEnvironmentVariable("FENLAVIO_APPLET_LOG", log)
        Dim dlg As New Dialog
        Dim opens As Action() = {AddressOf dlg.IEProperty, AddressOf dlg.PowerCfg, AddressOf dlg.ControlPanel,
            AddressOf dlg.AddRemoveApplication, AddressOf dlg.AudioCfg, AddressOf dlg.MouseCfg,
            AddressOf dlg.InternationalOptions, AddressOf dlg.DesktopCfg, AddressOf dlg.SystemProperties,
            AddressOf dlg.TimeDateCfg}
        Dim expected As String() = {"inetcpl.cpl", "powercfg.cpl", "CONTROL.EXE", "APPWIZ.CPL", "mmsys.cpl",
            "main.cpl", "intl.cpl", "desk.cpl", "sysdm.cpl", "timedate.cpl"}
        For i As Integer = 0 To opens.Length - 1
            opens(i)()
            Dim deadline As Date = Date.Now.AddSeconds(10)
            Do While File.ReadAllLines(log).Length <= i AndAlso Date.Now < deadline
                Threading.Thread.Sleep(50)
            Loop
            Assert.Equal(expected(i), File.ReadAllLines(log).Last())
        Next
    End Sub

    ''' <summary>
    ''' Writes an .ico file that holds the images of the given icons: each is saved alone (a 22-byte
    ''' header, then its image) and the images are joined under one directory.
    ''' </summary>
    Private Shared Sub SaveIcons(ByVal file As String, ByVal ParamArray icons As Icon())
        Dim images As New List(Of Byte())
        For Each icon As Icon In icons
            Using stream As New MemoryStream
                icon.Save(stream)
                images.Add(stream.ToArray())
            End Using
        Next
        Using writer As New BinaryWriter(New FileStream(file, FileMode.Create))
            writer.Write(New Byte() {0, 0, 1, 0})
            writer.Write(CShort(images.Count))
            Dim offset As Integer = 6 + 16 * images.Count
            For Each image As Byte() In images
                writer.Write(image, 6, 12)
                writer.Write(offset)
                offset += image.Length - 22
            Next
            For Each image As Byte() In images
                writer.Write(image, 22, image.Length - 22)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub RegisteredIconIsExtracted()
        ' An .ico file of a 16x16 and a 32x32 image is one icon, given at the large size.
        Dim ico As String = Path.Combine(Path.GetTempPath(), "fenlavio-test.ico")
        SaveIcons(ico, Icon.FromHandle(New Bitmap(16, 16).GetHicon()), New Icon(SystemIcons.Application, 32, 32))
        ' Mono's registry writes a key's values to its files when the key is closed.
        Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey(".fenlaviotest")
            key.SetValue("", "fenlaviotest.file")
        End Using
        Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey("fenlaviotest.file\DefaultIcon")
            key.SetValue("", """" & ico & """,0")
        End Using
        Try
            Dim icons As Hashtable = RegisteredFile.GetFileTypeAndIcon()
            Assert.Equal(ico & ",0", icons(".fenlaviotest"))
        Finally
            Registry.ClassesRoot.DeleteSubKeyTree(".fenlaviotest")
            Registry.ClassesRoot.DeleteSubKeyTree("fenlaviotest.file")
        End Try

        Assert.Equal(New IntPtr(1), RegisteredFile.ExtractIcon(0, ico, -1))
        Assert.Equal(32, Icon.FromHandle(RegisteredFile.ExtractIcon(0, ico, 0)).Width)
        Assert.Equal(IntPtr.Zero, RegisteredFile.ExtractIcon(0, ico, 1))
    End Sub

    ''' <summary>
    ''' Lets the window manager and the forms handle their X events for a while.
    ''' </summary>
    Private Shared Sub Pump(ByVal milliseconds As Integer)
        Dim deadline As Date = Date.Now.AddMilliseconds(milliseconds)
        Do While Date.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub ToggleDesktopBringsBackTheForm()
        ' Under Xvfb only a window manager (jwm here) really minimizes a window.
        Dim wm As Process = Process.Start("jwm")
        Try
            Pump(1000)
            Using frm As New Form, other As New Form
                frm.Show()
                other.Show()
                Pump(500)
                Desktop.ToggleDesktop(frm)
                Pump(1000)
                Assert.Equal(FormWindowState.Minimized, other.WindowState)
                Assert.Equal(FormWindowState.Normal, frm.WindowState)
            End Using
        Finally
            Process.GetProcessById(wm.Id).Kill()
        End Try
    End Sub

End Class
