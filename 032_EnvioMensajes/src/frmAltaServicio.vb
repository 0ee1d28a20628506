''' <summary>
''' Windows form that adds a service row and shows a service name in one text box. Both constructors
''' end with an OleDb connection in _Cn and a coloring helper: the parameterless one reads folder
''' and procedure settings from MasterPM.ini and opens its own connection, while the other takes the
''' caller's connection, resize helper and language. On Load the _conexion wrapper is built over
''' _Cn, so CargarDatos and GuardarDatos run on that connection. Accept checks the name, inserts and
''' names a new service, then reloads the shown name.
''' </summary>
Public Class frmAltaServicio
    Dim _Cn As System.Data.OleDb.OleDbConnection


    Dim ClsRedim As Utilidades.Redimensionar
    Dim clscolor As Utilidades.Colorear
    Dim ClsVariablesIniciales As New Utilidades.VariablesIniciales 'Para la carga de variables iniciales

    Dim _LanguageFile As String
    Dim _Translator As Utilidades.Idiomas
    Dim _NombreBD As String
    Public CodCliente As Integer = -1
    Public Mensaje As String = ""

    Dim ancho, alto As Double

    Public Sub New()

        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Cargar informacion en la clase de conexion
        Dim disco As String = ""
        Dim proc As String = ""
        ' disco and proc stay empty when the configuration table has no row, and are passed on as
        ' they are to the resize and coloring helpers.
        ObtenerDatosConexion(disco, proc)
        ' This wrapper is replaced by a new one over _Cn in the Load handler.
        _conexion = Utilidades.ConexionBD.AbrirConexion()

        _Cn = _conexion._conexion

        ClsRedim = New Utilidades.Redimensionar(_Cn, disco, proc)
        clscolor = New Utilidades.Colorear(_Cn, disco, proc, System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & ":" & Me.GetType.ToString)

        'Colorear el formulario
        clscolor.ColorearFormulario(Me) 'Poner los colores al formulario

        Me.Top = 0
        Me.Left = 0

        _LanguageFile = ""

        _NombreBD = obtenerNombreBD()


    End Sub

    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal _tam As Utilidades.Redimensionar, ByVal _idioma As String)

        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        _Cn = conexion
        ClsRedim = _tam
        clscolor = New Utilidades.Colorear(_Cn, disco, proc, System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & ":" & Me.GetType.ToString)
        'Colorear el formulario
        clscolor.ColorearFormulario(Me) 'Poner los colores al formulario
        'Redimensionar el formulario
        ClsRedim.ObtenerDimensiones(ancho, alto)
        ' Scales the form from its designer size to the dimensions read from the shared resize
        ' helper.
        ClsRedim.CambiarTamaño(Me, Me.Width, Me.Height, ancho, alto, False)

        TraducirFormulario(_idioma)

        _NombreBD = obtenerNombreBD()

    End Sub

    Private Sub TraducirFormulario(ByVal _Language As String)

        Dim conexionLocal As New Utilidades.ConexionBD(_Cn)

        ' An empty language skips translation. Any other value translates the form through the
        ' connection, and the language text itself is not passed on.
        If _Language = "" Then Exit Sub

        _Translator = New Utilidades.Idiomas
        _Translator.TraducirFormulario(_Cn, Me)

    End Sub

    Private Sub ObtenerDatosConexion(ByRef disco As String, ByRef proc As String)

        disco = ""
        proc = ""
        ' MasterPM.ini in the start-up folder is opened as an Access database through the ACE
        ' provider, not read as text.
        Dim cadena As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\MasterPM.ini"
        Dim Conv As New OleDb.OleDbConnection(cadena)
        Conv.Open()
        Dim cl As New Utilidades.ConexionBD(Conv)
        Dim cd As DataTableReader
        cd = cl.ConsultaBD_DataTableReader("select * from configuracion")
        ' Only the first row of configuracion is used.
        If cd.Read Then
            disco = cd("directorio_ficheros")
            proc = cd("procedimientos_almacenados")
        End If

        Conv.Close()

    End Sub

    Private Sub AbrirBD()

        Dim cn As String
        cn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=\PlatinoPM.ini"
        _Cn = New OleDb.OleDbConnection(cn)

        Try
            _Cn.Open()
        Catch ex As Exception

        End Try

    End Sub

#Region "Metodos Ventana"

    Public Function obtenerNombreBD() As String

        Dim nombre As String = ""
        ' Keeps the file name up to its first dot. For example, a DataSource of
        ' C:\datos\Gestion.accdb gives Gestion, which is returned as GESTION.
        nombre = Split(IO.Path.GetFileName(_Cn.DataSource), ".")(0)

        ' For Access or ACE connection strings, matched case-insensitively, the connection's
        ' Database property replaces the name taken from the file.
        If LCase(_Cn.ConnectionString).Contains("access") Or LCase(_Cn.ConnectionString).Contains("microsoft.ace") Then
            nombre = _Cn.Database
        End If

        Return UCase(nombre)
    End Function


#End Region

    Dim _conexion As Utilidades.ConexionBD
    Dim _NombreValido As Boolean = False
    Dim _IdServicio As Integer
    Dim _Campo1 As String = ""
    Dim _Campo2 As String = ""
    Dim _Campo3 As String = ""
    Dim _Campo4 As String = ""
    Dim _Campo5 As String = ""
    Dim _Campo6 As String = ""
    Dim _Campo7 As String = ""

    Private Sub frmAltaServicio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _conexion = New Utilidades.ConexionBD(_Cn)
        PantallaInicial()
    End Sub

    Public Sub PantallaInicial()

        ' Places the bottom separator 20 pixels above the bottom of the primary screen's working
        ' area, whatever the form's own height.
        SeparacionPanelInferior.Top = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - SeparacionPanelInferior.Size.Height - 20

        CargarDatos()

        txtNombre.Focus()

    End Sub

    Private Sub bt_salir_Click(sender As Object, e As EventArgs) Handles bt_salir.Click

        Me.Close()

    End Sub

    Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNombre.GotFocus
        ' sender is used late-bound, so the control needs BackColor and SelectAll at run time.
        sender.BackColor = clscolor.ObtenerColor_Foco
        sender.SelectAll()
    End Sub

    Private Sub txtNombre_LostFocus(sender As Object, e As EventArgs) Handles txtNombre.LostFocus
        sender.BackColor = clscolor.ObtenercolorTextBox
    End Sub

    Private Sub bt_aceptar_Click(sender As Object, e As EventArgs) Handles bt_aceptar.Click
        ' Only an empty name is refused; a name made only of spaces passes.
        If (txtNombre.Text = "") Then
            MsgBox("Por favor, introduzca algún nombre en la descripción.")
        Else
            GuardarDatos()
            CargarDatos()
        End If
    End Sub

    Public Sub CargarDatos()

        Dim strsql As String
        ' Gives one row per distinct name, ordered ascending by the highest id of each name. With
        ' rows (A,1), (B,5) and (A,7), the order is B then A, and only B is shown.
        strsql = "select nom_serv, " +
                         "max(id_servicios) " +
                  "from servicios " +
               "group by nom_serv " +
               "order by max(id_servicios)"

        Dim cd As DataTableReader
        cd = _conexion.ConsultaBD_DataTableReader(strsql)

        If cd.Read Then
            txtNombre.Text = IIf(IsDBNull(cd("nom_serv")), "", cd("nom_serv"))
            ' Set only when the table has at least one row; nothing here sets it back to False.
            _NombreValido = True 'Se puede insertar nombre de servicio
        End If

        cd.Close()

    End Sub


    Public Sub GuardarDatos()

        txtNombre.Text = IIf(IsDBNull(txtNombre.Text), "Ha introducido un valor nulo", txtNombre.Text)

        ' The row is created with placeholder values -1, 0 and 0, so the real name is written only
        ' by the UPDATE below.
        Dim nuevoServicio As Integer = _conexion.GrabacionBD("INSERT INTO Servicios " &
                                                      "(nom_serv, valor, tiempo) " &
                                               "VALUES(-1, 0, 0)")
        ' GrabacionBD gives the rows written, not the new row's id: that is the highest id_servicios.
        Dim nuevo As DataTableReader = _conexion.ConsultaBD_DataTableReader("SELECT MAX(id_servicios) FROM Servicios")
        If nuevo.Read Then nuevoServicio = nuevo(0)


        ' Single quotes are doubled so the name stays inside the SQL literal; for example, O'Neil
        ' becomes O''Neil.
        _conexion.GrabacionBD("UPDATE SERVICIOS " &
                          "SET nom_serv ='" & Replace(txtNombre.Text, "'", "''") &
                          "' where id_servicios=" & nuevoServicio)

        ' If the form was opened with ShowDialog, setting DialogResult ends the dialog after the
        ' click handler returns, and CargarDatos still runs first.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub bt_cancelar_Click(sender As Object, e As EventArgs) Handles bt_cancelar.Click
        Me.Close()
    End Sub

End Class
