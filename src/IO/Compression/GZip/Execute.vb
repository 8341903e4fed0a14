Imports System.IO
Imports System.IO.Compression
Namespace IO.Compression.GZip
''' <summary>
''' Classe contenitore che racchiude i metodi di esecuzione della compressione GZIP.
''' </summary>
''' <remarks></remarks>
Public Module Execute
    ''' <summary>
    ''' Eseguire la compressione di un file specificando una cartella di destinazione.
    ''' La compressione viene eseguita aprendo un'interfaccia dialogica.
    ''' </summary>
    ''' <param name="source">File di origine.</param>
    ''' <remarks></remarks>
    Public Function ZipSingleFile(ByVal source As FileInfo) As Boolean
        ' Returns True only when the user confirms a folder and compression finishes without
        ' throwing. Cancelling writes nothing.
        Dim _fld As New FolderBrowserDialog

        ' Imposto il description
        _fld.Description = "Selezionare la destinazione"
        ' Imposto la cartella
        _fld.RootFolder = System.Environment.SpecialFolder.Desktop
        ' Abilito la creazione di cartelle
        _fld.ShowNewFolderButton = True

        ' Apro la finestra
        If _fld.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Errors from the overload propagate to the caller, so True is never returned after a
            ' failed write.
            Call ZipSingleFile(source, New DirectoryInfo(_fld.SelectedPath))
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Eseguire la compressione di un file.
    ''' </summary>
    ''' <param name="source">File di origine.</param>
    ''' <param name="destination">Cartella di destinazione.</param>
    ''' <remarks></remarks>
    Public Sub ZipSingleFile(ByVal source As FileInfo, ByVal destination As DirectoryInfo)
        Dim _infile As System.IO.FileStream
        Dim _buffer As Byte()
        Dim _outFile As System.IO.FileStream
        Dim _zipStream As GZipStream

        _infile = New FileStream(source.FullName, FileMode.Open, FileAccess.Read, FileShare.Read)
        ' The whole source file is held in memory in one array before compressing.
        _buffer = New Byte(CInt(_infile.Length) - 1) {}

        _infile.Read(_buffer, 0, _buffer.Length)
        _infile.Close()

        ' The output name swaps the extension, so "report.txt" becomes "report.zip".
        ' FileMode.Create overwrites an existing file, and the content is a single GZip stream.
        _outFile = New FileStream(System.IO.Path.Combine(destination.FullName, System.IO.Path.ChangeExtension(source.Name, "zip")), FileMode.Create, FileAccess.Write)
        ' leaveOpen True keeps _outFile open after the GZip stream closes, so it has to be closed
        ' separately below.
        _zipStream = New GZipStream(_outFile, CompressionMode.Compress, True)

        _zipStream.Write(_buffer, 0, _buffer.Length)

        ' Closing the GZip stream writes the final compressed block, so it must happen before
        ' _outFile.Close or the output is cut short.
        _zipStream.Close()
        _outFile.Close()
    End Sub

    ''' <summary>
    ''' Eseguire la decompressione di un file specificando una cartella di origine.
    ''' La decompressione viene eseguita aprendo un'interfaccia dialogica.
    ''' </summary>
    ''' <param name="destination">File di destinazione.</param>
    ''' <returns>Vero o Falso.</returns>
    ''' <remarks></remarks>
    Public Function UnZipSingleFile(ByVal destination As FileInfo) As Boolean
        ' Returns True only when a file is chosen and decompression finishes without throwing.
        Dim _fld As New OpenFileDialog

        ' Imposto il description
        _fld.Title = "Selezionare il file"
        ' Imposto la cartella di partenza
        _fld.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        ' Definisco il filtro dei file visibili
        _fld.Filter = "File ZIP|*.zip"

        ' Apro la finestra
        If _fld.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call UnZipSingleFile(New FileInfo(_fld.FileName), destination)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Eseguire la decompressione di un file.
    ''' </summary>
    ''' <param name="source">File di origine.</param>
    ''' <param name="destination">File di destinazione.</param>
    ''' <remarks></remarks>
    Public Sub UnZipSingleFile(ByVal source As FileInfo, ByVal destination As FileInfo)
        Dim _infile As System.IO.FileStream
        Dim _buffer As Byte()
        Dim _outFile As System.IO.FileStream
        Dim _zipStream As GZipStream
        Dim _uncompressed As MemoryStream
        Const _bufferSize As Integer = 100

        _infile = New FileStream(source.FullName, FileMode.Open, FileAccess.Read, FileShare.Read)
        ' leaveOpen True keeps _infile open after the GZip stream closes, so it is closed
        ' separately below.
        _zipStream = New GZipStream(_infile, CompressionMode.Decompress, True)
        _buffer = New Byte(_bufferSize - 1) {}
        _uncompressed = New MemoryStream()

        Dim _bytesRead As Integer

        ' Finally closes the source even when corrupt input makes Read throw.
        Try
            Do While True
                ' Read may return fewer than 100 bytes, so only _bytesRead bytes are copied each time.
                _bytesRead = _zipStream.Read(_buffer, 0, _bufferSize)

                ' A return of 0 marks the end of the compressed data.
                If _bytesRead = 0 Then Exit Do

                _uncompressed.Write(_buffer, 0, _bytesRead)
            Loop
        Finally
            _zipStream.Close()
            _infile.Close()
        End Try

        ' The destination is created only after the whole stream has been decompressed, so corrupt
        ' input throws before any existing file is overwritten.
        _outFile = New FileStream(destination.FullName, FileMode.Create)
        _uncompressed.WriteTo(_outFile)

        _outFile.Close()
        _uncompressed.Close()
    End Sub
End Module
End Namespace
