' Builds the form at a size and position chosen by the caller: the constructor creates the colour
' helper, lanzarPrincipal creates, colours, resizes and places the controls, _Initialize
' translates them, and the employee and boleta flag passed in are stored last.
Imports FacturacionElectronicaPV
Partial Public Class frmAbonoVenta
    Inherits System.Windows.Forms.Form
    Private mColores As Utilidades.Colorear

    Dim mvarEmpleado As modGeneral.Empleado
    ''' <summary>
    ''' Field initializers run right after MyBase.New, so the constructor's _esBoleta argument
    ''' always replaces this default.
    ''' </summary>
    Dim bEsBoleta As Boolean = FacturaElectronicaPV.EsBoleta()
    Dim cDirDocsBono As String = PCs_Tienda("DirDocsBono", "")
    Dim cTipoDocVale As String = PCs_Tienda("TipoDocValeBono")
    Dim iTipoRegNuevoPago As Integer = PCs_Tienda("TPVTipoRegNuevoPago")
    Dim iTipoRegBorrarPago As Integer = PCs_Tienda("TPVTipoRegBorrarPago")

    Private Sub _Initialize()
        ''Si se ha definido un idioma que no sea el Español, traducimos el formulario
        If gIdioma <> manejador Then
            miTraductor = New Utilidades.Idiomas
            Call miTraductor.TraducirFormulario(gConOleDb, Me)
        End If
    End Sub

    Public Sub New(ByVal posicion As Point, tamaño As Size, _empleado As modGeneral.Empleado, _esBoleta As Boolean)

        MyBase.New()

        ' This must be created before lanzarPrincipal, because lanzarPrincipal calls
        ' ColorearFormulario on it.
        Me.mColores = New Utilidades.Colorear(gConOleDb, modGeneral.NumColoresPredef, modGeneral.ColorPredefDefecto, Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & Me.GetType.ToString)

        ' The controls must exist before _Initialize translates them.
        lanzarPrincipal(tamaño, posicion)
        _Initialize()

        mvarEmpleado = _empleado
        bEsBoleta = _esBoleta
    End Sub

    Public Sub lanzarPrincipal(ByVal tamaño As Size, ByVal posicion As Point)

        'Asignar variables de herencia
        InitializeComponent()

        'Colorear el formulario
        Call Me.mColores.ColorearFormulario(Me)

        ' Scales the form from its designer Width and Height to the requested size.
        Call miTamaño.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, DIMENSION_HORIZ_AUTOMATICO)

        Me.Top = posicion.Y
        Me.Left = posicion.X

    End Sub

End Class
