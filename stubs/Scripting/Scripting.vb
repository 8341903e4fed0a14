' Stand-in for the Scripting runtime's COM interop assembly (FileSystemObject and Drive), which
' needs COM and Windows. A drive here is the mount that holds a path, and its serial number is the
' file system id that statfs reads for that mount, folded into 32 bits.
Imports System.Runtime.InteropServices

Namespace Scripting

    Public Class FileSystemObject

        Public Function GetAbsolutePathName(ByVal Path As String) As String
            Return System.IO.Path.GetFullPath(Path)
        End Function

        ''' <summary>
        ''' The mount point that holds the path: the longest one of /proc/self/mountinfo it lies in.
        ''' </summary>
        Public Function GetDriveName(ByVal Path As String) As String
            Dim drive As String = "/"
            For Each line As String In System.IO.File.ReadAllLines("/proc/self/mountinfo")
                Dim mount As String = line.Split(" "c)(4).Replace("\040", " ")
                If mount.Length > drive.Length AndAlso (Path = mount OrElse Path.StartsWith(mount & "/")) Then drive = mount
            Next
            Return drive
        End Function

        Public Function GetDrive(ByVal DriveSpec As String) As Drive
            Return New Drive(DriveSpec)
        End Function

    End Class

    Public Class Drive

        Private ReadOnly m_Path As String

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function statfs(ByVal path As String, <Out()> ByVal buffer As Byte()) As Integer
        End Function

        Friend Sub New(ByVal path As String)
            m_Path = path
        End Sub

        Public ReadOnly Property SerialNumber() As Long
            Get
                Dim buffer(255) As Byte
                If statfs(m_Path, buffer) <> 0 Then
                    Throw New System.IO.IOException("statfs " & m_Path & ": error " & Marshal.GetLastWin32Error())
                End If
                ' f_fsid: two 32-bit words at offset 56 of struct statfs on 64-bit Linux.
                Return BitConverter.ToUInt32(buffer, 56) Xor BitConverter.ToUInt32(buffer, 60)
            End Get
        End Property

    End Class

End Namespace
