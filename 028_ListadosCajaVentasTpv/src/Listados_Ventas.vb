' Loads the company details, printer names and configuration flags that a sales listing needs, and
' keeps them with the date range and filters passed in. The constructor stores its arguments, then
' runs a fixed series of queries through a ConexionBD wrapper over the main connection. Each query
' fills fields from its first row only. ObtenerDisco_Procesador must run before the printer
' queries, because its two values are joined into their SQL text. If a certain file exists under
' the startup folder, a further connection is opened and wrapped as MainDatabase.
Imports System.Data.OleDb
Imports System.Threading
Imports System.Drawing
Imports System.Windows.Forms
Imports Utilidades
Imports CajaData

Public Class Listados_Ventas
    Public Emp_Nombre As String = ""
    Public Emp_Dir As String = ""
    Public CompanyTaxId As String = ""
    Public espacio As String = ""
    Public conexionInformes As OleDbConnection
    Public Database As ConexionBD
    Public bdInformes As ConexionBD
    Public tipo_Programa As String
    Public migracion As Boolean
    Public conexion As OleDbConnection
    Public posicionEspera As Point
    Public tamañoEspera As Size
    Public colorEspera As Colorear
    Public tamEspera As Redimensionar
    Public idiomaTrad As String
    
    Public Desde, Hasta As Date
    Public List_Completo As Boolean
    Public tiendaSel, tipoventa As String
    Public codCliente, codEmpleado As Long
    Public nombreEmpleado As String
    Public totalizado As Boolean
    Public codProveedor As Long
    Public impTicket As String = ""
    Public impListados As String = ""

    Public mCargarDatos As Listados_Ventas
    Public mThreadCarga As Thread
    ''' <summary>
    ''' Default format, replaced in the constructor when the main connection string matches either
    ''' of two markers.
    ''' </summary>
    Private DateFormat As String = StringTable.DecodeString(4531)

    Private _isAlternateProvider As Boolean = False

    Public FacturasPeruChile As Boolean = False
    Public Doblenumeracion As Boolean = False
    Public impuestoincluido As Boolean = True


    ''' <summary>
    ''' The optional numeric codes default to -1 and the optional strings to empty. The constructor
    ''' only stores these filters and applies none of them.
    ''' </summary>
    Public Sub New(ByVal _conexion As OleDbConnection, ByVal _conexionInformes As OleDbConnection, ByVal _idiomaTrad As String, ByVal _tipo_programa As String,
                    ByVal _migracion As Boolean, _Desde As Date, _Hasta As Date, Optional _List_Completo As Boolean = False,
                    Optional _tiendaSel As String = "", Optional _tipoventa As String = "", Optional _codCliente As Long = -1, Optional _codEmpleado As Long = -1, Optional _nombreEmpleado As String = "", Optional _totalizado As Boolean = False, Optional _codProveedor As Long = -1)
        Database = New ConexionBD(_conexion)
        bdInformes = New ConexionBD(_conexionInformes)

        conexionInformes = _conexionInformes
        tipo_Programa = _tipo_programa
        migracion = _migracion
        conexion = _conexion
        Desde = _Desde
        Hasta = _Hasta
        List_Completo = _List_Completo
        tiendaSel = _tiendaSel
        tipoventa = _tipoventa
        codCliente = _codCliente
        codEmpleado = _codEmpleado
        nombreEmpleado = _nombreEmpleado
        totalizado = _totalizado
        codProveedor = _codProveedor
        idiomaTrad = _idiomaTrad

        '-------- Cargar los datos de la Empresa
        Dim datos As OleDbDataReader

        ' Only the first row is used. With no row, the company fields stay empty and
        ' impuestoincluido keeps its True default.
        datos = Database.ConsultaBD(StringTable.DecodeString(212735))
        If datos.Read Then
            Emp_Nombre = IIf(IsDBNull(datos(StringTable.DecodeString(4282))), "", datos(StringTable.DecodeString(4282)))
            Emp_Dir = IIf(IsDBNull(datos(StringTable.DecodeString(4671))), "", datos(StringTable.DecodeString(4671)))
            CompanyTaxId = IIf(IsDBNull(datos(StringTable.DecodeString(4690))), "", datos(StringTable.DecodeString(4690)))

            ' IIf evaluates both branches, so the column is read even when it is null. The string
            ' fallback is converted to Boolean on assignment.
            impuestoincluido = IIf(IsDBNull(datos(StringTable.DecodeString(82361))), StringTable.DecodeString(82368), datos(StringTable.DecodeString(82361)))

        End If
        datos.Close()
        ' This is built even when no company row was found, in which case it holds only the
        ' separator.
        espacio = CompanyTaxId & StringTable.DecodeString(4697) & Emp_Dir

        Dim disco As String = ""
        Dim procesador As String = ""
        ' Must run before strsql is built, since disco and procesador are concatenated into the
        ' query text.
        ObtenerDisco_Procesador(disco, procesador)
        Dim strsql As String = StringTable.DecodeString(212862) & disco & procesador & StringTable.DecodeString(1098)

        datos = Database.ConsultaBD(strsql)
        If datos.Read Then
            ' With no row, impTicket stays empty.
            impTicket = datos(StringTable.DecodeString(82993))
        End If
        datos.Close()
        ' Reuses the ticket query with one substring swapped, so the listing printer lookup keeps
        ' the same disco and procesador filter. If the substring is absent, the same query runs
        ' again and impListados equals impTicket.
        strsql = strsql.Replace(StringTable.DecodeString(83088), StringTable.DecodeString(83109))
        datos = Database.ConsultaBD(strsql)
        If datos.Read Then
            impListados = datos(StringTable.DecodeString(82993))
        End If
        datos.Close()

        strsql = StringTable.DecodeString(83130)

        datos = Database.ConsultaBD(strsql)
        If datos.Read Then
            If Not IsDBNull(datos(StringTable.DecodeString(4282))) Then
                ' The comparison is done in lowercase, so a match on either value sets the flag
                ' whatever the stored casing.
                If LCase(datos(StringTable.DecodeString(4282))) = StringTable.DecodeString(83222) Or _
                LCase(datos(StringTable.DecodeString(4282))) = StringTable.DecodeString(83231) Then
                    FacturasPeruChile = True
                End If
            End If
        End If
        datos.Close()

        strsql = StringTable.DecodeString(213258)
        datos = Database.ConsultaBD(strsql)
        If datos.Read Then
            ' Only a null column forces True. A non-null value, or no row at all, leaves the value
            ' set earlier.
            If IsDBNull(datos(StringTable.DecodeString(213307))) Then
                impuestoincluido = True
            End If
        End If
        datos.Close()

        datos = Database.ConsultaBD(StringTable.DecodeString(83242))
        ' The flag depends only on whether any row comes back; no column is read.
        If datos.Read Then
            Doblenumeracion = True
        End If
        datos.Close()

        ' The lowercased connection string is tested for either marker, and the provider flag and
        ' date format change together.
        If LCase(Database._conexion.ConnectionString).Contains(StringTable.DecodeString(4706)) Or _
                LCase(Database._conexion.ConnectionString).Contains(StringTable.DecodeString(4715)) Then
            _isAlternateProvider = True
            DateFormat = StringTable.DecodeString(4730)
        End If

        If IO.File.Exists(Application.StartupPath & StringTable.DecodeString(4747)) Then
            Dim strconexionbd As String = StringTable.DecodeString(4776) & Application.StartupPath & StringTable.DecodeString(4869)
            _startupConnection = New OleDbConnection(strconexionbd)
            ' The connection was just created, so it is closed and gets opened here. continuar is
            ' set only on this path and stays False when the file is missing.
            If _startupConnection.State = ConnectionState.Closed Then
                _startupConnection.Open()
                continuar = True
            End If
            MainDatabase = New ConexionBD(_startupConnection)
        End If

    End Sub

    Private MainDatabase As ConexionBD
    Private _startupConnection As OleDbConnection
    Public Property continuar As Boolean

    ''' <summary>
    ''' Both outputs are cleared first, so with no row the printer query is built with empty values.
    ''' </summary>
    Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""
        Dim conecta As String = StringTable.DecodeString(4776) & Application.StartupPath & StringTable.DecodeString(4984)
        ' When the main connection string contains the marker, the path is built from
        ' tipo_Programa instead of the startup folder.
        If LCase(conexion.ConnectionString).Contains(StringTable.DecodeString(5015)) Then
            conecta = StringTable.DecodeString(5028) & tipo_Programa & StringTable.DecodeString(4984)
        End If
        Dim conexion2 As New OleDbConnection(conecta)
        conexion2.Open()
        Dim datos As OleDbDataReader = Nothing
        ' The Finally closes the reader and the temporary connection even if the query throws.
        ' Open sits outside the Try, so a failed open propagates with nothing to clean up.
        Try
        Dim bd2 As New ConexionBD(conexion2)
        datos = bd2.ConsultaBD(StringTable.DecodeString(5141))
        If datos.Read Then
            disco = datos(StringTable.DecodeString(5202))
            procesador = datos(StringTable.DecodeString(5213))
        End If
        Finally
            If datos IsNot Nothing Then datos.Close()
            conexion2.Close()
        End Try

    End Sub
End Class
