Namespace IO

Public Module Directory
''' <summary>
''' Recursive copy of the folder contents. With Overwrite False, files already at the destination
''' are skipped rather than reported.
''' </summary>
Public Sub Copy(ByVal SourcePath As String, ByVal DestPath As String, Optional ByVal Overwrite As Boolean = False)

    Dim SourceDir As New System.IO.DirectoryInfo(SourcePath)
    Dim DestDir As New System.IO.DirectoryInfo(DestPath)

    'the source directory must exist, otherwise throw an exception
    If SourceDir.Exists Then

        ' Only the immediate parent must exist. The destination folder itself is created, but
        ' deeper missing ancestors raise this exception.
        If Not DestDir.Parent.Exists Then
            Throw New System.IO.DirectoryNotFoundException _
                ("La cartella di destinazione non esiste: " & DestDir.Parent.FullName)
        End If

        If Not DestDir.Exists() Then
            DestDir.Create()
        End If

        'copy all the files of the current directory
        Dim ChildFile As System.IO.FileInfo
        For Each ChildFile In SourceDir.GetFiles()
            If Overwrite = True Then
                'Force copy of the files (Overwrite existing F)
                ChildFile.CopyTo(System.IO.Path.Combine(DestDir.FullName, ChildFile.Name), True)
            Else
                'Copy only if the files don't exist at destination
                If Not System.IO.File.Exists(System.IO.Path.Combine(DestDir.FullName, ChildFile.Name)) Then
                    ChildFile.CopyTo(System.IO.Path.Combine(DestDir.FullName, ChildFile.Name), False)
                End If
            End If

        Next

        'copy all the sub directory by recursively calling this same routine
        Dim SubDir As System.IO.DirectoryInfo
        For Each SubDir In SourceDir.GetDirectories()
            ' The subfolder's parent is DestDir, which exists by now, so the parent check passes
            ' on recursion.
            Copy(SubDir.FullName, System.IO.Path.Combine(DestDir.FullName, SubDir.Name), Overwrite)
        Next
    Else
        Throw New System.IO.DirectoryNotFoundException _
            ("La cartella sorgente non esiste: " & SourceDir.FullName)
    End If
End Sub
End Module
End Namespace
