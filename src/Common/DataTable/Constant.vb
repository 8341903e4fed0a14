Namespace Common.DataTable
''' <summary>
''' The rows that InsertRowEmpty and InsertRowAll put on top of a lookup table; their values are
''' negative, so no row of an auto-increment Short id uses them.
''' </summary>
Public Module Constant
    Public Class Empty
        Public Const Value As Short = -1
        Public Const Display As String = ""
    End Class
    Public Class All
        Public Const Value As Short = -2
        Public Const Display As String = "Tutti"
    End Class
End Module
End Namespace
