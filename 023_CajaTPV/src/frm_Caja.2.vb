' Code for the cash-register window, whose two constructors gather a database connection, a
' disk/process path, colouring and resizing helpers and a translation language before calling
' lanzarPrincipal. On Load it creates the sales and utility objects, hooks the function-key
' shortcuts and, when _ticketBai is on, checks the certificate data and resets and re-marks rows
' in the ticketsbai table. The exit button and FormClosing both call RespaldoDatosEnBD.
' FormClosing also clears the shared _instancia.
Imports Utilidades
Imports PanelTactil
Imports FacturacionElectronicaPV
Partial Public Class frm_Caja
    Inherits System.Windows.Forms.Form

    Dim UTILS As Utilidades1
    Private SeccionSeleccionada As String = ""
    Dim v_objFrUltimaVenta As frmUltimaVenta = Nothing
    Dim objFrMesas As Panel = Nothing
    ''' <summary>
    ''' These fields are filled by RecuperarValorDicPermisos when the instance is created, before
    ''' either constructor body runs InitializeComponent.
    ''' </summary>
    Private bU_PermEditVentasCaja As Boolean = RecuperarValorDicPermisos(43860)
    Dim bC_ActivoTerminal As Boolean = RecuperarValorDicPermisos(43864)
    Private objFrSinConexion As Panel = Nothing
    Private objBS_Botones As New BindingSource
    Dim nIdVentaActual As Long = RecuperarValorDicPermisos(43868)
    Dim pDebeVerVentasCerradas As Boolean = RecuperarValorDicPermisos(43872)
    Dim pDebeEliminarArticulosCaja As Boolean = RecuperarValorDicPermisos(43876)
    Dim nComISVB As Decimal
    Dim nFechaIniciodeSesionFrCaja As Date = Date.Now
    Dim cUtilidades As Colorear
    ''' <summary>
    ''' This field is shared by every frm_Caja. FormClosing resets it to Nothing.
    ''' </summary>
    Private Shared _instancia As frm_Caja

    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, color As Utilidades.Colorear, tamaño As Utilidades.Redimensionar, idiomaTrad As String)
        ' Necesario para el diseñador.
        InitializeComponent()

        ' The order matters here: _conexion must be set before ConexionBD wraps it and before
        ' Colorear receives it below.
        _conexion = conexion

        _ConexionBD = New Utilidades.ConexionBD(_conexion)
        _discoconex = disco
        _procconex = proc
        cUtilidades = New Colorear(_conexion, _discoconex, _procconex, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & s_slash & Me.GetType.ToString)
        _redimensionar = tamaño
        _idiomaTrad = idiomaTrad

        ' This key is the disk and process strings joined with no separator, so "C:" and "Caja"
        ' give "C:Caja".
        _ventanaidioma = _discoconex & _procconex
        AbroConexionInformes()

        'Obtenemos los datos de las BD 
        _NombreBDTrabajo = obtenerNombreBD()

        ' lanzarPrincipal runs last, once the connection, helpers, database name and language are
        ' all set.
        lanzarPrincipal()

    End Sub


    ''' <summary>
    ''' This constructor is used when no context is passed. It recovers the disk and process itself,
    ''' opens its own connection and builds its own Redimensionar instead of receiving one.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        AbroConexionInformes()
        'Establecemos parámetros si vienen pasados 
        RecuperarRutaDisco(_discoconex, _procconex)


        'Establecemos la conexión 
        _ConexionBD = ConexionBD.AbrirConexion
        _conexion = _ConexionBD._conexion
        _redimensionar = New Redimensionar(_conexion, _discoconex, _procconex)
        cUtilidades = New Colorear(_conexion, _discoconex, _procconex, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & s_slash & Me.GetType.ToString)
        _ventanaidioma = _discoconex & _procconex

        'Obtenemos los datos desde Base de datos
        _NombreBDTrabajo = obtenerNombreBD()
        _idiomaTrad = s_idioma
        Dim idiomaBD As DataTableReader = _ConexionBD.ConsultaBD_DataTableReader("Select [idiomas] from mpersonal where Activo")
        If idiomaBD.Read Then
            ' Only the first row read can override the default language, and a DBNull value keeps
            ' s_idioma. When the query returns no rows, Read is False and _idiomaTrad stays
            ' s_idioma.
            _idiomaTrad = IIf(IsDBNull(idiomaBD(s_idioma)), s_idioma, idiomaBD(s_idioma))
        End If
        ' The reader is closed before lanzarPrincipal, which may query the same connection.
        idiomaBD.Close()
        lanzarPrincipal()
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click

        Dim bNecError As Boolean = (RecuperarValorDicPermisos(37148))

        ' For Ticketbai or fast-food mode, an open frModificandoCerrada panel replaces the
        ' starting value of bNecError and shows a message before deciding.
        If (_ticketBai Or _FastFood) Then
            If frModificandoCerrada.Visible Then
                bNecError = (RecuperarValorDicPermisos(37152))
                Dim mensaje As MsgBoxResult = MsgBox(RecuperarValorDicIdiomas(59303), RecuperarValorDicPermisos(37156), RecuperarValorDicIdiomas(59501))
            End If
        End If
        If (bNecError) Then
            ' The form closes only when bNecError is True. The active-sale count just adds a
            ' warning when it passes the threshold; it never stops the close.
            Dim nNumVentasAct As Integer = cl_Ventas.ObtenerCantidadVentasActivas(_ConexionBD)
            If nNumVentasAct > (RecuperarValorDicPermisos(37160)) Then
                MsgBox(RecuperarValorDicIdiomas(59566), RecuperarValorDicPermisos(37164), Nothing)
            End If
            RespaldoDatosEnBD()
            ' Close raises FormClosing, which calls RespaldoDatosEnBD a second time on this path.
            Me.Close()
        End If
    End Sub

    Private Sub frm_Caja_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If frModificandoCerrada.Visible Then
            Dim mensaje As MsgBoxResult = MsgBox(RecuperarValorDicIdiomas(59303), RecuperarValorDicPermisos(37168), RecuperarValorDicIdiomas(59501))
            ' RespaldoDatosEnBD and the reset of _instancia below still run whatever value
            ' e.Cancel receives here.
            e.Cancel = RecuperarValorDicPermisos(37172)
        End If
        RespaldoDatosEnBD()
        _instancia = Nothing
    End Sub

#Region "Carga Botonera"
    Private Sub frm_Caja_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' cl_Ventas is created first because cmd_Salir_Click and other handlers query active sales
        ' through it.
        cl_Ventas = New Venta(_ConexionBD)
        UTILS = New Utilidades1(_ConexionBD, _discoconex, _procconex, _NombreBDTrabajo, Application.StartupPath())




        Me.KeyPreview = RecuperarValorDicPermisos(37176)
        ' With KeyPreview enabled, the form's KeyDown sees function keys before the focused text
        ' box does.
        AddHandler Me.KeyDown, AddressOf frm_Caja_KeyDown
        PantallaInicial()

        ' _codigopos chooses which pair of stored values sets the visibility of the quantity label
        ' and box.
        If _codigopos Then
            lblCant.Visible = RecuperarValorDicPermisos(37180)
            txtCantidad.Visible = RecuperarValorDicPermisos(37184)
        Else
            lblCant.Visible = RecuperarValorDicPermisos(37188)
            txtCantidad.Visible = RecuperarValorDicPermisos(37192)

        End If

        ' Validamos datos para el Ticketbai
        If _ticketBai Then
            ' If any one of the seven Ticketbai fields has a length equal to its stored value, the
            ' user sees a warning dialog, and both _ticketBai and the Ticketbai button are then
            ' set from stored values.
            If FuncionesComunes.claveCertificadoTicketbai.Length = RecuperarValorDicPermisos(37196) Or FuncionesComunes.NombrecertificadoTicketbai.Length = RecuperarValorDicPermisos(37200) Or FuncionesComunes.dniTicketbai.Length = RecuperarValorDicPermisos(37204) Or FuncionesComunes.tlfTicketbai.Length = RecuperarValorDicPermisos(37208) Or FuncionesComunes.RazonTicketbai.Length = RecuperarValorDicPermisos(37212) Or FuncionesComunes.CiudadTicketbai.Length = RecuperarValorDicPermisos(37216) Or FuncionesComunes.ProvinciaTicketbai.Length = RecuperarValorDicPermisos(37220) Then
                Dim FrAvisoTicketbai = New frmAvisoTicketbai(New Point(RecuperarValorDicPermisos(37224), RecuperarValorDicPermisos(37228)), New Size(RecuperarValorDicPermisos(37232), RecuperarValorDicPermisos(37236)))
                FrAvisoTicketbai.ShowDialog()
                _ticketBai = RecuperarValorDicPermisos(37240)
                cmdTicketBai.Visible = RecuperarValorDicPermisos(37244)
            End If

            If ComprobarSiHayTicketbaisPorFacturar() = CBool(RecuperarValorDicPermisos(37248)) Then
                ' Clears both flags on every ticket marked in error, so they are all
                ' handled again as pending. This must run before the next update, or it would
                ' clear the error marks that update sets.
                _ConexionBD.GrabacionBD("Update ticketsbai " &
                                            "Set creado=0, " &
                                            "error=0 " &
                                            "where error=1")

                ' This marks pending Ticketbai sales whose fpago contains the character 5 or 8 as
                ' errors. For example, fpago "15" matches '%5%', but rows that are already created
                ' or already in error are left alone.
                _ConexionBD.GrabacionBD("Update ticketsbai " &
                                            "Set error=1 " &
                                            "where idventa in (Select mtv.id from mventas_trabajo mtv " &
                                            "where fpago like '%5%' or fpago like '%8%') " &
                                            "and ticketbai=1 and error=0 and creado=0")
                ' The offline panel is aligned with cmd_TopProductos and kept in objFrSinConexion,
                ' and tmrSinConexion is then switched on or off from a stored value.
                frSinConexion.Top = cmd_TopProductos.Top
                frSinConexion.Visible = RecuperarValorDicPermisos(37252)
                objFrSinConexion = frSinConexion
                bC_ActivoTerminal = RecuperarValorDicPermisos(37256)
                tmrSinConexion.Enabled = RecuperarValorDicPermisos(37260)
            End If


        End If
    End Sub
#End Region
    Private Sub frm_Caja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' This suppression value applies to every key listed below, including the empty cases F7,
        ' F8 and F10 to F12. Only Case Else replaces it.
        e.SuppressKeyPress = RecuperarValorDicPermisos(37264)
        fr_UltimaVenta.Visible = RecuperarValorDicPermisos(37268)

        Select Case e.KeyValue

            Case Keys.F1
                ' The click handlers are called with Nothing as EventArgs, so they must not read
                ' e.
                cmdNuevaVenta_Click(cmdNuevaVenta, Nothing)

            Case Keys.F2
                cmd_CambioEmpleado_Click(cmd_CambioEmpleado, Nothing)
            Case Keys.F3
                cmdVentasActivas_Click(cmd_VentasActivas, Nothing)

            Case Keys.F4
                cmdBuscarCliente_Click(cmdBuscarCliente, Nothing)

            Case Keys.F5
                ' When _tipoLectorCodigo matches, the second Focus call moves focus to
                ' txtCodBarras instead.
                txtCod.Focus()
                If _tipoLectorCodigo = RecuperarValorDicPermisos(37276) Then
                    txtCodBarras.Focus()
                End If

            Case Keys.F6
                cmdBuscarProducto_Click(cmdBuscarProducto, Nothing)
            Case Keys.F7
            Case Keys.F8
            Case Keys.F9
                ' F9 does nothing while the finish-sale button is hidden.
                If cmdTerminarVenta.Visible Then cmdTerminarVenta_Click(cmdTerminarVenta, Nothing)

            Case Keys.F10
            Case Keys.F11
            Case Keys.F12

            Case Else
                e.SuppressKeyPress = RecuperarValorDicPermisos(37280)
        End Select
    End Sub
End Class
