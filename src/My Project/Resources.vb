' The project's resources: the files of the Resources folder, embedded under their own names and read back here.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        ''' <summary>
        ''' Looks up the embedded file by its exact manifest name; the framework returns Nothing
        ''' when no resource has that name.
        ''' </summary>
        Private Function Stream(ByVal name As String) As IO.Stream
            Return GetType(Resources).Assembly.GetManifestResourceStream(name)
        End Function

        ''' <summary>
        ''' Copies the whole embedded font into a fresh byte array on each read.
        ''' </summary>
        Friend ReadOnly Property terminat() As Byte()
            Get
                Using s As New IO.MemoryStream
                    Stream("terminat.ttf").CopyTo(s)
                    Return s.ToArray()
                End Using
            End Get
        End Property

        ''' <summary>
        ''' Each of these getters builds a new object from a new stream on every read, so each
        ''' caller owns what it gets.
        ''' </summary>
        Friend ReadOnly Property chiave() As Icon
            Get
                Return New Icon(Stream("chiave.ico"))
            End Get
        End Property

        Friend ReadOnly Property backblue() As Bitmap
            Get
                Return New Bitmap(Stream("backblue.png"))
            End Get
        End Property

        Friend ReadOnly Property fprocket_1() As Bitmap
            Get
                Return New Bitmap(Stream("fprocket_1.png"))
            End Get
        End Property

        Friend ReadOnly Property fontback() As Bitmap
            Get
                Return New Bitmap(Stream("fontback.png"))
            End Get
        End Property

    End Module

End Namespace
