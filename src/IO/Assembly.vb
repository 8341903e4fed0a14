' Loads the assembly file with LoadFrom and returns the version from its name; a file that isn't
' an assembly makes loading throw.
Imports System.Reflection
Namespace IO
Public Module Assembly
    Public Function GetVersionFromFile(ByVal fileName As String) As System.Version
        Dim _reflection As System.Reflection.Assembly
        Dim _name As System.Reflection.AssemblyName

        _reflection = System.Reflection.Assembly.LoadFrom(fileName)
        _name = _reflection.GetName

        Return _name.Version
    End Function
End Module
End Namespace
