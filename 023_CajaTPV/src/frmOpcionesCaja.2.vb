' Adds four public auto-implemented properties that callers can set and read on this form.
Partial Public Class frmOpcionesCaja
    Inherits System.Windows.Forms.Form

    Property esBoleta As Boolean
    Property Accion As String
    Property VentaModificar As Long
    Property ClienteMostrar As Long
End Class
