' Shows every row of Clientes_Empleados as a button on a touch panel and returns the chosen
' employee's id through Valor with DialogResult OK. The constructor stores the connection and the
' coloring and resizing helpers, then builds, colors, sizes and places the form, and translates it
' only for a non-default language. Load opens the database wrapper, reads the profile's color flag
' and builds one button per row. A button click unpacks the EmployeeRecord stored on that button.
' Toggling color on the panel writes the new flag back to Perfiles.
Imports PanelTactil
Public Class frmEmpleados
    ' Base de datos
    Private ConectarBD As Utilidades.ConexionBD
    ' Variable que devolverá el Formulario y que almacena el dato seleccionado
    Dim LVALOR As Long
    Private mconex As OleDb.OleDbConnection
    ' Variable con el color del marco de los botones
    Dim cMardo As System.Drawing.Color
    ''' <summary>
    ''' Shared coloring helper, used both for the whole form and for each button's base and frame
    ''' colors.
    ''' </summary>
    Private colorea As Utilidades.Colorear
    Private redimensiona As Utilidades.Redimensionar
    Private idiom As String
    ' Instancia de la clase Idiomas
    Private nIdiomas As Utilidades.Idiomas
    Dim blColor As Boolean
    Dim blAjusteFoto As Boolean
    Dim dcAnchoBotones As Double
    Dim dcAltoBotones As Double
    Private btnConColor As Boolean
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
    ' Language the form is designed in (frm_Principal's default, "esp").
    Private Const cIdiomaDefecto As String = "esp"

    ''' <summary>
    ''' The order matters: lanzarPrincipal runs InitializeComponent, so the controls exist before
    ''' CambiarIdioma translates them and before panelEmpleados is touched below.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDb.OleDbConnection,
                   ByVal posicion As System.Drawing.Point,
                   ByVal tamaño As System.Drawing.Size,
                   ByVal color As Utilidades.Colorear,
                   ByVal redimensiona As Utilidades.Redimensionar,
                   ByVal idiomaUtilizar As String,
                   ByVal reducido As Boolean)
        mconex = conexion
        colorea = color
        Me.redimensiona = redimensiona
        idiom = idiomaUtilizar


        lanzarPrincipal(tamaño, posicion)
        CambiarIdioma()

        'Si un pequeño botón lanza este formulario se reduce su ventana
        If reducido Then
            ' A reduced window shows the employee panel with only two inner rows.
            panelEmpleados.NumFilasPanelInterno = 2
        End If

    End Sub

    ''' <summary>
    ''' Colors the form, then scales it from its designer size to the requested size, then moves it.
    ''' Coloring before scaling leaves the scaled controls carrying their colors.
    ''' </summary>
    Public Sub lanzarPrincipal(ByVal tamaño As Size, ByVal posicion As Point)
        InitializeComponent()
        ' Cargar Colores
        colorea.ColorearFormulario(Me)

        ' Cambiar de tamaño
        redimensiona.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, False)
        ' Situar el formulario
        Me.Top = posicion.Y
        Me.Left = posicion.X
    End Sub
    ''' <summary>
    ''' The designer text is left as it is for the default language. For any other code the Idiomas
    ''' helper translates the form from the database.
    ''' </summary>
    Private Sub CambiarIdioma()
        If Not idiom = cIdiomaDefecto Then
            ' Intanciar el Objeto
            nIdiomas = New Utilidades.Idiomas
            ' Cargamos en el leguaje indicado
            nIdiomas.TraducirFormulario(mconex, Me)
        End If
    End Sub

    ''' <summary>
    ''' Valor que se retorna y que puede el Formulario que lo a llamado utilizar
    ''' </summary>
    Public Property Valor() As Long
        Get
            Return LVALOR
        End Get
        Set(ByVal value As Long)
            LVALOR = value
        End Set
    End Property

    Private Sub btnSalir_Click(sender As Object, e As EventArgs)
        ' Salimos con Datos vacios
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        ' Cerramos el formulario
        Me.Close()
    End Sub

    Private Sub frmEntidadesFinacieras_Load(ByVal sender As System.Object,
                                            ByVal e As System.EventArgs) Handles MyBase.Load
        ConectarBD = New Utilidades.ConexionBD(mconex)
        ' Color de Fondo del boton que para marcar cuando se mueve con el curso
        cMardo = colorea.ObtenerColor_MarcoBoton
        Dim dRread = ConectarBD.ConsultaBD_DataTableReader("SELECT ColorRGB_Boton FROM Perfiles WHERE NombrePerfil = 'Client-Empleados'")
        ' Only the first matching profile row is read. If there is no row, btnConColor keeps its
        ' default False.
        If dRread.Read Then
            ' IIf evaluates both branches. A null column yields True, and any other stored value
            ' is converted to Boolean.
            btnConColor = IIf(IsDBNull(dRread.Item("ColorRGB_Boton")), True, dRread.Item("ColorRGB_Boton"))
        End If
        panelEmpleados.ColorActivado = btnConColor

        ' Cargar los datos en los botones
        CargarDatosEnBoteness()

    End Sub

    Private Sub CargarDatosEnBoteness()
        Dim xI As Integer = 0
        Dim lstObjetoPanel As New List(Of Object)

        ' Consula y carga los datos
        Dim SDRConsulta1 = ConectarBD.ConsultaBD_DataTableReader("SELECT * FROM Clientes_Empleados ORDER BY Nombre,Apellidos ASC")

        ' Color de Fondo del boton que para marcar cuando se mueve con el curso
        cMardo = colorea.ObtenerColor_MarcoBoton

        ' Produces one button per employee, already sorted by first name and then surname.
        Do While SDRConsulta1.Read
            ' A new ObjetoPanel is made for each row. The field only points to the latest one,
            ' while the list keeps all of them.
            objPanel_Empleado = New PanelTactil.ObjetoPanel
            If IsDBNull(SDRConsulta1.Item("Imagen")) = False Then
                If SDRConsulta1.Item("Imagen").ToString.Length > 0 Then
                    ' The image is loaded only when the column has a file name and that file
                    ' exists under the Imagenes folder beside the executable. Otherwise the button
                    ' has no picture.
                    If IO.File.Exists(Application.StartupPath + ("\Imagenes\") & SDRConsulta1.Item("Imagen")) = True Then
                        ' Si está la imagen la establecemos
                        ' Asignamos la RUTA de la imagen de dislpay y cargamos la imagen
                        objPanel_Empleado.ImagenPictureBox = Image.FromFile(Application.StartupPath + ("\Imagenes\") & SDRConsulta1.Item("Imagen"))
                    End If
                End If
            End If

            ' A null column turns into an empty string here, so it falls to the parent color. For
            ' a stored value, alpha is forced to 255: a stored 16711680 gives alpha 0 and red 255,
            ' and becomes opaque red.
            If SDRConsulta1.Item("ColorRGB_Boton").ToString.Length > 0 Then
                ' Coger el Color guardado
                objPanel_Empleado.ColorBoton = Color.FromArgb(255, Color.FromArgb(CInt(SDRConsulta1.Item("ColorRGB_Boton"))))
            Else
                ' Color Base ó "ColorPadre"
                objPanel_Empleado.ColorBoton = colorea.ObtenerColorPadre
            End If
            ' Siempre centrado
            objPanel_Empleado.AlineacionTextoLabel = ContentAlignment.MiddleCenter
            ' The button text takes Label10's color, which ColorearFormulario has already set, so
            ' it follows the form's theme.
            objPanel_Empleado.ColorLetraLabel = Me.Label10.ForeColor

            objPanel_Empleado.ModoTamañoImagenPictureBox = PictureBoxSizeMode.CenterImage
            objPanel_Empleado.FuenteTextoBoton = New Font("Epilogue", 14, FontStyle.Bold)
            objPanel_Empleado.TextoLabel = (SDRConsulta1.Item("Nombre") & " " & SDRConsulta1.Item("Apellidos"))

            objPanel_Empleado.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

            ' The whole row is captured as strings, with null columns becoming empty strings. The
            ' click handler later reads only the id back.
            Dim prueba As New EmployeeRecord(SDRConsulta1.Item("idEmpleado").ToString,
                                             SDRConsulta1.Item("Nombre").ToString,
                                             SDRConsulta1.Item("Apellidos").ToString,
                                             SDRConsulta1.Item("Imagen").ToString,
                                             SDRConsulta1.Item("logon").ToString,
                                             SDRConsulta1.Item("password").ToString,
                                             SDRConsulta1.Item("telefono").ToString)
            ' Paso el Valor
            objPanel_Empleado.Valor = prueba
            ' Empleado
            objPanel_Empleado.ColorMarcoBoton = cMardo
            ' Agregamos Accion de click a los botones
            AddHandler objPanel_Empleado.ClickBoton, AddressOf ClickBotonCualquiera
            ' Agregamos el Objeto Botón a  la lista
            lstObjetoPanel.Add(objPanel_Empleado)

            xI = xI + 1

        Loop

        Dim objNavegador = New MonthCalendar()
        ' The panel receives the complete list at once and lays out the buttons.
        panelEmpleados.MostrarLista(lstObjetoPanel)
    End Sub

    ''' <summary>
    ''' Maps a zoom index to a color in reverse order, with 0 giving Zoom4 and 3 giving Zoom1. Any
    ''' other index reaches the end of the function and returns the default, empty Color.
    ''' </summary>
    Private Function Color_ZoomBoton(ByVal IndiceZoom) As Drawing.Color
        Select Case IndiceZoom
            Case 0
                Return colorea.ObtenercolorZoom4
            Case 1
                Return colorea.ObtenercolorZoom3
            Case 2
                Return colorea.ObtenercolorZoom2
            Case 3
                Return colorea.ObtenercolorZoom1
        End Select
    End Function

    ''' <summary>
    ''' e is the ObjetoPanel that was clicked. Its Valor is the EmployeeRecord built in
    ''' CargarDatosEnBoteness.
    ''' </summary>
    Private Sub ClickBotonCualquiera(sender As Object, e As ObjetoPanel)
        Dim ObjetoPanelX As New PanelTactil.ObjetoPanel
        ObjetoPanelX = e
        Dim Objeto2 As EmployeeRecord
        Objeto2 = ObjetoPanelX.Valor
        ' The id string is implicitly converted to Long, so it must be numeric text.
        Valor = Objeto2.propiedad1
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exits with Cancel, whereas btnSalir_Click exits with Abort, so a caller can tell the two
    ''' exits apart.
    ''' </summary>
    Private Sub btnSalir_Click_1(sender As Object, e As EventArgs)
        ' Salimos con Datos vacios
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ' Cerramos el formulario
        Me.Close()

    End Sub

    Private Sub events_ColorActivadoChanged(sender As Object, e As EventArgs) Handles panelEmpleados.ColorActivadoChanged
        ' The Boolean is concatenated as text into the SET clause and always written together with
        ' ColorRGB_Label=1.
        ConectarBD.Update_BD_Local("Perfiles", "ColorRGB_Boton=" & panelEmpleados.ColorActivado & ", ColorRGB_Label=1", "", False, "", False, "", "", "", 0)
        ' Keeps the cached flag equal to what the panel now shows.
        btnConColor = panelEmpleados.ColorActivado
    End Sub
    ''' <summary>
    ''' Read-only holder for one employee row. propiedad1 to propiedad7 return the constructor
    ''' arguments in order: id, name, surname, image, logon, password and telephone.
    ''' </summary>
    Private Class EmployeeRecord
        Private _idempleados As String
        Private _Nombre As String
        Private _Apellidos As String
        Private _imagen As String
        Private _logon As String
        Private _password As String
        Private _telefono As String

        Public Sub New(ByVal idEmpleados As String,
                       ByVal Nombre As String,
                       ByVal Apellidos As String,
                       ByVal imagen As String,
                       ByVal logon As String,
                       ByVal password As String,
                       ByVal telefono As String)
            _idempleados = idEmpleados
            _Nombre = Nombre
            _Apellidos = Apellidos
            _imagen = imagen
            _logon = logon
            _password = password
            _telefono = telefono
        End Sub

        Public ReadOnly Property propiedad1() As String
            Get
                Return _idempleados
            End Get
        End Property


        Public ReadOnly Property propiedad2() As String
            Get
                Return _Nombre
            End Get
        End Property


        Public ReadOnly Property propiedad3() As String
            Get
                Return _Apellidos
            End Get
        End Property


        Public ReadOnly Property propiedad4() As String
            Get
                Return _imagen
            End Get
        End Property

        Public ReadOnly Property propiedad5() As String
            Get
                Return _logon
            End Get
        End Property

        Public ReadOnly Property propiedad6() As String
            Get
                Return _password
            End Get
        End Property

        Public ReadOnly Property propiedad7() As String
            Get
                Return _telefono
            End Get
        End Property

    End Class

End Class
