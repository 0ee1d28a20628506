' Builds the Agenda_Bonos report table from voucher tracking data and records each run in the
' Listados log. The constructor stores the connections and filters, reads the store counter,
' language and company from configuracion_ventas, and picks the date format for queries. When
' Spooler_SQLite.txt sits beside the executable, it also opens a local Jet database, which both
' fill routines query. Each fill routine empties Agenda_Bonos, loads its schema into a DataTable,
' adds rows built from Seguimientos_Bonos, writes them back with a single adapter Update, then
' inserts a Listados row and, when migrar is set, a Listados_A3 row.
Imports System.IO
Imports System.Threading
Imports CajaData
Imports Utilidades
Partial Public Class Listados_Agenda_Bonos
    ''' <summary>
    ''' Filled from the first configuracion_ventas row; it stays empty if that table has no rows or
    ''' the column is null.
    ''' </summary>
    Private tienda As String = ""
    Private idioma As String = ""
    Private empresa As String = ""
    ''' <summary>
    ''' Company and language joined by one space, so an empty configuration gives a single space; it
    ''' is logged as Empresa in Listados.
    ''' </summary>
    Public espacio As String = ""
    ''' <summary>
    ''' Holds the same connection object that conexionInformes wraps, so adapter reads and writes go
    ''' to the same database as the GrabacionBD calls.
    ''' </summary>
    Private conexionA3 As OleDb.OleDbConnection
    Private conexion As ConexionBD
    Private conexionInformes As ConexionBD
    Private tipo_programa As String
    Private migrar As Boolean
    Private conexionPrograma As OleDb.OleDbConnection
    Private posicion As Point
    Private tam As Size
    Private COLOR As Colorear
    Private rd As Redimensionar
    Private idiomaTrad As String
    Private VentanaAntes As Listados_Agenda_Bonos
    Private Trabajo As Thread
    Private tiendaSel As String
    Private desde As Date
    Private hasta As Date
    Private modo As String
    Private Activos As Boolean
    ''' <summary>
    ''' Used to format the #...# date literals in queries; the constructor switches it to dd/MM/yyyy
    ''' when SQLite is set.
    ''' </summary>
    Private formatoFecha As String = Varios.Formatos.FormatoFecha
    Private SQLite As Boolean = False
    Private conexionInforme_SQLite As OleDb.OleDbConnection
    ''' <summary>
    ''' Created only when the spooler marker file exists; both fill routines read through it, so
    ''' they need that file at construction time.
    ''' </summary>
    Private conexion_informes_SQLite As ConexionBD

    ''' <summary>
    ''' Stores the arguments and reads the store settings. It then checks the connection string for
    ''' two markers and opens the optional local spooler database.
    ''' </summary>
    Public Sub New(_conexion As OleDb.OleDbConnection, _conexionInformes As OleDb.OleDbConnection, _idiomaTrad As String, _tipo_programa As String, _migracion As Boolean, _desde As Date, _hasta As Date, Optional _tiendaSel As String = "", Optional _modo As String = "", Optional _Activos As Boolean = False)
        conexion = New ConexionBD(_conexion)
        conexionInformes = New ConexionBD(_conexionInformes)
        conexionA3 = _conexionInformes
        tipo_programa = _tipo_programa
        migrar = _migracion
        conexionPrograma = _conexion
        desde = _desde
        hasta = _hasta
        tiendaSel = _tiendaSel
        modo = _modo
        Activos = _Activos
        idiomaTrad = _idiomaTrad
        Dim tabla As OleDb.OleDbDataReader
        tabla = conexion.ConsultaBD("select * From configuracion_ventas")
        If tabla.Read Then
            tienda = IIf(IsDBNull(tabla("contador_tiendas")), "", tabla("contador_tiendas"))
            idioma = IIf(IsDBNull(tabla("Idioma")), "", tabla("Idioma"))
            empresa = IIf(IsDBNull(tabla("empresa")), "", tabla("empresa"))
        End If
        espacio = empresa & " " & idioma
        ' The lowercased connection string is searched, so the marker check ignores case; a match
        ' sets the SQLite flag and forces a fixed day-first date format.
        If LCase(conexion._conexion.ConnectionString).Contains("torsato") Or LCase(conexion._conexion.ConnectionString).Contains("zalsavik") Then
            SQLite = True
            formatoFecha = "dd/MM/yyyy"
        End If
        If File.Exists(Application.StartupPath & "\Spooler_SQLite.txt") Then
            Dim Conexion1 As String = "PROVIDER=MICROSOFT.JET.OLEDB.4.0;DATA SOURCE=" & Application.StartupPath & "\Spooler_SQLite_Agenda_Bonos.mdb"
            conexionInforme_SQLite = New OleDb.OleDbConnection(Conexion1)
            ' A freshly created connection is closed, so continuar becomes True whenever the
            ' marker file exists and Open succeeds; otherwise it keeps its default False.
            If conexionInforme_SQLite.State = ConnectionState.Closed Then
                conexionInforme_SQLite.Open()
                continuar = True
            End If
            conexion_informes_SQLite = New ConexionBD(conexionInforme_SQLite)
        End If
    End Sub
    Public Property continuar As Boolean
    ''' <summary>
    ''' Fills Agenda_Bonos for the constructor's desde/hasta window, optionally limited to one
    ''' store, with the order and Tipo_Filtro label chosen by modo.
    ''' </summary>
    Private Sub agenda_SQLite()
        Dim Filtro As String
        Dim tabla As OleDb.OleDbDataReader
        Dim tipoFiltro As String = ""
        Dim Registro1 As Integer = conexionInformes.GrabacionBD("delete from Agenda_Bonos")

        ' Fill runs after the delete, so dt starts empty but carries the table's columns; the
        ' generated insert command uses column names for its parameters.
        Dim da As New OleDb.OleDbDataAdapter("select * from Agenda_Bonos", conexionA3)
        Dim cb As New OleDb.OleDbCommandBuilder(da)
        da.InsertCommand = cb.GetInsertCommand(True)
        Dim dt As New DataTable
        da.Fill(dt)
        Filtro = "SELECT *,'' as empresa,'' as descripcion From Seguimientos_Bonos where desde >= #" & Format(desde, formatoFecha) & "# And hasta <= #" & Format(hasta, formatoFecha) & "#"
        If tiendaSel.Length > 0 Then
            ' Quotes are doubled so a store code like A'1 becomes 'A''1' inside the SQL literal.
            Filtro = Filtro & " and tienda = '" & Replace(tiendaSel, "'", "''") & "'"
        End If
        ' modo 1 sorts by tipo then desde, 2 sorts by desde, and 3 rebuilds the filter with an
        ' added fecha_limite_dev <= desde condition. Any other value sorts by tienda then tipo.
        If modo = 1 Then
            tipoFiltro = "Código, Idiomas"
            Filtro = Filtro & " order by tipo,desde"
        ElseIf modo = 2 Then
            tipoFiltro = "Código, Fecha Vta"
            Filtro = Filtro & " Order by desde"
        ElseIf modo = 3 Then
            tipoFiltro = "Código, Idiomas"
            Filtro = "SELECT *,'' as empresa,'' as descripcion From Seguimientos_Bonos where desde >= #" & Format(desde, formatoFecha) & "# And hasta <= #" & Format(hasta, formatoFecha) & "# And fecha_limite_dev <= #" & Format(desde, formatoFecha) & "# And hasta <= #" & Format(hasta, formatoFecha) & "#"
            If tiendaSel.Length > 0 Then
                Filtro = Filtro & " and tienda = '" & Replace(tiendaSel, "'", "''") & "'"
            End If
            Filtro = Filtro & " order by tipo,desde"
        Else
            Filtro = Filtro & " order by tienda,tipo"
        End If
        tabla = conexion_informes_SQLite.ConsultaBD(Filtro)
        While tabla.Read
            Dim ok As Boolean = True
            If modo = 3 Then
                ' In modo 3 a record is dropped when DbLookups.ExistsOnDate reports a match for
                ' its albaran number, desde date and usuario.
                If DbLookups.ExistsOnDate(conexion_informes_SQLite, tabla("num_albaran"), tabla("desde"), tabla("usuario")) Then
                    ok = False
                End If
            End If
            If ok Then
                Dim dr As DataRow = dt.NewRow()
                dr("empresa") = IIf(IsDBNull(tabla("empresa")), "", tabla("empresa"))
                ' A nonzero usuario takes the albaran number; otherwise the voucher Codigo fills
                ' the albaran column.
                If tabla("usuario") <> 0 Then
                    dr("albaran") = tabla("num_albaran")
                Else
                    dr("albaran") = tabla("Codigo")
                End If
                dr("fecha") = Format(tabla("desde"), "dd/M/yyyy")
                dr("num_factura") = tabla("num_factura")
                dr("idiomas") = tabla("hasta")
                dr("fecha_limite_dev") = tabla("desde")
                dr("TPV") = tabla("desde")
                dt.Rows.Add(dr)
            End If
        End While
        tabla.Close()
        ' One Update inserts every row added above, because dt held no rows before them.
        da.Update(dt)
        ' Date() is evaluated by the database. The logged bounds use Varios.FormatoFecha rather
        ' than formatoFecha, so the log keeps the shared format even when queries use the
        ' day-first one.
        Dim Registro As Integer = conexionInformes.GrabacionBD("insert into Listados (Fecha_Listado,Nombre,Contador_Tiendas,Empresa,Tipo_Filtro,Filtro_Fecha_Desde,Filtro_Fecha_Hasta) Values(Date(),'Agenda_Bonos','" & Replace(tienda, "'", "''") & "','" & Replace(espacio, "'", "''") & "','" & tipoFiltro & "','" & Format(desde, Varios.FormatoFecha) & "','" & Format(hasta, Varios.FormatoFecha) & "')")
        If migrar Then
            conexionInformes.GrabacionBD("insert into Listados_A3 (Fecha_Listado,Nombre,Estado,Contador_Tiendas) Values(Date(),'Agenda_Bonos','0','" & Replace(tiendaSel, "'", "''") & "')")
        End If
    End Sub
    ''' <summary>
    ''' Lists vouchers from the last 365 days up to now that still have an amount pending, with one
    ''' row per redemption. The constructor's desde/hasta values are not used here.
    ''' </summary>
    Private Sub agenda()
        Dim Filtro As String
        Dim tabla As OleDb.OleDbDataReader
        Dim tipoFiltro As String = ""

        conexionInformes.GrabacionBD("delete from Agenda_Bonos")

        Dim da As New OleDb.OleDbDataAdapter("select * from Agenda_Bonos", conexionA3)
        Dim cb As New OleDb.OleDbCommandBuilder(da)
        da.InsertCommand = cb.GetInsertCommand(True)
        Dim dt As New DataTable
        da.Fill(dt)
        Filtro = "SELECT * From Seguimientos_Bonos where desde >= #" & Format(DateTime.Now.AddDays(-365), formatoFecha) & "# And hasta <= #" & Format(Date.Now, formatoFecha) & "#"
        If tiendaSel <> "" Then
            Filtro = Filtro & " And Tienda = '" & Replace(tiendaSel, "'", "''") & "'"
        End If
        If Activos Then
            tipoFiltro = "Solo Activos"
            Filtro = Filtro & " and total_pendiente_dev > 0"
        Else
            tipoFiltro = "Solo Activos"
            Filtro = Filtro & " and total_pendiente_dev > 0"
        End If
        tabla = conexion_informes_SQLite.ConsultaBD(Filtro)
        While tabla.Read
            Dim Linea As Boolean = False
            ' Numero numbers a voucher's redemptions in read order, so three matches get
            ' descriptions Vta: 1, Vta: 2 and Vta: 3.
            Dim Numero As Integer = 1
            ' Redemptions are matched on code, and on tiendaSel when one is selected.
            Filtro = "SELECT * From relacion_bonos_descuento where cod_vta_real = '" & Replace(tabla("Codigo").ToString, "'", "''") & "'"
            If tiendaSel <> "" Then
                Filtro = Filtro & " and tienda = '" & Replace(tiendaSel, "'", "''") & "'"
            End If
            Dim tabla2 As OleDb.OleDbDataReader = conexion_informes_SQLite.ConsultaBD(Filtro)
            While tabla2.Read
                Linea = True
                Dim dr As DataRow = dt.NewRow()
                dr("idiomas") = tabla("Codigo")
                dr("fecha_limite_dev") = tabla("hasta")
                dr("empresa") = tabla("contador_tiendas") & " " & tabla("recogido")
                ' When both numbers are nonzero, num_factura overwrites num_albaran; when both are
                ' zero, albaran is left unset.
                If tabla("usuario") <> 0 Then dr("albaran") = tabla("num_albaran")
                If tabla("num_factura") <> 0 Then dr("albaran") = tabla("num_factura")
                dr("tipo") = tabla("tipo")
                dr("recogido") = tabla2("fecha_recogido")
                dr("descripcion") = "Vta: " & Numero
                dr("TPV") = tabla2("usuario")
                ' Combines the redemption's invoice number with the first letter of its tipo,
                ' separated by a space.
                dr("num_factura") = tabla2("num_factura") & " " & Left(tabla2("tipo"), 1)
                Numero = Numero + 1
                dt.Rows.Add(dr)
            End While
            tabla2.Close()
            ' A voucher with no matching redemption still gets one row, with recogido 0 and empty
            ' description and invoice fields.
            If Linea = False Then
                Dim dr As DataRow = dt.NewRow()
                dr("idiomas") = tabla("Codigo")
                dr("fecha_limite_dev") = tabla("hasta")
                dr("empresa") = tabla("contador_tiendas") & " " & tabla("recogido")
                If tabla("usuario") <> 0 Then dr("albaran") = tabla("num_albaran")
                If tabla("num_factura") <> 0 Then dr("albaran") = tabla("num_factura")
                dr("tipo") = tabla("tipo")
                dr("recogido") = 0
                dr("descripcion") = ""
                dr("num_factura") = ""
                dt.Rows.Add(dr)
            End If
        End While
        tabla.Close()
        da.Update(dt)
        ' The logged bounds match the rolling 365-day query window, not the constructor's
        ' desde/hasta.
        conexionInformes.GrabacionBD("insert into Listados (Fecha_Listado,Nombre,Contador_Tiendas,Empresa,Tipo_Filtro,Filtro_Fecha_Desde,Filtro_Fecha_Hasta) Values(Date(),'Agenda_Bonos','" & Replace(tienda, "'", "''") & "','" & Replace(espacio, "'", "''") & "','" & tipoFiltro & "','" & Format(DateTime.Now.AddDays(-365), Varios.FormatoFecha) & "','" & Format(Date.Now, Varios.FormatoFecha) & "')")
        If migrar Then
            Dim Registro2 As Integer = conexionInformes.GrabacionBD("insert into Listados_A3 (Fecha_Listado,Nombre,Estado,Contador_Tiendas) Values(Date(),'Agenda_Bonos','0','" & Replace(tiendaSel, "'", "''") & "')")
        End If
    End Sub
End Class
