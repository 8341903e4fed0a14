Namespace IO
''' <summary>
''' Classe che confronta due oggetti <see cref="System.IO.DirectoryInfo"/>.
''' </summary>
''' <remarks></remarks>
Public Class CompareDirectoryInfoEntries
    Implements System.Collections.IComparer

    ''' <summary>
    ''' Definisce le modalità di confronto dei due oggetti <see cref="System.IO.DirectoryInfo"/>.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum CompareByOptions
        ''' <summary>
        ''' The values 0, 1 and 2 are fixed and should stay fixed if the number is stored anywhere.
        ''' </summary>
        Name = 0
        LastWriteTime = 1
        FilesLength = 2
    End Enum

    Private m_compareBy As CompareByOptions = CompareByOptions.Name
    Private m_desc As Boolean

    ''' <summary>
    ''' Crea una nuova istanza della classe <see cref="CompareDirectoryInfoEntries"/> specificando la tipologia di comparazione.
    ''' </summary>
    ''' <param name="cBy">Definisce le modalità di confronto dei due oggetti <see cref="System.IO.DirectoryInfo"/></param>
    ''' <param name="desc">Definisce l'ordine del confronto. True se decrescente.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal cBy As CompareByOptions, Optional ByVal desc As Boolean = False)
        m_compareBy = cBy
        m_desc = desc
    End Sub

    ''' <summary>
    ''' Effettua il confronto tra due oggetti.
    ''' </summary>
    ''' <param name="directory1">Il primo oggetto.</param>
    ''' <param name="directory2">Il secondo oggetto.</param>
    ''' <returns>Un valore con segno, che rappresenta l'ordine relativo dei due oggetti confrontati.
    ''' Minore di zero indica che directory1 precede directory2.
    ''' Zero indica che directory1 ha la stessa posizione di directory2 nell'ordinamento.
    ''' Maggiore di zero indica che directory1 segue directory2.</returns>
    ''' <remarks></remarks>
    Public Overridable Function Compare(ByVal directory1 As Object, ByVal directory2 As Object) As Integer _
            Implements System.Collections.IComparer.Compare

        ' Rappresenta l'ordine relativo tra le due directory
        Dim _res As Integer

        ' Devono essere entrambe DirectoryInfo
        Dim _directoryInfo1 As System.IO.DirectoryInfo
        Dim _directoryInfo2 As System.IO.DirectoryInfo

        ' CType throws InvalidCastException when an argument is not a DirectoryInfo. Nothing
        ' passes the cast and fails at the first member access.
        _directoryInfo1 = CType(directory1, System.IO.DirectoryInfo)
        _directoryInfo2 = CType(directory2, System.IO.DirectoryInfo)

        ' Confronta in base alla proprietà m_compareBy
        Select Case m_compareBy
            Case CompareByOptions.Name
                If m_desc Then
                    ' Descending order swaps the arguments. String.Compare here is case-sensitive
                    ' and follows the current culture.
                    _res = String.Compare(_directoryInfo2.Name, _directoryInfo1.Name)
                Else
                    _res = String.Compare(_directoryInfo1.Name, _directoryInfo2.Name)
                End If
            Case CompareByOptions.LastWriteTime
                If m_desc Then
                    _res = DateTime.Compare(_directoryInfo2.LastWriteTime, _directoryInfo1.LastWriteTime)
                Else
                    _res = DateTime.Compare(_directoryInfo1.LastWriteTime, _directoryInfo2.LastWriteTime)
                End If
            Case CompareByOptions.FilesLength
                ' Counts only files directly inside each folder and reads the disk on every
                ' comparison. 3 files against 5 gives -2, or 2 when descending.
                If m_desc Then
                    _res = _directoryInfo2.GetFiles().Length - _directoryInfo1.GetFiles().Length
                Else
                    _res = _directoryInfo1.GetFiles().Length - _directoryInfo2.GetFiles().Length
                End If
        End Select

        Return _res
    End Function

End Class
End Namespace
