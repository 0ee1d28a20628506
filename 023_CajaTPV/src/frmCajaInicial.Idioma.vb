' frmCajaInicial: the till's language, which its translation step compares.
Partial Public Class frmCajaInicial

    Private Idioma As String = _idiomaTrad

End Class
