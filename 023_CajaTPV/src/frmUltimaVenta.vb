' The last-sale panel frm_Caja keeps a field for (nothing in the repository holds it).
Public Class frmUltimaVenta
    Inherits System.Windows.Forms.Form
End Class
