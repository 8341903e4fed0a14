Imports Shell32
Imports System.IO

Namespace IO.Compression.SHZip

Public Module Execute

''' <summary>
''' Comprime una directory.
''' </summary>
''' <param name="source">Directory da comprimere.</param>
''' <returns></returns>
''' <remarks></remarks>
Public Function ZipFolder(ByVal source As DirectoryInfo) As Boolean
    ' With no destination given, the user picks a folder and the archive is named after the source
    ' folder: "Report" into "C:\Out" gives "C:\Out\Report.zip".
    Dim fbd As New FolderBrowserDialog
    With fbd
        .Description = "Selezionare la destinazione"
        .RootFolder = System.Environment.SpecialFolder.Desktop
        .ShowNewFolderButton = True
        If .ShowDialog = DialogResult.OK Then
            Return ZipFolder(source, _
                             New FileInfo(Path.Combine(.SelectedPath, source.Name & ".zip")))
        Else
            ' Cancelling the dialog returns False and nothing is created.
            Return False
        End If
    End With
End Function

''' <summary>
''' Comprime una directory.
''' </summary>
''' <param name="source">Directory da comprimere.</param>
''' <param name="destination">Archivio compresso.</param>
''' <returns></returns>
''' <remarks></remarks>
Public Function ZipFolder(ByVal source As DirectoryInfo, ByVal destination As FileInfo) As Boolean
    'Create a zip file with just the zip header.
    Dim fileByteData() As Byte = {&H50, &H4B, &H5, &H6, &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
    ' The name is normalized before writing, so the file created here and the one opened through
    ' the shell below are the same path.
    destination = CheckZipExtension(destination)
    ' FileMode.Create truncates an existing file at this path, so a previous archive is replaced
    ' by the empty one, not added to.
    With New FileStream(destination.FullName, FileMode.Create, FileAccess.Write)
        .Write(fileByteData, 0, fileByteData.Length)
        .Flush()
        ' Closed here so the file handle is released before the shell opens the same file as a
        ' folder.
        .Close()
    End With
    'NOTE:  A reference to Shell32 must be set in Visual Studio
    'NOTE:  Set Option Strict OFF for this to work

    'Use shell32 To do the work For us.
    Dim ns As New Shell(), _
        sourceFolder As Folder = ns.NameSpace(source.FullName), _
        zip As Folder = ns.NameSpace(destination.FullName)
    'Copy files to zip file.
    zip.CopyHere(sourceFolder, 12)
    Return True
End Function

''' <summary>
''' Comprime un singolo file.
''' </summary>
''' <param name="source"></param>
''' <param name="destination"></param>
''' <remarks></remarks>
Public Sub ZipSingleFile(ByVal source As FileInfo, ByVal destination As FileInfo)
    'Create a zip file with just the zip header.
    Dim fileByteData() As Byte = {&H50, &H4B, &H5, &H6, &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
    destination = CheckZipExtension(destination)
    With New FileStream(destination.FullName, FileMode.Create, FileAccess.Write)
        .Write(fileByteData, 0, fileByteData.Length)
        .Flush()
        .Close()
    End With
    'NOTE:  A reference to Shell32 must be set in Visual Studio
    'NOTE:  Set Option Strict OFF for this to work

    'Use shell32 To do the work For us.
    Dim ns As New Shell(), _
        sourceFolder As Folder = ns.NameSpace(source.DirectoryName), _
        zip As Folder = ns.NameSpace(destination.FullName), _
        objFolderItems As FolderItems = sourceFolder.Items(), _
        objFolderItem As FolderItem
    'Copy files to zip file.

    Dim strFileName As String = source.Name
    ' The whole parent folder is scanned, and only the item whose file name equals source.Name is
    ' copied, so at most one entry is added.
    For i As Integer = 0 To objFolderItems.Count - 1
        objFolderItem = objFolderItems.Item(i)
        If Path.GetFileName(objFolderItem.Path) = strFileName Then
            zip.CopyHere(objFolderItem, 12)
        End If
    Next

End Sub

''' <summary>
''' Scompattazione di un archivio compresso.
''' </summary>
''' <param name="destination">Cartella sottostante in cui scompattare.</param>
''' <returns></returns>
''' <remarks></remarks>
Public Function UnZip(ByVal destination As DirectoryInfo) As Boolean
    Dim ofd As New OpenFileDialog
    With ofd
        .Title = "Selezionare il file"
        .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        .Filter = "File ZIP|*.zip"
        ' True means only that a file was chosen; the extraction result is not reported back.
        If .ShowDialog = Windows.Forms.DialogResult.OK Then
            UnZip(New FileInfo(.FileName), destination)
            Return True
        Else
            ' Cancelling returns False and extracts nothing.
            Return False
        End If
    End With
End Function

''' <summary>
''' Scompattazione di un archivio compresso.
''' </summary>
''' <param name="source">Archivio da scompattare.</param>
''' <param name="destination">Cartella sottostante in cui scompattare.</param>
''' <remarks></remarks>
Public Sub UnZip(ByVal source As FileInfo, ByVal destination As DirectoryInfo)
    'NOTE:  A reference to Shell32 must be set in Visual Studio
    'NOTE:  Set Option Strict OFF for this to work

    'Use shell32 To do the work For us.
    Dim ns As New Shell(), _
        zip As Folder = ns.NameSpace(source.FullName), _
        destinationFolder As Folder = ns.NameSpace(destination.FullName), _
        zipItems As FolderItems = zip.Items()

    'Copy files from zip to destination folder.
    destinationFolder.CopyHere(zipItems, 4)

End Sub

''' <summary>
''' Forces a .zip extension. "Data.ZIP" is kept as is, because UCase makes the check
''' case-insensitive. "data.txt" becomes "data.zip", and "data" becomes "data.zip".
''' </summary>
Private Function CheckZipExtension(ByVal zipFile As FileInfo) As FileInfo
    If Path.HasExtension(zipFile.FullName) Then
        If UCase(zipFile.Extension) = ".ZIP" Then
            Return zipFile
        End If
        Dim tmp_path As String = zipFile.DirectoryName, _
            tmp_filename As String = Path.GetFileNameWithoutExtension(zipFile.FullName)
        tmp_filename &= ".zip"
        ' Built from the folder and the base name, so only the last extension is replaced:
        ' "a.tar.gz" becomes "a.tar.zip".
        zipFile = New FileInfo(tmp_path & "\" & tmp_filename)
        tmp_filename = ""
    Else
        zipFile = New FileInfo(zipFile.FullName & ".zip")
    End If
    Return zipFile
End Function

End Module
End Namespace
