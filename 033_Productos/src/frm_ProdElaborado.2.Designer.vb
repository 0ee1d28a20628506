Partial Class frm_ProdElaborado
    Inherits System.Windows.Forms.Form

End Class
