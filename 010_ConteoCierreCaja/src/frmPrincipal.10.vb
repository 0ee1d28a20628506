Imports System.Data.OleDb
Imports Utilidades

''' <summary>
''' The members the other frmPrincipal files call: the form's build and start data,
''' the key and focus handlers of the generated boxes, the resize sizes, and closing the till.
''' </summary>
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Private Const ProveedorBD As String = "Microsoft.ACE.OLEDB.12.0"
    Private AnchoForm As Double
    Private AltoForm As Double
    Private GVarios_VentanaMaximizada As Boolean = False

    ''' <summary>
    ''' Builds the form and points the names each split file gives the constructor's connection,
    ''' colouring, resizing, user and formats at those objects.
    ''' </summary>
    Private Sub CargarDatosIniciales()
        InitializeComponent()
        cn = con : cnPrincipal = con : cnx = con : BD_Central = con : bd = con
        conexion = conRS : ConexionAccessCentral = conRS : ConexionAccessAplicacion = conRS : conexionBDAccess = conRS
        coloreo = modoColorear : R = modoColorear : Coloreador = modoColorear : constantesColore = modoColorear
        redimension = modoTrabajoTactil : Redimensionador = modoTrabajoTactil : constantesRedimen = modoTrabajoTactil
        parametroConf1 = disco_procesador : parametroConf2 = proc_admin : parametroConf3 = idiomaTraducido
        sIdioma = idiomaTraducido
        parametroSerialPc = "SERIAL_PC"
        usuario = CStr(Parametros.id_usuario_conectado) : sUsuario = usuario : usuario_logeado = usuario
        cod_usuario = usuario : nombre_usu_logeado = usuario
        DECIMALES = Parametros.decimales_defecto : DecimalesMoneda = DECIMALES : numDecimales = DECIMALES
        NDecimales = DECIMALES : FormatoMoneda = DECIMALES
        FormatoCadenas = "yyyy-MM-dd" : Formato_de_Fecha = FormatoCadenas : formatoFecha = FormatoCadenas : sFormato = FormatoCadenas
        cod_empresa = "0" : CodigoAlmacen = "" : cod_tienda = ""
        Dim dtr As DataTableReader = con.ConsultaBD_DataTableReader("SELECT * FROM Empresa")
        If dtr.Read Then
            If Not IsDBNull(dtr("Codigo")) Then cod_empresa = dtr("Codigo")
            If Not IsDBNull(dtr("co_almacen")) Then CodigoAlmacen = dtr("co_almacen")
            cod_tienda = cod_empresa
        End If
        dtr.Close()
        AnchoForm = Me.Width
        AltoForm = Me.Height
    End Sub

    Private Sub CambiarTamaño(form As Control, anchoAnt As Double, altoAnt As Double, anchoNuevo As Double, altoNuevo As Double, grabar As Boolean)
        modoTrabajoTactil.CambiarTamaño(form, anchoAnt, altoAnt, anchoNuevo, altoNuevo, grabar)
    End Sub

    ''' <summary>The count boxes take whole numbers only.</summary>
    Private Sub checkteclaprecionada(sender As Object, e As KeyPressEventArgs)
        e.KeyChar = New Comprobaciones().textoSoloNumeros(e.KeyChar)
    End Sub

    Private Sub ObtenerEtiquetaAcceso(sender As Object, e As EventArgs)
        TxtAux_GotFocus(sender, e)
    End Sub

    Private Sub RestaurarEtiquetaAcceso(sender As Object, e As EventArgs)
        TxtAux_LostFocus(sender, e)
    End Sub

    ''' <summary>Back from the coin and note values: the screen is read again.</summary>
    Private Sub btnAceptarr_Click()
        PantallaInicial()
    End Sub

    Private Sub cmdCerrarCaja_Click(sender As Object, e As EventArgs) Handles cmdCerrarCaja.Click
        fm_boton.Visible = True
        fm_boton.BringToFront()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        fm_boton.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the till: the close and its number are recorded, the next day's opening cash is asked
    ''' for and kept, and the day's listing is printed.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        fm_boton.Visible = False
        Dim codigoEmp As Long = Parametros.id_usuario_conectado
        CargarDatosMigracion()
        InsertarCierreCajas(CLng(Val(Replace(ct_tarjeta.Text, ",", ""))), IgnorarImporteEnvases)
        Dim caja As New frmCajaInicial(conRS, disco_procesador, proc_admin, modoTrabajoTactil, idiomaTraducido, NDecimales)
        If caja.ShowDialog() = DialogResult.OK Then GuardarCajaInicial(codigoEmp, caja.cajaIniciales)
        CrearListadosCierre(codigoEmp)
    End Sub

End Class

''' <summary>The connected user and the default decimals, set by the program that opens the count.</summary>
Public Module Parametros
    Public id_usuario_conectado As Long = 0
    Public decimales_defecto As Integer = 2
End Module

Public Module Principal
    Public NombreBoxes As String = "Conteo y cierre de caja"
End Module
