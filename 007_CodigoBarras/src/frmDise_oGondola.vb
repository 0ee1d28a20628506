' Runs a dialog for designing a gondola shelf label: which lines print (name, price, barcode),
' whether each is bold, whether the printer cuts between labels or leaves a gap, and which
' installed printer to use. The constructors open the database, build and colour the controls,
' then translate them, and the Load event calls CargarDatosIniciales. That method either prepares
' a blank design when _Num_asignacion is 0, or loads an existing one through DatosDiseño and locks
' the fields until cmd_modificar is pressed. _nombre_diseno holds the mode that GuardarValores
' reads to choose between inserting a new row and updating the existing one. Printer buttons built
' by CargarImpresoras set impresoraSeleccionada, the PrintPage handlers draw a sample of the
' enabled lines, and CortarTicket sends raw control characters to a printer.
Imports System.Data.OleDb

Public Class frmDiseñoGondola
    ''' <summary>
    ''' Main database connection, wrapped by DatabaseAccess and also passed to Colorear, Idiomas and
    ''' obtenerNombreBD.
    ''' </summary>
    Private conexion As OleDbConnection
    ''' <summary>
    ''' Built by AbroConexionInformes from the startup path; the code here only creates it and never
    ''' opens it.
    ''' </summary>
    Private conexioninformes As OleDbConnection
    ''' <summary>
    ''' Resizer applied once in lanzarPrincipal; the parameterless constructor creates its own, the
    ''' other receives it from the caller.
    ''' </summary>
    Private tamaño As Redimensionar
    Private ColorPalette As Colorear
    Private disco As String
    Private carpeta_proc As String
    ''' <summary>
    ''' Form width and height recorded right after the resize in lanzarPrincipal.
    ''' </summary>
    Private t_original As Double
    Private t_original2 As Double
    Private idiomaActual As String
    Private traduccion As Idiomas
    Private CodFamilia As Long
    Private _Num_savelabel As Integer
    ''' <summary>
    ''' Code of the design being edited, used as the key in DatosDiseño's query; 0 means a new
    ''' design, which sends CargarDatosIniciales down its blank-form branch.
    ''' </summary>
    Private _Num_asignacion As Integer
    ''' <summary>
    ''' Only chooses which of two resource values GuardarValores stores in the valor1 column, in
    ''' both insert and update.
    ''' </summary>
    Private _gondola_40 As Boolean = False
    ''' <summary>
    ''' Shared single form handed out by Instance; cmd_Salir and FormClosed set it back to Nothing
    ''' so the next call builds a fresh form.
    ''' </summary>
    Private Shared frmInstance As frmDiseñoGondola
    ''' <summary>
    ''' Builds the form only on the first call; later calls just activate the existing form and
    ''' ignore every argument, including a different codigolista.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String,
                                             ByVal codigolista As Integer, Optional ByVal _gondola_40 As Boolean = False) As frmDiseñoGondola
        Get
            If (frmInstance Is Nothing) Then
                frmInstance = New frmDiseñoGondola(conexion, disco, proc, tamaño, idiomaTrad, codigolista, _gondola_40)
            Else
                frmInstance.Activate()
            End If
            Return frmInstance
        End Get
    End Property
    Dim nombre_bd As String
    ''' <summary>
    ''' Replaced in both constructors when the connection string marks a web database.
    ''' </summary>
    Dim version As String = My.Resources.StringMsgBox.Label_cod23475
    Dim esWeb As Boolean = False
    ''' <summary>
    ''' Mode switch: starts at Label_cod19995, which makes GuardarValores insert. cmd_modificar
    ''' changes it to Label_cod19378, which makes GuardarValores update and lets the change handlers
    ''' show the save button.
    ''' </summary>
    Dim _nombre_diseno As String = My.Resources.StringMsgBox.Label_cod19995
    ''' <summary>
    ''' Read in CargarDatosIniciales (1 when the column is null) and copied into each PrinterOption
    ''' by CargarImpresoras, so the query must run before the printers load.
    ''' </summary>
    Dim codigo_diseno As String
    ''' <summary>
    ''' Printer name chosen by a panel button or loaded by DatosDiseño; it is stored by both save
    ''' paths and used by cmd_descargar_Click.
    ''' </summary>
    Dim impresoraSeleccionada As String
    Private DatabaseAccess As ConexionBD
    ''' <summary>
    ''' Set to False during InitializeComponent and during translation, and back to True afterwards.
    ''' </summary>
    Dim flagCarga As Boolean = True
    Dim flagRestricModi As Boolean = True
    ''' <summary>
    ''' Stays -1 unless CargarDatosIniciales finds a row with a non-null value.
    ''' </summary>
    Dim CodSubFamilia As Long = -1
    ''' <summary>
    ''' Raised by one each time a line toggle is switched on; switching off never lowers it.
    ''' </summary>
    Dim f_nombre As Integer = 0
    ''' <summary>
    ''' Disk plus processor folder, set in both constructors and spliced into CargarDatosIniciales'
    ''' query.
    ''' </summary>
    Dim f_nombre3 As String
    Dim arriba_etiqueta As Integer = 78
    ''' <summary>
    ''' Grows by the name box height each time the name line is switched on.
    ''' </summary>
    Dim abajo_etiqueta As Integer = 78
    Public secuenciaCorte As String = ""
    Public puerto As String = ""
    ''' <summary>
    ''' Written unchanged into both the insert row and the update statement.
    ''' </summary>
    Private CodigoEtiqueta_Mod As Integer = 1
    ''' <summary>
    ''' Reassigned for each installed printer in CargarImpresoras; clicks are wired with AddHandler,
    ''' not by a Handles clause.
    ''' </summary>
    Friend WithEvents objpanel_Imp As ObjetoPanel

    ''' <summary>
    ''' Order matters here. DatabaseAccess and the fields must be set before obtenerNombreBD and
    ''' lanzarPrincipal read them, and TraduccionFormularios must follow lanzarPrincipal because the
    ''' controls exist only after InitializeComponent.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String, ByVal codigolista As Integer, Optional ByVal _gondola_40 As Boolean = False)

        MyBase.New()

        Me.conexion = conexion
        DatabaseAccess = New ConexionBD(Me.conexion)
        Me.disco = disco
        Me.carpeta_proc = proc
        Me.tamaño = tamaño
        Me.idiomaActual = idiomaTrad
        Me._gondola_40 = _gondola_40
        _Num_asignacion = codigolista
        f_nombre3 = Me.disco + Me.carpeta_proc

        ' Only creates the reports connection object; nothing here opens it.
        AbroConexionInformes()
        nombre_bd = obtenerNombreBD()
        lanzarPrincipal()
        TraduccionFormularios()
        CodFamilia = -1
        ' The connection string is lowercased before both checks; either match switches the form
        ' into web mode and the alternative version text.
        If LCase(DatabaseAccess._conexion.ConnectionString).Contains(My.Resources.StringMsgBox.Label_cod7465) Or
            LCase(DatabaseAccess._conexion.ConnectionString).Contains(My.Resources.StringMsgBox.Label_cod7474) Then
            esWeb = True
            version = My.Resources.StringMsgBox.Label_cod23496
        End If


    End Sub

    ''' <summary>
    ''' Used when no caller supplies settings. Disk and folder must be read from the reports
    ''' database first, because f_nombre3 and the new Redimensionar depend on them. _Num_asignacion
    ''' stays 0, so Load opens a blank design.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ObtenerDisco_Procesador(disco, carpeta_proc)
        f_nombre3 = Me.disco + Me.carpeta_proc
        AbroConexionInformes()
        ' The main connection comes from ConexionBD.AbrirConexion rather than from a caller.
        DatabaseAccess = ConexionBD.AbrirConexion
        conexion = DatabaseAccess._conexion
        conexion = DatabaseAccess._conexion
        conexion = DatabaseAccess._conexion
        conexion = DatabaseAccess._conexion
        nombre_bd = obtenerNombreBD()
        ' Built here because no caller supplies a resizer, and lanzarPrincipal needs it.
        tamaño = New Redimensionar(conexion, disco, carpeta_proc)
        lanzarPrincipal()
        TraduccionFormularios()
        If LCase(DatabaseAccess._conexion.ConnectionString).Contains(My.Resources.StringMsgBox.Label_cod7465) Or
            LCase(DatabaseAccess._conexion.ConnectionString).Contains(My.Resources.StringMsgBox.Label_cod7474) Then
            esWeb = True
            version = My.Resources.StringMsgBox.Label_cod23496
        End If
    End Sub

    ''' <summary>
    ''' Creates the controls, then colours them with a Colorear keyed to this form, fits the form to
    ''' the primary screen's working area, records the resulting size and reads whether this form
    ''' may modify data.
    ''' </summary>
    Public Sub lanzarPrincipal()
        flagCarga = False
        InitializeComponent()
        ' The key joins the assembly name and the form's full type name with a dot, so each form
        ' gets its own colour settings.
        ColorPalette = New Colorear(conexion, disco, carpeta_proc, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name + "." + Me.GetType.ToString)
        flagCarga = True
        ColorPalette.ColorearFormulario(Me)
        ' The last argument is True, and the target is the working area, not the full screen.
        tamaño.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True)
        t_original = Me.Width
        t_original2 = Me.Height
        ' Stored in flagRestricModi, looked up by the form's Name.
        flagRestricModi = ColorPalette.ObtenerRestriccionModificar(Me.Name)

    End Sub

    ''' <summary>
    ''' Reads disk and processor folder from the first row of a fixed query on the reports database;
    ''' with no row both come back empty, because they are cleared on entry.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = "" : procesador = ""
        Dim _rutaConexionInformes As String = My.Resources.StringMsgBox.Label_cod5247 + Application.StartupPath + My.Resources.StringMsgBox.Label_cod7489
        Dim conf_informes As New OleDbConnection(_rutaConexionInformes)
        ' Open runs outside the Try, so a failed open raises to the caller with nothing to close.
        conf_informes.Open()
        Try
        Dim ds As DataTableReader
        Dim cn1 As New ConexionBD(conf_informes)
        ds = cn1.ConsultaBD_DataTableReader(My.Resources.StringMsgBox.Label_cod7520)
        If ds.Read Then
            disco = CStr(ds(My.Resources.StringMsgBox.Label_cod7581))
            procesador = CStr(ds(My.Resources.StringMsgBox.Label_cod7592))
        End If
        Finally
            ' The private connection is closed even when the query throws; the reader itself is
            ' not closed first.
            conf_informes.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Skips translation when the language equals the resource default; otherwise it translates the
    ''' controls through the main connection with flagCarga held False.
    ''' </summary>
    Private Sub TraduccionFormularios()
        If Not idiomaActual = My.Resources.StringMsgBox.Label_cod7654 Then
            flagCarga = False
            traduccion = New Idiomas()
            traduccion.TraducirFormulario(conexion, Me)
            flagCarga = True
        End If
    End Sub

    Public Sub AbroConexionInformes()
        Dim _rutaConexionInformes As String = My.Resources.StringMsgBox.Label_cod5247 + Application.StartupPath + My.Resources.StringMsgBox.Label_cod7489
        conexioninformes = New OleDbConnection(_rutaConexionInformes)
    End Sub

    ''' <summary>
    ''' Takes the data source's file name up to the first separator; Split returns the whole name
    ''' when the separator is absent. For a web connection it uses the Database name instead, and
    ''' either result is uppercased.
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim nombre As String = ""
        nombre = Split(System.IO.Path.GetFileName(conexion.DataSource), My.Resources.StringMsgBox.Label_cod6152)(0)
        If LCase(conexion.ConnectionString).Contains(My.Resources.StringMsgBox.Label_cod7465) Or
            LCase(conexion.ConnectionString).Contains(My.Resources.StringMsgBox.Label_cod7474) Then nombre = conexion.Database
        Return UCase(nombre)
    End Function

    ''' <summary>
    ''' Runs from Load. It reads the subfamily and design code, then prepares either a blank design
    ''' or a loaded, locked one.
    ''' </summary>
    Sub CargarDatosIniciales()
        Dim Consulta As String = My.Resources.StringMsgBox.Label_cod19198 + f_nombre3 + My.Resources.StringMsgBox.Label_cod648
        Dim Ds As DataTableReader = DatabaseAccess.ConsultaBD_DataTableReader(Consulta)
        ' Only the first row is used; with no row both fields keep their earlier values.
        If Ds.Read Then
            CodSubFamilia = IIf(IsDBNull(Ds(My.Resources.StringMsgBox.Label_cod19344)), -1, Ds(My.Resources.StringMsgBox.Label_cod19344))
            codigo_diseno = IIf(IsDBNull(Ds(My.Resources.StringMsgBox.Label_cod19361)), 1, Ds(My.Resources.StringMsgBox.Label_cod19361))
        End If
        ' Closed before CargarImpresoras and DatosDiseño run their own queries on the same access
        ' object.
        Ds.Close()

        ' A new design starts with the name, price and barcode lines off and cut on, and hides the
        ' data, design and printer groups until a name is typed.
        If _Num_asignacion = 0 Then
            Me.bt_on_codigobarras.Valor = False
            Me.bt_on_nombre.Valor = False
            Me.bt_on_pvp.Valor = False
            Me.bt_on_corte.Valor = True

            If Me.bt_on_corte.Valor = True Then
                Me.txt_e.Visible = False
                Me.lb_distanciaetiquetas.Visible = False
            End If

            '----------- Valores defecto ----------
            CodigoEtiqueta_Mod = 1
            txt_e.Text = 0
            ' Builds the printer buttons now, so they already exist when typing a name makes the
            ' groups visible.
            CargarImpresoras()
            '--------------------------------------

            Me.Group_datos.Visible = False
            Me.Group_impresora.Visible = False
            Me.panelImpresoras.Visible = False
            Me.Group_diseno.Visible = False
            Me.cmdGuardarDiseño.Visible = False

            txt_nombreetiqueta.BackColor = ColorPalette.ObtenerColor_Foco
            txt_nombreetiqueta.Focus()
        Else
            Me.Group_impresora.Visible = True
            Me.panelImpresoras.Visible = True
            CargarImpresoras()
            DatosDiseño()
            Me.cmd_modificar.Visible = True
            Me.cmdGuardarDiseño.Visible = False
            Deshabilitar_campos_inicio()

        End If

        ' Places the name box immediately to the right of its label.
        txt_nombreetiqueta.Left = lb_nombreetiqueta.Left + lb_nombreetiqueta.Width

    End Sub

    ''' <summary>
    ''' Clears the shared instance before closing so Instance builds a new form next time. Emptying
    ''' the name fires its TextChanged handler before the form closes.
    ''' </summary>
    Private Sub cmd_Salir_Click_1(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        frmInstance = Nothing
        Me.DialogResult = DialogResult.OK
        txt_nombreetiqueta.Text = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any edit of the name reveals the data and design groups; the save button appears only in
    ''' update mode.
    ''' </summary>
    Private Sub txt_nombreetiqueta_TextChanged(sender As Object, e As EventArgs) Handles txt_nombreetiqueta.TextChanged
        cmdGuardarDiseño.Visible = False
        Me.Group_datos.Visible = True
        Me.Group_diseno.Visible = True

        If _nombre_diseno = My.Resources.StringMsgBox.Label_cod19378 Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the controls from the design whose code is _Num_asignacion. Each flag column is read
    ''' as a string and compared with 1, which Visual Basic does numerically, so "1" matches. With
    ''' several rows the last one wins.
    ''' </summary>
    Private Sub DatosDiseño()
        Me.Group_datos.Visible = True
        Me.Group_diseno.Visible = True
        Me.Group_impresora.Visible = True
        Me.panelImpresoras.Visible = True
        Dim linea_nombre As String
        Dim linea_nombre_neg As String
        Dim consulta2 As String = My.Resources.StringMsgBox.Label_cod19397 & _Num_asignacion & ""
        Dim ds2 As DataTableReader = DatabaseAccess.ConsultaBD_DataTableReader(consulta2)

        ' GuardarValores reads this label back with Val to build the update's condition.
        lb_codigoetiqueta.Text = _Num_asignacion

        While ds2.Read
            txt_nombreetiqueta.Text = CStr(ds2(My.Resources.StringMsgBox.Label_cod19474))
            linea_nombre = CStr(ds2(My.Resources.StringMsgBox.Label_cod19503))
            If linea_nombre = 1 Then
                bt_on_nombre.Valor = True
                txtLinea_nombre.Visible = True
            Else
                bt_on_nombre.Valor = False
            End If

            linea_nombre_neg = CStr(ds2(My.Resources.StringMsgBox.Label_cod19516))
            If linea_nombre_neg = 1 Then
                check_nombre_neg.Checked = True
            Else
                check_nombre_neg.Checked = False
            End If

            ' First read of the cut column: cut on hides the gap field, cut off shows it and fills
            ' it.
            linea_nombre = CStr(ds2(My.Resources.StringMsgBox.Label_cod19556))
            If linea_nombre = 1 Then
                bt_on_corte.Valor = True
                lb_distanciaetiquetas.Visible = False
                txt_e.Visible = False
            Else
                bt_on_corte.Valor = False
                lb_distanciaetiquetas.Visible = True
                txt_e.Visible = True
                txt_e.Text = CStr(ds2(My.Resources.StringMsgBox.Label_cod19567))
            End If


            linea_nombre = CStr(ds2(My.Resources.StringMsgBox.Label_cod19635))
            If linea_nombre = 1 Then
                bt_on_pvp.Valor = True
                txtLinea_pvp.Visible = True
            Else
                bt_on_pvp.Valor = False
            End If

            linea_nombre_neg = CStr(ds2(My.Resources.StringMsgBox.Label_cod19642))
            If linea_nombre_neg = 1 Then
                check_pvp_neg.Checked = True
            Else
                check_pvp_neg.Checked = False
            End If

            linea_nombre = CStr(ds2(My.Resources.StringMsgBox.Label_cod19665))
            If linea_nombre = 1 Then
                bt_on_codigobarras.Valor = True
                txtCodBarras.Visible = True
            Else
                bt_on_codigobarras.Valor = False
            End If

            linea_nombre_neg = CStr(ds2(My.Resources.StringMsgBox.Label_cod19690))
            If linea_nombre_neg = 1 Then
                check_codigo_neg.Checked = True
            Else
                check_codigo_neg.Checked = False
            End If
            ' Second read of the cut column sets only the toggle and leaves the visibility from
            ' the first read.
            linea_nombre = CStr(ds2(My.Resources.StringMsgBox.Label_cod19556))
            If linea_nombre = 1 Then
                bt_on_corte.Valor = True
            Else
                bt_on_corte.Valor = False
            End If

            lb_impresora.Text = My.Resources.StringMsgBox.Label_cod19731 & ds2(My.Resources.StringMsgBox.Label_cod19774)
            ' A null printer column becomes an empty name.
            impresoraSeleccionada = IIf(IsDBNull(ds2(My.Resources.StringMsgBox.Label_cod19774)), "", ds2(My.Resources.StringMsgBox.Label_cod19774))
            ' Fills the gap field whatever the cut setting.
            txt_e.Text = CStr(ds2(My.Resources.StringMsgBox.Label_cod19567))
        End While
    End Sub

    ''' <summary>
    ''' Locks the line toggles, bold boxes, printer panel and gap field; the centre boxes and the
    ''' name box stay editable.
    ''' </summary>
    Private Sub Deshabilitar_campos_inicio()
        bt_on_nombre.Enabled = False
        bt_on_pvp.Enabled = False
        bt_on_codigobarras.Enabled = False
        bt_on_corte.Enabled = False
        check_nombre_neg.Enabled = False
        check_pvp_neg.Enabled = False
        check_codigo_neg.Enabled = False
        panelImpresoras.Enabled = False
        txt_e.Enabled = False
        bt_on_corte.Enabled = False
        lb_distanciaetiquetas.Enabled = False
    End Sub


    ''' <summary>
    ''' Reverses Deshabilitar_campos_inicio for the same controls; called by cmd_modificar.
    ''' </summary>
    Private Sub Habilitar_campos()
        bt_on_nombre.Enabled = True
        bt_on_pvp.Enabled = True
        bt_on_corte.Enabled = True
        bt_on_codigobarras.Enabled = True
        check_nombre_neg.Enabled = True
        check_pvp_neg.Enabled = True
        check_codigo_neg.Enabled = True
        panelImpresoras.Enabled = True
        txt_e.Enabled = True
        bt_on_corte.Enabled = True
        lb_distanciaetiquetas.Enabled = True
    End Sub
    ''' <summary>
    ''' Switching the name line on shows its box, adds to f_nombre and abajo_etiqueta, and reveals
    ''' the printer group. Switching it off only hides the box.
    ''' </summary>
    Private Sub bt_on_nombre_CambiaValor() Handles bt_on_nombre.CambiaValor
        If bt_on_nombre.Valor = True Then
            txtLinea_nombre.Visible = True
            f_nombre = f_nombre + 1
            abajo_etiqueta = abajo_etiqueta + Me.txtLinea_nombre.Height
            Me.Group_impresora.Visible = True
            Me.panelImpresoras.Visible = True
        Else
            txtLinea_nombre.Visible = False
        End If
        If _nombre_diseno = My.Resources.StringMsgBox.Label_cod19378 Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the barcode line, without touching abajo_etiqueta.
    ''' </summary>
    Private Sub bt_on_codigobarras_CambiaValor() Handles bt_on_codigobarras.CambiaValor
        If bt_on_codigobarras.Valor = True Then
            txtCodBarras.Visible = True
            f_nombre = f_nombre + 1
            Me.Group_impresora.Visible = True
            Me.panelImpresoras.Visible = True
        Else
            txtCodBarras.Visible = False
        End If
        If _nombre_diseno = My.Resources.StringMsgBox.Label_cod19378 Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the price line.
    ''' </summary>
    Private Sub bt_on_pvp_CambiaValor() Handles bt_on_pvp.CambiaValor

        If bt_on_pvp.Valor = True Then
            txtLinea_pvp.Visible = True
            f_nombre = f_nombre + 1
            Me.Group_impresora.Visible = True
            Me.panelImpresoras.Visible = True
        Else
            txtLinea_pvp.Visible = False
        End If
        If _nombre_diseno = My.Resources.StringMsgBox.Label_cod19378 Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The new Font keeps family and size from the box's current font but sets the style to Bold or
    ''' Regular alone.
    ''' </summary>
    Private Sub check_nombre_neg_CheckedChanged(sender As Object, e As EventArgs) Handles check_nombre_neg.CheckedChanged
        If check_nombre_neg.Checked = True Then
            txtLinea_nombre.Font = New System.Drawing.Font(txtLinea_nombre.Font, FontStyle.Bold)
        Else
            txtLinea_nombre.Font = New System.Drawing.Font(txtLinea_nombre.Font, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Only the preview box alignment changes; GuardarValores reads the box state when saving.
    ''' </summary>
    Private Sub check_nombre_cen_CheckedChanged(sender As Object, e As EventArgs) Handles check_nombre_cen.CheckedChanged
        If check_nombre_cen.Checked = True Then
            txtLinea_nombre.TextAlign = HorizontalAlignment.Center
        Else
            txtLinea_nombre.TextAlign = HorizontalAlignment.Left
        End If
    End Sub

    Private Sub check_pvp_neg_CheckedChanged(sender As Object, e As EventArgs) Handles check_pvp_neg.CheckedChanged
        If check_pvp_neg.Checked = True Then
            txtLinea_pvp.Font = New System.Drawing.Font(txtLinea_pvp.Font, FontStyle.Bold)
        Else
            txtLinea_pvp.Font = New System.Drawing.Font(txtLinea_pvp.Font, FontStyle.Regular)
        End If

    End Sub

    Private Sub check_codigo_neg_CheckedChanged(sender As Object, e As EventArgs) Handles check_codigo_neg.CheckedChanged
        If check_codigo_neg.Checked = True Then
            txtCodBarras.Font = New System.Drawing.Font(txtCodBarras.Font, FontStyle.Bold)
        Else
            txtCodBarras.Font = New System.Drawing.Font(txtCodBarras.Font, FontStyle.Regular)
        End If
    End Sub

    Private Sub check_pvp_cen_CheckedChanged(sender As Object, e As EventArgs) Handles check_pvp_cen.CheckedChanged
        If check_pvp_cen.Checked = True Then
            txtLinea_pvp.TextAlign = HorizontalAlignment.Center
        Else
            txtLinea_pvp.TextAlign = HorizontalAlignment.Left
        End If
    End Sub

    ''' <summary>
    ''' Cut on hides the gap field, since a gap only matters without a cut; cut off shows it again.
    ''' </summary>
    Private Sub bt_on_corte_CambiaValor() Handles bt_on_corte.CambiaValor
        If bt_on_corte.Valor = True Then
            txt_e.Visible = False
            lb_distanciaetiquetas.Visible = False
            f_nombre = f_nombre + 1
            Me.Group_impresora.Visible = True
            Me.panelImpresoras.Visible = True
        Else
            lb_distanciaetiquetas.Visible = True
            txt_e.Visible = True
        End If
        If _nombre_diseno = My.Resources.StringMsgBox.Label_cod19378 Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Unlocks the fields and switches _nombre_diseno into update mode, so GuardarValores updates
    ''' the loaded row and the change handlers offer the save button.
    ''' </summary>
    Private Sub cmd_modificar_Click(sender As Object, e As EventArgs) Handles cmd_modificar.Click
        Habilitar_campos()
        cmd_modificar.Visible = False

        cmdGuardarDiseño.Visible = True
        _nombre_diseno = My.Resources.StringMsgBox.Label_cod19378

    End Sub

    Private Sub txt_e_TextChanged(sender As Object, e As EventArgs) Handles txt_e.TextChanged
        If _nombre_diseno = My.Resources.StringMsgBox.Label_cod19378 Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Rejects an empty name before anything is written. DialogResult is set before saving, and on
    ''' a modal form that makes it close once this handler returns.
    ''' </summary>
    Private Sub cmdGuardarDiseño_Click(sender As Object, e As EventArgs) Handles cmdGuardarDiseño.Click

        If txt_nombreetiqueta.Text.Length = 0 Then
            MsgBox(My.Resources.StringMsgBox.Label_cod19808)
            txt_nombreetiqueta.Focus()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        GuardarValores()
        cmd_modificar.Visible = True
        ' Clearing the name fires TextChanged, which shows the groups again.
        txt_nombreetiqueta.Text = ""
    End Sub

    ''' <summary>
    ''' Saves the design. In insert mode it adds a new row with a code one above a value read from
    ''' the database; in update mode it rewrites the row whose code is shown in lb_codigoetiqueta.
    ''' Every flag column gets Label_cod4389 when on and Label_cod3437 when off.
    ''' </summary>
    Private Sub GuardarValores()
        Dim sql As String = ""
        Dim nombre As String
        Dim nombre_neg As String
        Dim nombre_cen As String
        Dim linea2 As String
        Dim linea2_neg As String
        Dim linea2_cen As String
        Dim pvp As String
        Dim Corte As String
        Dim pvp_neg As String
        Dim codigobarras As String
        Dim codigobarras_neg As String
        Dim arriba_etiq As Integer
        Dim abajo_etiq As Integer
        Dim arriba_encanter As Integer
        Dim abajo_encanter As Integer
        Dim sup_etiqueta As Integer
        Dim inf_etiqueta As Integer
        Dim sup_encanter As Integer


        '------------------BuscamosCodEmpresa----------------------------------------------------

        Dim CodEmpresa As Integer

        Dim Consulta As String = My.Resources.StringMsgBox.Label_cod19849
        Dim SqlDatos As DataTableReader = DatabaseAccess.ConsultaBD_DataTableReader(Consulta)
        ' A null value or no row gives 0, so the first design saved gets code 1.
        If SqlDatos.Read Then
            CodEmpresa = IIf(IsDBNull(SqlDatos(My.Resources.StringMsgBox.Label_cod19970)), 0, SqlDatos(My.Resources.StringMsgBox.Label_cod19970))
        Else
            CodEmpresa = 0
        End If

        '-------------------------------------------------------------------------------------------


        Dim n_nuevocodfamilia As String = CodEmpresa + 1
        Dim Da1 As OleDbDataAdapter
        Dim Cb1 As OleDbCommandBuilder
        Dim Dt1 As DataTable
        Dim dr1 As DataRow

        If _nombre_diseno = My.Resources.StringMsgBox.Label_cod19995 Then

            Dt1 = New DataTable
            ' Fill loads the table so NewRow has its columns. The command builder derives the
            ' insert from the select, and True uses column names as parameter names.
            Da1 = New OleDbDataAdapter(My.Resources.StringMsgBox.Label_cod20010, DatabaseAccess._conexion)
            Cb1 = New OleDbCommandBuilder(Da1)
            Da1.InsertCommand = Cb1.GetInsertCommand(True)

            Da1.Fill(Dt1)
            dr1 = Dt1.NewRow()
            dr1(My.Resources.StringMsgBox.Label_cod20057) = n_nuevocodfamilia


            ' With an empty name the name column is left unset; cmdGuardarDiseño_Click already
            ' refuses that case.
            If txt_nombreetiqueta.Text = "" Then
                MsgBox(My.Resources.StringMsgBox.Label_cod19808)
            Else : dr1(My.Resources.StringMsgBox.Label_cod19474) = IIf(IsDBNull(txt_nombreetiqueta.Text), txt_nombreetiqueta.Text, txt_nombreetiqueta.Text)
            End If

            If bt_on_nombre.Valor = True Then
                dr1(My.Resources.StringMsgBox.Label_cod19503) = My.Resources.StringMsgBox.Label_cod4389
            Else
                dr1(My.Resources.StringMsgBox.Label_cod19503) = My.Resources.StringMsgBox.Label_cod3437
            End If

            If bt_on_corte.Valor = True Then
                dr1(My.Resources.StringMsgBox.Label_cod19556) = My.Resources.StringMsgBox.Label_cod4389
            Else
                dr1(My.Resources.StringMsgBox.Label_cod19556) = My.Resources.StringMsgBox.Label_cod3437
            End If

            If check_nombre_neg.Checked = True Then
                dr1(My.Resources.StringMsgBox.Label_cod19516) = My.Resources.StringMsgBox.Label_cod4389
            Else
                dr1(My.Resources.StringMsgBox.Label_cod19516) = My.Resources.StringMsgBox.Label_cod3437
            End If

            If check_nombre_cen.Checked = True Then
                dr1(My.Resources.StringMsgBox.Label_cod20070) = My.Resources.StringMsgBox.Label_cod4389
            Else
                dr1(My.Resources.StringMsgBox.Label_cod20070) = My.Resources.StringMsgBox.Label_cod3437
            End If

            ' These columns are always stored as off in a new design.
            dr1(My.Resources.StringMsgBox.Label_cod19545) = My.Resources.StringMsgBox.Label_cod3437
            dr1(My.Resources.StringMsgBox.Label_cod19570) = My.Resources.StringMsgBox.Label_cod3437
            dr1(My.Resources.StringMsgBox.Label_cod20101) = My.Resources.StringMsgBox.Label_cod3437
            dr1(My.Resources.StringMsgBox.Label_cod19597) = My.Resources.StringMsgBox.Label_cod3437
            dr1(My.Resources.StringMsgBox.Label_cod19608) = My.Resources.StringMsgBox.Label_cod3437
            dr1(My.Resources.StringMsgBox.Label_cod20130) = My.Resources.StringMsgBox.Label_cod3437

            If bt_on_pvp.Valor = True Then
                dr1(My.Resources.StringMsgBox.Label_cod19635) = My.Resources.StringMsgBox.Label_cod4389
            Else
                dr1(My.Resources.StringMsgBox.Label_cod19635) = My.Resources.StringMsgBox.Label_cod3437
            End If

            If check_pvp_neg.Checked = True Then 'pvp negrita
                dr1(My.Resources.StringMsgBox.Label_cod19642) = My.Resources.StringMsgBox.Label_cod4389
            Else
                dr1(My.Resources.StringMsgBox.Label_cod19642) = My.Resources.StringMsgBox.Label_cod3437
            End If

            If check_pvp_cen.Checked Then
                dr1(My.Resources.StringMsgBox.Label_cod20159) = My.Resources.StringMsgBox.Label_cod4389
            Else
                dr1(My.Resources.StringMsgBox.Label_cod20159) = My.Resources.StringMsgBox.Label_cod3437
            End If

            If bt_on_codigobarras.Valor = True Then
                dr1(My.Resources.StringMsgBox.Label_cod19665) = My.Resources.StringMsgBox.Label_cod4389
            Else
                dr1(My.Resources.StringMsgBox.Label_cod19665) = My.Resources.StringMsgBox.Label_cod3437
            End If

            If check_codigo_neg.Checked Then
                dr1(My.Resources.StringMsgBox.Label_cod19690) = My.Resources.StringMsgBox.Label_cod4389
            Else
                dr1(My.Resources.StringMsgBox.Label_cod19690) = My.Resources.StringMsgBox.Label_cod3437
            End If

            If check_codigo_cen.Checked Then
                dr1(My.Resources.StringMsgBox.Label_cod20184) = My.Resources.StringMsgBox.Label_cod4389
            Else
                dr1(My.Resources.StringMsgBox.Label_cod20184) = My.Resources.StringMsgBox.Label_cod3437
            End If

            ' Default value for this column, replaced by Label_cod26525 for the 40 variant.
            Dim valor1 As String = My.Resources.StringMsgBox.Label_cod9031

            If _gondola_40 Then
                valor1 = My.Resources.StringMsgBox.Label_cod26525
            End If
            dr1(My.Resources.StringMsgBox.Label_cod20227) = My.Resources.StringMsgBox.Label_cod3437
            dr1(My.Resources.StringMsgBox.Label_cod20230) = My.Resources.StringMsgBox.Label_cod3437
            dr1(My.Resources.StringMsgBox.Label_cod20233) = My.Resources.StringMsgBox.Label_cod3437
            dr1(My.Resources.StringMsgBox.Label_cod20236) = My.Resources.StringMsgBox.Label_cod3437
            ' Val never returns DBNull, so the stored gap is always Val of the text: "12abc" gives
            ' 12 and an empty box gives 0.
            dr1(My.Resources.StringMsgBox.Label_cod19567) = IIf(IsDBNull(Val(txt_e.Text)), My.Resources.StringMsgBox.Label_cod3437, Val(txt_e.Text))
            dr1(My.Resources.StringMsgBox.Label_cod20239) = My.Resources.StringMsgBox.Label_cod3437
            dr1(My.Resources.StringMsgBox.Label_cod20242) = My.Resources.StringMsgBox.Label_cod4389
            dr1(My.Resources.StringMsgBox.Label_cod19793) = CodigoEtiqueta_Mod
            dr1(My.Resources.StringMsgBox.Label_cod20253) = My.Resources.StringMsgBox.Label_cod20278
            dr1(My.Resources.StringMsgBox.Label_cod20283) = My.Resources.StringMsgBox.Label_cod20310
            dr1(My.Resources.StringMsgBox.Label_cod20315) = My.Resources.StringMsgBox.Label_cod20278
            dr1(My.Resources.StringMsgBox.Label_cod20334) = My.Resources.StringMsgBox.Label_cod20310
            dr1(My.Resources.StringMsgBox.Label_cod19774) = IIf(IsDBNull(impresoraSeleccionada), "", impresoraSeleccionada)
            ' The current date as a short date string in the current culture.
            dr1(My.Resources.StringMsgBox.Label_cod20355) = Today().ToShortDateString
            dr1(My.Resources.StringMsgBox.Label_cod20366) = valor1
            Dt1.Rows.Add(dr1)
            ' Sends the single added row through the derived insert command.
            Da1.Update(Dt1)

            Dt1.Dispose()
            Cb1.Dispose()
            Da1.Dispose()

            ' Runs a fixed follow-up statement after the insert.
            DatabaseAccess.GrabacionBD(My.Resources.StringMsgBox.Label_cod20393)
            cmdGuardarDiseño.Visible = False
        ElseIf _nombre_diseno = My.Resources.StringMsgBox.Label_cod19378 Then

            If bt_on_nombre.Valor = True Then
                nombre = My.Resources.StringMsgBox.Label_cod4389
            Else
                nombre = My.Resources.StringMsgBox.Label_cod3437
            End If

            If check_nombre_neg.Checked = True Then
                nombre_neg = My.Resources.StringMsgBox.Label_cod4389
            Else
                nombre_neg = My.Resources.StringMsgBox.Label_cod3437
            End If

            ' Name centring and all second-line flags are written as off in update mode, whatever
            ' the centre box shows.
            nombre_cen = My.Resources.StringMsgBox.Label_cod3437
            linea2 = My.Resources.StringMsgBox.Label_cod3437
            linea2_neg = My.Resources.StringMsgBox.Label_cod3437
            linea2_cen = My.Resources.StringMsgBox.Label_cod3437

            If bt_on_pvp.Valor = True Then
                pvp = My.Resources.StringMsgBox.Label_cod4389
            Else
                pvp = My.Resources.StringMsgBox.Label_cod3437
            End If

            If bt_on_corte.Valor = True Then
                Corte = My.Resources.StringMsgBox.Label_cod4389
            Else
                Corte = My.Resources.StringMsgBox.Label_cod3437
            End If

            If check_pvp_neg.Checked = True Then
                pvp_neg = My.Resources.StringMsgBox.Label_cod4389
            Else
                pvp_neg = My.Resources.StringMsgBox.Label_cod3437
            End If

            If bt_on_codigobarras.Valor = True Then
                codigobarras = My.Resources.StringMsgBox.Label_cod4389
            Else
                codigobarras = My.Resources.StringMsgBox.Label_cod3437
            End If

            If check_codigo_neg.Checked = True Then
                codigobarras_neg = My.Resources.StringMsgBox.Label_cod4389
            Else
                codigobarras_neg = My.Resources.StringMsgBox.Label_cod3437
            End If

            ' Converted to Integer from the same resources the insert writes, so both paths store
            ' the same margins.
            Dim arriba_etiqueta_modi As Integer = My.Resources.StringMsgBox.Label_cod20278
            Dim abajo_etiqueta_modi As Integer = My.Resources.StringMsgBox.Label_cod20310
            Dim arriba_encanter_modi As Integer = My.Resources.StringMsgBox.Label_cod20278
            Dim abajo_encanter_modi As Integer = My.Resources.StringMsgBox.Label_cod20310

            Dim valor1 As String = My.Resources.StringMsgBox.Label_cod9031

            If _gondola_40 Then
                valor1 = My.Resources.StringMsgBox.Label_cod26525
            End If
            ' Only the name is user text; Update_BD_Local doubles its single quotes.
            ' arriba_etiq, abajo_etiq, arriba_encanter, abajo_encanter, sup_etiqueta, inf_etiqueta
            ' and sup_encanter are never assigned, so each goes into the statement as 0.
            sql = My.Resources.StringMsgBox.Label_cod20436 & txt_nombreetiqueta.Text & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20467 & nombre & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20482 & nombre_neg & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20513 & nombre_cen & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20526 & linea2 & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20555 & linea2_neg & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20568 & linea2_cen & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20597 & pvp & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20606 & pvp_neg & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20631 & codigobarras & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20658 & codigobarras_neg & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20701 & arriba_etiq & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20706 & abajo_etiq & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20711 & arriba_encanter & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20716 & abajo_encanter & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20721 & sup_etiqueta & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20726 & inf_etiqueta & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20731 & sup_encanter & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20744 & CodigoEtiqueta_Mod & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20761 & arriba_etiqueta_modi & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20788 & abajo_etiqueta_modi & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20817 & arriba_encanter_modi & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20838 & abajo_encanter_modi & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20861 & valor1 & My.Resources.StringMsgBox.Label_cod5522
            sql += My.Resources.StringMsgBox.Label_cod20890 & Corte & My.Resources.StringMsgBox.Label_cod5522
            ' The gap and the printer, under the columns the insert writes and DatosDiseño reads. Update_BD_Local
            ' takes the pairs split at ", " and leaves out the piece after the last one, so the list ends with ", ".
            sql += " " & My.Resources.StringMsgBox.Label_cod19567 & "=" & Val(txt_e.Text) & My.Resources.StringMsgBox.Label_cod5522
            sql += " " & My.Resources.StringMsgBox.Label_cod19774 & "=" & impresoraSeleccionada & ", "

            ' The row is found by Val of the code label, so a label "15" puts 15 into the
            ' condition.
            DatabaseAccess.Update_BD_Local(My.Resources.StringMsgBox.Label_cod20903, sql, "", False, My.Resources.StringMsgBox.Label_cod20922 & Val(lb_codigoetiqueta.Text) & My.Resources.StringMsgBox.Label_cod2888, False, "", "", "", -1)
        End If

        cmdGuardarDiseño.Visible = False
        cmd_modificar.Visible = True
    End Sub

    ''' <summary>
    ''' Adds one ObjetoPanel per installed printer and shows the list in panelImpresoras. Each
    ''' button carries a PrinterOption pairing the design code with the printer name, and its click
    ''' goes to CargarImpresoras_ClickBoton.
    ''' </summary>
    Private Sub CargarImpresoras()
        Dim impresoraacentral As Integer = 0
        Dim listObjetosPanel As New List(Of Object)
        Dim fila As Integer
        For Each impresoras As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            objpanel_Imp = New ObjetoPanel
            ' Position in a cycle of four, for example the sixth printer (index 5) gives 1; every
            ' value from 0 to 3 maps to the same focus colour.
            fila = impresoraacentral Mod 4
            objpanel_Imp.ColorBoton = ObtenerColorBoton(fila)
            objpanel_Imp.AlineacionTextoLabel = ContentAlignment.MiddleCenter
            objpanel_Imp.ColorLetraLabel = lblTitulo.ForeColor
            objpanel_Imp.VisibleLabel = False
            objpanel_Imp.MostrarImagen = False
            objpanel_Imp.TextoBoton = impresoras.ToString
            objpanel_Imp.FuenteTextoBoton = New System.Drawing.Font(My.Resources.StringMsgBox.Label_cod20941,
                9, System.Drawing.FontStyle.Bold)
            objpanel_Imp.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
            objpanel_Imp.ColorMarcoBoton = ColorPalette.ObtenerColor_MarcoBoton
            ' codigo_diseno must already be set by CargarDatosIniciales, or every button carries
            ' Nothing.
            Dim impre As New PrinterOption(codigo_diseno, impresoras.ToString)
            objpanel_Imp.Valor = impre
            AddHandler objpanel_Imp.ClickBoton, AddressOf CargarImpresoras_ClickBoton
            listObjetosPanel.Add(objpanel_Imp)
            impresoraacentral = impresoraacentral + 1
        Next
        panelImpresoras.MostrarLista(listObjetosPanel)
    End Sub
    ''' <summary>
    ''' The event's valor argument is the clicked ObjetoPanel, whose Valor is the PrinterOption set
    ''' in CargarImpresoras. Choosing a printer shows the save button in either mode.
    ''' </summary>
    Private Sub CargarImpresoras_ClickBoton(sender As System.Object, valor As Object)
        Dim objpanel As New ObjetoPanel
        objpanel = CType(valor, ObjetoPanel)
        Dim _impresora As PrinterOption = CType(objpanel.Valor, PrinterOption)
        lb_impresora.Text = My.Resources.StringMsgBox.Label_cod20956 + _impresora.PrinterName
        impresoraSeleccionada = _impresora.PrinterName
        cmdGuardarDiseño.Visible = True
        If _nombre_diseno = My.Resources.StringMsgBox.Label_cod19378 Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Cases 0 to 3 return the focus colour; any other value returns the default Color, since
    ''' colorB is never assigned.
    ''' </summary>
    Private Function ObtenerColorBoton(ByVal m As Object) As System.Drawing.Color

        Dim colorB As System.Drawing.Color
        Select Case m
            Case 0
                colorB = ColorPalette.ObtenerColor_Foco
            Case 1
                colorB = ColorPalette.ObtenerColor_Foco
            Case 2
                colorB = ColorPalette.ObtenerColor_Foco
            Case 3
                colorB = ColorPalette.ObtenerColor_Foco

            Case Else
        End Select
        Return colorB

    End Function

#Region "Cortar_Ticket"
    ''' <summary>
    ''' Splits secuencia on the separator and sends one character for each part, read with Val,
    ''' so a part "27" becomes Chr(27). Missing parts send nothing. With five or more parts, the
    ''' first five are used.
    ''' </summary>
    Public Sub CortarTicket(ByVal impresora As String, ByVal secuencia As String, ByVal puerto As String)
        Dim sec1 As String = "", sec2 As String = "", sec3 As String = ""
        Dim sec4 As String = "", sec5 As String = ""
        ' Each check on UBound makes sure the part exists before it is indexed. Split of an empty
        ' string still yields one empty part, which then sends nothing.
        If UBound(Split(secuencia, My.Resources.StringMsgBox.Label_cod5522)) >= 0 Then sec1 = Split(secuencia, My.Resources.StringMsgBox.Label_cod5522)(0)
        If UBound(Split(secuencia, My.Resources.StringMsgBox.Label_cod5522)) >= 1 Then sec2 = Split(secuencia, My.Resources.StringMsgBox.Label_cod5522)(1)
        If UBound(Split(secuencia, My.Resources.StringMsgBox.Label_cod5522)) >= 2 Then sec3 = Split(secuencia, My.Resources.StringMsgBox.Label_cod5522)(2)
        If UBound(Split(secuencia, My.Resources.StringMsgBox.Label_cod5522)) >= 3 Then sec4 = Split(secuencia, My.Resources.StringMsgBox.Label_cod5522)(3)
        If UBound(Split(secuencia, My.Resources.StringMsgBox.Label_cod5522)) >= 4 Then sec5 = Split(secuencia, My.Resources.StringMsgBox.Label_cod5522)(4)

        Dim cadenaCorte As String = ""
        For Each sec As String In New String() {sec1, sec2, sec3, sec4, sec5}
            ' A non-empty part that is not a number reads as Val 0 and sends Chr(0); " 27" reads
            ' as 27.
            If sec <> "" Then cadenaCorte &= Chr(Val(sec))
        Next
        ' The puerto argument plays no part in the send; only the printer name is used.
        RawPrinterHelper.SendStringToPrinter(impresora, cadenaCorte)

    End Sub

#End Region

    ''' <summary>
    ''' Prints one page through printDoc_PrintPage on the chosen printer; any exception, including a
    ''' bad printer name, ends in a single message box.
    ''' </summary>
    Private Sub cmd_descargar_Click(sender As Object, e As EventArgs)
        Try
            Dim doc As New System.Drawing.Printing.PrintDocument()
            doc.PrinterSettings.PrinterName = impresoraSeleccionada
            AddHandler doc.PrintPage, AddressOf printDoc_PrintPage
            doc.Print()
        Catch ex As Exception
            MsgBox(My.Resources.StringMsgBox.Label_cod20999)
        End Try
    End Sub

    ''' <summary>
    ''' Draws two copies of the sample label side by side: the first at x 0 and the second at half
    ''' the paper width. Each copy stacks the enabled lines from y 5, moving down by each line's
    ''' measured height.
    ''' </summary>
    Private Sub printDoc_PrintPageCantidadA(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        'Create font to use for printing.
        Dim printFont_etiqueta As New System.Drawing.Font(My.Resources.StringMsgBox.Label_cod21090, 9, _
                          System.Drawing.FontStyle.Regular)
        Dim printFont_etiquetaNegrita As New System.Drawing.Font(My.Resources.StringMsgBox.Label_cod21090, 9, _
                          System.Drawing.FontStyle.Bold)
        Dim printFont_etiqueta_pvp As New System.Drawing.Font(My.Resources.StringMsgBox.Label_cod21105, 20, _
                           System.Drawing.FontStyle.Regular)
        Dim printFont_etiquetaNegrita_pvp As New System.Drawing.Font(My.Resources.StringMsgBox.Label_cod21105, 20,
                           System.Drawing.FontStyle.Bold)


        Dim arriba_etiqueta As Single = 5
        Dim abajo_etiqueta As Single = 0

        Dim c1 As Integer = 1
        Dim labeltmp As String = My.Resources.StringMsgBox.Label_cod21130
        Dim EtiquetaN1 As String = My.Resources.StringMsgBox.Label_cod21157
        Dim etiquetPvp As String = My.Resources.StringMsgBox.Label_cod21184
        Dim etiquetaCb As String = My.Resources.StringMsgBox.Label_cod8739

        Dim serie As String = My.Resources.StringMsgBox.Label_cod21211

        While c1 <= 2
            arriba_etiqueta = 5
            If c1 Mod 2 = 0 Then
                ' PaperSize.Width is in hundredths of an inch, which matches the printer graphics'
                ' default unit; a width of 400 puts the second copy at x 200.
                abajo_etiqueta = e.PageSettings.PaperSize.Width / 2
            Else
                abajo_etiqueta = 0
            End If


            If bt_on_nombre.Valor = True Then
                e.Graphics.DrawString(EtiquetaN1, printFont_etiqueta, Brushes.Black, abajo_etiqueta, arriba_etiqueta)
                arriba_etiqueta += e.Graphics.MeasureString(EtiquetaN1, printFont_etiqueta).Height
            End If

            If bt_on_pvp.Valor = True Then
                e.Graphics.DrawString(etiquetPvp, printFont_etiqueta, Brushes.Black, abajo_etiqueta, arriba_etiqueta)
                arriba_etiqueta += e.Graphics.MeasureString(etiquetPvp, printFont_etiqueta).Height
            End If

            If bt_on_codigobarras.Valor = True Then
                ' The barcode line uses the larger 20-point font, while name and price use 9-point
                ' regular here.
                e.Graphics.DrawString(labeltmp, printFont_etiqueta_pvp, Brushes.Black, abajo_etiqueta, arriba_etiqueta)
                arriba_etiqueta += e.Graphics.MeasureString(labeltmp, printFont_etiqueta_pvp).Height
            End If


            abajo_etiqueta = 0
            c1 = c1 + 1
        End While
        printFont_etiqueta.Dispose() : printFont_etiquetaNegrita.Dispose() : printFont_etiqueta_pvp.Dispose() : printFont_etiquetaNegrita_pvp.Dispose()
    End Sub

    ''' <summary>
    ''' Draws one copy: the name in 10-point bold, the price in 20-point bold and the barcode line
    ''' in 20-point regular, stacked from y 5. The bold boxes are not consulted.
    ''' </summary>
    Private Sub printDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        'Create font to use for printing.
        Dim printFont_etiqueta As New System.Drawing.Font(My.Resources.StringMsgBox.Label_cod21090, 12, _
                          System.Drawing.FontStyle.Regular)
        Dim printFont_etiquetaNegrita As New System.Drawing.Font(My.Resources.StringMsgBox.Label_cod21090, 10, _
                          System.Drawing.FontStyle.Bold)
        Dim printFont_etiqueta_pvp As New System.Drawing.Font(My.Resources.StringMsgBox.Label_cod21090, 20, _
                           System.Drawing.FontStyle.Bold)

        Dim printFont_etiqueta_pvpRedu As New System.Drawing.Font(My.Resources.StringMsgBox.Label_cod21105, 20, _
                           System.Drawing.FontStyle.Regular)
        Dim printFont_etiquetaNegrita_pvp As New System.Drawing.Font(My.Resources.StringMsgBox.Label_cod21105, 20, _
                           System.Drawing.FontStyle.Bold)

        Dim arriba_etiqueta As Single = 5
        Dim abajo_etiqueta As Single = 0

        Dim labeltmp As String = My.Resources.StringMsgBox.Label_cod21130
        Dim EtiquetaN1 As String = My.Resources.StringMsgBox.Label_cod21157
        Dim etiquetPvp As String = My.Resources.StringMsgBox.Label_cod21184
        Dim etiquetaCb As String = My.Resources.StringMsgBox.Label_cod8739

        Dim serie As String = My.Resources.StringMsgBox.Label_cod21211

        arriba_etiqueta = 5

        abajo_etiqueta = 0
        If bt_on_nombre.Valor = True Then
            e.Graphics.DrawString(EtiquetaN1, printFont_etiquetaNegrita, Brushes.Black, abajo_etiqueta, arriba_etiqueta)
            arriba_etiqueta += e.Graphics.MeasureString(EtiquetaN1, printFont_etiquetaNegrita).Height
        End If
        If bt_on_pvp.Valor = True Then
            e.Graphics.DrawString(etiquetPvp, printFont_etiqueta_pvp, Brushes.Black, abajo_etiqueta, arriba_etiqueta)
            arriba_etiqueta += e.Graphics.MeasureString(etiquetPvp, printFont_etiqueta_pvp).Height
        End If

        If bt_on_codigobarras.Valor = True Then
            e.Graphics.DrawString(labeltmp, printFont_etiqueta_pvpRedu, Brushes.Black, abajo_etiqueta, arriba_etiqueta)
            arriba_etiqueta += e.Graphics.MeasureString(labeltmp, printFont_etiqueta_pvpRedu).Height
        End If

        abajo_etiqueta = 0
        ' All five fonts are disposed once drawing ends.
        printFont_etiqueta.Dispose() : printFont_etiquetaNegrita.Dispose() : printFont_etiqueta_pvp.Dispose() : printFont_etiqueta_pvpRedu.Dispose() : printFont_etiquetaNegrita_pvp.Dispose()
    End Sub

    ''' <summary>
    ''' Runs after the constructor has built, coloured and translated the controls, so
    ''' CargarDatosIniciales can set their values and visibility.
    ''' </summary>
    Private Sub frmDisenno_Etiqueta_gondola_tg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarDatosIniciales()
    End Sub

    ''' <summary>
    ''' Clears the shared instance only when this form is it, so closing a form built directly with
    ''' New does not drop a different shared form.
    ''' </summary>
    Private Sub frmDisenno_Etiqueta_gondola_tg_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If frmInstance Is Me Then frmInstance = Nothing
    End Sub

    ''' <summary>
    ''' Immutable pair of design code and printer name, attached to each printer button as its
    ''' value.
    ''' </summary>
    Private Class PrinterOption
        Private _code As String
        Private _printerName As String

        Public Sub New(ByVal codigo As String, ByVal nombreImpresora As String)
            _code = codigo
            _printerName = nombreImpresora
        End Sub

        Public ReadOnly Property Code As String
            Get
                Return _code
            End Get
        End Property

        Public ReadOnly Property PrinterName As String
            Get
                Return _printerName
            End Get
        End Property
    End Class

End Class
