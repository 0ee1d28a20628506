' The records behind the rows of dgvConsultasAzure (each row's Tag), with the members the form reads.

''' <summary>A row of the query list: its key and the local date and time DevuelveFechasAzure splits its stamp into.</summary>
Public Class consultaSSFF
    Public codUsuario_SF As Long
    Public Fecha As String = ""
    Public Hora As String = ""
End Class

''' <summary>A query as the token service knows it: the delete of a row (BorrarRegistroToken) goes by its TokenID.</summary>
Public Class Consulta
    Inherits consultaSSFF
    Public ConsultaID As Long
    Public TokenID As String = ""
End Class

''' <summary>A call-centre query as the service lists it back: number, state, the text sent and the answer.</summary>
Public Class ConsultaAzure
    Inherits Consulta
    Public noConsultaAzure As Long
    Public estadoYAccionConsultaAzure As String = ""
    Public consulta As String = ""
    Public respuestaAzure As String = ""
End Class
