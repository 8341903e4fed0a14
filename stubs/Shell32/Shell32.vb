' Stand-in for the Shell32 COM interop assembly (the Windows shell's Shell, Folder and FolderItem
' objects), which needs COM and Windows. A Folder is a real folder or a .zip file; CopyHere copies
' into a folder, writes into a .zip file and extracts from one through System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace Shell32

    Public Class Shell

        ''' <summary>
        ''' A Folder for an existing folder or .zip file, Nothing for anything else.
        ''' </summary>
        Public Function [NameSpace](ByVal vDir As Object) As Folder
            Dim path As String = CStr(vDir)
            If Directory.Exists(path) OrElse File.Exists(path) Then Return New Folder(path)
            Return Nothing
        End Function

        ''' <summary>
        ''' "Show the desktop": minimizes this program's open forms, or restores them when all are
        ''' minimized already.
        ''' </summary>
        Public Sub ToggleDesktop()
            Dim forms As New List(Of System.Windows.Forms.Form)
            For Each frm As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                forms.Add(frm)
            Next
            Dim state As System.Windows.Forms.FormWindowState = System.Windows.Forms.FormWindowState.Normal
            If forms.Exists(Function(f) f.WindowState <> System.Windows.Forms.FormWindowState.Minimized) Then
                state = System.Windows.Forms.FormWindowState.Minimized
            End If
            For Each frm As System.Windows.Forms.Form In forms
                frm.WindowState = state
            Next
        End Sub

    End Class

    Public Class ShellClass
        Inherits Shell
    End Class

    Public Class Folder

        Private ReadOnly m_Path As String

        Friend Sub New(ByVal path As String)
            m_Path = path
        End Sub

        Private ReadOnly Property IsZip() As Boolean
            Get
                Return File.Exists(m_Path)
            End Get
        End Property

        Public Function Items() As FolderItems
            Dim list As New List(Of FolderItem)
            If IsZip Then
                Using zip As ZipArchive = ZipFile.OpenRead(m_Path)
                    For Each entry As ZipArchiveEntry In zip.Entries
                        Dim name As String = entry.FullName.Split("/"c)(0)
                        If Not list.Exists(Function(i) i.Entry = name) Then list.Add(New FolderItem(m_Path, name))
                    Next
                End Using
            Else
                For Each entry As String In Directory.GetFileSystemEntries(m_Path)
                    list.Add(New FolderItem(entry))
                Next
            End If
            Return New FolderItems(list)
        End Function

        ''' <summary>
        ''' Copies a Folder (itself, with all it holds), a FolderItem or FolderItems into this folder;
        ''' the options of the shell's progress dialog have no use here.
        ''' </summary>
        Public Sub CopyHere(ByVal vItem As Object, Optional ByVal vOptions As Object = Nothing)
            If TypeOf vItem Is FolderItems Then
                For Each item As FolderItem In CType(vItem, FolderItems).List
                    CopyHere(item)
                Next
                Return
            End If
            Dim source As FolderItem
            If TypeOf vItem Is Folder Then
                source = New FolderItem(CType(vItem, Folder).m_Path)
            Else
                source = CType(vItem, FolderItem)
            End If
            If source.Zip IsNot Nothing Then
                Using zip As ZipArchive = ZipFile.OpenRead(source.Zip)
                    For Each entry As ZipArchiveEntry In zip.Entries
                        If entry.FullName = source.Entry OrElse entry.FullName.StartsWith(source.Entry & "/") Then
                            Dim target As String = Path.Combine(m_Path, entry.FullName)
                            If entry.FullName.EndsWith("/") Then
                                Directory.CreateDirectory(target)
                            Else
                                Directory.CreateDirectory(Path.GetDirectoryName(target))
                                entry.ExtractToFile(target, True)
                            End If
                        End If
                    Next
                End Using
                Return
            End If
            ' A file is copied under its name; a folder, with all it holds, under its own name.
            Dim sourcePath As String = source.Path.TrimEnd("/"c)
            Dim name As String = Path.GetFileName(sourcePath)
            Dim files As String() = {sourcePath}
            If Not File.Exists(sourcePath) Then files = Directory.GetFiles(sourcePath, "*", SearchOption.AllDirectories)
            If IsZip Then
                Using zip As ZipArchive = ZipFile.Open(m_Path, ZipArchiveMode.Update)
                    For Each copied As String In files
                        zip.CreateEntryFromFile(copied, name & copied.Substring(sourcePath.Length))
                    Next
                End Using
            Else
                For Each copied As String In files
                    Dim target As String = Path.Combine(m_Path, name & copied.Substring(sourcePath.Length))
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    File.Copy(copied, target, True)
                Next
            End If
        End Sub

    End Class

    Public Class FolderItems

        Friend ReadOnly List As List(Of FolderItem)

        Friend Sub New(ByVal items As List(Of FolderItem))
            List = items
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function Item(ByVal index As Object) As FolderItem
            Return List(CInt(index))
        End Function

    End Class

    Public Class FolderItem

        ''' <summary>
        ''' For an item inside a .zip file: the archive and the entry's top-level name.
        ''' </summary>
        Friend ReadOnly Zip As String
        Friend ReadOnly Entry As String
        Private ReadOnly m_Path As String

        Friend Sub New(ByVal path As String)
            m_Path = path
        End Sub

        Friend Sub New(ByVal zip As String, ByVal entry As String)
            Me.Zip = zip
            Me.Entry = entry
            m_Path = System.IO.Path.Combine(zip, entry)
        End Sub

        Public ReadOnly Property Path() As String
            Get
                Return m_Path
            End Get
        End Property

    End Class

End Namespace
