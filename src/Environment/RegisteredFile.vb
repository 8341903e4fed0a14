Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Namespace Environment
''' <summary>
''' Classe contenitore che racchiude i metodi di lettura dei file registrati nel sistema.
''' </summary>
''' <remarks></remarks>
Public Module RegisteredFile
    ''' <summary>
    ''' The ANSI entry point is bound, so the file name is marshalled as ANSI text.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="ExtractIconA")> Public Function ExtractIcon(ByVal hInst As Integer, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As IntPtr
    End Function

    ''' <summary>
    ''' Restituisce un contenitore dati contenente le chiavi delle estensioni in registro e i valori delle icone.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFileTypeAndIcon() As Hashtable
        Dim _reg As RegistryKey
        Dim _subkeys As String()
        Dim _iconList As Hashtable
        Dim _registryFile As RegistryKey
        Dim _registryIcon As RegistryKey
        Dim _iconString As String
        Dim _fileType As Object
        Dim _dot As Integer

        Try
            ' Apriamo la chiave delle estensioni registrate
            _reg = Registry.ClassesRoot
            ' Walks every key under HKEY_CLASSES_ROOT, so the loop cost grows with the number of
            ' registered types.
            _subkeys = _reg.GetSubKeyNames()
            _iconList = New Hashtable

            For Each strSubKeyName As String In _subkeys
                If String.IsNullOrEmpty(strSubKeyName) Then Continue For
                ' IndexOf returns 0 only when the name starts with a dot, so only extension keys
                ' such as ".txt" pass the next check.
                _dot = strSubKeyName.IndexOf(".")
                ' Non è un file di Windows
                If _dot <> 0 Then Continue For
                ' Apriamo la chiave del file create
                _registryFile = _reg.OpenSubKey(strSubKeyName)
                ' OpenSubKey returns Nothing when the key cannot be opened, and such extensions
                ' are skipped.
                If IsNothing(_registryFile) Then Continue For
                ' Prendiamo il valore della chiave
                _fileType = _registryFile.GetValue("")
                ' With no default value, no file type is named, so there is no icon key to look
                ' up.
                If IsNothing(_fileType) Then
                    _registryFile.Close()
                    Continue For
                End If
                ' Prepariamo le chiavi della ricerca delle icone
                _iconString = _fileType.ToString + "\\DefaultIcon"

                ' Apriamo la chiave per l'icona
                _registryIcon = _reg.OpenSubKey(_iconString)
                ' Se l'icona esiste
                If Not IsNothing(_registryIcon) Then
                    Dim _file As Object = _registryIcon.GetValue("")
                    If Not IsNothing(_file) Then
                        ' Quotes are stripped, so a value like "C:\x.dll",1 is stored as
                        ' C:\x.dll,1, with the icon index after the comma kept.
                        Dim _icona As String = _file.ToString.Replace("""", "")
                        ' Aggiungiamo la nuova icona alla raccolta
                        _iconList.Add(strSubKeyName, _icona)
                    End If

                    ' Chiudiamo la chiave dell'icona
                    _registryIcon.Close()
                End If

                ' Chiudiamo la chiave del file
                _registryFile.Close()
            Next

            ' Chiudiamo la chiave delle estensioni
            _reg.Close()

            ' Ritorniamo la raccolta di icone 
            Return _iconList
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Module
End Namespace
