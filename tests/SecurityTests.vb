Imports System.Globalization
Imports System.Security.Principal
Imports fenlaVio.Security

Public Class SecurityTests

    ''' <summary>
    ''' The serial of the drive that holds the program, found as License finds it.
    ''' </summary>
    Private Shared Function Serial() As Long
        Dim fso As New Scripting.FileSystemObject
        Dim folder As String = New Microsoft.VisualBasic.ApplicationServices.ApplicationBase().Info.DirectoryPath
        Return fso.GetDrive(fso.GetDriveName(fso.GetAbsolutePathName(folder))).SerialNumber
    End Function

    <Fact>
    Public Sub LicenceRefusesMadeUpKeys()
        Assert.False(License.Check("0", 7))
        Assert.False(License.Check(Nothing, 7))
        Assert.Equal(License.SerialNumber(7), License.SerialNumber(7))
        Assert.NotEqual(License.SerialNumber(7), License.SerialNumber(8))
    End Sub

    <Fact>
    Public Sub HddNumberSplitsTheSerial()
        Dim digits As String = CStr(Serial())
        Dim third As Integer = digits.Length \ 3
        Dim parts As String() = License.GetHddNumber()
        Assert.Equal(5, parts.Length)
        Assert.Equal(digits.Substring(0, 3 * third), parts(0) & parts(1) & parts(2))
        Assert.All(parts.Take(3), Sub(p) Assert.Equal(third, p.Length))
    End Sub

    <Fact>
    Public Sub UserNameWithoutDomain()
        Dim saved As IPrincipal = Threading.Thread.CurrentPrincipal
        Try
            Threading.Thread.CurrentPrincipal = New GenericPrincipal(New GenericIdentity("DOMINIO\mario"), New String() {})
            Assert.Equal("MARIO", User.Name())
        Finally
            Threading.Thread.CurrentPrincipal = saved
        End Try
    End Sub

    <Fact>
    Public Sub FlashCallXml()
        Assert.Equal("<invoke name='play' returntype='xml'><arguments><string>1</string><string>a</string></arguments></invoke>",
                     fenlaVio.Flash.Utility.GetCallFunctionXMLFormat("play", 1, "a"))
        Assert.Equal("<invoke name='a&amp;b' returntype='xml'><arguments><string>&lt;x&gt; l&apos;a</string></arguments></invoke>",
                     fenlaVio.Flash.Utility.GetCallFunctionXMLFormat("a&b", "<x> l'a"))
    End Sub

    <Fact>
    Public Sub SqlDateLiterals()
        Dim saved As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
            Assert.Equal(" #5/6/2020 7.8.9# ", fenlaVio.SQL.QueryFormat.DateTime(New Date(2020, 5, 6, 7, 8, 9)))
            Assert.Equal(" #12/31/2020# ", fenlaVio.SQL.QueryFormat.DateTimeShort(New Date(2020, 12, 31, 7, 8, 9)))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = saved
        End Try
    End Sub

End Class
