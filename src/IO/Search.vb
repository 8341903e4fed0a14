Imports System.IO
Imports System.Text.RegularExpressions
Namespace IO
Public Class Search
    Friend m_Directory As DirectoryInfo
    Friend m_SearchFile As String
    Public Event OnSearching(ByVal directory As DirectoryInfo)
    Public Event OnFinding(ByVal file As FileInfo)

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Crea una nuova istanza per la classe SeachDirectory
    ''' </summary>
    ''' <param name="directory">Directory nel quale eseguire la ricerca</param>
    Public Sub New(ByVal directory As DirectoryInfo)
        m_Directory = directory
    End Sub

    ''' <summary>
    ''' Imposta o recupera la cartella attualmente impostata
    ''' </summary>
    ''' <value>DirectoryInfo</value>
    ''' <returns>value</returns>
    ''' <remarks>La cartella deve essere esistente</remarks>
    Public Property Path() As DirectoryInfo
        Get
            Return m_Directory
        End Get
        Set(ByVal value As DirectoryInfo)
            ' Only this setter checks existence; the constructor accepts any folder.
            If value.Exists Then
                m_Directory = value
            Else
                Throw New Exception("Cartella non presente")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Recupera il file attualmente impostato da cercare
    ''' </summary>
    ''' <value>String</value>
    Public ReadOnly Property SearchFile() As String
        Get
            Return m_SearchFile
        End Get
    End Property
    ''' <summary>
    ''' Esegue la ricerca
    ''' </summary>
    ''' <param name="fileName">Nome da cercare</param>
    ''' <param name="StopOnFirst">True per terminare la ricerca al primo file trovato, False per continuare la ricerca</param>
    ''' <returns>Lista di oggethi FileInfo relativi ai file trovati nell'intero albero di folder</returns>
    Public Function Start(ByVal fileName As String, Optional ByVal StopOnFirst As Boolean = True) As List(Of FileInfo)
        If IsNothing(m_Directory) Then
            Throw New Exception("Inserire la cartella nella quale cercare")
        Else
            ' The pattern is not anchored, so any text holding letters or digits, a dot and a word
            ' character passes, e.g. "my file.txt".
            Dim r As New Regex("([a-zA-Z0-9]+\.(?<extension>\w+))")
            Dim match As Match = r.Match(fileName)
            If match.Success Then
                m_SearchFile = fileName
            Else
                Throw New Exception("Il testo inserito non corretto")
            End If

            Return SearchDirectory(m_Directory, StopOnFirst)
        End If
    End Function
    ''' <summary>
    ''' Effettua una ricerca ricorsiva partendo dall'oggetto DirectoryInfo
    ''' </summary>
    ''' <param name="D">DirectoryInfo padre dal quale partire nella ricerca</param>
    ''' <param name="StopOnFirst">Se True il metodo termina al primo elemnto trovato, se False itera i vari sottolivelli del DirectoryInfo cercando tutti gli elementi che soddisfano le condizioni della ricerca</param>
    ''' <returns>Una lista di FileInfo relativi ai file trovati </returns>
    Public Function SearchDirectory(ByVal D As DirectoryInfo, Optional ByVal StopOnFirst As Boolean = True) As List(Of FileInfo)
        ' m_SearchFile must already be set by Start; called before that, ToUpper on Nothing
        ' throws. Errors from GetFiles or GetDirectories, such as a denied folder, end the whole
        ' search.
        Dim lstFileInfo As New List(Of FileInfo)
        Dim Trovato As Boolean = False
        Dim Trovati As List(Of FileInfo)
        'Cerco A
        For Each A As FileInfo In D.GetFiles()
            ' Case is ignored, so "README.TXT" matches "readme.txt". Only the first hit per folder
            ' is kept.
            If A.Name.ToUpper = m_SearchFile.ToUpper Then
                lstFileInfo.Add(A)
                RaiseEvent OnFinding(A)
                Trovato = True
                Exit For
            End If
        Next
        ' With StopOnFirst, a hit here ends this branch without visiting subfolders.
        If Trovato And StopOnFirst Then 'Se è la prima apparizione esco
            Return lstFileInfo
        End If
        'Cerco cartelle e RAISE Event
        For Each AA As DirectoryInfo In D.GetDirectories
            ' Raised for each subfolder just before it is entered; the starting folder never
            ' raises it.
            RaiseEvent OnSearching(AA)
            'Cerco
            Trovati = SearchDirectory(AA, StopOnFirst)
            If Trovati.Count > 0 Then
                lstFileInfo.AddRange(Trovati)
                'Posso terminare per il primo?
                If StopOnFirst Then
                    ' Stops at the first subtree that returned anything; later siblings are not
                    ' searched.
                    Exit For
                End If
            End If
        Next
        Return lstFileInfo


    End Function
End Class
End Namespace
