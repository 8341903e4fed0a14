Imports ios = System.IO
Imports xcs = System.Xml.Schema
Imports dsc = System.ComponentModel
Imports sdw = System.Drawing
Imports data = System.Data
Imports oleDB = System.Data.OleDb
Namespace IO
Public Module Excel
    ''' <summary>
    ''' Estrae i valori da una pagina di Excel nel dataset.
    ''' </summary>
    ''' <param name="filename"></param>
    ''' <param name="pagename"></param>
    ''' <param name="commandtext">stringa SQL, se non specificata, verrà eseguita una query sulla tabella con lo stesso nome.</param>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function Read(ByVal filename As String, ByVal pagename As String, Optional ByVal CommandText As String = "", Optional ByVal Provider As String = "Microsoft.Jet.OLEDB.4.0", Optional ByVal ExcelVersion As String = "8.0") As data.DataSet
        ' With the defaults this gives "Provider=Microsoft.Jet.OLEDB.4.0; Data Source= C:\a.xls;
        ' Extended Properties=Excel 8.0;".
        Dim strConn As String = "Provider=" & Provider & "; Data Source= " & filename & "; Extended Properties=Excel " & ExcelVersion & ";"
        Dim objConn As New oleDB.OleDbConnection(strConn)

        objConn.Open()

        If CommandText = String.Empty Then
            ' A sheet is queried as a table named after it plus "$". Removing "]" keeps the name
            ' inside the brackets: "Sheet1" gives SELECT * FROM [Sheet1$].
            CommandText = "SELECT * FROM [" & Replace(pagename, "]", "") & "$]"
        End If

        Dim objCmdSelect As New oleDB.OleDbCommand(CommandText, objConn)
        Dim objAdapter1 As New oleDB.OleDbDataAdapter()

        objAdapter1.SelectCommand = objCmdSelect

        Dim objDataset1 As New data.DataSet()
        objAdapter1.Fill(objDataset1)
        Return objDataset1

    End Function
End Module
End Namespace
