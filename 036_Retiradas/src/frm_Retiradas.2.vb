' Computes a cash total for one currency on one sale day by running a series of queries against
' the cash-control table and folding each result into a single running total. Every query shares
' the date from AsignarDiaVenta, formatted with ModeloFecha, and the quote-escaped Moneda.
' ModeloImporte picks one of two ways of counting the rows with a Cargo not starting with T. After
' that branch, the TPV and TPV_BBC rows, the remaining operation rows and three final lookups
' adjust the same total, which is returned as a Double. The fields must be set before the call,
' since each query is built from them.
Imports CajonSastre
Imports Utilidades.Aplicacion
Imports System.Data.SqlClient

Partial Public Class frm_Retiradas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the branch in ObtenerEfectivo: any value containing "1" takes the path that reads
    ''' sales and returns separately.
    ''' </summary>
    Private ModeloImporte As String
    ''' <summary>
    ''' Format string passed to Format for every date literal, so it has to produce a value the
    ''' database compares equal to Fecha_CtrlCaja.
    ''' </summary>
    Private ModeloFecha As String
    ''' <summary>
    ''' Used as the number of decimal digits when the first of the final lookups is formatted with
    ''' FormatNumber.
    ''' </summary>
    Private Paises As Integer
    Private ConexionBD As Utilidades.ConexionBD
    ''' <summary>
    ''' Currency that every query filters on; the date-only loop near the end compares it
    ''' case-insensitively.
    ''' </summary>
    Private Moneda As String


#Region "Efectivo en Cajón"

    ''' <summary>
    ''' The total starts at zero and each query adds to it or subtracts from it; a query that
    ''' returns no rows leaves it unchanged.
    ''' </summary>
    Public Function ObtenerEfectivo() As Double

        Dim _strSQL As String

        Dim _TotalAux As Double

        _TotalAux = 0

        Dim fechaAux As Date

        fechaAux = AsignarDiaVenta()

        Dim _DataReaderAux As DataTableReader

        ' Single quotes are doubled so the currency can sit inside a quoted SQL literal without
        ' ending it early.
        Dim _MonedaSQL As String = Replace(Moneda, "'", "''")

        If ModeloImporte.Contains("E1") Or ModeloImporte.Contains("1") Then


            _strSQL = "SELECT *" _
                    & " FROM " & cDI.ControlCajas _
                    & " WHERE (Tipo_Operacion_Ctrl_Caja " & cWHERE.IgualString & " '" & cWHERE.FiltroTipoOperacionCtrlCaja.Ventas & "')" _
                    & " AND (Moneda_Ctrl_Caja " & cWHERE.IgualString & " '" & _MonedaSQL & "')" _
                    & " AND (Cobro_CtrlCaja " & cWHERE.IgualString & " 1)" _
                    & " AND (Fecha_CtrlCaja " & cWHERE.IgualString & " '" & Format(fechaAux, ModeloFecha) & "')" _
                     & " AND (Cargo_CtrlCaja NOT LIKE 'T%')" _
                    & " ORDER BY Numero_CtrlCaja"

            _DataReaderAux = ConexionBD.ConsultaBD_DataTableReader(_strSQL)

            ' Only the first row, the one with the lowest Numero_CtrlCaja, is read; its Cobros
            ' minus Pagos, with each null counted as zero, replaces the total. Example: Cobros 500
            ' and Pagos 20 give 480.
            If _DataReaderAux.Read Then
                Dim _CobrosAux As Double

                Dim _PagosAux As Double


                _CobrosAux = 0


                _PagosAux = 0

                If IsDBNull(_DataReaderAux(cDI.Cobros)) = 0 Then _CobrosAux = _DataReaderAux(cDI.Cobros)

                If IsDBNull(_DataReaderAux(cDI.Pagos)) = 0 Then _PagosAux = _DataReaderAux(cDI.Pagos)


                _TotalAux = (_CobrosAux - _PagosAux)

            End If


            _strSQL = "SELECT *" _
                    & " FROM " & cDI.ControlCajas _
                    & " WHERE (Tipo_Operacion_Ctrl_Caja " & cWHERE.IgualString & " '" & cWHERE.FiltroTipoOperacionCtrlCaja.Devoluciones & "')" _
                    & " AND (Moneda_Ctrl_Caja " & cWHERE.IgualString & " '" & _MonedaSQL & "')" _
                    & " AND (Cobro_CtrlCaja " & cWHERE.IgualString & " 1)" _
                    & " AND (Fecha_CtrlCaja " & cWHERE.IgualString & " '" & Format(fechaAux, ModeloFecha) & "')" _
                    & " AND (Cargo_CtrlCaja NOT LIKE 'T%')" _
                    & " ORDER BY Numero_CtrlCaja"

            _DataReaderAux = ConexionBD.ConsultaBD_DataTableReader(_strSQL)

            ' The first returns row is added the same way: a row with Cobros 0 and Pagos 30 turns
            ' 480 into 450.
            If _DataReaderAux.Read Then
                Dim _CobrosAux As Double

                Dim _PagosAux As Double


                _CobrosAux = 0


                _PagosAux = 0

                If IsDBNull(_DataReaderAux(cDI.Cobros)) = 0 Then _CobrosAux = _CobrosAux + _DataReaderAux(cDI.Cobros)

                If IsDBNull(_DataReaderAux(cDI.Pagos)) = 0 Then _PagosAux = _PagosAux + _DataReaderAux(cDI.Pagos)


                _TotalAux = _TotalAux + (_CobrosAux - _PagosAux)

            End If

        Else

            ' On this path every row with Cobro_CtrlCaja 1 and a Cargo not starting with T is
            ' scanned, whatever its operation type.
            _strSQL = "SELECT *" _
                & " FROM " & cDI.ControlCajas _
                & " WHERE (Cobro_CtrlCaja " & cWHERE.IgualString & " 1)" _
                & " AND (Cargo_CtrlCaja NOT " & cWHERE.LikeString & " 'T%')" _
                & " AND (Moneda_Ctrl_Caja " & cWHERE.IgualString & " '" & _MonedaSQL & "')" _
                & " AND (Fecha_CtrlCaja " & cWHERE.IgualString & " '" & Format(fechaAux, ModeloFecha) & "')"

            _DataReaderAux = ConexionBD.ConsultaBD_DataTableReader(_strSQL)

            ' Each row whose Cobros is non-null and positive adds its Pagos; rows with a null or
            ' non-positive Cobros add nothing.
            While _DataReaderAux.Read
                If Not IsDBNull(_DataReaderAux(cDI.Cobros)) AndAlso (_DataReaderAux(cDI.Cobros) <> 0 And _DataReaderAux(cDI.Cobros) <> 0 And _DataReaderAux(cDI.Cobros) > 0) Then
                    _TotalAux = _TotalAux + _DataReaderAux(cDI.Pagos)
                End If
            End While

            _DataReaderAux.Close()

            ' The same sum is repeated for rows with Cobro_CtrlCaja 0, so both values of that flag
            ' feed the total.
            _strSQL = "SELECT *" _
                & " FROM " & cDI.ControlCajas _
                & " WHERE  (Cobro_CtrlCaja " & cWHERE.IgualString & " 0)" _
                & " AND (Cargo_CtrlCaja NOT " & cWHERE.LikeString & " 'T%')" _
                & " AND (Moneda_Ctrl_Caja " & cWHERE.IgualString & " '" & _MonedaSQL & "')" _
                & " AND (Fecha_CtrlCaja " & cWHERE.IgualString & " '" & Format(fechaAux, ModeloFecha) & "')"

            _DataReaderAux = ConexionBD.ConsultaBD_DataTableReader(_strSQL)

            While _DataReaderAux.Read
                If Not IsDBNull(_DataReaderAux(cDI.Cobros)) AndAlso (_DataReaderAux(cDI.Cobros) <> 0 And _DataReaderAux(cDI.Cobros) <> 0 And _DataReaderAux(cDI.Cobros) > 0) Then
                    _TotalAux = _TotalAux + _DataReaderAux(cDI.Pagos)
                End If
            End While

            _DataReaderAux.Close()

        End If

        ' The Cargo filters above leave out TPV because it starts with T, so it is counted here:
        ' the first matching row adds its Pagos, with null counted as zero. For example, 450 plus
        ' Pagos 100 gives 550.
        _strSQL = "SELECT *" _
             & " FROM " & cDI.ControlCajas _
            & " WHERE (Cargo_CtrlCaja " & cWHERE.IgualString & " 'TPV')" _
            & " AND (Moneda_Ctrl_Caja " & cWHERE.IgualString & " '" & _MonedaSQL & "')" _
            & " AND (Fecha_CtrlCaja " & cWHERE.IgualString & " '" & Format(fechaAux, ModeloFecha) & "')"

        _DataReaderAux = ConexionBD.ConsultaBD_DataTableReader(_strSQL)

        If _DataReaderAux.Read Then
            _TotalAux = _TotalAux + (IIf(IsDBNull(_DataReaderAux(cDI.Pagos)), 0, _DataReaderAux(cDI.Pagos)))
        End If
        _DataReaderAux.Close()

        ' Same step for TPV_BBC, which the NOT LIKE 'T%' filters also leave out; only its first
        ' matching row counts.
        _strSQL = "SELECT *" _
            & " FROM " & cDI.ControlCajas _
            & " WHERE (Cargo_CtrlCaja " & cWHERE.IgualString & " 'TPV_BBC')" _
            & " AND (Moneda_Ctrl_Caja " & cWHERE.IgualString & " '" & _MonedaSQL & "')" _
            & " AND (Fecha_CtrlCaja " & cWHERE.IgualString & " '" & Format(fechaAux, ModeloFecha) & "')"

        _DataReaderAux = ConexionBD.ConsultaBD_DataTableReader(_strSQL)

        If _DataReaderAux.Read Then
            _TotalAux = _TotalAux + (IIf(IsDBNull(_DataReaderAux(cDI.Pagos)), 0, _DataReaderAux(cDI.Pagos)))
        End If
        _DataReaderAux.Close()

        ' This query filters only on the date: the rows in another currency, and the sales, returns
        ' and TPV rows counted above, are skipped in the loop.
        _strSQL = "SELECT *" _
             & " FROM " & cDI.ControlCajas _
             & " WHERE (Fecha_CtrlCaja " & cWHERE.IgualString & " '" & Format(fechaAux, ModeloFecha) & "')"

        _DataReaderAux = ConexionBD.ConsultaBD_DataTableReader(_strSQL)

        ' Skipping these rows keeps any row already counted by the sales, returns or TPV steps
        ' from being counted a second time.
        While _DataReaderAux.Read
            If UCase(_DataReaderAux("Moneda_Ctrl_Caja").ToString) <> UCase(Moneda) _
                Or UCase(_DataReaderAux(cDI.Tipo_Operacion).ToString) = cWHERE.FiltroTipoOperacionCtrlCaja.Ventas _
                Or UCase(_DataReaderAux(cDI.Tipo_Operacion).ToString) = cWHERE.FiltroTipoOperacionCtrlCaja.Devoluciones _
                Or UCase(_DataReaderAux("Cargo_CtrlCaja").ToString) = "TPV" Or UCase(_DataReaderAux("Cargo_CtrlCaja").ToString) = "TPV_BBC" Then Continue While
            ' Among the rows left, Entradas add their Cobros, Depositos add nothing and every
            ' other type adds its Pagos, with nulls counted as zero.
            If _DataReaderAux(cDI.Tipo_Operacion) <> cWHERE.FiltroTipoOperacionCtrlCaja.Depositos _
                And _DataReaderAux(cDI.Tipo_Operacion) <> cWHERE.FiltroTipoOperacionCtrlCaja.Entradas Then
                _TotalAux = _TotalAux + (IIf(IsDBNull(_DataReaderAux(cDI.Pagos)), 0, _DataReaderAux(cDI.Pagos)))
            ElseIf _DataReaderAux(cDI.Tipo_Operacion) = cWHERE.FiltroTipoOperacionCtrlCaja.Entradas Then
                _TotalAux = _TotalAux + (IIf(IsDBNull(_DataReaderAux(cDI.Cobros)), 0, _DataReaderAux(cDI.Cobros)))
            End If
        End While
        _DataReaderAux.Close()

        ' Each of the three final lookups reads only its first row and subtracts the value read
        ' when it is non-null and greater than zero. This first one is formatted to Paises decimal
        ' digits with FormatNumber, and the resulting string is converted back to a number for the
        ' subtraction.
        _strSQL = "" _
            & _MonedaSQL & "')" _
            & " AND (Fecha_CtrlCaja " & cWHERE.IgualString & " '" & Format(fechaAux, ModeloFecha) & ""
        _strSQL = _strSQL & ""

        _DataReaderAux = ConexionBD.ConsultaBD_DataTableReader(_strSQL)

        If _DataReaderAux.Read Then
            If IsDBNull(_DataReaderAux("")) = 0 Then
                If _DataReaderAux("") > 0 Then
                    _TotalAux = _TotalAux - FormatNumber(_DataReaderAux(""), Paises, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                End If
            End If
        End If
        _DataReaderAux.Close()

        _strSQL = "" _
            & _MonedaSQL & "')" _
            & " AND (Fecha_CtrlCaja " & cWHERE.IgualString & " '" & Format(fechaAux, ModeloFecha) & "')"

        ' The second lookup subtracts its value as read, without rounding.
        _DataReaderAux = ConexionBD.ConsultaBD_DataTableReader(_strSQL)

        If _DataReaderAux.Read Then
            If IsDBNull(_DataReaderAux("")) = 0 Then
                If _DataReaderAux("") > 0 Then
                    _TotalAux = _TotalAux - _DataReaderAux("")
                End If
            End If
        End If
        _DataReaderAux.Close()

        _strSQL = "" _
            & _MonedaSQL & "')" _
            & " AND (Fecha_CtrlCaja " & cWHERE.IgualString & " '" & Format(fechaAux, ModeloFecha) & "')"

        ' The third lookup follows the same rule as the second, so these steps can only lower the
        ' total.
        _DataReaderAux = ConexionBD.ConsultaBD_DataTableReader(_strSQL)

        If _DataReaderAux.Read Then
            If IsDBNull(_DataReaderAux("")) = 0 Then
                If _DataReaderAux("") > 0 Then
                    _TotalAux = _TotalAux - _DataReaderAux("")
                End If
            End If
        End If
        _DataReaderAux.Close()

        ' Because the last three steps subtract, the returned total can be negative when they
        ' exceed what the earlier steps added.
        Return _TotalAux


    End Function


#End Region

End Class
