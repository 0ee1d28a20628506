' The stock panel that CambiosPrograma hides for DRANETOR: the stock boxes of this window stand directly in
' frHijo, so the panel holds nothing.
Partial Public Class frm_Principal
    Friend WithEvents panel_Stock As New Panel
End Class
