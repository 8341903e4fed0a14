Imports System.IO.Compression
Imports fenlaVio.IO

Public Class IOTests

    Private Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fenlavio-" & Guid.NewGuid().ToString("N"))
        System.IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' A folder "src" holding a.txt and sub/b.txt.
    ''' </summary>
    Private Shared Function NewTree() As String
        Dim src As String = Path.Combine(NewFolder(), "src")
        System.IO.Directory.CreateDirectory(Path.Combine(src, "sub"))
        System.IO.File.WriteAllText(Path.Combine(src, "a.txt"), "alfa")
        System.IO.File.WriteAllText(Path.Combine(src, "sub", "b.txt"), "beta")
        Return src
    End Function

    Private Shared Function Entries(ByVal zip As String) As String()
        Using archive As ZipArchive = ZipFile.OpenRead(zip)
            Return archive.Entries.Select(Function(e) e.FullName).OrderBy(Function(n) n).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub FileCopyAndMove()
        Dim folder As String = NewFolder()
        Dim source As String = Path.Combine(folder, "a.txt"), target As String = Path.Combine(folder, "b.txt")
        System.IO.File.WriteAllText(source, "uno")
        Assert.True(File.Copy(source, target))
        System.IO.File.WriteAllText(source, "due")
        Assert.Throws(Of Exception)(Function() File.Copy(source, target))
        Assert.True(File.Copy(source, target, True))
        Assert.Equal("due", System.IO.File.ReadAllText(target))
        Assert.Throws(Of Exception)(Function() File.Copy(Path.Combine(folder, "none.txt"), target))
        Assert.Throws(Of Exception)(Function() File.Copy(source, Path.Combine(folder, "none", "b.txt")))

        Assert.True(File.Move(source, Path.Combine(folder, "c.txt")))
        Assert.False(System.IO.File.Exists(source))
        Assert.Equal("due", System.IO.File.ReadAllText(Path.Combine(folder, "c.txt")))
    End Sub

    <Fact>
    Public Sub FileCopyWithFormSuggestsANewName()
        Dim folder As String = NewFolder()
        Dim source As String = Path.Combine(folder, "new.txt"), target As String = Path.Combine(folder, "report.txt")
        System.IO.File.WriteAllText(source, "nuovo")
        System.IO.File.WriteAllText(target, "vecchio")
        System.IO.File.WriteAllText(Path.Combine(folder, "report (2).txt"), "")
        Dim suggested As String = Nothing
        OnNextDialog(Sub(frm)
                         Dim name As TextBox = Find(Of TextBox)(frm, Function(t) t.Name = "txtFileName")
                         suggested = name.Text
                         name.Text = "copia"
                         Click(frm, "Copia")
                     End Sub)
        Assert.True(File.Copy(source, target, withForm:=True))
        Assert.Equal("report (3)", suggested)
        Assert.Equal("nuovo", System.IO.File.ReadAllText(Path.Combine(folder, "copia.txt")))
        Assert.Equal("vecchio", System.IO.File.ReadAllText(target))

        OnNextDialog(Sub(frm) frm.Close())
        Assert.False(File.Move(source, target, withForm:=True))
        Assert.True(System.IO.File.Exists(source))
    End Sub

    <Fact>
    Public Sub FileAndPathNames()
        Assert.True(File.IsValidFileName("report.txt"))
        Assert.False(File.IsValidFileName("a/b.txt"))
        Assert.True(File.IsValidPathName("/tmp/a/b.txt"))
        Assert.False(File.IsValidPathName("a" & ChrW(0) & "b"))
    End Sub

    <Fact>
    Public Sub LogIsKeptInItsFile()
        Dim file As String = Path.Combine(NewFolder(), "log.xml")
        Dim log As New Log.LogInfo(file)
        log.InsertLog("utente", "ordine", "creato", New Byte() {1, 2}, New Date(2020, 5, 6))
        log.InsertLog("utente", "ordine", "chiuso", Nothing, New Date(2020, 5, 7))

        Dim again As New Log.LogInfo(file)
        Assert.Equal({"creato", "chiuso"}, again.GetLog().Rows.Cast(Of Log.Data.DataLogRow)().Select(Function(r) r.Description).ToArray())
        Assert.Equal(New Byte() {1, 2}, again.GetLog()(0).LogImage)
        again.Clear()
        Assert.Equal(0, New Log.LogInfo(file).GetLog().Count)
    End Sub

    <Fact>
    Public Sub SearchFindsFirstOrAll()
        Dim root As String = NewFolder()
        For Each folder As String In {"uno", "due"}
            System.IO.Directory.CreateDirectory(Path.Combine(root, folder))
            System.IO.File.WriteAllText(Path.Combine(root, folder, "X.TXT"), folder)
        Next
        Dim search As New Search(New DirectoryInfo(root))
        Dim searched As New List(Of String), found As New List(Of String)
        AddHandler search.OnSearching, Sub(d) searched.Add(d.Name)
        AddHandler search.OnFinding, Sub(f) found.Add(f.FullName)

        Assert.Equal(2, search.Start("x.txt", False).Count)
        Assert.Equal(2, searched.Count)
        Assert.Equal(2, found.Count)
        Assert.Single(search.Start("x.txt"))
        Assert.Empty(search.Start("y.txt", False))
        Assert.Throws(Of Exception)(Function() search.Start("senza punto"))
        Assert.Throws(Of Exception)(Function() New Search().Start("x.txt"))
        Assert.Throws(Of Exception)(Sub() search.Path = New DirectoryInfo(Path.Combine(root, "none")))
    End Sub

    <Fact>
    Public Sub DirectoryCopyCopiesTheTree()
        Dim src As String = NewTree()
        Dim dest As String = Path.Combine(NewFolder(), "copy")
        fenlaVio.IO.Directory.Copy(src, dest)
        Assert.Equal("beta", System.IO.File.ReadAllText(Path.Combine(dest, "sub", "b.txt")))

        System.IO.File.WriteAllText(Path.Combine(src, "a.txt"), "nuovo")
        fenlaVio.IO.Directory.Copy(src, dest)
        Assert.Equal("alfa", System.IO.File.ReadAllText(Path.Combine(dest, "a.txt")))
        fenlaVio.IO.Directory.Copy(src, dest, True)
        Assert.Equal("nuovo", System.IO.File.ReadAllText(Path.Combine(dest, "a.txt")))

        Assert.Throws(Of DirectoryNotFoundException)(Sub() fenlaVio.IO.Directory.Copy(src & "x", dest))
        Assert.Throws(Of DirectoryNotFoundException)(Sub() fenlaVio.IO.Directory.Copy(src, Path.Combine(dest, "a", "b")))
    End Sub

    <Fact>
    Public Sub GZipSingleFileAndBack()
        Dim src As String = NewTree()
        Dim folder As String = NewFolder()
        Compression.GZip.Execute.ZipSingleFile(New FileInfo(Path.Combine(src, "a.txt")), New DirectoryInfo(folder))
        Dim zip As String = Path.Combine(folder, "a.zip")
        Using gzip As New GZipStream(System.IO.File.OpenRead(zip), CompressionMode.Decompress), reader As New StreamReader(gzip)
            Assert.Equal("alfa", reader.ReadToEnd())
        End Using
        Compression.GZip.Execute.UnZipSingleFile(New FileInfo(zip), New FileInfo(Path.Combine(folder, "back.txt")))
        Assert.Equal("alfa", System.IO.File.ReadAllText(Path.Combine(folder, "back.txt")))
    End Sub

    <Fact>
    Public Sub ShellZipFolderFileAndUnZip()
        Dim src As String = NewTree()
        Dim folder As String = NewFolder()
        Assert.True(Compression.SHZip.Execute.ZipFolder(New DirectoryInfo(src), New FileInfo(Path.Combine(folder, "tree.dat"))))
        Assert.Equal({"src/a.txt", "src/sub/b.txt"}, Entries(Path.Combine(folder, "tree.zip")))

        Compression.SHZip.Execute.ZipSingleFile(New FileInfo(Path.Combine(src, "a.txt")), New FileInfo(Path.Combine(folder, "one")))
        Assert.Equal({"a.txt"}, Entries(Path.Combine(folder, "one.zip")))

        Dim out As String = NewFolder()
        Compression.SHZip.Execute.UnZip(New FileInfo(Path.Combine(folder, "tree.zip")), New DirectoryInfo(out))
        Assert.Equal("beta", System.IO.File.ReadAllText(Path.Combine(out, "src", "sub", "b.txt")))
    End Sub

    <Fact>
    Public Sub ShellZipDialogsHandOn()
        ' The folder dialog opens on the desktop; the user takes it as it is.
        Dim src As String = NewTree()
        Dim desktop As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
        System.IO.Directory.CreateDirectory(desktop)
        Dim zip As String = Path.Combine(desktop, "src.zip")
        OnNextDialog(Sub(frm)
                         Dim tree As TreeView = Find(Of TreeView)(frm, Function(t) True)
                         tree.SelectedNode = tree.Nodes(0)
                         Click(frm, "OK")
                     End Sub)
        Try
            Assert.True(Compression.SHZip.Execute.ZipFolder(New DirectoryInfo(src)))
            Assert.Equal({"src/a.txt", "src/sub/b.txt"}, Entries(zip))

            Dim out As String = NewFolder()
            OnNextDialog(Sub(frm)
                             Find(Of ComboBox)(frm, Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = zip
                             Click(frm, "Open")
                         End Sub)
            Assert.True(Compression.SHZip.Execute.UnZip(New DirectoryInfo(out)))
            Assert.Equal("alfa", System.IO.File.ReadAllText(Path.Combine(out, "src", "a.txt")))
        Finally
            System.IO.File.Delete(zip)
        End Try

        OnNextDialog(Sub(frm) Click(frm, "Cancel"))
        Assert.False(Compression.SHZip.Execute.UnZip(New DirectoryInfo(src)))
    End Sub

    <Fact>
    Public Sub InfWritesAutorun()
        Dim file As String = Path.Combine(NewFolder(), "autorun.inf")
        Dim inf As New INF(file, False)
        inf.Open = "setup.exe"
        inf.Action = "Installa"
        inf.ShellExecute = "leggimi.txt"
        inf.Close()
        Assert.Equal({"[autorun]", "OPEN=setup.exe", "ACTION=Installa", "ShellExecute=leggimi.txt"}, System.IO.File.ReadAllLines(file))
        inf = New INF(file, True)
        inf.Close()
        Assert.Equal(2, System.IO.File.ReadAllLines(file).Count(Function(l) l = "[autorun]"))
    End Sub

    <Fact>
    Public Sub StreamBytesAndFiles()
        Dim file As String = Path.Combine(NewFolder(), "data.bin")
        Stream.BytesToFile(New Byte() {1, 2, 3}, file)
        Stream.BytesToFile(New Byte() {4}, file, FileMode.Append)
        Assert.Equal(New Byte() {1, 2, 3, 4}, Stream.FileinfoToByte(New FileInfo(file)))
        Stream.BytesToFile(New Byte() {5}, file)
        Assert.Equal(New Byte() {5}, Stream.FileinfoToByte(New FileInfo(file)))
    End Sub

    <Fact>
    Public Sub ComparersSortFilesAndFolders()
        Dim folder As String = NewFolder()
        Dim files As New List(Of FileInfo)
        ' Each file has a folder beside it, named "d" and the file's name, with the same date.
        For Each name As String In {"b.txt", "c.txt", "a.txt"}
            Dim written As New Date(2020, 1, Asc(name(0)) - 90)
            System.IO.File.WriteAllText(Path.Combine(folder, name), New String("x"c, Asc(name(0)) - 90))
            System.IO.File.SetLastWriteTime(Path.Combine(folder, name), written)
            files.Add(New FileInfo(Path.Combine(folder, name)))
            System.IO.Directory.CreateDirectory(Path.Combine(folder, "d" & name))
            If name = "c.txt" Then System.IO.File.WriteAllText(Path.Combine(folder, "dc.txt", "f"), "")
            System.IO.Directory.SetLastWriteTime(Path.Combine(folder, "d" & name), written)
        Next
        Dim sorted As FileInfo() = files.ToArray()
        Array.Sort(sorted, New CompareFileInfoEntries(CompareFileInfoEntries.CompareByOptions.FileName))
        Assert.Equal({"a.txt", "b.txt", "c.txt"}, sorted.Select(Function(f) f.Name))
        Array.Sort(sorted, New CompareFileInfoEntries(CompareFileInfoEntries.CompareByOptions.FileName, True))
        Assert.Equal({"c.txt", "b.txt", "a.txt"}, sorted.Select(Function(f) f.Name))
        ' a.txt is the smallest and oldest file, c.txt the largest and newest.
        For Each by As CompareFileInfoEntries.CompareByOptions In {CompareFileInfoEntries.CompareByOptions.Length, CompareFileInfoEntries.CompareByOptions.LastWriteTime}
            Array.Sort(sorted, New CompareFileInfoEntries(by))
            Assert.Equal({"a.txt", "b.txt", "c.txt"}, sorted.Select(Function(f) f.Name))
            Array.Sort(sorted, New CompareFileInfoEntries(by, True))
            Assert.Equal({"c.txt", "b.txt", "a.txt"}, sorted.Select(Function(f) f.Name))
        Next
        ' Sizes more than 2 GiB apart: a sparse file of 3 GiB against a.txt.
        Using big As New FileStream(Path.Combine(folder, "big"), FileMode.Create)
            big.SetLength(3L * 1024 * 1024 * 1024)
        End Using
        Assert.True(New CompareFileInfoEntries(CompareFileInfoEntries.CompareByOptions.Length).Compare(New FileInfo(Path.Combine(folder, "big")), files(2)) > 0)
        System.IO.File.Delete(Path.Combine(folder, "big"))

        Dim folders As DirectoryInfo() = New DirectoryInfo(folder).GetDirectories()
        Array.Sort(folders, New CompareDirectoryInfoEntries(CompareDirectoryInfoEntries.CompareByOptions.Name, True))
        Assert.Equal({"dc.txt", "db.txt", "da.txt"}, folders.Select(Function(d) d.Name))
        Array.Sort(folders, New CompareDirectoryInfoEntries(CompareDirectoryInfoEntries.CompareByOptions.FilesLength))
        Assert.Equal("dc.txt", folders.Last().Name)
        Array.Sort(folders, New CompareDirectoryInfoEntries(CompareDirectoryInfoEntries.CompareByOptions.FilesLength, True))
        Assert.Equal("dc.txt", folders.First().Name)
        Array.Sort(folders, New CompareDirectoryInfoEntries(CompareDirectoryInfoEntries.CompareByOptions.LastWriteTime))
        Assert.Equal({"da.txt", "db.txt", "dc.txt"}, folders.Select(Function(d) d.Name))
        Array.Sort(folders, New CompareDirectoryInfoEntries(CompareDirectoryInfoEntries.CompareByOptions.LastWriteTime, True))
        Assert.Equal({"dc.txt", "db.txt", "da.txt"}, folders.Select(Function(d) d.Name))
    End Sub

    <Fact>
    Public Sub AssemblyVersionFromFile()
        Dim library As Reflection.Assembly = GetType(Search).Assembly
        Assert.Equal(library.GetName().Version, fenlaVio.IO.Assembly.GetVersionFromFile(library.Location))
    End Sub

End Class
