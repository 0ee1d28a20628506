' Computes and shows cash figures for a till-closing form. It totals unclosed cash TPV invoices
' from the central database, builds the daily cash listing through Listados_Caja, stores the day's
' opening cash and keeps a summed total in step with its parts. Every query goes through
' BD_Central as a concatenated SQL string keyed on cod_empresa, and amounts are rounded to
' NDecimales places. CrearListadosCierre relies on EsHorarioCierreDiaSiguiente to pick the
' listing's end date and hands the form's connections, user, shop and helper fields straight to
' the listing.
Imports System.Data.OleDb
Imports Utilidades

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form
    Private BD_Central As ConexionBD

    ''' <summary>
    ''' Decimal places used both to round each summed total and to format the amounts written to
    ''' text boxes.
    ''' </summary>
    Private NDecimales As Integer
    ''' <summary>
    ''' Company code; it is concatenated unquoted into the FTP_EMP_CODIGO filters, quoted as
    ''' LOC_NOMBRE for CAJA_INICIAL, and converted with CInt for the listing.
    ''' </summary>
    Private cod_empresa As String
    Private sincro_OK As Boolean
    Private usuario_logeado As String
    ''' <summary>
    ''' Passed unchanged, with calc_importe_envases, to the cash listing; this form reads neither
    ''' otherwise.
    ''' </summary>
    Private IgnorarImporteEnvases As Double
    Private calc_importe_envases As Boolean


    ''' <summary>
    ''' Both OleDb connections are only handed to Listados_Caja; this form's own queries use
    ''' BD_Central.
    ''' </summary>
    Private ConexionAccessCentral As OleDbConnection
    Private ConexionAccessAplicacion As OleDbConnection

    Private Redimensionador As Redimensionar
    Private Coloreador As Colorear

    Private prefijo_caja As String
    Private nombre_usu_logeado As String
    Private cod_tienda As String
    Private cod_usuario As String


    ''' <summary>
    ''' Each SUM is added or subtracted only when it is non-null and positive, so an empty table or
    ''' a negative sum leaves importeEntr unchanged. Assigning FormatNumber's string back to a
    ''' Double rounds each sum, e.g. 123.456 with NDecimales 2 becomes 123.46.
    ''' </summary>
    Public Sub CargarFacturacionTotal()
        Dim importeEntr As Double = 0
        Dim strsql As String
        Dim ConsultaTpv As DataTableReader

        ' The starting amount is the company's unclosed cash ('E') invoices dated within the last
        ' seven days.
        strsql = "SELECT SUM(FTP_TOTAL) AS TOTAL FROM FACTURAS_TPV"
        strsql = strsql & " WHERE FTP_EMP_CODIGO=" & cod_empresa
        strsql = strsql & " AND FTP_FTPCIERRE=False"
        strsql = strsql & " AND FTP_FECHA>=#" & Format(Now.AddDays(-7), FormatoFecha) & "#"
        strsql = strsql & " AND FTP_FORPAGO='E'"

        ConsultaTpv = BD_Central.ConsultaBD_DataTableReader(strsql)

        If ConsultaTpv.Read Then
            If IsDBNull(ConsultaTpv("TOTAL")) = False Then
                If ConsultaTpv("TOTAL") > 0 Then
                    importeEntr = FormatNumber(ConsultaTpv("TOTAL"), NDecimales, TriState.False)
                End If
            End If
        End If

        'FACTURAS_TPV_deleted
        strsql = "SELECT SUM(FTP_TOTAL) AS TOTAL FROM FACTURAS_TPV_deleted"
        ' Deleted invoices are subtracted, using a fourteen-day window rather than seven.
        strsql = strsql & " WHERE FTP_EMP_CODIGO=" & cod_empresa
        strsql = strsql & " AND FTP_FTPCIERRE=False"
        strsql = strsql & " AND FTP_FECHA>=#" & Format(Now.AddDays(-14), FormatoFecha) & "#"
        strsql = strsql & " AND FTP_FORPAGO='E'"

        ConsultaTpv = BD_Central.ConsultaBD_DataTableReader(strsql)

        If ConsultaTpv.Read Then
            If IsDBNull(ConsultaTpv("TOTAL")) = False Then
                If ConsultaTpv("TOTAL") > 0 Then
                    importeEntr -= FormatNumber(ConsultaTpv("TOTAL"), NDecimales, TriState.False)
                End If
            End If
        End If

        'FACTURAS_TPV_DEVOLUCIONES
        strsql = "SELECT SUM(FTP_TOTAL) AS TOTAL FROM FACTURAS_TPV_DEVOLUCIONES"
        ' Returns are added to the running total, with the same seven-day window as the invoices.
        strsql = strsql & " WHERE FTP_EMP_CODIGO=" & cod_empresa
        strsql = strsql & " AND FTP_FTPCIERRE=False"
        strsql = strsql & " AND FTP_FECHA>=#" & Format(Now.AddDays(-7), FormatoFecha) & "#"
        strsql = strsql & " AND FTP_FORPAGO='E'"

        ConsultaTpv = BD_Central.ConsultaBD_DataTableReader(strsql)

        If ConsultaTpv.Read Then
            If IsDBNull(ConsultaTpv("TOTAL")) = False Then
                If ConsultaTpv("TOTAL") > 0 Then
                    importeEntr += FormatNumber(ConsultaTpv("TOTAL"), NDecimales, TriState.False)
                End If
            End If
        End If

        strsql = "" & cod_empresa
        strsql = strsql & " AND FTP_FTPCIERRE=False"
        strsql = strsql & " AND FTP_FECHA>=#" & Format(Now.AddDays(-7), FormatoFecha) & "#"
        strsql = strsql & " AND FTP_FORPAGO='E'"

        ConsultaTpv = BD_Central.ConsultaBD_DataTableReader(strsql)

        If ConsultaTpv.Read Then
            If IsDBNull(ConsultaTpv("TOTAL")) = False Then
                If ConsultaTpv("TOTAL") > 0 Then
                    importeEntr += FormatNumber(ConsultaTpv("TOTAL"), NDecimales, TriState.False)
                End If
            End If
        End If
        ' Shown with digit grouping and a leading zero; e.g. invoices 500, deleted 20 and returns
        ' 30 give 510 before the last query, displayed as 510.00 with two decimals.
        txtFactTotal.Text = FormatNumber(importeEntr, NDecimales, TriState.True, TriState.True, TriState.True)
    End Sub

    Private Sub CrearListadosCierre(codigoEmp As Long)
        ' Places the listing window 20 pixels right and 50 down from the button frame in screen
        ' terms, adding the form, header and frame offsets, and sizes it like that frame.
        Dim CP As New Point(Me.Left + fr_botones.Left + 20, Me.Top + fr_cabecera.Top + fr_botones.Top + 50)
        Dim tamaño As Size = fr_botones.Size
        Dim lis_cajadiaria As New Listados_Caja_Ventas_Tpv.Listados_Caja(ConexionAccessCentral, ConexionAccessAplicacion, CP, tamaño, Coloreador, Redimensionador, cod_tienda, cod_usuario, sincro_OK)
        Dim fechaFin As DateTime

        ' The end date is now, or moved to tomorrow when the close-hour rule says so; the start
        ' argument passed below is Now.
        fechaFin = Now
        If EsHorarioCierreDiaSiguiente(BD_Central, prefijo_caja & nombre_usu_logeado) Then
            fechaFin = Now.AddDays(1)
        End If

        lis_cajadiaria.CrearListadoCajaDiariaGeneralFormatoTicket(fechaFin, Now, False, usuario_logeado, codigoEmp, CInt(cod_empresa), chkTotalizado.Checked, IgnorarImporteEnvases, calc_importe_envases)

    End Sub

    ''' <summary>
    ''' Reads the closing-hour range of the local named identificador with LOC_CAJACENTRAL=2 and
    ''' returns True when the minimum hour is below the maximum. A missing row or null columns keep
    ''' the defaults 0 and 24, which also give True; a range of 22:00 to 02:00 gives 22 &lt; 2, so
    ''' False.
    ''' </summary>
    Public Function EsHorarioCierreDiaSiguiente(ByVal bd As ConexionBD, ByVal identificador As String) As Boolean
        Dim resultado As Boolean = False
        Dim strsql As String
        Dim consulimp As DataTableReader
        Dim HoraLocalMin As Integer = 0
        Dim HoraLocalMax As Integer = 24
        Dim HoraActual As Integer
        Dim HoraSinc As Date

        HoraSinc = Now
        HoraActual = Now.Hour

        strsql = "SELECT LOC_HORACIERREMIN, LOC_HORACIERREMAX"
        strsql = strsql & " FROM VW_LOCAL_FECHAS "
        strsql = strsql & " WHERE LOC_CAJACENTRAL=2"
        ' Single quotes are doubled so the name stays inside the SQL literal.
        strsql = strsql & " AND LOC_NOMBRE='" & Replace(identificador, "'", "''") & "'"

        consulimp = bd.ConsultaBD_DataTableReader(strsql)
        If consulimp.Read = True Then
            If IsDBNull(consulimp.Item("LOC_HORACIERREMIN")) = False Then HoraLocalMin = CDate(consulimp.Item("LOC_HORACIERREMIN")).Hour
            If IsDBNull(consulimp.Item("LOC_HORACIERREMAX")) = False Then HoraLocalMax = CDate(consulimp.Item("LOC_HORACIERREMAX")).Hour
        End If
        ' Only the first row is read before the reader is closed.
        consulimp.Close()

        If HoraLocalMin < HoraLocalMax Then resultado = True

        Return resultado
    End Function


    ''' <summary>
    ''' Writes today's opening cash: if CAJA_INICIAL already has a row for today's date and this
    ''' company's LOC_NOMBRE it is updated, otherwise a row is inserted, so repeated calls on one
    ''' day overwrite rather than duplicate.
    ''' </summary>
    Public Sub GuardarCajaInicial(ByVal codigoEmp As Long, ByVal importe As Double)
        Dim ConsultaCentral As DataTableReader
        Dim strsqlCentral As String

        strsqlCentral = "SELECT * FROM CAJA_INICIAL WHERE CIN_FECHA=#" & Date.Now.Date & "#"
        strsqlCentral = strsqlCentral & " AND LOC_NOMBRE='" & Replace(cod_empresa, "'", "''") & "'"
        ConsultaCentral = BD_Central.ConsultaBD_DataTableReader(strsqlCentral)
        If ConsultaCentral.Read Then
            Dim valores As String = "[CIN_FECHA]=#" & Date.Now.Date & "#"
            valores = valores & ", [CIN_EMP_CODIGO]='" & codigoEmp & "'"
            ' codigoEmp and importe are written as quoted text; the WHERE below repeats the
            ' lookup's filter to select the same row.
            valores = valores & ", [CIN_TOTAL]='" & importe & "'"
            Dim sentenciasql As String = "CIN_FECHA=#" & Date.Now.Date & "#"
            sentenciasql = sentenciasql & " AND LOC_NOMBRE='" & Replace(cod_empresa, "'", "''") & "'"
            'UPDATE DE LA CENTRAL
            BD_Central.GrabacionBD("UPDATE CAJA_INICIAL SET " & valores & " WHERE " & sentenciasql)
        Else
            ' The insert names no columns, so values follow the table's column order: date,
            ' current short time, company code, amount and LOC_NOMBRE.
            Dim valores As String = " VALUES (#" & Date.Now.Date & "#"
            valores = valores & ",'" & DateTime.Now.ToShortTimeString & "'"
            valores = valores & ",'" & codigoEmp & "'"
            valores = valores & ",'" & importe & "'"
            valores = valores & ",'" & Replace(cod_empresa, "'", "''") & "'"

            'GRABAR EN BD_Central_BD_Local
            BD_Central.GrabacionBD("INSERT INTO CAJA_INICIAL" & valores & ")")
        End If
    End Sub

    ''' <summary>
    ''' Copies the typed total into the count box, then sums card, counted and other amounts; empty
    ''' boxes count as zero, and non-numeric text makes CDbl throw. E.g. card 100, counted 250.5 and
    ''' other empty show 350.50 with two decimals.
    ''' </summary>
    Private Sub txt_total_TextChanged(sender As Object, e As EventArgs) Handles txt_total.TextChanged
        ct_recuento.Text = txt_total.Text
        Dim importe_recuento As Double = 0
        Dim importe_tarjeta As Double = 0
        Dim importe_otros As Double = 0
        If Len(ct_tarjeta.Text) > 0 Then
            importe_tarjeta = CDbl(ct_tarjeta.Text)
        End If
        If Len(ct_recuento.Text) > 0 Then
            importe_recuento = CDbl(ct_recuento.Text)
        End If
        If Len(ct_Otros.Text) > 0 Then
            importe_otros = CDbl(ct_Otros.Text)
        End If
        txtInicialEfectivo.Text = FormatNumber(importe_tarjeta + importe_recuento + importe_otros, NDecimales, TriState.True, TriState.True, TriState.True)
    End Sub
End Class
