Imports iof = System.IO
Imports text = System.Text.RegularExpressions
Namespace IO
Public Module File

''' <summary>
''' Copia un file.
''' </summary>
''' <param name="source"></param>
''' <param name="destination"></param>
''' <param name="overwrite"></param>
''' <param name="withForm"></param>
''' <returns>Se il file è copiato restituisce True.</returns>
''' <remarks></remarks>
Public Function Copy(ByVal source As String, ByVal destination As String, Optional ByVal overwrite As Boolean = False, Optional ByVal withForm As Boolean = False) As Boolean
    'Verifico che il file da copiare esista
    If Not iof.File.Exists(source) Then
        Throw New Exception("File sorgente non presente.")
    End If
    'Verifico che esista il percorso di destinazione
    Dim finfo As New iof.FileInfo(destination)
    ' Only the destination folder must exist. Whether the file itself exists decides the branch
    ' below.
    If Not finfo.Directory.Exists Then
        Throw New Exception("Parte del percorso del file di destinazione, non presente.")
    End If
    'Copio il file
    If Not finfo.Exists Then
        iof.File.Copy(source, destination)
        Return True
    ElseIf overwrite Then
        iof.File.Copy(source, destination, True)
        Return True
    ElseIf withForm Then
        ' The dialog performs the copy itself. It returns True only when closed with OK, and False
        ' when dismissed.
        Dim frmF As New frmFile(source, destination)
        If frmF.ShowDialog = DialogResult.OK Then
            Return True
        End If
        frmF = Nothing
    Else
        ' With neither overwrite nor withForm, an existing destination is an exception rather than
        ' a False result.
        Throw New Exception("File destinazione presente.")
    End If
    finfo = Nothing
    Return False
End Function

''' <summary>
''' Muove un file.
''' </summary>
''' <param name="source"></param>
''' <param name="destination"></param>
''' <param name="overwrite"></param>
''' <param name="withForm"></param>
''' <returns>Se il file è cancellato restituisce True.</returns>
''' <remarks></remarks>
Public Function Move(ByVal source As String, ByVal destination As String, Optional ByVal overwrite As Boolean = False, Optional ByVal withForm As Boolean = False) As Boolean
    'Verifico che il file da muovere esista
    If Not iof.File.Exists(source) Then
        Throw New Exception("File sorgente non presente.")
    End If
    'Verifico che esista il percorso di destinazione
    Dim newfile As New iof.FileInfo(destination)
    If Not newfile.Directory.Exists Then
        Throw New Exception("Parte del percorso del file di destinazione, non presente.")
    End If
    'Muovo il file
    Dim ris As Boolean = Copy(source, destination, overwrite, withForm)
    If ris Then
        iof.File.Delete(source)
    End If
    newfile = Nothing
    Return ris
End Function

''' <summary>
''' Controlla che il nome sia valido.
''' </summary>
''' <param name="FileName">Il nome del file da controllare.</param>
''' <returns>Ritorna se il nome del file e' valido o meno.</returns>
''' <remarks></remarks>
Public Function IsValidFileName(ByVal FileName As String) As Boolean
    ' Only characters are tested. "a?b.txt" fails because '?' is in GetInvalidFileNameChars, while
    ' length and reserved names are not checked.
    Dim invalid_chars As New text.Regex(String.Concat("[", text.Regex.Escape(New String(iof.Path.GetInvalidFileNameChars)), "]"))
    If invalid_chars.IsMatch(FileName) Then Return False
    Return True
End Function

''' <summary>
''' controlla se il percorso sia valido o meno.
''' </summary>
''' <param name="Path"></param>
''' <returns>Ritorna se il percorso e' valido o meno.</returns>
''' <remarks>non controlla se il drive sia pronto o meno.</remarks>
Public Function IsValidPathName(ByVal Path As String) As Boolean
    ' Separators are not in the invalid path set, so "C:\a\b" passes here even though
    ' IsValidFileName would reject it.
    Dim invalid_chars As New text.Regex(String.Concat("[", text.Regex.Escape(New String(iof.Path.GetInvalidPathChars)), "]"))
    If invalid_chars.IsMatch(Path) Then Return False
    Return True
End Function

End Module
End Namespace
