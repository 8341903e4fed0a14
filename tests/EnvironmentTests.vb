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

    <Fact>
    Public Sub RegisteredIconIsExtracted()
        Dim ico As String = Path.Combine(Path.GetTempPath(), "fenlavio-test.ico")
        Using icon As New Icon(SystemIcons.Application, 32, 32), stream As New FileStream(ico, FileMode.Create)
            icon.Save(stream)
        End Using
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

    <Fact>
    Public Sub ToggleDesktopBringsBackTheForm()
        Using frm As New Form
            frm.Show()
            Desktop.ToggleDesktop(frm)
            Assert.Equal(FormWindowState.Normal, frm.WindowState)
        End Using
    End Sub

End Class
