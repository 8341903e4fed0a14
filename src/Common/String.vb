' Removes the first occurrence of a substring, using 1-based classic VB string functions.
Namespace Common
Public Module [String]
    Public Function DeleteSubString(ByVal OriginalString As String, ByVal SubString As String) As String
        Dim iStart As Long
        iStart = InStr(OriginalString, SubString)
        If iStart = 0 Then Return OriginalString
        Dim iEnd As Long
        iEnd = iStart + Len(SubString)
        ' The tail is shifted left over the match. For "abcdef" minus "cd", iStart=3 and iEnd=5,
        ' giving "abefef", which is then trimmed to 6-2=4 chars, "abef".
        Mid(OriginalString, CInt(iStart)) = Mid(OriginalString, CInt(iEnd))
        OriginalString = Left(OriginalString, Len(OriginalString) - Len(SubString))
        Return OriginalString
    End Function
End Module
End Namespace
