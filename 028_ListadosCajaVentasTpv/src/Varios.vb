Namespace Varios
    ''' <summary>
    ''' Formats of the listings: FormatoFecha is the one of the #...# date literals of the Access queries (also
    ''' reached as Varios.FormatoFecha).
    ''' </summary>
    Friend Module Formatos
        Public Const FormatoFecha As String = "MM/dd/yyyy"
    End Module
End Namespace
