Namespace My.Resources
    ''' <summary>
    ''' The project's resources, embedded in the assembly.
    ''' </summary>
    Friend Module Resources
        ''' <summary>
        ''' The icon every record dialog shows.
        ''' </summary>
        Friend ReadOnly Property BookDB3 As System.Drawing.Icon
            Get
                Return New System.Drawing.Icon(GetType(Resources).Assembly.GetManifestResourceStream("JALVEREN.BookDB3.ico"))
            End Get
        End Property
    End Module
End Namespace
