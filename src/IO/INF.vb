Imports ios = System.IO
Imports stl = System.Collections.Specialized
Namespace IO
Public Class INF
    Private m_FullName As String
    Private m_File As ios.StreamWriter
    Public Sub New(ByVal FullName As String, ByVal append As Boolean)
        m_FullName = FullName
        ' The header is written at once. With append True, each new instance adds another
        ' "[autorun]" section to the existing file.
        m_File = New ios.StreamWriter(m_FullName, append)
        m_File.WriteLine("[autorun]")
    End Sub
    Public ReadOnly Property Path() As String
        Get
            Return m_FullName
        End Get
    End Property
    Public WriteOnly Property Open() As String
        Set(ByVal value As String)
            ' Each set writes one line immediately, in call order. Setting the same property twice
            ' writes two lines.
            m_File.WriteLine("OPEN=" & value)
        End Set
    End Property
    Public WriteOnly Property Action() As String
        Set(ByVal value As String)
            m_File.WriteLine("ACTION=" & value)
        End Set
    End Property
    Public WriteOnly Property ShellExecute() As String
        Set(ByVal value As String)
            m_File.WriteLine("ShellExecute=" & value)
        End Set
    End Property
    Public Sub Close()
        ' Lines may stay buffered in the StreamWriter until Close is called.
        m_File.Close()
    End Sub
End Class
End Namespace
