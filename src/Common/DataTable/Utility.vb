' Helpers that prepare DataTables for list binding: they insert a placeholder row at the top, copy
' rows column by column, put the same image into every row, and produce Italian month names either
' as a table or from a month number. Each routine works only on the tables and rows passed to it,
' and no state is shared between calls.
Imports System.Drawing.Imaging

Namespace Common.DataTable
Public Module Utility
    ''' <summary>
    ''' The row is inserted at index 0, so the placeholder comes first in any bound list. Both
    ''' column names must exist in DT, or setting the row item throws.
    ''' </summary>
    Public Sub InsertRowEmpty(ByRef DT As System.Data.DataTable, ByVal ValueColumnName As String, ByVal DisplayColumName As String)
        Dim R As DataRow
        R = DT.NewRow()
        R(ValueColumnName) = Constant.Empty.Value
        R(DisplayColumName) = Constant.Empty.Display
        DT.Rows.InsertAt(R, 0)
    End Sub

    ''' <summary>
    ''' This is the same as InsertRowEmpty, but it uses the Constant.All pair, so a list can offer a
    ''' "select all" choice at the top.
    ''' </summary>
    Public Sub InsertRowAll(ByRef DT As System.Data.DataTable, ByVal ValueColumnName As String, ByVal DisplayColumName As String)
        Dim R As DataRow
        R = DT.NewRow()
        R(ValueColumnName) = Constant.All.Value
        R(DisplayColumName) = Constant.All.Display
        DT.Rows.InsertAt(R, 0)
    End Sub

    ''' <summary>
    ''' Columns are matched by the destination column's Caption, looked up by name in each source
    ''' row, so every destination caption must name a source column. New rows are appended after any
    ''' rows already in the destination.
    ''' </summary>
    Public Sub Copy(ByRef source As System.Data.DataTable, ByVal destination As System.Data.DataTable)
        Dim sourceRow As DataRow
        Dim destRow As DataRow
        Dim dc As DataColumn
        For Each sourceRow In source.Rows
            destRow = destination.NewRow()
            For Each dc In destination.Columns
                destRow.Item(dc.Caption) = sourceRow(dc.Caption)
            Next
            destination.Rows.Add(destRow)
        Next
    End Sub

    ''' <summary>
    ''' This iterates the source table's columns, so the destination row must have a column for
    ''' every one of those captions.
    ''' </summary>
    Public Sub CopyRow(ByVal source As DataRow, ByRef destination As DataRow, ByVal sourceTable As System.Data.DataTable)
        Dim dc As DataColumn
        For Each dc In sourceTable.Columns
            destination.Item(dc.Caption) = source(dc.Caption)
        Next
    End Sub

    ''' <summary>
    ''' Twelve rows are added in calendar order and only Name is set, so row index 0 is Gennaio; row
    ''' index + 1 gives the number that GetMonthString expects.
    ''' </summary>
    Public Function GetMonthDataTable() As Data.EntityDataTable
        Dim DT As New Data.EntityDataTable
        Dim R As Data.EntityRow

        R = DT.NewRow
        R.Name = "Gennaio"
        DT.Rows.Add(R)

        R = DT.NewRow
        R.Name = "Febbraio"
        DT.Rows.Add(R)

        R = DT.NewRow
        R.Name = "Marzo"
        DT.Rows.Add(R)

        R = DT.NewRow
        R.Name = "Aprile"
        DT.Rows.Add(R)

        R = DT.NewRow
        R.Name = "Maggio"
        DT.Rows.Add(R)

        R = DT.NewRow
        R.Name = "Giugno"
        DT.Rows.Add(R)

        R = DT.NewRow
        R.Name = "Luglio"
        DT.Rows.Add(R)

        R = DT.NewRow
        R.Name = "Agosto"
        DT.Rows.Add(R)

        R = DT.NewRow
        R.Name = "Settembre"
        DT.Rows.Add(R)

        R = DT.NewRow
        R.Name = "Ottobre"
        DT.Rows.Add(R)

        R = DT.NewRow
        R.Name = "Novembre"
        DT.Rows.Add(R)

        R = DT.NewRow
        R.Name = "Dicembre"
        DT.Rows.Add(R)

        Return DT
    End Function
    ''' <summary>
    ''' Only 1 through 12 map to a name, so 3 returns "Marzo". Any other value, including 0 or 13,
    ''' returns an empty string.
    ''' </summary>
    Public Function GetMonthString(ByVal index As Integer) As String
        Select Case index
            Case 1
                Return "Gennaio"
            Case 2
                Return "Febbraio"
            Case 3
                Return "Marzo"
            Case 4
                Return "Aprile"
            Case 5
                Return "Maggio"
            Case 6
                Return "Giugno"
            Case 7
                Return "Luglio"
            Case 8
                Return "Agosto"
            Case 9
                Return "Settembre"
            Case 10
                Return "Ottobre"
            Case 11
                Return "Novembre"
            Case 12
                Return "Dicembre"
        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' The same array instance is assigned to every row. An empty table is left unchanged.
    ''' </summary>
    Public Sub FillImage(ByRef DT As System.Data.DataTable, ByVal ImageColumnName As String, ByVal imagebyte() As Byte)
        Dim y As Integer
        For y = 0 To DT.Rows.Count - 1
            DT.Rows(y).Item(ImageColumnName) = imagebyte
        Next
    End Sub
    ''' <summary>
    ''' The bitmap is encoded to PNG once, and the bytes are then shared by all rows through the
    ''' byte overload.
    ''' </summary>
    Public Sub FillImage(ByRef DT As System.Data.DataTable, ByVal ImageColumnName As String, ByVal image As Bitmap)
        FillImage(DT, ImageColumnName, Drawing.Image.Dialog.BitmapToBytes(image, ImageFormat.Png))
    End Sub
End Module
End Namespace
