' Pairs a private record of incident, employee and department fields with a timer handler that
' awaits ProcesarRegistrosAzure on each tick.
Imports ServicioCorreos

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Private Class Incidencia
        Public indice As Long
        Public incIndice As Integer
        Public IncAcronimo As String
        Public incNombre As String
        Public EmpNumero As String
        Public EmpNombre As String
        Public DptoAcronimo As String
        Public DptoDescripcion As String
    End Class

    ''' <summary>
    ''' Async Sub lets the Tick handler await without blocking the form's message loop.
    ''' </summary>
    Private Async Sub tmrActualizarAzure_Tick(sender As Object, e As EventArgs) Handles tmrActualizarAzure.Tick
        Await ProcesarRegistrosAzure()
    End Sub

End Class
