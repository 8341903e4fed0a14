Imports System.Runtime.InteropServices
Imports System.Text

Namespace Environment
''' <summary>
''' Legge il contenuto della Cronologia.
''' </summary>
''' <remarks></remarks>
Public Class History
    ''' <summary>
    ''' Lettura di un file INI.
    ''' </summary>
    ''' <param name="AppName"></param>
    ''' <param name="KeyName"></param>
    ''' <param name="DefaultValue"></param>
    ''' <param name="ReturnedString"></param>
    ''' <param name="BufferSize"></param>
    ''' <param name="FileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal AppName As String, ByVal KeyName As String, ByVal DefaultValue As String, ByVal ReturnedString As StringBuilder, ByVal BufferSize As Integer, ByVal FileName As String) As Integer

    ''' <summary>
    ''' Holds the root nodes of the History folder, with subfolders nested beneath them.
    ''' </summary>
    Private m_items As List(Of TreeNode)

    ''' <summary>
    ''' Restituisce l'elenco delle Cronologia.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Items() As List(Of TreeNode)
        Get
            Return Me.m_items
        End Get
    End Property

    ''' <summary>
    ''' Crea una nuova istanza dell'oggetto <see cref="History"/>.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Created before Load starts, because Load adds root-level nodes straight into it.
        Me.m_items = New List(Of TreeNode)

        ' Carico il contenuto
        Load(System.Environment.GetFolderPath(System.Environment.SpecialFolder.History), Nothing)
    End Sub

    ''' <summary>
    ''' Carica i Cronologia.
    ''' </summary>
    ''' <param name="path">Percorso.</param>
    ''' <param name="item_parent">Elemento parent.</param>
    ''' <remarks></remarks>
    Private Sub Load(ByVal path As String, ByVal item_parent As TreeNode)
        Dim _dir_cronologia As System.IO.DirectoryInfo
        Dim _item As TreeNode
        Dim _url As String

        ' Creo l'oggetto DirectoryInfo
        _dir_cronologia = New System.IO.DirectoryInfo(path)

        ' Subfolders are walked before the .url files of the same folder. Any IO error while
        ' enumerating propagates out of the constructor.
        With _dir_cronologia
            ' Ciclo sulle cartelle
            For Each _sub As System.IO.DirectoryInfo In .GetDirectories
                ' Creo l'elemento
                _item = New TreeNode(_sub.Name)

                ' A Nothing parent means the top level of the History folder.
                If IsNothing(item_parent) Then
                    ' Aggiungo al Treeview
                    Me.m_items.Add(_item)
                Else
                    ' Aggiungo come nodo figlio
                    item_parent.Nodes.Add(_item)
                End If

                ' Eseguo il ciclo
                Load(_sub.FullName, _item)
            Next

            ' Ciclo sui file
            For Each _file As System.IO.FileInfo In .GetFiles("*.url")
                ' Leggo il contenuto del file
                _url = GetINIEntry("InternetShortcut", "URL", _file.FullName)

                ' Only .url files with a non-empty URL become nodes. The node text is the file
                ' name without its four-character ".url" ending, and Tag keeps the URL.
                If _url <> "" Then
                    ' Creo l'elemento
                    _item = New TreeNode(Mid(_file.Name, 1, _file.Name.Length - 4))

                    If IsNothing(item_parent) Then
                        ' Aggiungo al Treeview
                        Me.m_items.Add(_item)
                    Else
                        ' Aggiungo come nodo figlio
                        item_parent.Nodes.Add(_item)
                    End If

                    ' Imposto l'url
                    _item.Tag = _url
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Lettura di un file INI.
    ''' </summary>
    ''' <param name="sectionName">Nome della sezione.</param>
    ''' <param name="keyName">Nome della chiave.</param>
    ''' <param name="whichFile">Percorso del file.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetINIEntry(ByVal sectionName As String, ByVal keyName As String, ByVal whichFile As String) As String
        Dim _result As Integer
        ' Capacity 500 is passed as BufferSize, so the read stops at that length.
        Dim _returnString As New System.Text.StringBuilder(500)
        Dim _strDefaultValue As String = ""

        ' The count is ignored, so a missing file, section or key all yield "".
        _result = GetPrivateProfileString(sectionName, keyName, _strDefaultValue, _returnString, _returnString.Capacity, whichFile)
        Return _returnString.ToString()
    End Function
End Class
End Namespace
