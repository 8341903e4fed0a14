Imports fenlaVio.Security

Public Class SecurityTests

    <Fact>
    Public Sub HddNumber()
        Dim serial As String = CStr(New Scripting.FileSystemObject().GetDrive("/").SerialNumber)
        Dim parts As String() = License.GetHddNumber()
        Console.WriteLine(serial & " " & String.Join("|", parts))
        Assert.Equal(5, parts.Length)
    End Sub

End Class
