Partial Public Class frm_ProductoTexGenerico
    Inherits System.Windows.Forms.Form

End Class
