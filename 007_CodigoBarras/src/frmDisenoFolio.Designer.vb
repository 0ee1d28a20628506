Partial Class frmDiseñoFolio
    Inherits System.Windows.Forms.Form

End Class
