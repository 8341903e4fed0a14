' Keeps a log table backed by one XML file. The constructor loads that file into the table when
' the file exists. Each insert or clear rewrites the whole table to the same path. GetLog hands
' out the live table itself.
Imports Microsoft.VisualBasic
Namespace IO.Log
Public Class LogInfo
    Dim m_FullName As String  'Percorso completo del file
    Dim m_DT As Data.DataLogDataTable
    Public Sub New(ByVal FullName As String)
        m_FullName = FullName
        Read()
    End Sub
    Private Sub Read()
        If IsNothing(m_DT) Then
            m_DT = New Data.DataLogDataTable
        End If
        If System.IO.File.Exists(m_FullName) Then
            m_DT.ReadXml(m_FullName)
        End If
    End Sub
    Private Sub Write()
        m_DT.WriteXml(m_FullName)
    End Sub
    Public Sub InsertLog(ByVal Name As String, ByVal [Object] As String, ByVal Description As String, ByVal Image As Byte(), ByVal LogDate As Date)
        Dim Row As Data.DataLogRow = CType(m_DT.NewRow(), Data.DataLogRow)
        Row.Description = Description
        Row.LogDate = LogDate
        Row.LogImage = Image
        Row.LogName = Name
        Row.LogObject = [Object]
        m_DT.Rows.Add(Row)
        ' Saves after every insert, so each call rewrites the full file, including all earlier
        ' rows.
        Write()
    End Sub

    Public Function GetLog() As Data.DataLogDataTable
        Return m_DT
    End Function
    Public Sub Clear()
        m_DT.Rows.Clear()
        Write()
    End Sub
End Class
End Namespace
