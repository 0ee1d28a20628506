' Runs a single window where the user writes a testimonial and sends it, together with details
' read from the company database, through ServicioCorreos.EnviarCorreo. There are two ways to
' build it. The first constructor takes an already open connection, disk, processor and language
' from a caller. The parameterless one reads disk and processor from the report database, asks the
' user for an .mdb file and reads the language from it. Both constructors finish in
' lanzarPrincipal, which builds, colours, resizes and translates the controls. EnviarCorreo checks
' the network, gathers licence, version, structure and equipment data, and joins it with resource
' texts into the mail body.
Imports System.Data.OleDb
Imports Utilidades

Public Class frmTestimonio
    Dim conexion As OleDbConnection
    Dim conexion_informe As OleDbConnection
    Dim _Redimensionar As Utilidades.Redimensionar
    Dim _Color As Utilidades.Colorear
    Dim _ConfIniciales As VariablesIniciales = New VariablesIniciales
    Dim _Disco As String
    Dim _Procesador As String
    Dim inicioX As Double
    Dim inicioY As Double
    Dim idiomaTrad As String
    Dim cadconBDEmpresa As String
    Dim NombBD_DatosAplicacion As String
    Dim _Idiomas As Utilidades.Idiomas
    Dim ForeColorFocoGridPadre As Color
    Dim BackColorGridPadre As Color

    ''' <summary>
    ''' Shared window handed out by Instance and cleared in FormClosing, so at most one window built
    ''' through Instance exists at a time.
    ''' </summary>
    Private Shared _instancia As frmTestimonio
    Dim m_ConexionBD As ConexionBD

    ''' <summary>
    ''' When a window already exists it is activated and returned, and every argument of this call
    ''' is ignored, so a later call cannot change its connection, size or language.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String) As frmTestimonio
        Get
            If _instancia Is Nothing Then
                _instancia = New frmTestimonio(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _instancia.Activate()
            End If
            Return _instancia
        End Get
    End Property


    ''' <summary>
    ''' Order matters here: m_ConexionBD must exist before obtenerNombreBD, which reads
    ''' m_ConexionBD._conexion, and _Color and _Redimensionar must be set before lanzarPrincipal
    ''' uses them.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String)
        Me.conexion = conexion
        m_ConexionBD = New ConexionBD(Me.conexion)
        _Disco = disco
        _Procesador = proc
        _Color = New Utilidades.Colorear(Me.conexion, _Disco, _Procesador, Reflection.Assembly.GetExecutingAssembly().GetName().Name + "." + Me.GetType.ToString)
        _Redimensionar = tamaño
        Me.idiomaTrad = idiomaTrad

        ' Disk followed by processor; the same concatenation is the key in the PROCESADOR queries
        ' further down.
        cadconBDEmpresa = _Disco + _Procesador
        AbroConexionInformes()
        NombBD_DatosAplicacion = obtenerNombreBD()
        lanzarPrincipal()

    End Sub
    ''' <summary>
    ''' Stand-alone entry: disk and processor come from the PROCESADORES row marked prosel before
    ''' the user picks the data file.
    ''' </summary>
    Public Sub New()
        ObtenerDisco_Procesador(_Disco, _Procesador)

        ' DameBD sets conexion, so it must run before ConexionBD is built on it. With the dialog
        ' cancelled there is no data file: the window is not built and closes as it loads.
        DameBD()
        If conexion Is Nothing Then Return

        m_ConexionBD = New ConexionBD(Me.conexion)
        _Redimensionar = New Redimensionar(Me.conexion, _Disco, _Procesador)
        _Color = New Utilidades.Colorear(Me.conexion, _Disco, _Procesador, Reflection.Assembly.GetExecutingAssembly().GetName().Name + "." + Me.GetType.ToString)
        cadconBDEmpresa = _Disco + _Procesador
        AbroConexionInformes()
        NombBD_DatosAplicacion = obtenerNombreBD()
        ' Portuguese is the default; it is replaced by the Idioma column of the first returned row
        ' only when that row exists and the value is not null.
        idiomaTrad = My.Resources.idioma_Portugues
        Dim consult As String = "select * from Idiomas where [Cod_Idioma]"

        Dim RegistrosIdioma As DataTableReader = m_ConexionBD.ConsultaBD_DataTableReader(consult)

        If RegistrosIdioma.Read Then idiomaTrad = IIf(IsDBNull(RegistrosIdioma.Item("Idioma")), My.Resources.idioma_Portugues, RegistrosIdioma.Item("Idioma"))
        lanzarPrincipal()

    End Sub

    ''' <summary>
    ''' Must run exactly once per instance, since InitializeComponent creates the controls; every
    ''' later step here works on those controls.
    ''' </summary>
    Public Sub lanzarPrincipal()
        InitializeComponent()

        _Color.ColorearFormulario(Me)
        ' The form is resized from the reference size in inicioX/inicioY, then the resulting size
        ' becomes the new reference.
        _Redimensionar.ObtenerDimensiones(inicioX, inicioY)
        _Redimensionar.CambiarTamaño(Me, Me.Width, Me.Height, inicioX, inicioY, True)
        inicioX = Me.Width
        inicioY = Me.Height


        Comprobar_idioma()


        ' Captured after ColorearFormulario so they hold the colours already applied to the form.
        Me.BackColorGridPadre = _Color.Obtenercolorletra
        Me.ForeColorFocoGridPadre = cmd_Salir.FlatAppearance.BorderColor
    End Sub

    ''' <summary>
    ''' Translation runs only when the language differs from the Portuguese resource, using the
    ''' form's own connection.
    ''' </summary>
    Private Sub Comprobar_idioma()
        If idiomaTrad <> My.Resources.idioma_Portugues Then
            _Idiomas = New Utilidades.Idiomas
            _Idiomas.TraducirFormulario(conexion, Me)
        End If
    End Sub

    ''' <summary>
    ''' Only creates the report connection from the conInforme resource; nothing here opens it.
    ''' </summary>
    Public Sub AbroConexionInformes()
        Dim conexiontexto As String = My.Resources.conInforme
        conexion_informe = New OleDbConnection(conexiontexto)

    End Sub

    ''' <summary>
    ''' Leaves conexion as Nothing when the dialog is cancelled. If Open fails, conexion is still
    ''' assigned but closed, the error is shown, and the constructor carries on with it.
    ''' </summary>
    Private Sub DameBD()

        Dim ofd As New OpenFileDialog
        With ofd
            .Title = My.Resources.frmTestimonio_DameBD_Abrir_bbdd
            .InitialDirectory = "AsistenciaDb\"
            .Filter = "mdb files (*.mdb)|*.mdb" 'Solo acepto los mdb
            .FilterIndex = 1
            .RestoreDirectory = True
        End With
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Dim NombreBD As String = ofd.FileName
                If NombreBD.Length > 0 Then


                    ' The connection string is the provider resource text with the chosen file
                    ' path appended.
                    Dim conmdb As String = My.Resources.CadenaProveedorMDB + NombreBD
                    conexion = New OleDbConnection(conmdb)
                    Try
                        conexion.Open()


                    Catch ex As Exception
                        MessageBox.Show(My.Resources.general_Error_al_abrir & ex.Message)
                    End Try
                End If
            Catch ex As Exception
                MessageBox.Show(My.Resources.general_Error_al_abrir & ex.Message)
            End Try
        End If


    End Sub
    ''' <summary>
    ''' Takes the file name from the data source and upper-cases it, e.g. a path ending in
    ''' empresa.mdb gives EMPRESA.MDB. For connection strings containing office or excel, in any
    ''' case, Database is used instead. EnviarCorreo compares the result with BDEMPRESA and
    ''' TELEFONO.
    ''' </summary>
    Function obtenerNombreBD() As String
        Dim NombBD_DatosAplicacion As String = ""

        NombBD_DatosAplicacion = Split(System.IO.Path.GetFileName(conexion.DataSource), "\")(0)

        If LCase(m_ConexionBD._conexion.ConnectionString).Contains("office") Or LCase(m_ConexionBD._conexion.ConnectionString).Contains("excel") Then
            NombBD_DatosAplicacion = conexion.Database
        End If


        Return UCase(NombBD_DatosAplicacion)

    End Function
    ''' <summary>
    ''' Both outputs start empty and stay empty when no processor row has prosel true; only the
    ''' first matching row is used.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""
        Dim conmdb As String = My.Resources.conInforme
        Dim conx As OleDbConnection = New OleDbConnection(conmdb)
        ' Open sits outside the Try, so a failure here reaches the constructor. Once it is open,
        ' Finally closes the connection even if the query throws.
        conx.Open()
        Try
            Dim m_ConexionBD As ConexionBD = New ConexionBD(conx)
            Dim Consu As String = "select * from[PROCESADORES] where prosel = true"
            Dim Registros As DataTableReader = m_ConexionBD.ConsultaBD_DataTableReader(Consu)
            If Registros.Read Then
                disco = Registros.Item("disco")
                procesador = Registros.Item("procesador")
            End If
        Finally
            conx.Close()
        End Try
    End Sub


    Private Sub txtConsulta_TextChanged(sender As Object, e As EventArgs) Handles txtConsulta.TextChanged
        ' Shows the length followed by the resource suffix, e.g. 12 typed characters give 12 plus
        ' that text.
        lblCararac.Text = txtConsulta.Text.Length & My.Resources.caracteres
    End Sub

    Private Sub cmdEnviar_Click(sender As Object, e As EventArgs) Handles cmdEnviar.Click
        ' An empty text blocks sending and puts the caret back in the box.
        If txtConsulta.Text.Length = 0 Then
            MsgBox(My.Resources.escribadescontento, MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            txtConsulta.Focus()

        Else
            EnviarCorreo()
        End If
    End Sub

    Private Sub txtConsulta_GotFocus(sender As Object, e As EventArgs) Handles txtConsulta.GotFocus
        ' Focus highlight; LostFocus below restores the normal text-box colour.
        sender.BackColor = _Color.ObtenerColor_Foco
    End Sub

    Private Sub txtConsulta_LostFocus(sender As Object, e As EventArgs) Handles txtConsulta.LostFocus
        sender.BackColor = _Color.ObtenercolorTextBox
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Close()
    End Sub

    Private Sub frmTestimonio_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' With the file dialog cancelled there is no connection, so the window closes as soon as
        ' it loads.
        If conexion Is Nothing Then Close() : Return
        m_ConexionBD = New ConexionBD(conexion)
        lblNomempresa.Left = Label6.Left + Label6.Width

        ' The company name comes from EMPRES1 row CODIGO=1, with . when null; the label keeps its
        ' designer text when the row is missing.
        Dim tablaAsistencia As DataTableReader = m_ConexionBD.ConsultaBD_DataTableReader("Select EMPRESA from EMPRES1 where CODIGO=1")
        If tablaAsistencia.Read Then
            lblNomempresa.Text = IIf(IsDBNull(tablaAsistencia.Item("EMPRESA")), ".", tablaAsistencia.Item("EMPRESA"))
        End If
        tablaAsistencia.Close()
        ' The progress panel is placed over the buttons and only shown while a mail is being
        ' prepared.
        Panel4.Location = fr_botones.Location
    End Sub

    Private Sub frmTestimonio_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing the shared field lets the next Instance call build a fresh window.
        _instancia = Nothing
    End Sub

    Private Sub frmTestimonio_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtConsulta.Focus()
    End Sub

    Private Sub EnviarCorreo()
        ' Nothing is gathered or sent unless hayInternet succeeds; otherwise only a message is
        ' shown.
        If hayInternet() Then
            Panel4.Visible = True
            ' The bar starts at 5 and then advances one step per stage.
            progreso.Value = 5
            progreso.Value += 1
            Dim nombreEmpresa As String = ""
            Dim descBD As String = ""
            Dim tipoLic As String = ""
            Dim cliente As String = System.Globalization.RegionInfo.CurrentRegion.EnglishName
            Dim Asunto As String = My.Resources.CorreoCliente_asunto
            Dim autorizadorevisar As String = My.Resources.CorreoCliente_autorizador
            ' The checkbox swaps the authorisation text placed in the body.
            If chkAutorizar.Checked Then autorizadorevisar = My.Resources.CorreoCliente_autorizador_desactualizado

            Dim TablaQuery As DataTableReader = m_ConexionBD.ConsultaBD_DataTableReader("Select EMPRESA from EMPRES1 where CODIGO=1")
            If TablaQuery.Read Then nombreEmpresa = IIf(IsDBNull(TablaQuery.Item("EMPRESA")), ".", TablaQuery.Item("EMPRESA"))
            ' Sanitises the name: hyphens are dropped, FormD splits accented letters into a base
            ' letter plus a combining mark, and the regex removes everything except ASCII letters,
            ' digits and spaces, so Café-Bar becomes CafeBar.
            nombreEmpresa = nombreEmpresa.Replace("-", "")
            nombreEmpresa = nombreEmpresa.Normalize(System.Text.NormalizationForm.FormD)
            Dim re As New Text.RegularExpressions.Regex("[^a-zA-Z0-9 ]")
            nombreEmpresa = re.Replace(nombreEmpresa, "")
            ' The resource query is completed with the disk-and-processor key, with single quotes
            ' doubled, and a closing quote and parenthesis.
            TablaQuery = m_ConexionBD.ConsultaBD_DataTableReader(My.Resources.CorreoAplicacion_consultaNombre & Replace(_Disco & _Procesador, "'", "''") & "')")
            If TablaQuery.Read Then descBD = TablaQuery.Item("DESCRIPCION")
            progreso.Value += 1


            Dim util As New Utilidades.Utilidades1(m_ConexionBD, _Disco, _Procesador, NombBD_DatosAplicacion, Application.StartupPath)
            Dim TipoLicenciaD As Integer = util.ObtenerTipoLic

            ' Maps the licence code to a subject text; 5, 6, 7 and any other unlisted code fall to
            ' the indeterminate text.
            Select Case TipoLicenciaD
                Case 0 : Asunto = My.Resources.CorreoCliente_asunto
                Case 1 : Asunto = My.Resources.CorreoCliente_prueba
                Case 2 : Asunto = My.Resources.CorreoCliente_mensual
                Case 3 : Asunto = My.Resources.CorreoCliente_trimestral
                Case 4 : Asunto = My.Resources.CorreoCliente_anual
                Case 8 : Asunto = My.Resources.CorreoCliente_local
                Case Else : Asunto = My.Resources.CorreoCliente_indeterminada
            End Select

            ' Type 8 has no expiry, so a fixed text replaces the date; every other type shows the
            ' expiry as a short date.
            If TipoLicenciaD = 8 Then
                tipoLic = My.Resources.CorreoCliente_indefinida
            Else
                tipoLic = util.ObtenerFechaCaducidad.ToShortDateString
            End If

            ' The label is the database name, replaced by a resource text when the name equals
            ' BDEMPRESA.
            Dim consultaEsctructura As String = NombBD_DatosAplicacion
            If NombBD_DatosAplicacion = My.Resources.BDEMPRESA Then consultaEsctructura = My.Resources.ambosmcerror
            progreso.Value += 1
            Dim asuntoaCliente As String = My.Resources.CorreoCliente_eRRORESTRUCTURA


            ' Only the first TELEFONO is removed before the prefix is added. Each branch advances
            ' the bar once, so every path reaches the same value.
            If NombBD_DatosAplicacion.Contains("TELEFONO") Then
                consultaEsctructura = Replace(consultaEsctructura, "TELEFONO", "", , 1)
                consultaEsctructura = My.Resources.mientras5 & consultaEsctructura
                asuntoaCliente = My.Resources.CorreoCliente_errorMica
                progreso.Value += 1
            ElseIf NombBD_DatosAplicacion.Contains(My.Resources.BDEMPRESA) Then
                asuntoaCliente = My.Resources.CorreoCliente_errorMovil
                progreso.Value += 1

            Else
                progreso.Value += 1
            End If

            ' These numeric results are turned into text implicitly when joined into the body.
            Dim tabla As String = obtenerEstructuraFicheros()
            Dim mitipografico As String = ObtenerCaracteristicasEQ()
            Dim versionAplicacionCliente As String = ObtenerVersionDelCliente()
            ' Order of the body is fixed by this chain of resource texts; Date.Now is written in
            ' the current culture's format.
            Dim cuerpoCliente As String = My.Resources.acordarancosatdi & lblNomempresa.Text _
                                                    & My.Resources.implemque & consultaEsctructura _
                                                    & My.Resources.info & consultaEsctructura _
                                                    & " " & nombreEmpresa _
                                                    & My.Resources.correoTestimonio2 & txtConsulta.Text _
                                                    & My.Resources.correoAplic & Date.Now _
                                                    & My.Resources.mientras501 & autorizadorevisar _
                                                    & My.Resources.empresaInstobrint & descBD _
                                                    & My.Resources.correoUsuario & cliente _
                                                    & My.Resources.datosAplicacion & Asunto _
                                                    & My.Resources.versionobtnidaGestion & _Disco _
                                                    & My.Resources.versiondobtnida_Procesador & _Procesador _
                                                    & My.Resources.caducidad & tipoLic _
                                                    & My.Resources.version1 & versionAplicacionCliente _
                                                    & My.Resources.tabla & tabla _
                                                    & My.Resources.caracteristicasPC & mitipografico _
                                                    & My.Resources.mientras502


            ' The mail subject line is Testimonio Cliente followed by the database label and the
            ' sanitised company name.
            Dim mcorreo As New ServicioCorreos.EnviarCorreo(m_ConexionBD, nombreEmpresa, "Testimonio Cliente " & consultaEsctructura & " " & nombreEmpresa, cuerpoCliente, asuntoaCliente, Nothing, "", "Testimonio")

            mcorreo.EnviarAsistencia()

            progreso.Value += 1


            Panel4.Visible = False
            lblInfoNoDatos.Visible = False
        Else
            MsgBox(My.Resources.sinNet, MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly, My.Resources.SinInternet)
        End If
    End Sub


    Public Sub CrearArchivo(cadena As String)


    End Sub
    ''' <summary>
    ''' Returns 0 when there is no row; Val keeps only the leading number, so 12abc gives 12.
    ''' </summary>
    Friend Function ObtenerVersionDelCliente() As Long
        Dim TablaQuery As DataTableReader
        Dim VersionCliente As Long = 0
        TablaQuery = m_ConexionBD.ConsultaBD_DataTableReader("Select VERSION from VERSIONES where PROCESADOR=('" & Replace(_Disco & _Procesador, "'", "''") & "')")
        If TablaQuery.Read Then VersionCliente = CLng(Val(TablaQuery.Item("VERSION")))
        TablaQuery.Close()
        Return VersionCliente
    End Function
    ''' <summary>
    ''' Reads only the first row of ESTRUCTURA; no row or a null TABLAS gives 0.
    ''' </summary>
    Friend Function obtenerEstructuraFicheros() As Long
        Dim NumeroTablas As Long = 0
        Dim consulta As String = "Select TABLAS from ESTRUCTURA"
        Dim condicion As String = ""
        Dim TablaQuery As DataTableReader = m_ConexionBD.ConsultaBD_DataTableReader(consulta & condicion)
        If TablaQuery.Read Then If IsDBNull(TablaQuery.Item("TABLAS")) = False Then NumeroTablas = CLng(TablaQuery.Item("TABLAS"))
        TablaQuery.Close()
        Return NumeroTablas
    End Function
    ''' <summary>
    ''' The key joins the disk with procesadorEquipo after localizarProcesador has been called with
    ''' it; no row or a null CLAVE gives an empty string.
    ''' </summary>
    Friend Function ObtenerCaracteristicasEQ() As String
        Dim variables As New Utilidades.VariablesIniciales
        Dim procesadorEquipo As String = ""
        Dim resultado As String = ""
        resultado = variables.localizarProcesador(procesadorEquipo)
        Dim TipoGrafico As String = ""
        Dim consulta As String = "Select CLAVE from EQUIPO1 where PROCESADOR=('" & Replace(_Disco & procesadorEquipo, "'", "''") & "')"
        Dim ClienteCaracteristicas As DataTableReader = m_ConexionBD.ConsultaBD_DataTableReader(consulta)
        If ClienteCaracteristicas.Read Then If IsDBNull(ClienteCaracteristicas.Item("CLAVE")) = False Then TipoGrafico = ClienteCaracteristicas.Item("CLAVE")
        ClienteCaracteristicas.Close()
        Return TipoGrafico
    End Function
    ''' <summary>
    ''' True only when a network is available and the host in settings answers a ping within 1000
    ''' ms.
    ''' </summary>
    Private Function hayInternet() As Boolean
        Dim resultadoPing As Boolean = False
        If My.Computer.Network.IsAvailable Then
            If My.Computer.Network.Ping(My.Settings.HostComprobacionRed, 1000) Then
                resultadoPing = True
            End If
        End If


        Return resultadoPing

    End Function

    Private Sub ImagenTitulo_Click(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        ' Clicking the title image shows the name of the running assembly.
        lblDll.Text = Reflection.Assembly.GetExecutingAssembly().GetName().Name
        lblDll.Visible = True
    End Sub
End Class
