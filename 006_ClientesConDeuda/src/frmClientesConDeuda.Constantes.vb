' The constants the debt window's lists use (.7): the reasons' and payments' queries, the grid columns they read and
' the offsets of the payment window.
Partial Public Class frmClientesConDeuda

    Private Const CERO As Integer = 0
    ' The sale codes are joined with a comma, the last one taken off, and the list closed with ")".
    Private Const SeparadorCodigos As String = ","
    Private Const ComienzoTexto As Integer = 1
    Private Const LongitudIgualTexto As Integer = 1

    ' Reasons of the debts of the listed sales.
    Private Const CONSULTA_dBase As String = "SELECT CodVenta AS numero_cliente, Motivo, Fecha AS fecha_pago, Empleado AS [Atendido Por:] FROM Deudas WHERE CodVenta IN ("
    Private Const TABLA_dBase As String = "Motivos"
    ' Payments of one debt.
    Private Const CONSULTA_dBase_SinMotivo As String = "SELECT FechaPago AS fecha_pago, Anticipo AS importe_pagado, IdEmpleado AS nombre_empleado, IdFpago AS forma_pago, IdEmpleado AS codigo_empleado, IdPago AS numero_pago FROM Pagos WHERE IdDeuda="
    Private Const TABLA_dBase_Mod As String = "Pagos"
    ' What a customer owes, and what he has paid of it.
    Private Const CONSULTA_dBase_DeudaCliente As String = "SELECT SUM(Importe) AS Impagado FROM Deudas WHERE CodCliente IN ("
    Private Const CONSULTA_dBase_PagosRealizados As String = "SELECT SUM(Anticipo) AS Impagado FROM Pagos WHERE IdDeuda IN (SELECT IdDeuda FROM Deudas WHERE CodCliente="
    Private Const CAMPO_Impagado As String = "Impagado"

    ' Columns of the debts grid.
    Private Const columnaBusqueda As String = "Cliente"
    Private Const campoCodFacturaDeuda As String = "Numero"
    Private Const CampoFechaDeudas As String = "fecha_pago"
    Private Const CampoImporteDeuda As String = "importe_pagado"
    Private Const CampoPagadoDeuda As String = "Pagado"

    ' The payment window opens over the reasons' frame, inside the window's white border.
    Private Const DesplazarIzqFrBlanco As Integer = 5
    Private Const DesplazarArribaFrBlanco As Integer = 5
    Private Const DesplazarFrBlanco As Integer = 10

End Class
