Namespace My.Resources
    ''' <summary>
    ''' The project's resources, embedded in the assembly.
    ''' </summary>
    Friend Module Resources
        ''' <summary>
        ''' The picture the splash window shows while the program starts.
        ''' </summary>
        Friend ReadOnly Property BookDB3Splash As System.Drawing.Image
            Get
                Return System.Drawing.Image.FromStream(GetType(Resources).Assembly.GetManifestResourceStream("BookDB3.BookDB3Splash.png"))
            End Get
        End Property
    End Module
End Namespace
