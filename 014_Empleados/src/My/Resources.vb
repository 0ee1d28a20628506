Namespace My.Resources

    ''' <summary>The part's own resources: only the entries frm_Principal reads (its .resx is not in the repository).</summary>
    Friend Module Resources
        ''' <summary>The "no photo / no colour" picture: a blank placeholder.</summary>
        Friend ReadOnly Property borra As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(16, 16)
            End Get
        End Property
    End Module

End Namespace
