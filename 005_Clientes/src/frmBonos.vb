' A Windows Forms dialog that lists one customer's packages in gridBonos and, for the selected
' package, the consumptions recorded against it in gridConsumos, where a consumption can be
' deleted. It has two construction paths. One takes an open connection and settings from the
' caller. The other reads disk and processor names from a local reports database, asks the user
' for a database file and reads the language from it. Both build the form through lanzarPrincipal,
' and both switch the date format and the Mobile flag when the connection string matches an Access
' description. Load shows the customer name and the active list, and three buttons reload the grid
' with different queries through cargarGrid.
Imports Utilidades
Imports System.Data.OleDb
Imports App


Public Class frmBonos
    ''' <summary>
    ''' Main database connection behind DatabaseAccess and every grid query. The first constructor
    ''' receives it from the caller; the parameterless one creates it from the file the user picks.
    ''' </summary>
    Dim conexion As OleDbConnection
    ''' <summary>
    ''' Connection to XML.mdb under the application folder; AbroConexionInformes only constructs it
    ''' and does not open it.
    ''' </summary>
    Dim conexionInformes As OleDbConnection
    Dim ResolutionScaler As Redimensionar
    Dim ColorPalette As Colorear

    Dim DatosIniciales As New VariablesIniciales
    Dim _nombre_disco As String
    Dim _nombre_procesador As String
    ''' <summary>
    ''' lanzarPrincipal first fills these from ResolutionScaler.ObtenerDimensiones, then overwrites
    ''' them with the form's size after scaling.
    ''' </summary>
    Dim _anchoform As Double
    Dim _altoform As Double

    Dim Idioma As String
    Dim Conexion_Base_Datos As String
    Dim traducciones As Idiomas
    Dim nombreTienda As String = "" 'Nombre de la tienda
    ''' <summary>
    ''' Starting value only; the first constructor replaces it with migracionCliente.
    ''' </summary>
    Dim ColaConexiones As Boolean = IntConstants.ResolveInt(3716) <> 0
    Dim DatabaseAccess As ConexionBD
    Dim codigoCliente As Long
    Dim codigoEmpleado As Long = IntConstants.ResolveInt(3720)
    Dim Version As String 'Nombre de la base de datos
    Dim _tipoBono As String
    ''' <summary>
    ''' Format used to write today's date into query text; it is replaced by
    ''' My.Settings.Formato_Fecha when the connection string matches an Access description.
    ''' </summary>
    Dim formatoFechaConsulta As String = My.Settings.Formato_Fecha_departamento 'Formato fecha para consultas en la BD
    Dim Mobile As Boolean = False

    ''' <summary>
    ''' Order matters here. conexion and Idioma must be set before lanzarPrincipal, because the
    ''' coloring and translation steps use them, and the controls exist only after it runs.
    ''' codigoCliente and _tipoBono only need to be set before Load, which reads them.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String, ByVal nomTiendaCliente As String, ByVal migracionCliente As Boolean, ByVal codigoEmpleado As Long, ByVal _codigoCliente As Long, Optional _tipoBono As String = "servicios")

        Me.conexion = conexion
        DatabaseAccess = New ConexionBD(Me.conexion)

        'Conexion a las BD
        _nombre_disco = disco
        _nombre_procesador = proc

        'redimensionamiento del formulario
        Me.ResolutionScaler = tamaño

        'Idioma
        Me.Idioma = idiomaTrad

        'Datos extra
        nombreTienda = nomTiendaCliente

        ColaConexiones = migracionCliente

        'realizar la conexion
        Conexion_Base_Datos = _nombre_disco & _nombre_procesador

        AbroConexionInformes()

        Version = obtenerNombreBD()

        'Lanzar el formulario principal
        lanzarPrincipal()

        Me.codigoCliente = _codigoCliente
        Me.codigoEmpleado = codigoEmpleado

        Me._tipoBono = _tipoBono

        ' Both sides of Or are evaluated. The lowercased connection string is tested against each
        ' resource description, and a match changes the date format used by Recargar and
        ' Recargar3.
        If LCase(DatabaseAccess._conexion.ConnectionString).Contains(My.Resources.Access2003_Descripcion) Or LCase(DatabaseAccess._conexion.ConnectionString).Contains(My.Resources.Access2007_Descripcion) Then
            Me.Mobile = IntConstants.ResolveInt(3728) <> 0
            Me.formatoFechaConsulta = My.Settings.Formato_Fecha
        End If

    End Sub

    ''' <summary>
    ''' ObtenerDisco_Procesador runs first because it reads from the reports database and not from
    ''' conexion. ConexionResources must come before ConexionBD and Redimensionar, since conexion is
    ''' only assigned inside it.
    ''' </summary>
    Public Sub New()

        ObtenerDisco_Procesador(_nombre_disco, _nombre_procesador)
        'SELECT CONEXION RESOURCES
        ConexionResources()

        DatabaseAccess = New ConexionBD(conexion)
        'redimensionamiento del formulario        
        ResolutionScaler = New Redimensionar(conexion, _nombre_disco, _nombre_procesador)

        Conexion_Base_Datos = _nombre_disco & _nombre_procesador

        AbroConexionInformes()

        Version = obtenerNombreBD()

        'Idioma
        Idioma = My.Resources.FR

        ' The language stays My.Resources.FR when the query returns no row or the column is
        ' DBNull.
        Dim lector_idioma As DataTableReader = DatabaseAccess.ConsultaBD_DataTableReader(My.Resources.consultaIdiomas)
        If lector_idioma.Read Then
            Idioma = IIf(IsDBNull(lector_idioma.Item(My.Resources.idioma)), My.Resources.FR, lector_idioma.Item(My.Resources.idioma))
        End If
        'Lanzar el formulario principal
        lanzarPrincipal()
        ' The customer code comes from a resolved constant here, because this path receives no
        ' customer from a caller.
        codigoCliente = IntConstants.ResolveInt(3744)

        If LCase(DatabaseAccess._conexion.ConnectionString).Contains(My.Resources.Access2003_Descripcion) Or LCase(DatabaseAccess._conexion.ConnectionString).Contains(My.Resources.Access2007_Descripcion) Then
            Mobile = IntConstants.ResolveInt(3748) <> 0
            formatoFechaConsulta = My.Settings.Formato_Fecha
        End If

        End Sub

    ''' <summary>
    ''' The path is built from the OLE DB provider resource, the startup folder,
    ''' My.Settings.rutaBDInformes and the literal file name XML.mdb, in that order.
    ''' </summary>
    Public Sub AbroConexionInformes()
        Dim connection As String = My.Resources.proveedorOLEDB & Application.StartupPath & String.Concat(My.Settings.rutaBDInformes, "XML.mdb")
        conexionInformes = New OleDbConnection(connection)
    End Sub

    ''' <summary>
    ''' conexion is assigned as soon as a non-empty file name is chosen, even if Open then fails.
    ''' The inner rethrow reaches the outer Catch, which shows No_FichBD followed by the exception
    ''' message.
    ''' </summary>
    Private Sub ConexionResources()
        Dim openFD As New OpenFileDialog 'definimos variable
        openFD.Title = My.Resources.SelecConexion
        openFD.InitialDirectory = Application.StartupPath
        openFD.Filter = My.Resources.Filtro_formularioSeleccionTienda
        openFD.FilterIndex = 1
        openFD.RestoreDirectory = True

        If openFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim archivo As String
            Try
                archivo = openFD.FileName
                If archivo.Length > 0 Then
                    Dim cadCone As String = My.Resources.proveedorOLEDB & archivo  'CADENA DE CONEXION
                    conexion = New OleDbConnection(cadCone)
                    Try
                        conexion.Open()
                    Catch ex As Exception
                        Throw
                    End Try

                End If
            Catch Ex As Exception
                MessageBox.Show(My.Resources.No_FichBD & Ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Both outputs are set to empty strings first, so a query with no rows leaves them empty. Open
    ''' sits outside the Try, so Finally closes the connection only after a successful open.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = "" 'inicializacion disco
        procesador = "" 'inicializacion procesador
        Dim connection As String = My.Resources.proveedorOLEDB & Application.StartupPath & (My.Settings.rutaBDInformes & "XML.mdb")
        Dim connec As New OleDbConnection(connection)
        connec.Open()
        Try
        Dim consultas As New ConexionBD(connec)
        Dim dr As DataTableReader = consultas.ConsultaBD_DataTableReader(My.Resources.consConex)
        If dr.Read Then
            disco = dr.Item(My.Resources.NOMDISCO)
            procesador = dr.Item(My.Resources.NOMPROC)
        End If
        Finally
        connec.Close()
        End Try
    End Sub
    ''' <summary>
    ''' InitializeComponent is called here instead of in the constructors. The coloring key joins
    ''' the assembly name, My.Resources.BarraBaja and the form's type name. Scaling goes from the
    ''' designer size to the dimensions read by ObtenerDimensiones. Translation runs last so it
    ''' reaches every created control.
    ''' </summary>
    Public Sub lanzarPrincipal()
        InitializeComponent()

        'Todo se aplica sobre este formulario
        ColorPalette = New Utilidades.Colorear(conexion, _nombre_disco, _nombre_procesador, Reflection.Assembly.GetExecutingAssembly.GetName.Name + My.Resources.BarraBaja + Me.GetType.ToString)
        ColorPalette.ColorearFormulario(CType(Me, Form))

        Me.ResolutionScaler.ObtenerDimensiones(_anchoform, _altoform)

        Me.ResolutionScaler.CambiarTamaño(Me, Me.Width, Me.Height, _anchoform, _altoform, IntConstants.ResolveInt(2056) <> 0)
        _anchoform = Me.Width
        _altoform = Me.Height
        TraducirFormulario()
    End Sub

    ''' <summary>
    ''' Only languages other than My.Resources.FR are translated; the designer texts are used as
    ''' they stand.
    ''' </summary>
    Private Sub TraducirFormulario()
        If Idioma <> My.Resources.FR Then
            traducciones = New Idiomas

            traducciones.TraducirFormulario(conexion, CType(Me, Form))

        End If

    End Sub

    ''' <summary>
    ''' By default the name is the element at index 1 of the data source file name, split on the
    ''' resolved separator. For an Access connection string conexion.Database is used instead.
    ''' Either result is uppercased.
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim version As String = ""
        'PARA OBTENER EL NOMBRE DE LA BASE DE DATOS SOLO EL NOMBRE
        version = Split(IO.Path.GetFileName(conexion.DataSource), StringTable.ResolveString(321))(1)
        If LCase(conexion.ConnectionString).Contains(My.Resources.Access2003_Descripcion) Or LCase(conexion.ConnectionString).Contains(My.Resources.Access2007_Descripcion) Then
            version = conexion.Database

        End If

        Return UCase(version)
    End Function

    Private Sub frmBonos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblNomCliente.Text = QueryHelpers.GetNameById(DatabaseAccess, codigoCliente)
        Recargar()
    End Sub

    ''' <summary>
    ''' The active list is built from resource pieces with today's date and the customer code. With
    ''' customer 42, the code part becomes 42 followed by consultaBonos4. The first piece depends on
    ''' whether _tipoBono equals My.Resources.bono_servicios.
    ''' </summary>
    Private Sub Recargar()
        Dim consultaR As String = ""

        If _tipoBono = My.Resources.bono_servicios Then
            consultaR = My.Resources.consultaBonos1 & Strings.Format(DateTime.Now, formatoFechaConsulta) & My.Resources.consultaBonos2 & codigoCliente & My.Resources.consultaBonos4
        Else
            consultaR = StringTable.ResolveString(8907) & Strings.Format(DateTime.Now, formatoFechaConsulta) & My.Resources.consultaBonos2 & codigoCliente & My.Resources.consultaBonos4
        End If

        cargarGrid(consultaR)
    End Sub

    ''' <summary>
    ''' History query: the same customer filter with no date piece, so no date format is involved.
    ''' </summary>
    Private Sub Recargar2()
        Dim consultaR As String = ""

        If _tipoBono = My.Resources.bono_servicios Then
            consultaR = My.Resources.consultaBonos13 & codigoCliente & My.Resources.consultaBonos4
        Else
            consultaR = StringTable.ResolveString(13291) & codigoCliente & My.Resources.consultaBonos4
        End If

        cargarGrid(consultaR)
    End Sub

    ''' <summary>
    ''' Expired query: it uses the date like Recargar, but with its own middle piece, StringTable
    ''' entry 17655.
    ''' </summary>
    Private Sub Recargar3()
        Dim consultaR As String = ""

        If _tipoBono = My.Resources.bono_servicios Then
            consultaR = StringTable.ResolveString(15475) & Strings.Format(DateTime.Now, formatoFechaConsulta) & StringTable.ResolveString(17655) & codigoCliente & My.Resources.consultaBonos4
        Else
            consultaR = StringTable.ResolveString(17714) & Strings.Format(DateTime.Now, formatoFechaConsulta) & StringTable.ResolveString(17655) & codigoCliente & My.Resources.consultaBonos4
        End If
        cargarGrid(consultaR)
    End Sub

    ''' <summary>
    ''' A fresh DataSet is filled into the table named by My.Resources.List and bound to the grid.
    ''' Fill opens a closed connection itself and closes it again afterwards.
    ''' </summary>
    Private Sub cargarGrid(ByVal consulta As String)
        Dim ds As New DataSet
        Dim da As OleDbDataAdapter
        da = New OleDbDataAdapter(consulta, conexion)
        ds.Reset()
        da.Fill(ds, My.Resources.List)
        gridBonos.DataSource = ds.Tables(My.Resources.List)
    End Sub

    Private Sub cmdBonosActivos_Click(sender As Object, e As EventArgs) Handles cmdBonosActivos.Click
        Recargar()
    End Sub

    Private Sub cmdHistorico_Click(sender As Object, e As EventArgs) Handles cmdHistorico.Click
        Recargar2()
    End Sub

    Private Sub cmdCaducados_Click(sender As Object, e As EventArgs) Handles cmdCaducados.Click
        Recargar3()
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub gridBonos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridBonos.CellClick
        ' Header clicks arrive with RowIndex -1 and are ignored. A row whose numero cell is empty
        ' loads no consumptions.
        If e.RowIndex > -1 Then
            Dim numBono As String = gridBonos.Rows(e.RowIndex).Cells(My.Resources.numero).Value.ToString
            If numBono.Length > 0 Then
                RecargarConsumos()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The package row is taken from CurrentCell, not from the clicked row. The row count returned
    ''' is written into the sesionesutilizadas cell, so three consumption rows show 3 sessions used.
    ''' The last three lines fix the first three display positions to employee, date and
    ''' observations.
    ''' </summary>
    Private Sub RecargarConsumos()
        Dim sql As String = My.Resources.slqDetBonos & gridBonos.Rows(gridBonos.CurrentCell.RowIndex).Cells(My.Resources.numero).Value
        Dim ds As New DataSet
        Dim da As OleDbDataAdapter
        da = New OleDbDataAdapter(sql, conexion)
        ds.Reset()
        da.Fill(ds, My.Resources.List)
        gridConsumos.DataSource = ds.Tables(My.Resources.List)
        gridBonos.Rows(gridBonos.CurrentCell.RowIndex).Cells(My.Resources.sesionesutilizadas).Value = ds.Tables(My.Resources.List).Rows.Count
        gridConsumos.Columns(My.Resources.empleado).DisplayIndex = 0
        gridConsumos.Columns(My.Resources.fechaconsumo).DisplayIndex = 1
        gridConsumos.Columns(My.Resources.observaciones).DisplayIndex = 2
    End Sub

    Private Sub gridConsumos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridConsumos.CellClick
        If e.RowIndex > -1 Then
            ' Only clicks on the Eliminar column start a deletion, and only after the user
            ' confirms with Yes.
            If e.ColumnIndex = gridConsumos.Columns(My.Resources.Eliminar).Index Then
                Dim continuar As MsgBoxResult = MsgBox(My.Resources.preguntaDetalleFac, vbYesNo, My.Resources.atencion)
                If continuar = MsgBoxResult.Yes Then
                    ' The column and package number are saved before deleting because
                    ' EliminarConsumo calls Recargar, which rebinds gridBonos and drops the
                    ' current selection.
                    Dim colBono As Integer = gridBonos.CurrentCell.ColumnIndex
                    Dim numBonoSel As Object = gridBonos.Rows(gridBonos.CurrentCell.RowIndex).Cells(My.Resources.numero).Value
                    EliminarConsumo(gridBonos.Rows(gridBonos.CurrentCell.RowIndex).Cells(My.Resources.numero).Value, gridConsumos.Rows(e.RowIndex).Cells(My.Resources.indice).Value)
                    ' The package list may have been reloaded, so the same package is selected again
                    ' before its consumptions are refreshed.
                    Dim encontrado As Boolean = False
                    For Each fila As DataGridViewRow In gridBonos.Rows
                        If fila.Cells(My.Resources.numero).Value IsNot Nothing AndAlso fila.Cells(My.Resources.numero).Value.ToString = numBonoSel.ToString Then
                            gridBonos.CurrentCell = fila.Cells(colBono)
                            encontrado = True
                            Exit For
                        End If
                    Next
                    ' If the package is missing from the reloaded active list, the consumption
                    ' grid is cleared instead of showing stale rows.
                    If encontrado Then
                        RecargarConsumos()
                    Else
                        gridConsumos.DataSource = Nothing
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the row matching both the package number and the consumption index is deleted. The
    ''' incident is generated only when GrabacionBD returns a positive value. It reads
    ''' nombreservicio from the current package row before Recargar reloads the grid. Afterwards the
    ''' grid always shows the active list, whichever view was on screen.
    ''' </summary>
    Public Sub EliminarConsumo(ByVal numBono As Long, ByVal indice As Long)
        Dim consulta As String = "DELETE FROM CONSUMOSBONOS WHERE NUMERO = " & numBono & " AND INDICE = " & indice

        If DatabaseAccess.GrabacionBD(consulta) > 0 Then 'se elimina el consumo
            'se genera la incidencia
            DatabaseAccess.GenerarIncidencia(My.Resources.Advertencia, My.Resources.ConsumoEliminado & numBono, "", "", IntConstants.ResolveInt(3704), obtenerCodEmpleado(), My.Resources.Producto & gridBonos.Rows(gridBonos.CurrentCell.RowIndex).Cells(My.Resources.nombreservicio).Value) ' GENERO INCIDENCIA
            Recargar()
        End If
    End Sub

    ''' <summary>
    ''' The query text joins the disk name, processor name and My.Resources.UseSistema. The result
    ''' is the column named by My.Resources.empleado, or 0 when there is no row or the value is
    ''' DBNull. The reader is closed before returning.
    ''' </summary>
    Public Function obtenerCodEmpleado() As Long
        Dim codEmpleado As Integer = 0
        Dim consResponsable As String = "SELECT CODIGO FROM EMPLEADOS WHERE CODIGO= " & _nombre_disco & _nombre_procesador & My.Resources.UseSistema
        Dim asignado As DataTableReader = DatabaseAccess.ConsultaBD_DataTableReader(consResponsable)

        If asignado.Read Then
            codEmpleado = IIf(IsDBNull(asignado.Item(My.Resources.empleado)), 0, asignado.Item(My.Resources.empleado))
        End If

        asignado.Close()

        Return codEmpleado
    End Function
End Class
