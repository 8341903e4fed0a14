Imports System.Drawing.Drawing2D

Namespace Drawing.Drawing2D
Public Module Color

    ''' <summary>
    ''' Scort randomly a color
    ''' </summary>
    ''' <param name="Seed">Seed: Default: 0</param>
    ''' <returns>Random color</returns>
    ''' <remarks></remarks>
    Public Function GetRandom(Optional Seed As Integer = 0) As System.Drawing.Color
        ' A new generator on each call means the same seed always returns the same color.
        Dim rnd As System.Random = New System.Random(Seed)
       
        Return System.Drawing.Color.FromArgb(255, rnd.Next(0, 255), rnd.Next(0, 255), rnd.Next(0, 255))
       
    End Function


End Module
End Namespace
