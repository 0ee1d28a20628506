Imports System.Data.OleDb
Imports Utilidades

' The program-wide settings the charts read (namespace App.Resources): a host sets the
' connections, colours and sizes before it builds a chart.
Namespace Global.App.Resources

    ''' <summary>
    ''' Connections, colour and size settings and number formats of the host program. The charts read several names
    ''' for the same things (each file comes from another version); each name is a setting of its own.
    ''' </summary>
    Public Module AppConfig
        ' Working, current, accounting and other databases the charts read and write.
        Public gc_BD_Trabajo, gc_BD_Actual, cn, bdConta, oConn_TAI, strConexion, strConexionTactil, SQLCONEXION, OLECONEXION2,
               OleDbconnectionConfCentral, OleDbconnectionGestionTemporal, miConexion, ConnectionString, OleConnection,
               MensajeAccesoLecturaBD, WaitMessage As OleDbConnection
        Public gc_Colorear, Colorear, Colores, DefaultColorizer, WaitText1 As Utilidades.Colorear
        Public gc_Redimensionar, Redimensionado, Redimensionar, Dimension, DefaultResizer, WaitText2 As Utilidades.Redimensionar
        Public gc_IdiomaTrad As String = "Español", Idioma As String = "Español", DefaultTitle As String = "Español", WaitText3 As String = "Español"
        Public Servidor As String = ""
        ' Decimals of amounts in the chart tables.
        Public DecimalPlaces, CurrentNumDigitsAfterDecimal, VALOR_TOTAL_LINEA_VENTA, cTipoDECIMAL, NumeroDecimales,
               decimalesMonedaGlobal, DecimasImportes, iDecimales As Integer
        Sub New()
            DecimalPlaces = 2 : CurrentNumDigitsAfterDecimal = 2 : VALOR_TOTAL_LINEA_VENTA = 2 : cTipoDECIMAL = 2
            NumeroDecimales = 2 : decimalesMonedaGlobal = 2 : DecimasImportes = 2 : iDecimales = 2
        End Sub

        ''' <summary>Month name (1 = January) in the machine's language.</summary>
        Public Function GetMonthName(mes As Integer) As String
            Return MonthName(mes)
        End Function

        Public Function CambiarNombreMes(mes As Integer) As String
            Return MonthName(mes)
        End Function

        Public Function NombreMes(mes As Integer) As String
            Return MonthName(mes)
        End Function

        ''' <summary>First and last day of the chosen period: the month, or the whole year when the month is 0.</summary>
        Public Function InicioPeriodo(anyo As Integer, mes As Integer) As Date
            Return New Date(anyo, If(mes > 0, mes, 1), 1)
        End Function

        Public Function FinPeriodo(anyo As Integer, mes As Integer) As Date
            Return InicioPeriodo(anyo, mes).AddMonths(If(mes > 0, 1, 12)).AddDays(-1)
        End Function

        ''' <summary>The month as two digits, the key the chart tables sort by.</summary>
        Public Function NumeroMes(mes As Integer) As String
            Return Format(mes, "00")
        End Function

        ''' <summary>The caption of a kind of payment in the charts: its number.</summary>
        Public Function ObtenerTextoGrafico(idTipoCobro As Object) As String
            Return CStr(idTipoCobro)
        End Function

        ''' <summary>A warehouse code other than 0 marks a warehouse.</summary>
        Public Function isAlmacen(almacen As Integer) As Boolean
            Return almacen <> 0
        End Function

        ''' <summary>Name of the payment method with that code (formapago), "" when there is none.</summary>
        Public Function NombreFormaPago(bd As ConexionBD, codigo As Object) As String
            Using cmd As New OleDbCommand("SELECT nombre FROM formapago WHERE codigo = ?", bd._conexion)
                cmd.Parameters.AddWithValue("codigo", codigo)
                Dim nombre As Object = cmd.ExecuteScalar()
                Return If(nombre Is Nothing OrElse IsDBNull(nombre), "", CStr(nombre))
            End Using
        End Function
    End Module

    Public Module Comunes
        ' Date formats of the queries: Access #...# literals, and MySQL/MariaDB.
        Public Const REPORT_FACTURACION As String = "MM/dd/yyyy"
        Public Const REPORT_FACTURACION_FILTRADA As String = "yyyy-MM-dd"
        Public Const BD_MYSQL As String = "mysql"
        Public Const BD_MARIADB As String = "mariadb"
        Public Const GRAFICO_TARTA As String = "TARTA"
        Public Const GRAFICO_BARRAS As String = "BARRAS"
        ' The shop's address and telephone; the closing hour is the twelfth column (index 11) of the same row.
        Public Const CONSULTA_TIENDAS_INFODB As String = "SELECT Address, Telephone FROM TIENDAS"
        Public Const CONSULTA_HORACIERRE As String = "SELECT Codigo, Nombre, Address, Telephone, Ciudad, CP, Provincia, Pais, Email, Web, Apertura, HoraCierre FROM TIENDAS"
    End Module

    Public Module Constantes
        Public Const CONSTANTE_ZERO As String = "0"
        Public Const CONSTANTE_DOS As String = "2"
    End Module

    ''' <summary>The employee the host has logged in; the charts compare it by reference.</summary>
    Public NotInheritable Class EmpleadoHolder
        Public Shared Employee As Graficos.Empleado
    End Class

End Namespace
