Imports System
Imports System.Data.OleDb
Imports Utilidades
Imports CajaData


Partial Public Class Listados_Caja
    Dim CashRegisterFilter$

    Public Function ObtenerCajaInicial() As Double 'Damos por supuesto que solo existe una caja inicial y definida por dia por terminal
        Dim sql As String, totder As Double = 0, dr As OleDbDataReader
        sql = ""

        ' The opening float is only looked up when the range is a single day. For a wider
        ' range it stays 0.
        If StartDate = EndDate Then
            ' Single quotes in the cashier filter are doubled before it is placed inside the
            ' SQL text.
            sql = StringTable.DecodeString(5224) & Format(StartDate, DateFormat) & StringTable.DecodeString(1036) & IIf(CashRegisterFilter.Length > 0, StringTable.DecodeString(7640) & Replace(CashRegisterFilter, "'", "''") & StringTable.DecodeString(1098), "")
            dr = Database.ConsultaBD(sql)
            ' Only the first row is read, so if there are several matches the rest are
            ' ignored.
            If dr.Read Then
                totder = dr(StringTable.DecodeString(5958))
            End If
            dr.Close()
        End If

        Return totder
    End Function
    Public Function ObtenerRetiradas() As Double 'Damos por supuesto que solo existe una caja inicial y definida por dia por terminal
        Dim sql As String, totder As Double = 0, dr As OleDbDataReader
        sql = ""

        ' Withdrawals follow the same single-day rule as the opening float, so a wider range
        ' returns 0.
        If StartDate = EndDate Then
            sql = StringTable.DecodeString(71985) & Format(StartDate, DateFormat) & StringTable.DecodeString(7637)
            'And numcaja > 0 Es para que no tenga en cuenta las de caja incial anual
            If CashRegisterFilter <> "" Then
                sql += StringTable.DecodeString(69762) & Replace(CashRegisterFilter, "'", "''") & StringTable.DecodeString(1098)
            End If
            dr = Database.ConsultaBD(sql)
            If dr.Read Then
                ' A DBNull result counts as 0, so a day with no matching rows returns 0 rather
                ' than failing.
                totder = IIf(IsDBNull(dr(StringTable.DecodeString(62499))), 0, dr(StringTable.DecodeString(62499)))
            End If
            dr.Close()
        End If

        Return totder
    End Function

    Public Function ObtenerGastos() As Double 'Damos por supuesto que solo existe una caja inicial y definida por dia por terminal por vendedor
        Dim sql As String, totder As Double = 0, dr As OleDbDataReader
        sql = StringTable.DecodeString(72104) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637)
        If CashRegisterFilter <> "" Then
            sql += StringTable.DecodeString(72229) & Replace(CashRegisterFilter, "'", "''") & StringTable.DecodeString(1098)
        End If
        dr = Database.ConsultaBD(sql)
        If dr.Read Then
            totder = IIf(IsDBNull(dr(StringTable.DecodeString(62499))), 0, dr(StringTable.DecodeString(62499)))
        End If
        dr.Close()

        Return totder
    End Function

    Public Function ObtenerVentas() As String 'Damos por supuesto que solo existe una caja inicial y definida por dia por terminal por vendedor
        Dim sql As String, dr As OleDbDataReader
        Dim totder$ = ""
        Dim Importe As Double
        Dim lineaactual% = 1000
        Dim primerpago%
        Dim anadido As Boolean = False
        Dim acumbase As Double = 0

        sql = StringTable.DecodeString(72280) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) & IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & SeriesFilter & StringTable.DecodeString(1098), "")
        If CashClosureId > -1 Then sql += StringTable.DecodeString(65885) & CashClosureId
        ' The same escaped filter value is inserted in two places of the condition.
        If CashRegisterFilter <> "" Then sql += StringTable.DecodeString(7640) & Replace(CashRegisterFilter, "'", "''") & StringTable.DecodeString(66023) & Replace(CashRegisterFilter, "'", "''") & StringTable.DecodeString(1098)
        sql += StringTable.DecodeString(73014)
        dr = Database.ConsultaBD(sql)
        While dr.Read
            'Premisa sino hay más de un metodo de pago no se imprime unidad, punto de venta, usuario
            'La lineas sin pagos, llevaran linea porque es una descripcion. Despues la linea de descripcion llevaran linea en blanco.
            'Las lineas de pagos no llevan linea en blanco pero la primera lleva linea.
            If impuestoincluido Then
                totder += TextoDetalle(dr(StringTable.DecodeString(8320)), IIf(FacturasPeruChile Or Doblenumeracion, StringTable.DecodeString(73406), StringTable.DecodeString(66438)), dr(StringTable.DecodeString(37752)), LineWidth, False) & StringTable.DecodeString(73421)   'Importelinea
                ' CashIncome is a field and is not reset in this method, so each call keeps
                ' adding to the earlier total.
                CashIncome += dr(StringTable.DecodeString(37752))
            Else
                totder += TextoDetalle(dr(StringTable.DecodeString(8320)), IIf(FacturasPeruChile Or Doblenumeracion, StringTable.DecodeString(73406), StringTable.DecodeString(66438)), dr(StringTable.DecodeString(73426)), LineWidth, False) & StringTable.DecodeString(73421)   'Importelinea
                CashIncome += dr(StringTable.DecodeString(73426))
            End If


            Dim impcliente As Double = 0  'Si es un anticipo de un cliente apuntado a cuenta
            If DbLookups.TryGetAmount(Database, dr(StringTable.DecodeString(7899)), impcliente, False) Then
                ' A customer advance is shown as a negative line and taken off CashIncome. For
                ' a 50 line with a 20 advance, CashIncome rises by 30.
                totder += TextoDetalle(dr(StringTable.DecodeString(8320)), StringTable.DecodeString(66468), -impcliente, LineWidth, False) & StringTable.DecodeString(73421) 'signo menos para cobros anticticipados
                CashIncome -= impcliente
            End If
            lineaactual = dr(StringTable.DecodeString(8083))
            ' Rows where this value is 3 get their per-concept amounts from a second query
            ' keyed by the row. They skip the change calculation below.
            If dr(StringTable.DecodeString(8083)) = 3 Then
                Dim drf As OleDbDataReader = Database.ConsultaBD(StringTable.DecodeString(66479) & dr(StringTable.DecodeString(8320)))
                'acumulo los importes de pagos con visa
                While drf.Read
                    ' AdditionalConcepts must already exist before this runs. A new key is
                    ' added, and a repeated key has its amount summed.
                    If Not AdditionalConcepts.Keys.Contains(drf(StringTable.DecodeString(66934))) Then
                        AdditionalConcepts.Add(drf(StringTable.DecodeString(66934)), drf(StringTable.DecodeString(5958)))
                    Else
                        AdditionalConcepts(drf(StringTable.DecodeString(66934))) += drf(StringTable.DecodeString(5958))
                    End If
                End While
                'Calculos para saber cuanto dinero fuy/vino a caja y si ha sido sin devolucion de dinero
            ElseIf dr(StringTable.DecodeString(66959)) > 0 Then
                Dim cambio, entrtic As Double
                Dim pag$
                If impuestoincluido Then
                    cambio = dr(StringTable.DecodeString(73426))
                Else
                    cambio = dr(StringTable.DecodeString(73426))
                End If
                Try
                    ' cambio is the amount minus the subtracted column and minus any returned
                    ' amount. For example, 100 - 20 - 5 = 75. A DBNull return counts as 0. Any
                    ' error here is ignored, and cambio keeps the value it had reached.
                    If (dr(StringTable.DecodeString(66968))) > 0 Then cambio -= dr(StringTable.DecodeString(66968))
                    Dim devuelto As Double = 0
                    If Not IsDBNull(dr(StringTable.DecodeString(21614))) Then devuelto = dr(StringTable.DecodeString(21614))
                    If devuelto > 0 Then cambio -= devuelto
                Catch ex As Exception

                End Try


                pag = DbLookups.GetValueOrEmpty(Database, dr(StringTable.DecodeString(8083)))
                ' The date-range query runs only the first time a payment key appears. Its sum
                ' is added once, and later rows with that key add only their own cambio.
                If Not AdditionalConcepts.Keys.Contains(pag) Then
                    Dim sqlf$ = StringTable.DecodeString(73449) & -2 & StringTable.DecodeString(74297) & dr(StringTable.DecodeString(8083)) & StringTable.DecodeString(74370) & Format(StartDate, DateFormat) & StringTable.DecodeString(74445) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637)
                    Dim drf As OleDbDataReader = Database.ConsultaBD(sqlf)
                    'acumulo los importes de pagos con visa
                    Importe = 0
                    While drf.Read
                        Importe += drf(StringTable.DecodeString(74460))
                    End While
                    cambio += Importe 'Pongo como un pago diferente los pagares de entradas de clientes pues no se suman a la caja
                    ' For a first cambio of 75 and a query sum of 30, the key starts at 105.
                    AdditionalConcepts.Add(pag, cambio)
                Else
                    AdditionalConcepts(pag) += cambio
                End If
            End If


        End While
        dr.Close()
        Return totder
    End Function

End Class
