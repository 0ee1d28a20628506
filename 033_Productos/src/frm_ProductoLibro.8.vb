' The list filters the book window passes to cargarGridProductos when it reloads after a search.
Partial Public Class frm_ProductoLibro
    Friend WithEvents chkconsumicion As System.Windows.Forms.CheckBox
    Friend WithEvents chkbaja As System.Windows.Forms.CheckBox
    Friend WithEvents chkstock10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkstockA As System.Windows.Forms.CheckBox
End Class
