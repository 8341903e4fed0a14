Imports System.Runtime.InteropServices
Imports System.Text

Namespace Environment
''' <summary>
''' Legge il contenuto dei Preferiti.
''' </summary>
''' <remarks></remarks>
Public Class Favorites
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
    ''' Holds the top-level folders and shortcuts of the Favorites folder. Deeper entries hang under
    ''' them as child nodes.
    ''' </summary>
    Private m_items As List(Of TreeNode)

    ''' <summary>
    ''' Restituisce l'elenco dei Preferiti.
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
    ''' Crea una nuova istanza dell'oggetto <see cref="Favorites"/>.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()

        ' The list must exist before LoadFavorites runs, because the recursion adds root-level
        ' nodes straight into it.
        Me.m_items = New List(Of TreeNode)

        ' Carico il contenuto
        LoadFavorites(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Favorites), Nothing)
    End Sub

    ''' <summary>
    ''' Carica i Preferiti.
    ''' </summary>
    ''' <param name="path">Percorso.</param>
    ''' <param name="item_parent">Elemento parent.</param>
    ''' <remarks></remarks>
    Private Sub LoadFavorites(ByVal path As String, ByVal item_parent As TreeNode)
        Dim _dir_preferiti As System.IO.DirectoryInfo
        Dim _item As TreeNode
        Dim _url As String

        ' Creo l'oggetto DirectoryInfo
        _dir_preferiti = New System.IO.DirectoryInfo(path)

        ' At each level, subfolders are added and walked before the shortcuts beside them, so
        ' folders come first. An enumeration error aborts the whole load, constructor included.
        With _dir_preferiti
            ' Ciclo sulle cartelle
            For Each _sub As System.IO.DirectoryInfo In .GetDirectories
                ' Creo l'elemento
                _item = New TreeNode(_sub.Name)

                ' A Nothing parent marks the root level, and only then do nodes go into m_items.
                If IsNothing(item_parent) Then
                    ' Aggiungo al Treeview
                    Me.m_items.Add(_item)
                Else
                    ' Aggiungo come nodo figlio
                    item_parent.Nodes.Add(_item)
                End If

                ' Eseguo il ciclo
                LoadFavorites(_sub.FullName, _item)
            Next

            ' Ciclo sui file
            For Each _file As System.IO.FileInfo In .GetFiles("*.url")
                ' Leggo il contenuto del file
                _url = GetINIEntry("InternetShortcut", "URL", _file.FullName)

                ' Shortcuts with no URL under [InternetShortcut] are left out. The node text drops
                ' the last four characters, so "Site.url" becomes "Site", and Tag keeps the URL.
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
        ' Its capacity of 500 is passed as BufferSize, so a longer URL comes back cut to that
        ' length.
        Dim _returnString As New System.Text.StringBuilder(500)
        Dim _strDefaultValue As String = ""

        ' The character count is ignored, so a missing file, section or key all give the empty
        ' default.
        _result = GetPrivateProfileString(sectionName, keyName, _strDefaultValue, _returnString, _returnString.Capacity, whichFile)
        Return _returnString.ToString()
    End Function
End Class
End Namespace
