Namespace IO
''' <summary>
''' Classe che confronta due oggetti <see cref="System.IO.FileInfo"/>.
''' </summary>
''' <remarks></remarks>
Public Class CompareFileInfoEntries
    Implements System.Collections.IComparer

    ''' <summary>
    ''' Definisce le modalità di confronto dei due oggetti <see cref="System.IO.FileInfo"/>.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum CompareByOptions
        ''' <summary>
        ''' The values 0, 1 and 2 are fixed and should stay fixed if the number is stored anywhere.
        ''' </summary>
        FileName = 0
        LastWriteTime = 1
        Length = 2
    End Enum

    Private m_compareBy As CompareByOptions = CompareByOptions.FileName
    Private m_desc As Boolean

    ''' <summary>
    ''' Crea una nuova istanza della classe <see cref="CompareFileInfoEntries"/> specificando la tipologia di comparazione.
    ''' </summary>
    ''' <param name="cBy">Definisce le modalità di confronto dei due oggetti <see cref="System.IO.FileInfo"/></param>
    ''' <param name="desc">Definisce l'ordine del confronto. True se decrescente.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal cBy As CompareByOptions, Optional ByVal desc As Boolean = False)
        m_compareBy = cBy
        m_desc = desc
    End Sub

    ''' <summary>
    ''' Effettua il confronto tra due oggetti.
    ''' </summary>
    ''' <param name="file1">Il primo oggetto.</param>
    ''' <param name="file2">Il secondo oggetto.</param>
    ''' <returns>Un valore con segno, che rappresenta l'ordine relativo dei due oggetti confrontati.
    ''' Minore di zero indica che file1 precede file2.
    ''' Zero indica che file1 ha la stessa posizione di file2 nell'ordinamento.
    ''' Maggiore di zero indica che file1 segue file2.</returns>
    ''' <remarks></remarks>
    Public Overridable Function Compare(ByVal file1 As Object, ByVal file2 As Object) As Integer _
            Implements System.Collections.IComparer.Compare

        ' Rappresenta l'ordine relativo tra i due file
        Dim _res As Integer

        ' Devono essere entrambi FileInfo
        Dim _fileInfo1 As System.IO.FileInfo
        Dim _fileInfo2 As System.IO.FileInfo

        ' CType throws InvalidCastException when an argument is not a FileInfo. Nothing passes the
        ' cast and fails at the first member access.
        _fileInfo1 = CType(file1, System.IO.FileInfo)
        _fileInfo2 = CType(file2, System.IO.FileInfo)

        ' Confronta in base alla proprietà m_compareBy
        Select Case m_compareBy
            Case CompareByOptions.FileName
                If m_desc Then
                    ' Descending order swaps the arguments. The comparison is case-sensitive and
                    ' follows the current culture.
                    _res = String.Compare(_fileInfo2.Name, _fileInfo1.Name)
                Else
                    _res = String.Compare(_fileInfo1.Name, _fileInfo2.Name)
                End If
            Case CompareByOptions.LastWriteTime
                If m_desc Then
                    _res = DateTime.Compare(_fileInfo2.LastWriteTime, _fileInfo1.LastWriteTime)
                Else
                    _res = DateTime.Compare(_fileInfo1.LastWriteTime, _fileInfo2.LastWriteTime)
                End If
            Case CompareByOptions.Length
                ' The Long sizes are compared, not subtracted, so sizes more than 2 GiB apart
                ' don't overflow. 100 and 40 bytes give 1.
                If m_desc Then
                    _res = _fileInfo2.Length.CompareTo(_fileInfo1.Length)
                Else
                    _res = _fileInfo1.Length.CompareTo(_fileInfo2.Length)
                End If
        End Select

        Return _res
    End Function

End Class
End Namespace
