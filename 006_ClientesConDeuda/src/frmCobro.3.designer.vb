Partial Class frmCobro
    Inherits System.Windows.Forms.Form

End Class
