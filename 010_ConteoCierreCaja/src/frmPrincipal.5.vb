' Works out the day's card takings for the cash-count form. Six summary queries run in turn
' against cabecera_ventas, each limited to one payment code, and their rounded sums are combined
' into one figure shown in ct_tarjeta. Five codes add to the total and code 55 subtracts from it.
' The connection, decimal count and date format fields must be set before the method is called.
Imports Utilidades
Imports LocucionVoz
Imports PanelTactil
Imports System.Data.SqlClient
Imports ConfRegional
Imports Listados_Caja_Ventas
Imports FacturacionElectronicaPV
Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Text

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs every query in CargarTotalTarjetas, so it must be initialised first.
    ''' </summary>
    Private cnx As ConexionBD
    Private numDecimales As Integer
    Private cadenaFormatoMoneda As String
    ''' <summary>
    ''' Turns today's date into the text literal compared with Fecha, so only rows whose Fecha
    ''' equals that literal are summed.
    ''' </summary>
    Private formatoFecha As String

    ''' <summary>
    ''' Each query sums total_neto for today's rows with NumServicioMesa 0 and StatusCobro 'C'. It
    ''' leaves out any sale whose id, document type and number, joined as text, appear among the
    ''' ref1, ref2 and ref3 values of Incidencia_Tipo_Docto.
    ''' </summary>
    Public Sub CargarTotalTarjetas()
        Dim totalTarjetas As Double = 0.00
        Dim cadena As String
        Dim dataReader As DataTableReader

        'TOTAL TARJETAS DE CREDITO (VISA, AMEX, MASTERCARD) Y DE DEBITO(MAESTRO, T-DEBITO)
        cadena = String.Concat("SELECT SUM(total_neto) FROM cabecera_ventas WHERE NumServicioMesa='", 0, "' AND cod_forma_pago='", 5, "' AND STR(id_cab_vta)+id_tp_doc_vta+STR(num_doc_vta) NOT IN (SELECT STR(ref1)+ref2+STR(ref3) FROM Incidencia_Tipo_Docto WHERE Fecha=Incidencia_Tipo_Docto.Fecha) AND Fecha='", Format(Date.Now.AddDays(0), formatoFecha), "' AND StatusCobro='C'")
        ' SUM over no matching rows returns one NULL row, and the null test skips it, so the total
        ' is unchanged.
        dataReader = cnx.ConsultaBD_DataTableReader(cadena)
        If dataReader.Read Then
            ' IsDBNull returns a Boolean, so comparing it with 0 is true only for a non-null sum.
            If IsDBNull(dataReader(0)) = 0 Then
                If dataReader(0) > 0 Then
                    ' FormatNumber rounds to numDecimales and its text is converted back to
                    ' Double, so 10.456 with two decimals is added as 10.46.
                    totalTarjetas = FormatNumber(dataReader(0), numDecimales)
                End If
            End If
        End If

        cadena = String.Concat("SELECT SUM(total_neto) FROM cabecera_ventas WHERE NumServicioMesa='", 0, "' AND cod_forma_pago='", 11, "' AND STR(id_cab_vta)+id_tp_doc_vta+STR(num_doc_vta) NOT IN (SELECT STR(ref1)+ref2+STR(ref3) FROM Incidencia_Tipo_Docto WHERE Fecha=Incidencia_Tipo_Docto.Fecha) AND Fecha='", Format(Date.Now.AddDays(0), formatoFecha), "' AND StatusCobro='C'")
        dataReader = cnx.ConsultaBD_DataTableReader(cadena)
        If dataReader.Read Then
            If IsDBNull(dataReader(0)) = 0 Then
                If dataReader(0) > 0 Then
                    totalTarjetas += FormatNumber(dataReader(0), numDecimales)
                End If
            End If
        End If

        cadena = String.Concat("SELECT SUM(total_neto) FROM cabecera_ventas WHERE NumServicioMesa='", 0, "' AND cod_forma_pago='", 26, "' AND STR(id_cab_vta)+id_tp_doc_vta+STR(num_doc_vta) NOT IN (SELECT STR(ref1)+ref2+STR(ref3) FROM Incidencia_Tipo_Docto WHERE Fecha=Incidencia_Tipo_Docto.Fecha) AND Fecha='", Format(Date.Now.AddDays(0), formatoFecha), "' AND StatusCobro='C'")
        dataReader = cnx.ConsultaBD_DataTableReader(cadena)
        If dataReader.Read Then
            If IsDBNull(dataReader(0)) = 0 Then
                If dataReader(0) > 0 Then
                    totalTarjetas += FormatNumber(dataReader(0), numDecimales)
                End If
            End If
        End If

        cadena = String.Concat("SELECT SUM(total_neto) FROM cabecera_ventas WHERE NumServicioMesa='", 0, "' AND cod_forma_pago='", 23, "' AND STR(id_cab_vta)+id_tp_doc_vta+STR(num_doc_vta) NOT IN (SELECT STR(ref1)+ref2+STR(ref3) FROM Incidencia_Tipo_Docto WHERE Fecha=Incidencia_Tipo_Docto.Fecha) AND Fecha='", Format(Date.Now.AddDays(0), formatoFecha), "' AND StatusCobro='C'")
        dataReader = cnx.ConsultaBD_DataTableReader(cadena)
        If dataReader.Read Then
            If IsDBNull(dataReader(0)) = 0 Then
                If dataReader(0) > 0 Then
                    totalTarjetas += FormatNumber(dataReader(0), numDecimales)
                End If
            End If
        End If

        cadena = String.Concat("SELECT SUM(total_neto) FROM cabecera_ventas WHERE NumServicioMesa='", 0, "' AND cod_forma_pago='", 10, "' AND STR(id_cab_vta)+id_tp_doc_vta+STR(num_doc_vta) NOT IN (SELECT STR(ref1)+ref2+STR(ref3) FROM Incidencia_Tipo_Docto WHERE Fecha=Incidencia_Tipo_Docto.Fecha) AND Fecha='", Format(Date.Now.AddDays(0), formatoFecha), "' AND StatusCobro='C'")
        dataReader = cnx.ConsultaBD_DataTableReader(cadena)
        If dataReader.Read Then
            If IsDBNull(dataReader(0)) = 0 Then
                If dataReader(0) > 0 Then
                    totalTarjetas += FormatNumber(dataReader(0), numDecimales)
                End If
            End If
        End If

        ' Code 55 is applied only when its sum is positive, like the others. When it outweighs the
        ' other codes, the figure later shown in ct_tarjeta is negative.
        cadena = String.Concat("SELECT SUM(total_neto) FROM cabecera_ventas WHERE NumServicioMesa='", 0, "' AND cod_forma_pago='", 55, "' AND STR(id_cab_vta)+id_tp_doc_vta+STR(num_doc_vta) NOT IN (SELECT STR(ref1)+ref2+STR(ref3) FROM Incidencia_Tipo_Docto WHERE Fecha=Incidencia_Tipo_Docto.Fecha) AND Fecha='", Format(Date.Now.AddDays(0), formatoFecha), "' AND StatusCobro='C'")
        dataReader = cnx.ConsultaBD_DataTableReader(cadena)
        If dataReader.Read Then
            If IsDBNull(dataReader(0)) = 0 Then
                If dataReader(0) > 0 Then
                    totalTarjetas -= FormatNumber(dataReader(0), numDecimales)
                End If
            End If
        End If
        'FIN TOTAL TARJETAS

        ct_tarjeta.Text = FormatNumber(totalTarjetas, numDecimales)
    End Sub

End Class
