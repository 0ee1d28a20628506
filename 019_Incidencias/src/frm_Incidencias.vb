Option Compare Text

Public Class frm_Incidencias
    Dim datConex As System.Data.OleDb.OleDbConnection
    Dim datConexInformes As System.Data.OleDb.OleDbConnection
    Dim redimensionar As Utilidades.Redimensionar
    Dim colorear As Utilidades.Colorear
    Dim variables As New Utilidades.VariablesIniciales
    Dim disco As String
    Dim procesador As String
    Dim anchuraForm As Double
    Dim alturaForm As Double
    Dim proc_to_exec As String
    Dim nombre_bd As String
    Dim idiomaEmpresa As String
    Dim _idioma As Utilidades.Idiomas
    Dim _formatoFecha As String = "MM/dd/yyyy"
    Dim usuario_windows As Boolean = False
    Private Shared _instancia As frm_Incidencias
    Dim conbddef As Utilidades.ConexionBD

    ''' <summary>
    ''' Constructor de la ventana
    ''' </summary>
    ''' <param name="conexion">La conexion con la base datos</param>
    ''' <param name="disco">El disco duro donde se ejecuta la aplicacion</param>
    ''' <param name="proc">El nombre del procesador que hay instalado</param>
    ''' <param name="tamaño">El objeto que usaremos para redimensionar</param>
    ''' <param name="idiomaTrad">El idioma de trabajo</param>
    Sub New(ByVal conexion As Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String)
        datConex = conexion
        conbddef = New Utilidades.ConexionBD(datConex)
        Me.disco = disco
        Me.procesador = proc
        redimensionar = tamaño
        idiomaEmpresa = idiomaTrad
        proc_to_exec = Me.disco & Me.procesador
        ' Must follow the assignment of datConex, because obtenerNombreBD reads it.
        nombre_bd = obtenerNombreBD()
        ' InitializeComponent runs here, so no control exists before this call. idiomaEmpresa must
        ' already be set, because translation reads it.
        lanzarPrincipal()
        ' The connection string is lower-cased, so sellerix or demo match in any case.
        If (LCase(conbddef._conexion.ConnectionString).Contains("sellerix") Or LCase(conbddef._conexion.ConnectionString).Contains("demo")) Then
            usuario_windows = True
            _formatoFecha = "20DM"
        End If
    End Sub
    ''' <summary>
    ''' Constructor vacio para hacer pruebas.
    ''' </summary>
    Sub New()
        Me.ObtenerDisco_Procesador(disco, procesador)
        conbddef = Utilidades.ConexionBD.AbrirConexion
        datConex = conbddef._conexion
        redimensionar = New Utilidades.Redimensionar(datConex, Me.disco, Me.procesador)
        nombre_bd = obtenerNombreBD()
        ' This default holds when Empresas has no row. It also stands in for a null idioma, and it
        ' skips translation.
        idiomaEmpresa = "Ninguno"

        Dim drEmpresa As Data.DataTableReader
        proc_to_exec = Me.disco & Me.procesador
        drEmpresa = conbddef.ConsultaBD_DataTableReader("Select * From Empresas")
        If drEmpresa.Read Then
            idiomaEmpresa = IIf(IsDBNull(drEmpresa("idioma")), "Ninguno", drEmpresa("idioma"))
        End If
        ' Called only after idiomaEmpresa has its final value from Empresas.
        lanzarPrincipal()
        If (LCase(conbddef._conexion.ConnectionString).Contains("sellerix") Or LCase(conbddef._conexion.ConnectionString).Contains("demo")) Then
            usuario_windows = True
            _formatoFecha = "20DM"
        End If

    End Sub
    ''' <summary>
    ''' Singleton de la ventana
    ''' </summary>
    ''' <param name="conexion">La conexion con la base datos</param>
    ''' <param name="disco">El disco duro donde se ejecuta la aplicacion</param>
    ''' <param name="proc">El nombre del procesador que hay instalado</param>
    ''' <param name="tamaño">El objeto que usaremos para redimensionar</param>
    ''' <param name="idiomaTrad">El idioma de trabajo</param>
    Public Shared ReadOnly Property Instance(ByVal conexion As Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String) As frm_Incidencias
        Get
            ' The arguments are used only when the window is first created. Later calls just bring
            ' the existing window forward and ignore them.
            If _instancia Is Nothing Then
                _instancia = New frm_Incidencias(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _instancia.Activate()
            End If
            Return _instancia
        End Get
    End Property
    ''' <summary>
    ''' Carga inicial del formulario. Coloreado, redimension 
    ''' </summary>
    Sub lanzarPrincipal()
        InitializeComponent()
        ' The colour settings key combines the assembly name with this type's full name, so
        ' renaming either changes which settings are read.
        Me.colorear = New Utilidades.Colorear(Me.datConex, Me.disco, Me.procesador, Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & Me.GetType.ToString)
        Me.colorear.ColorearFormulario(Me)
        ' The saved dimensions are the size the design is scaled from. Afterwards the actual
        ' resulting size becomes the base for later resizes.
        Me.redimensionar.ObtenerDimensiones(Me.anchuraForm, Me.alturaForm)
        Me.redimensionar.CambiarTamaño(Me, Me.Width, Me.Height, Me.anchuraForm, Me.alturaForm, False)
        Me.anchuraForm = Me.Width
        Me.alturaForm = Me.Height
        grabarProceso()
        TraducirTextosFormulario()
    End Sub
    ''' <summary>
    ''' Obtiene y asigna los nombres del disco duro y del procesador
    ''' </summary>
    ''' <param name="disco">La variable que guarda el nombre del disco duro</param>
    ''' <param name="procesador">La variable que guarda el nombre del procesador</param>
    Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        ' Both outputs are cleared first, so they stay empty strings when Config has no row. Only
        ' the first row is read.
        disco = "" : procesador = ""
        Dim cad As String
        Dim oConex As Data.OleDb.OleDbConnection
        Dim conex As Utilidades.ConexionBD
        Dim oDr As Data.DataTableReader = Nothing
        cad = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\dbCOM.mdb"
        oConex = New Data.OleDb.OleDbConnection(cad)
        oConex.Open()
        Try
        conex = New Utilidades.ConexionBD(oConex)
        oDr = conex.ConsultaBD_DataTableReader("Select * From Config")
        If oDr.Read Then
            disco = oDr("Disco")
            procesador = oDr("procesador")
        End If
        Finally
            If oDr IsNot Nothing Then oDr.Close()
            oConex.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Se encarga de traducir el formulario al idioma de la empresa
    ''' </summary>
    Private Sub TraducirTextosFormulario()
        If idiomaEmpresa <> "Ninguno" Then
            _idioma = New Utilidades.Idiomas
            _idioma.TraducirFormulario(datConex, Me)
        End If
    End Sub
    ''' <summary>
    ''' Se conecta a la base de datos
    ''' </summary>
    Public Sub AbroConexionInformes()
        Dim sConex As String
        ' The connection is created but not opened here.
        sConex = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\dbCOM.mdb"
        Me.datConexInformes = New System.Data.OleDb.OleDbConnection(sConex)
    End Sub
    ''' <summary>
    ''' Permite abrir otra base de datos para consultar las incidencias si fuera necesario
    ''' </summary>
    Private Sub SeleccionarBDIncidencias()
        'Creo un OpenFileDialog
        Dim abrir As New OpenFileDialog

        'Propiedades del control
        abrir.Title = "Seleccionar la base datos de las incidencias"
        abrir.InitialDirectory = Application.StartupPath
        abrir.Filter = "Access (*.mdb)|*.mdb"
        abrir.FilterIndex = 1
        abrir.RestoreDirectory = True

        If abrir.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Dim fichero As String = abrir.FileName

                If fichero.Length > 5 Then
                    Dim Conex As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fichero
                    datConex = New System.Data.OleDb.OleDbConnection(Conex)
                    Try
                        datConex.Open()
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
                MessageBox.Show("Error fatal: " & ex.Message)
            End Try
        Else
        End If
    End Sub
    ''' <summary>
    ''' Devuelve el nombre de la base de datos con la que se ha arrancado el programa
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim nombre As String = ""
        ' Keeps the file name of the data source up to its first "/". For example, C:\datos\x.mdb
        ' gives x.mdb. For connection strings containing sellerix or demo, the Database name is
        ' used instead.
        nombre = Split(System.IO.Path.GetFileName(datConex.DataSource), "/", -1, CompareMethod.Text)(0)
        If (LCase(datConex.ConnectionString).Contains("sellerix") Or LCase(datConex.ConnectionString).Contains("demo")) Then nombre = datConex.Database
        ' The name is returned upper case. PantallaInicial relies on this because String.Contains
        ' compares ordinally and ignores Option Compare Text.
        Return UCase(nombre)
    End Function

    ''' <summary>
    ''' Guarda las dimensiones del formulario al empezar a redimensionarlo
    ''' </summary>
    Private Sub frm_Incidencias_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' Records the size before the user drags, so ResizeEnd can scale from it.
        Me.anchuraForm = Me.Width
        Me.alturaForm = Me.Height
    End Sub
    ''' <summary>
    ''' Redimensiona los controles al terminar de redimensionar el formulario
    ''' </summary>
    Private Sub frm_Incidencias_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Dim anchuraNueva As Double = Me.Width
        Dim alturaNueva As Double = Me.Height
        ' The form is put back to its old size first, so CambiarTamaño scales the controls from
        ' the old size to the new one rather than from an already changed size.
        Me.Width = CInt(Me.anchuraForm)
        Me.Height = CInt(Me.alturaForm)
        Me.redimensionar.CambiarTamaño(Me, Me.anchuraForm, Me.alturaForm, anchuraNueva, alturaNueva, False)
        ' The new size becomes the base for the next resize.
        Me.anchuraForm = Me.Width
        Me.alturaForm = Me.Height
    End Sub
    ''' <summary>
    ''' Redimensiona los controles al maximizar el formulario
    ''' </summary>
    Private Sub frm_Incidencias_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Static lastState As FormWindowState = FormWindowState.Normal
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        ' Only maximising, and restoring from it, are handled here. Ordinary dragging is handled in
        ' ResizeEnd.
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then
            Dim anchuraNueva As Double = Me.Width
            Dim alturaNueva As Double = Me.Height
            Me.Width = CInt(Me.anchuraForm)
            Me.Height = CInt(Me.alturaForm)
            Me.redimensionar.CambiarTamaño(Me, Me.anchuraForm, Me.alturaForm, anchuraNueva, alturaNueva, False)
            Me.anchuraForm = Me.Width
            Me.alturaForm = Me.Height
        End If
    End Sub
    ''' <summary>
    ''' Reduce la resolucion del formulario
    ''' </summary>
    Private Sub fr_Zoom1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom1.Click
        Me.redimensionar.ReducirResolucion(Me)
    End Sub
    Private Sub fr_Zoom1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom1.MouseMove
        LblInfo_Zoom1.Visible = True
    End Sub
    Private Sub fr_Zoom1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom1.MouseLeave
        LblInfo_Zoom1.Visible = False
    End Sub
    Private Sub fr_Zoom2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom2.MouseMove
        LblInfo_Zoom2.Visible = True
    End Sub
    Private Sub fr_Zoom2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom2.MouseLeave
        LblInfo_Zoom2.Visible = False
    End Sub
    Private Sub fr_Zoom3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom3.MouseMove
        LblInfo_Zoom3.Visible = True
    End Sub
    Private Sub fr_Zoom3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom3.MouseLeave
        LblInfo_Zoom3.Visible = False
    End Sub
    Private Sub fr_Zoom4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom4.MouseMove
        LblInfo_Zoom4.Visible = True
    End Sub
    Private Sub fr_Zoom4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom4.MouseLeave
        LblInfo_Zoom4.Visible = False
    End Sub
    Private Sub fr_Zoom4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom4.Click
    End Sub
    Private Sub Bandera_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = True
    End Sub
    Private Sub Bandera_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = False
    End Sub

    ''' <summary>
    ''' Cambia la combinacion de colores del formulario
    ''' </summary>
    Private Sub fr_Zoom2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom2.Click
        ' The colour index is advanced before repainting, so each click moves to the next scheme.
        colorear.AumentarIndicecol()
        Me.colorear.ColorearFormulario(Me)
    End Sub
    ''' <summary>
    ''' Pulsacion del tercer boton de zoom
    ''' </summary>
    Private Sub fr_Zoom3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom3.Click
    End Sub
    ''' <summary>
    ''' Detiene el temporizador y ajusta la altura del panel de idiomas
    ''' </summary>
    Private Sub tmrIdiomas_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrIdiomas.Tick
        ' The timer is disabled first so the tick acts once per start (interval 1500 ms).
        tmrIdiomas.Enabled = False
        ' Shrinks the panel to 2 pixels above the list's top edge, which hides the language list.
        Me.Frame4.Height = Me.lbIdiomas.Top - 2
    End Sub
    ''' <summary>
    ''' Evento que permite cerrar la ventana
    ''' </summary>
    Private Sub cmd_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click
        ' Clearing the shared instance lets the next Instance call build a new window.
        _instancia = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Al abrir el formulario crea la conexion con la base de datos y establece el estado inicial
    ''' </summary>
    Private Sub frm_Incidencias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The wrapper is rebuilt over datConex as it stands when the form loads.
        conbddef = New Utilidades.ConexionBD(datConex)
        PantallaInicial()
    End Sub
    ''' <summary>
    ''' Establece el estado inicial de las distintas partes del formulario modular
    ''' </summary>
    Public Sub PantallaInicial()
        Me.frRangoFechas.Top = 42
        Me.frRangoFechas.Left = 42
        Me.frRangoFechas.Visible = True
        ' With a CRANES database, the language and zoom panel is hidden.
        If Me.nombre_bd.Contains("CRANES") Then
            Me.Frame4.Visible = False
        End If
    End Sub

    Private Sub cmd_Ayuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Ayuda.Click, cmdAyudaHtml.Click
        Dim _proc_To_exec As String = ""
        ' Option Compare Text makes this comparison ignore case, even though nombre_bd is
        ' upper-cased. For any other name the path passed on stays empty.
        If Me.nombre_bd = "ControlINC.exe" Then
            _proc_To_exec = Me.proc_to_exec
        End If
        ' The help file name comes from the title. For example, the title "[Incidencias" opens
        ' Ayuda\Ayuda_INC\ayuda_incidencias.html, so a change to a translated title changes which
        ' page opens.
        Me.redimensionar.AbrirAyuda(_proc_To_exec, Application.StartupPath & "\Ayuda\Ayuda_INC\ayuda_" & LCase(Replace(Me.lblTitulo.Text, "[", "", 1, -1, CompareMethod.Text)) & ".html")
    End Sub
    ''' <summary>
    ''' Abre la configuracion regional para poder editar el idioma
    ''' </summary>
    Private Sub Bandera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bandera.Click
        Dim seleccionarIdioma As ConfRegional.frm_Principal
        seleccionarIdioma = New ConfRegional.frm_Principal(Me.datConex, Me.disco, Me.procesador, redimensionar, Me.idiomaEmpresa)
        seleccionarIdioma.Show()
    End Sub
    ''' <summary>
    ''' Consulta la base de datos para obtener todas las incidencias en el rango de fechas
    ''' </summary>
    Private Sub cmdMostrarIncidencias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrarIncidencias.Click
        Dim partes(6) As String
        ' The range is inclusive at both ends. Each date comes from the selection start of its
        ' calendar, is formatted with _formatoFecha and is placed between # delimiters.
        partes(0) = "Select Fecha,Hora,zzzEInformes.dbo.DecodificaContenidoIncidencia(Descripcion) as Descripcion,Operario,Dato1,Dato1_ant,Dato1_New,Dato2,Dato2_ant,Dato2_New,Dato3,Dato3_ant,Dato3_New,Observacion,Programa from Incidencias where Fecha >= #"
        partes(1) = Format(Me.calendar1.SelectionStart, _formatoFecha)
        partes(2) = "# and Fecha <= #"
        partes(3) = Format(Me.calendar2.SelectionStart, _formatoFecha)
        partes(4) = "# Order by Fecha"
        Dim cadena_consulta As String = String.Concat(partes)

        ' The previous DataSource is replaced, so earlier results are dropped.
        Dim dt As DataTable = Me.conbddef.ConsultaBD_DataTable(cadena_consulta)
        dt.TableName = "incidencias"
        Me.grid_Incidencias.DataSource = dt

        Dim contador As Integer

        ' The loop stops at Count - 2, so the last grid column is never visited and keeps whatever
        ' visibility it already had.
        For contador = 0 To Me.grid_Incidencias.Columns.Count - 2 Step 1
            Me.grid_Incidencias.Columns.Item(contador).Visible = True

            'Descartando columnas
            If LCase(Me.grid_Incidencias.Columns.Item(contador).Name) = "operario" Or LCase(Me.grid_Incidencias.Columns.Item(contador).Name) = "hora" Or LCase(Me.grid_Incidencias.Columns.Item(contador).Name) = "documento" Then
                Me.grid_Incidencias.Columns.Item(contador).Visible = False
            End If

        Next

        ' The date panel is hidden once results are shown. PantallaInicial brings it back at
        ' 42,42.
        Me.frRangoFechas.Visible = False
    End Sub
    ''' <summary>
    ''' Al hacer click en una fila del grid muestra el detalle de la incidencia
    ''' </summary>
    Private Sub grid_Incidencias_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_Incidencias.CellClick
        ' Row index -1 is the header, so header clicks show no detail.
        If (e.RowIndex > -1) Then
            Me.mostrarDetalle(e.RowIndex)
        End If
    End Sub


    ''' <summary>
    ''' Se muestra el detallle de la incidencia
    ''' </summary>
    Public Sub mostrarDetalle(ByVal fila As Integer)

        ' The fixed dd/MM/yyyy format here differs from the grid column, which uses the culture's
        ' short date format "d".
        Me.txtFecha.Text = Format(Me.grid_Incidencias.Rows.Item(fila).Cells("Fecha").Value, "dd/MM/yyyy")
        ' CDate requires the hora cell to hold a value convertible to a date.
        Me.txtHora.Text = FormatDateTime(CDate(Me.grid_Incidencias.Rows.Item(fila).Cells("hora").Value), DateFormat.ShortTime)
        Me.txtDescripcion.Text = ConstruccionIncidencia(fila)
        Me.txtQuien.Text = ConstruccionUsuario(Me.grid_Incidencias.Rows.Item(fila).Cells("Operario").Value.ToString())

        ' Detail cells are read by position, so the bound grid must keep this layout: label, old
        ' value and new value at 4-6, 7-9 and 10-12, and the observation at 13. Fecha, Hora and
        ' Operario are read by name.
        Me.lblDato1.Text = Me.grid_Incidencias.Rows.Item(fila).Cells(4).Value.ToString()
        Me.txtDato1_ant.Text = Me.grid_Incidencias.Rows.Item(fila).Cells(5).Value.ToString()
        Me.txtDato1_New.Text = Me.grid_Incidencias.Rows.Item(fila).Cells(6).Value.ToString()

        Me.lblDato2.Text = Me.grid_Incidencias.Rows.Item(fila).Cells(7).Value.ToString()
        Me.txtDato2_ant.Text = Me.grid_Incidencias.Rows.Item(fila).Cells(8).Value.ToString()
        Me.txtDato2_New.Text = Me.grid_Incidencias.Rows.Item(fila).Cells(9).Value.ToString()

        Me.lblDato3.Text = Me.grid_Incidencias.Rows.Item(fila).Cells(10).Value().ToString()
        Me.txtDato3_ant.Text = Me.grid_Incidencias.Rows.Item(fila).Cells(11).Value().ToString()
        Me.txtDato3_New.Text = Me.grid_Incidencias.Rows.Item(fila).Cells(12).Value().ToString()

        ' A change group is shown only when its label text is not empty. A database null in the
        ' label cell becomes "" through ToString, so it hides the group.
        If Me.lblDato1.Text <> "" Then
            Me.frDato1.Visible = True
        Else
            Me.frDato1.Visible = False
        End If

        If Me.lblDato2.Text <> "" Then
            Me.frDato2.Visible = True
        Else
            Me.frDato2.Visible = False
        End If

        If Me.lblDato3.Text <> "" Then
            Me.frDato3.Visible = True
        Else
            Me.frDato3.Visible = False
        End If

        Me.txtObservacion.Text = Me.grid_Incidencias.Rows.Item(fila).Cells(13).Value.ToString()

    End Sub

    ''' <summary>
    ''' Obtiene el nombre de usuario
    ''' </summary>
    ''' <summary>
    ''' The incident's text: the program that recorded it, then its description.
    ''' </summary>
    Private Function ConstruccionIncidencia(ByVal fila As Integer) As String
        Dim celdas As DataGridViewCellCollection = Me.grid_Incidencias.Rows.Item(fila).Cells
        Dim programa As String = celdas("Programa").Value.ToString()
        Dim descripcion As String = celdas("Descripcion").Value.ToString()
        If programa = "" Then Return descripcion
        Return "[" & programa & "] " & descripcion
    End Function

    Private Function ConstruccionUsuario(ByVal usuario As String) As String

        If usuario.Length > 0 Then
            ' Option Compare Text makes this test ignore case. Only numeric codes are joined into
            ' the query. Empty, non-numeric, "Configurador" or unmatched codes all fall through to
            ' "CONFIGURADOR".
            If usuario <> "Configurador" AndAlso IsNumeric(usuario) Then
                Dim dataReaderOperario As Data.DataTableReader = Me.conbddef.ConsultaBD_DataTableReader("Select * from Operarios where codOperario = " & usuario)
                If dataReaderOperario.Read Then
                    ' The result is the full name, then "[", then the short name, with no closing
                    ' bracket.
                    Return CStr(dataReaderOperario.Item("NombreOperario") & "[" & dataReaderOperario.Item("nombreAbreviado"))
                End If
            End If
        End If
        Return "CONFIGURADOR"
    End Function



    ''' <summary>
    ''' Guarda en el fichero que guarda las incidencias un registro con los parámetros de la aplicación
    ''' </summary>
    Private Sub grabarProceso()
        ' The start record is dated one year before the current date, with time 12:00:00 AM, code
        ' '3' and operator 01. It runs inside lanzarPrincipal, so conbddef must already be set and
        ' _formatoFecha still has its initial value.
        Dim fechaProceso As System.DateTime = DateTime.Now.AddYears(-1)
        Me.conbddef.GrabacionBD("insert into incidencias (Fecha,Hora,Programa,CodIncidencia,Operario,Dato1,Dato2,Dato3,Descripcion) values (#" & Format(fechaProceso, _formatoFecha) & "#,#12:00:00 AM#,'frm_Incidencias','3',01,null,null,null,'Se inicia el programa de control de incidencias.')")
    End Sub
    ''' <summary>
    ''' Al cerrar el formulario se anula la instancia unica de la ventana
    ''' </summary>
    Private Sub frm_Incidencias_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Also cleared here, so closing by any route allows a fresh instance.
        _instancia = Nothing
    End Sub

    Private Sub ImagenTitulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImagenTitulo.Click
        ' Shows the running assembly's name when the title image is clicked.
        Me.lblDll.Text = Reflection.Assembly.GetExecutingAssembly.GetName.Name
        Me.lblDll.Visible = True
    End Sub
End Class
