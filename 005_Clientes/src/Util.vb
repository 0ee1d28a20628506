''' <summary>
''' The till's current company number and server database name, which the history's sales queries (frmHistorial.7)
''' put into their table names. The till sets them; nothing in this repository does, so they stay empty.
''' </summary>
Public Module Util
    Public EmpresaActual As String = ""
    Public cBaseDatosTPV As String = ""
End Module
