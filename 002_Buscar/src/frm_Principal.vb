' A Windows Forms search form that works over an OLE DB connection, which either the caller
' supplies or the form opens itself. Every constructor runs the same steps: it reads the processor
' and board identifiers, sets the shared connection and program type, builds the controls, applies
' saved colors and size, and calls ConfigurarBase. On load the form wraps the connection in a new
' ConexionBD and calls CargarBases. The search button hands off to buscar.
Imports Utilidades
Imports System.Data.OleDb

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Dim identificacion_regional As String = Resources.identificacion_regional 'Variable que mantiene el nombre de la identificacion regional
    Dim variables As New VariablesIniciales 'se definen las variables iniciales y se traen las variables por defecto para el formulario
    Dim nombre_base As String = Resources.Op

    ''' <summary>
    ''' Stays True unless a connection constructor finds a Firebird provider or driver in the
    ''' connection string.
    ''' </summary>
    Dim querysqlserver As Boolean = True

    Private _resultado As String

    ''' <summary>
    ''' Returns codigo_longitud as a read-only value for callers.
    ''' </summary>
    Public ReadOnly Property MyResultado As String
        Get
            MyResultado = codigo_longitud
        End Get
    End Property

    Dim procesador As String
    Dim placa As String

    Dim que_busca As String
    Dim redimension As Redimensionar
    Dim coloreador As Colorear

    Dim anchoformulario As Double
    Dim largoformulario As Double

    Dim procesador_placa As String
    Public Sub New(conexion As OleDbConnection, queBusca As String)

        ObtenerDisco_Procesador(procesador, placa)
        procesador_placa = procesador & placa
        conex = conexion

        que_busca = queBusca
        tipo_programa = obtenerNombreBD(conex)

        InitializeComponent()
        redimension = New Redimensionar(conex, procesador, placa)
        ' The settings key joins the assembly name, Resources.Arbol_Propiedades and this form's
        ' type name, so each form keeps its own colors.
        coloreador = New Colorear(conex, procesador, placa, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & Resources.Arbol_Propiedades & Me.GetType.ToString)
        coloreador.ColorearFormulario(Me)

        ' The saved size is read into the two fields and applied to the form. The fields are then
        ' overwritten with the size the form actually got.
        redimension.ObtenerDimensiones(anchoformulario, largoformulario)
        redimension.CambiarTamaño(Me, Me.Width, Me.Height, anchoformulario, largoformulario, False)
        anchoformulario = Me.Width
        largoformulario = Me.Height
        ConfigurarBase()

        ' Only the connection string is lowercased, so the two resource values must be lowercase
        ' to match. Assigning 0 to the Boolean stores False.
        If LCase(conex.ConnectionString).Contains(Resources.FirebirdProvider) Or LCase(conex.ConnectionString).Contains(Resources.FirebirdDriver) Then
            querysqlserver = 0
            nombre_base = ""
        End If

    End Sub
    Public Sub New(conexion As OleDbConnection, queBusca As String, ByRef resultado As String)

        ObtenerDisco_Procesador(procesador, placa)
        procesador_placa = procesador & placa
        conex = conexion
        que_busca = queBusca
        tipo_programa = obtenerNombreBD(conex)
        InitializeComponent()
        redimension = New Redimensionar(conex, procesador, placa)
        coloreador = New Colorear(conex, procesador, placa, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & Resources.Arbol_Propiedades & Me.GetType.ToString)
        coloreador.ColorearFormulario(Me)
        redimension.ObtenerDimensiones(anchoformulario, largoformulario)
        redimension.CambiarTamaño(Me, Me.Width, Me.Height, anchoformulario, largoformulario, False)
        anchoformulario = Me.Width
        largoformulario = Me.Height
        ConfigurarBase()

        If LCase(conex.ConnectionString).Contains(Resources.FirebirdProvider) Or LCase(conex.ConnectionString).Contains(Resources.FirebirdDriver) Then
            querysqlserver = 0
            nombre_base = ""
        End If

    End Sub
    ''' <summary>
    ''' Opens its own connection and leaves que_busca empty. It has no Firebird check, so
    ''' querysqlserver keeps its default of True.
    ''' </summary>
    Public Sub New()

        ObtenerDisco_Procesador(procesador, placa)
        procesador_placa = procesador & placa
        que_busca = ""
        Conn = ConexionBD.AbrirConexion()
        conex = Conn._conexion
        tipo_programa = obtenerNombreBD(conex)
        InitializeComponent()
        redimension = New Redimensionar(conex, procesador, placa)
        coloreador = New Colorear(conex, procesador, placa, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & Resources.Arbol_Propiedades & Me.GetType.ToString)
        coloreador.ColorearFormulario(Me)
        redimension.ObtenerDimensiones(anchoformulario, largoformulario)
        redimension.CambiarTamaño(Me, Me.Width, Me.Height, anchoformulario, largoformulario, False)
        anchoformulario = Me.Width
        largoformulario = Me.Height
        ConfigurarBase()

    End Sub
    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        ' Cancel lets a ShowDialog caller tell that the user left without choosing.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub frm_Principal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Replaces Conn with a fresh wrapper around conex before CargarBases runs.
        Conn = New ConexionBD(conex)

        CargarBases()

    End Sub
    Public Sub Cargaridentificacionregional()
        'Carga la identificacion regional
        Dim lector As DataTableReader = Conn.ConsultaBD_DataTableReader(Resources.identificacion_regional_)
        If lector.Read Then
            ' IIf evaluates both branches, so the item is read even when it is null. The
            ' company-name resource is used when the value is null or when no row comes back.
            identificacion_regional = IIf(IsDBNull(lector.Item(Resources.Local)), Resources.Nombre_Compañia_, lector.Item(Resources.Local))
        Else
            identificacion_regional = Resources.Nombre_Compañia_
        End If
        Me.Label15.Text = identificacion_regional
        Label8.Text = identificacion_regional
        Label34.Text = identificacion_regional
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click

        buscar()

    End Sub
End Class
