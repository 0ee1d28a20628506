' Sets up the payment form of a point-of-sale till. The constructor builds the form, applies
' colour, size and position, translates it, then loads the optional customer and the starting
' amounts. Form-level fields hold sale settings and running figures that the rest of the partial
' class reads. Order matters: the colouring helper must exist before lanzarPrincipal runs, and
' controls exist only after InitializeComponent, so translation and text-box writes must come
' later.
Imports PanelTactil
Imports System.Data.OleDb
Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This starting code stays in place whenever the constructor receives no customer.
    ''' </summary>
    Dim _cliente As Long = 111111111
    Dim nombreCli As String = ""
    Dim _clienteSelec As Boolean = False
    Dim _ClienteBono As Cliente
    Dim _fechaVentaCaja As Date
    Dim _colorFondo As Utilidades.Colorear
    Dim empleado As cEmpleado
#Region "LeerConfiguracionFormulario"

    ''' <summary>
    ''' Field initializers run before the constructor body, so the constructor's connection-string
    ''' check at its end can replace these values.
    ''' </summary>
    Dim _errorLocucion As String = Idioma.s18(3137)
    Dim _activarHola As Boolean = CBool("~root21")
    Dim _impresora As Long = CLng("~root22")
    Dim _anchoFuente As Double = CDbl("~root23")
    Dim _tamanoPapel As Double = CDbl("~root25")
    Dim _preguntarBorrado As Boolean = CBool("~root27")
    Dim _devolucion As Long = CLng("~root28")
    Dim _decimalesImporte As Double = CDbl("~root29")
    Dim _decimalesCantidad As Double = CDbl("~root2b")
    Dim _sinPorcentajes As Boolean = CBool("~root2d")
    Dim _soloCambio As Boolean = CBool("~root2e")
    Dim _restarStockEnCesta As Boolean = CBool("~root2f")
    Dim _sincronizar As Boolean = CBool("~root2g")
    Dim _imprimirSoloNotaEntrega As Boolean = CBool("~root2h")
    Dim _ocultarValor As Double = CDbl("~root2i")
    Dim _preguntarEnvioCorreo As Boolean = CBool("~root2k")
    Dim _entregado As Double = CDbl("~root2l")
    Dim _cambio As Double = CDbl("~root2n")
    Dim _totalCobrar As Double = CDbl("~root2p")
    Dim _importeTarjeta As Double = CDbl("~root2r")
    Dim _operarSoloPVC As Boolean = CBool("~root2t")
    Dim _facturaVenta As String = ""
    Dim _numeroTicket As String = ""
    Dim _correoCliente As String = ""
    Dim _mantenerComoVirtual As Boolean = CBool("~root2u")
    Dim _formaPago As Integer = CInt("~root2v")
    Dim _numeroCopias As Integer = CInt("~root2w")
    Dim _activarDescuentoEmpleado As Boolean = CBool("~root2x")
    Dim _lineasPago As New List(Of LineaPago)
    Dim _activarTeclado As Boolean = CBool("~root2y")
    Dim _ventaTerminada As Boolean = CBool("~root2z")

#End Region

    Public Sub New(ByVal posicion As Point,
                   ByVal tamaño As Size,
                   ByVal total As Double, ByVal cliente As Object,
                   ByVal ingresoDinDep As Boolean, ByVal fechaVentaCaja As Date, ByVal _empleado As Object)

        ' Must be created before lanzarPrincipal, which calls ColorearFormulario on this field;
        ' reversing the order would use an unset field.
        _colorFondo = New Utilidades.Colorear(_conexion,
                                              _ERROR, _conversor, String.Concat(Reflection.Assembly.GetExecutingAssembly.GetName.Name,
                                                                                Idioma.s18(3085), Me.GetType.ToString))

        ' CType throws InvalidCastException if the argument is neither Nothing nor a cEmpleado.
        empleado = CType(_empleado, cEmpleado)

        ' InitializeComponent inside this call creates the controls that translation and the later
        ' text writes depend on.
        lanzarPrincipal(tamaño, posicion)

        TraducirFormulario()


        If cliente IsNot Idioma.nothingOb Then
            _ClienteBono = cliente
            _cliente = _ClienteBono._unicoCodigo
            nombreCli = String.Concat(_ClienteBono._nombre, Idioma.s18(3156), _ClienteBono._apellido1)
            _clienteSelec = ingresoDinDep
            ' cmdDeuda can only be revealed for a passed-in customer whose code and selection flag
            ' both pass these checks; it then takes the same location as cmdTerminarVenta.
            If _cliente > "~root30" Then
                If _clienteSelec = "~root31" Then
                    cmdDeuda.Visible = "~root32"
                    cmdDeuda.Location = cmdTerminarVenta.Location

                End If
            End If
        End If
        ' All three boxes use Decimales.Importe decimal places; only the total box shows the
        ' incoming amount.
        txtTotal.Text = FormatNumber(total, Decimales.Importe, "~root33", "~root34", "~root35")
        txtEntrega.Text = FormatNumber("~root36", Decimales.Importe, "~root37", "~root38", "~root39")
        txtCambio.Text = FormatNumber("~root3a", Decimales.Importe, "~root3b", "~root3c", "~root3d")

        _fechaVentaCaja = fechaVentaCaja

        ' Both checks lowercase the connection string, so letter case in it does not affect the
        ' match.
        If LCase(_baseDatos._conexion.ConnectionString).Contains(Idioma.s18(3158)) Or LCase(_baseDatos._conexion.ConnectionString).Contains(Idioma.s18(3167)) Then


            _activarHola = "~root3e"
            _errorLocucion = Idioma.s18(3182)

        End If

    End Sub

    Private Sub TraducirFormulario()

        ' Controls keep their designer text when the current language equals the compared one;
        ' otherwise a new translator rewrites them.
        If _idioma <> Idioma.s18(191) Then
            _traductor = New Utilidades.Idiomas
            _traductor.TraducirFormulario(_conexion, Me)

        End If
    End Sub

    ''' <summary>
    ''' Scales the form from its current size to the requested size, then moves its top-left corner
    ''' to posicion.
    ''' </summary>
    Public Sub lanzarPrincipal(ByVal tamaño As Size, ByVal posicion As Point)
        InitializeComponent()
        _colorFondo.ColorearFormulario(Me)
        _redimensionador.CambiarTamaño(Me, Me.Width, CDbl(Me.Height), CDbl(tamaño.Width), CDbl(tamaño.Height), CBool("~root6712"))
        Me.Top = posicion.Y
        Me.Left = posicion.X
    End Sub


End Class
