Namespace My.Resources
    ''' <summary>
    ''' The program's resources, embedded in the assembly.
    ''' </summary>
    Friend Module Resources
        ''' <summary>
        ''' The About picture, as the bytes of a PNG.
        ''' </summary>
        Friend ReadOnly Property Image1 As Byte()
            Get
                Using stream As IO.Stream = GetType(Resources).Assembly.GetManifestResourceStream("TALTARIA.Image1.png"), buffer As New IO.MemoryStream()
                    stream.CopyTo(buffer)
                    Return buffer.ToArray()
                End Using
            End Get
        End Property
    End Module
End Namespace
