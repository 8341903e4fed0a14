Namespace My.Resources
    ''' <summary>
    ''' The library's resources, read from the images embedded in the assembly.
    ''' </summary>
    Friend Module Resources
        Friend ReadOnly Property OK() As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("fenlaVio.OK.png"))
            End Get
        End Property
    End Module
End Namespace
