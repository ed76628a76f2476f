Namespace My.Resources

    ''' <summary>
    ''' The project's images. The image files are not in the repository: each one is a blank placeholder.
    ''' </summary>
    Friend Module Resources

        Private Function Imagem() As System.Drawing.Bitmap
            Return New System.Drawing.Bitmap(16, 16)
        End Function

        Friend ReadOnly Property CheckGrammarHS() As System.Drawing.Bitmap
            Get
                Return Imagem()
            End Get
        End Property

        Friend ReadOnly Property compareversionsHS() As System.Drawing.Bitmap
            Get
                Return Imagem()
            End Get
        End Property

        Friend ReadOnly Property CopyHS() As System.Drawing.Bitmap
            Get
                Return Imagem()
            End Get
        End Property

        Friend ReadOnly Property DeleteHS() As System.Drawing.Bitmap
            Get
                Return Imagem()
            End Get
        End Property

        Friend ReadOnly Property excel() As System.Drawing.Bitmap
            Get
                Return Imagem()
            End Get
        End Property

        Friend ReadOnly Property MoveToFolderHS() As System.Drawing.Bitmap
            Get
                Return Imagem()
            End Get
        End Property

        Friend ReadOnly Property NewDocumentHS() As System.Drawing.Bitmap
            Get
                Return Imagem()
            End Get
        End Property

        Friend ReadOnly Property PrintHS() As System.Drawing.Bitmap
            Get
                Return Imagem()
            End Get
        End Property

        Friend ReadOnly Property RefreshDocViewHS() As System.Drawing.Bitmap
            Get
                Return Imagem()
            End Get
        End Property

        Friend ReadOnly Property sair() As System.Drawing.Bitmap
            Get
                Return Imagem()
            End Get
        End Property

        Friend ReadOnly Property saveHS() As System.Drawing.Bitmap
            Get
                Return Imagem()
            End Get
        End Property

    End Module

End Namespace
