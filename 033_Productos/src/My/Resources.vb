' The part's own resources: the entries its code reads. The pictures are blank placeholders.
Namespace My.Resources
    Friend Module Resources
        Private Function Blank(w As Integer, h As Integer) As System.Drawing.Bitmap
            Return New System.Drawing.Bitmap(w, h)
        End Function

        Friend ReadOnly Property noimage As System.Drawing.Bitmap
            Get
                Return Blank(64, 64)
            End Get
        End Property

        Friend ReadOnly Property No As System.Drawing.Bitmap
            Get
                Return Blank(64, 64)
            End Get
        End Property

        Friend ReadOnly Property anadir_imagen As System.Drawing.Bitmap
            Get
                Return Blank(64, 64)
            End Get
        End Property

        Friend ReadOnly Property camara64 As System.Drawing.Bitmap
            Get
                Return Blank(64, 64)
            End Get
        End Property
    End Module
End Namespace
