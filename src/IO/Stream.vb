' Converts between byte arrays and files, either reading a whole file into memory or writing an
' array out.
Imports System.IO
Namespace IO
Public Module Stream
    Public Function FileinfoToByte(ByVal fileinfo As FileInfo) As Byte()
        Dim str As New FileStream(fileinfo.FullName, FileMode.Open)
        Dim result(CInt(str.Length) - 1) As Byte
        str.Read(result, 0, CInt(str.Length))
        str.Dispose()
        Return result
    End Function
    ''' <summary>
    ''' The default Create mode overwrites an existing file; passing Append adds the bytes to its
    ''' end instead.
    ''' </summary>
    Public Sub BytesToFile(ByVal byteData As Byte(), ByVal FileName As String, Optional ByVal Mode As FileMode = FileMode.Create)
        Dim str As FileStream = New FileStream(FileName, Mode)
        str.Write(byteData, 0, byteData.Length)
        str.Close()
    End Sub

End Module
End Namespace
