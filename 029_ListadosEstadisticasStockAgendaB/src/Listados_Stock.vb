' Builds a stock-movement report. The constructor reads company details from the opciones table
' and picks a date format for SQL literals from the connection string. The public
' CrearListadoStock copies the connections and filter values into a second instance and runs that
' instance's private CrearListadoStock on a background thread. The worker empties the informes
' table in the reports database and refills it from historicoStock. Meanwhile the UI thread shows
' a wait form and pumps messages until the worker ends, then MostrarReport shows the chosen layout
' or a no-data form. The two threads share no fields: informes is the only hand-off.
Imports System.Data.OleDb
Imports System.Threading
Imports System.Windows.Forms.Application
Imports System.Windows.Forms.ComboBox

Imports Utilidades
Imports Utilidades.ConexionBD
Imports Utilidades.Colorear
Imports Utilidades.Redimensionar
Imports Microsoft.Reporting.WinForms


Imports Microsoft.Win32

Public Class Listados_Stock

    ''' <summary>
    ''' Company name, address and tax id from the first opciones row, kept as "" when there is no
    ''' row or a value is null.
    ''' </summary>
    Dim Emp_Nombre As String = ""
    Dim Emp_Dir As String = ""
    Dim Emp_Cif As String = ""
    ''' <summary>
    ''' The tax id and address joined by " -  ", written to TEXTO34 of every report row.
    ''' </summary>
    Public espacio As String = ""
    Dim conexionInformes As OleDbConnection
    Dim bd As ConexionBD
    Dim bdInformes As ConexionBD

    Dim tipo_Programa As String
    Dim migracion As Boolean
    Private conexion As OleDbConnection

    Private posicionEspera As Point
    Private tamañoEspera As Size
    Private colorEspera As Colorear
    Private tamEspera As Redimensionar
    Private idiomaTrad As String

    ''' <summary>
    ''' The worker instance: its filter fields are set before its thread starts, so the worker never
    ''' reads this instance's fields.
    ''' </summary>
    Dim mCargarDatos As Listados_Stock
    Dim mThreadCarga As Thread
    Dim tiendaSel As String
    Dim desde As DateTime
    Dim hasta As DateTime
    Dim tipoMov As String
    ''' <summary>
    ''' Format used inside # date literals in the SQL; the constructor switches it to yyyyMMdd for
    ''' server-style connections.
    ''' </summary>
    Private formatoFecha As String = "MM/dd/yyyy"
    Dim bdAzure As Boolean = False


    ''' <summary>
    ''' Every instance, including the worker copy, queries opciones again here.
    ''' </summary>
    Sub New(_conexion As OleDbConnection, _conexionInformes As OleDbConnection, _
    _posicionEspera As Point, _tamañoEspera As Size, _colorEspera As Colorear, _tamEspera As Redimensionar, _
    _idiomaTrad As String, _tipo_programa As String, _migracion As Boolean)

        bd = New ConexionBD(_conexion)
        bdInformes = New ConexionBD(_conexionInformes)
        conexionInformes = _conexionInformes
        tipo_Programa = _tipo_programa
        migracion = _migracion
        conexion = _conexion

        posicionEspera = _posicionEspera
        tamañoEspera = _tamañoEspera
        colorEspera = _colorEspera
        tamEspera = _tamEspera
        idiomaTrad = _idiomaTrad

        Dim drw As OleDb.OleDbDataReader = bd.ConsultaBD("Select nombre, direccion, cif, modulofacturas from opciones")
        If drw.Read Then
            Emp_Nombre = IIf(IsDBNull(drw("nombre")), "", drw("nombre"))
            Emp_Dir = IIf(IsDBNull(drw("direccion")), "", drw("direccion"))
            Emp_Cif = IIf(IsDBNull(drw("cif")), "", drw("cif"))
        End If
        drw.Close()

        espacio = Emp_Cif + " -  " + Emp_Dir

        ' LCase makes the check case-insensitive, so a connection string containing "Server="
        ' matches "server=" and switches the date format.
        If LCase(bd._conexion.ConnectionString).Contains("tcp:") Or _
     LCase(bd._conexion.ConnectionString).Contains("server=") Then
            bdAzure = True
            formatoFecha = "yyyyMMdd"
        End If

    End Sub

    ''' <summary>
    ''' Entry point on the UI thread; it returns only after the worker has filled informes and the
    ''' report or no-data form is shown.
    ''' </summary>
    Public Sub CrearListadoStock(tipoMov As String, desde As DateTime, hasta As DateTime, tiendaSel As String)

        'LANZAR PROCESO EN SEGUNDO PLANO
        mCargarDatos = New Listados_Stock(conexion, conexionInformes, posicionEspera, tamañoEspera, colorEspera, tamEspera, idiomaTrad, tipo_Programa, migracion)
        mCargarDatos.tiendaSel = tiendaSel
        mCargarDatos.desde = desde
        mCargarDatos.hasta = hasta
        mCargarDatos.tipoMov = tipoMov
        ' The thread runs the parameterless overload on the copy, which reads the four fields just
        ' set.
        mThreadCarga = New Thread(AddressOf mCargarDatos.CrearListadoStock)
        mThreadCarga.Start()

        Dim frm As New frmEspera(conexion, posicionEspera, tamañoEspera, colorEspera, tamEspera, idiomaTrad, migracion)
        frm.Show()

        ' Polls IsAlive while DoEvents keeps the UI responsive; once the thread is seen dead the
        ' wait form is closed and the loop ends, so Cerrar runs once.
        Dim estaViva As Boolean = True
        Do
            estaViva = mThreadCarga.IsAlive
            DoEvents()
            If estaViva = False Then
                frm.Cerrar()
            End If
        Loop While estaViva

        ' These three movement types use the StockSinGenerado layout; every other value, including
        ' an unrecognised one, uses EntradaStock.
        If tipoMov = "DEVOLUCIONES_PROVEEDOR" Or tipoMov = "INVENTARIOS" Or tipoMov = "REGULARIZACIONES" Then
            MostrarReport("Listados_Estadisticas_Stock_Agenda_Bonos.StockSinGenerado.rdlc")
        Else
            MostrarReport("Listados_Estadisticas_Stock_Agenda_Bonos.EntradaStock.rdlc")
        End If


    End Sub

    ''' <summary>
    ''' Worker body, run only on the background thread; fills informes for the movement type and
    ''' date range in this instance's fields.
    ''' </summary>
    Private Sub CrearListadoStock()

        Dim sqlMov As String = ""
        Dim textoAdicional As String = ""
        Dim textoAdicional2 As String = ""
        Dim sSQL As String

        ' Maps the movement type to its historicoStock.tipo code, a per-row label (textoAdicional)
        ' and a report title (textoAdicional2); an unmatched value leaves all three empty.
        Select Case tipoMov
            Case "ENTRADAS"
                sqlMov = "historicoStock.tipo = 1"
                textoAdicional = "Entrada directa"
                textoAdicional2 = "Entradas de Productos"
            Case "VENTAS"
                sqlMov = "historicoStock.tipo = 2"
                textoAdicional = "Nro. Venta "
                textoAdicional2 = "Ventas de Productos"
            Case "DEVOLUCIONES"
                sqlMov = "historicoStock.tipo = 6"
                textoAdicional = "Nro. Venta "
                textoAdicional2 = "Devoluciones de Productos"
            Case "REGULARIZACIONES"
                sqlMov = "historicoStock.tipo = 3"
                textoAdicional = ""
                textoAdicional2 = "Regularizacion de Productos"
            Case "INVENTARIOS"
                sqlMov = "historicoStock.tipo = 4"
                textoAdicional = ""
                textoAdicional2 = "Inventarios de Productos"
            Case "DEVOLUCIONES_PROVEEDOR"
                sqlMov = "historicoStock.tipo = 5"
                textoAdicional = ""
                textoAdicional2 = "Devoluciones a Proveedor"
            Case "TRASPASOS"
                sqlMov = "historicoStock.tipo = 7"
                textoAdicional = ""
                textoAdicional2 = "Traspasos a Consumo Interno"
            Case "DEV_CONSUMO"
                sqlMov = "historicoStock.tipo = 8"
                textoAdicional = ""
                textoAdicional2 = "Devoluciones de Consumo Interno a Almacen"
            Case "BAJAS_CONSUMO"
                sqlMov = "historicoStock.tipo = 9"
                textoAdicional = ""
                textoAdicional2 = "Bajas de Consumo Interno"

        End Select

        ' informes is a shared buffer, so rows from any previous report are removed before
        ' filling.
        bdInformes.GrabacionBD("Delete * from informes")
        Dim tabla As New DataTable
        ' Fill on the now-empty table loads only the schema, so NewRow gets the informes columns;
        ' the command builder provides the insert used by Update.
        Dim da As OleDbDataAdapter = New OleDbDataAdapter("Select * from informes", conexionInformes)
        Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)
        da.InsertCommand = cb.GetInsertCommand(True)
        da.Fill(tabla)

        ' The left join keeps movements with no employee (nomEmpleado is then null), while the
        ' inner joins drop movements whose product or supplier row is missing; BETWEEN includes
        ' both ends of the range.
        sSQL = "Select historicostock.*, " & _
                "       productos.nombre as nomprod," & _
                "       productos.codigo," & _
                "       productos.coste as costeprod," & _
                "       proveedores.nombre as prov, " & _
                "       empleados.nombre & ' ' & empleados.apellidos as nomEmpleado " & _
                "  from ((historicostock left join empleados on historicoStock.empleado = empleados.codigo) inner join productos on productos.codigo = historicostock.codigo) inner join proveedores on productos.proveedor=proveedores.codigo " & _
                " where " & sqlMov & _
                "   and fecha between #" & Strings.Format(desde, formatoFecha) & "# and #" & Strings.Format(hasta, formatoFecha) & "#"

        Dim drwHistoricoStock As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)

        Dim trMov As DataRow

        ' Each movement becomes one generic report row: date, the name stored in historicoStock,
        ' quantity and the historic cost rather than productos.coste.
        While drwHistoricoStock.Read
            trMov = tabla.NewRow
            trMov("Fecha1") = drwHistoricoStock("fecha")
            trMov("texto1") = drwHistoricoStock("nombre")
            trMov("numerico1") = drwHistoricoStock("Cantidad")
            trMov("numerico2") = drwHistoricoStock("coste")
            trMov("texto22") = textoAdicional

            ' Sales and returns append the ticket number to the label, e.g. ticket 123 gives "Nro.
            ' Venta 123".
            If tipoMov = "VENTAS" Or tipoMov = "DEVOLUCIONES" Then
                trMov("texto22") = textoAdicional & drwHistoricoStock("ticket")
            End If
            trMov("texto30") = textoAdicional2

            If tipoMov = "ENTRADAS" Then
                ' A null pedido counts as 0 and keeps "Entrada directa"; pedido 45 gives "Pedido
                ' Nº45".
                Dim pedido As Int64 = IIf(IsDBNull(drwHistoricoStock("pedido")), 0, drwHistoricoStock("pedido"))
                If pedido > 0 Then
                    trMov("texto22") = "Pedido Nº" & pedido
                End If
            End If

            If tipoMov = "TRASPASOS" Or tipoMov = "DEV_CONSUMO" Or tipoMov = "BAJAS_CONSUMO" Then
                trMov("texto22") = drwHistoricoStock("nomempleado")
            End If

            trMov("texto23") = drwHistoricoStock("prov")
            tabla.Rows.Add(trMov)


        End While
        drwHistoricoStock.Close()
        ' Inserts all added rows in one pass after the reader is closed.
        da.Update(tabla)
        ' Header values are written to every row afterwards; single quotes are doubled so names
        ' like O'Neil stay inside the SQL string.
        bdInformes.GrabacionBD("update informes set " & _
                               "texto35= '" & Replace(Emp_Nombre, "'", "''") & "', " & _
                                "                   TEXTO34= '" & Replace(espacio, "'", "''") & "', " & _
                                "                   texto2= 'Desde: " & Strings.Format(desde, "dd/MM/yyyy") & " Hasta: " & Strings.Format(hasta, "dd/MM/yyyy") & "'")

        If migracion Then

            ' The shop filter appears on the report only in migration mode.
            bdInformes.GrabacionBD("update informes set texto33= 'Tienda = " & Replace(tiendaSel, "'", "''") & "'")

        End If

    End Sub

    ''' <summary>
    ''' Shows another wait form modally, then checks whether informes has rows before choosing the
    ''' report viewer or the no-data form.
    ''' </summary>
    Private Sub MostrarReport(rpt As String)

        Dim frmEspera As New frmEspera(conexion, posicionEspera, tamañoEspera, colorEspera, tamEspera, idiomaTrad)
        frmEspera.ShowDialog()

        If Principal.HayDatos(bdInformes) Then
            Dim frm As New frmGrafico
            frm.ReportViewer1.LocalReport.ReportEmbeddedResource = rpt
            frm.Show()

        Else
            Dim frm As New frmNoHayDatos
            ' Centres the no-data form on the wait area: with Y=100, Height=600 and a form height
            ' of 200, Top = 100 + (300 - 100) = 300.
            frm.Top = posicionEspera.Y + (tamañoEspera.Height / 2 - frm.Height / 2)
            frm.Left = posicionEspera.X + (tamañoEspera.Width / 2 - frm.Width / 2)
            frm.BackColor = colorEspera.ObtenercolorHijo
            frm.Show()
        End If
    End Sub


End Class
