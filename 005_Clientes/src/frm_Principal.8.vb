' Hosts the main customer form's handlers that open messaging, email, and bonus dialogs, along
' with a single-instance accessor, startup sizing and colouring, translation, and a helper that
' derives a database name. The _editMode flag is lowered while controls are built or translated,
' so checkbox and radio handlers call ModoCambios only for user changes. Those handlers also
' require _canEdit, which lanzarPrincipal sets last.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports PanelTactil
Imports Utilidades
Imports ServicioCorreos
Imports EnvioMensajes
Imports System.Runtime.InteropServices

Partial Public Class frm_Principal
    Inherits Form

#Region "Variables"
#End Region

    Private Sub OpenMessageForm(ByVal sender As Object, ByVal e As EventArgs) Handles cmdWhatsApp.Click
        ' CInt raises an OverflowException when _clientId falls outside the Int32 range.
        Dim frmMensaje As New EnvioMensajes.frmMensaje(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, CInt(_clientId), "")
        frmMensaje.ShowDialog()
        ' A form shown with ShowDialog is not disposed on close, so it is released here
        ' explicitly.
        frmMensaje.Dispose()
    End Sub

    Private Sub OpenEmailOrMainForm(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEmail.Click
        Dim configurado As Boolean = False
        Dim lector As System.Data.DataTableReader
        Dim consulta As String = ""
        ' Any returned row counts as configured; only the first Read matters.
        lector = _dbConnection.ConsultaBD_DataTableReader(consulta)
        If lector.Read() Then configurado = True
        If configurado Then
            Dim frmCorreo As New ServicioCorreos.FrmEnvioCorreo(_accessConnection, _discountValue, _depositBalance, _connectionString2, _appDirectory, txtEmail.Text)
            frmCorreo.ShowDialog()
            frmCorreo.Dispose()
        Else
            MsgBox("", MsgBoxStyle.Information, "")
            Dim frmConfig As New ServicioCorreos.frmPrincipal(_accessConnection, _connectionString2, _appDirectory, _codigoEmpresa)
            frmConfig.ShowDialog()
            frmConfig.Dispose()
        End If
    End Sub

    Private Sub OpenBonuses(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBonos.Click
        Dim frm As New frmBonos(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, _bonusSearch, _isAdmin, _customerCode, _clientId, "")
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub CheckChangeModeOnClick(ByVal sender As Object, ByVal e As EventArgs) Handles chkWA.CheckedChanged
        ' ModoCambios runs only when editing is permitted and the form is not mid-initialisation
        ' or mid-translation.
        If _canEdit Then If _editMode Then ModoCambios()
    End Sub

    Private Sub CheckChangeModeOnLoad(ByVal sender As Object, ByVal e As EventArgs) Handles chkSMS.CheckedChanged
        If _canEdit Then If _editMode Then ModoCambios()
    End Sub

    Private Sub GridCellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gridResumen.CellClick
    End Sub

    Private Sub ShowAssemblyName(ByVal sender As Object, ByVal e As EventArgs) Handles ImagenTitulo.Click
        ' Shows the simple name of the running assembly only after the title image is clicked.
        lblDll.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
        lblDll.Visible = True
    End Sub

    Private Sub CheckChangeModeOnActivate(ByVal sender As Object, ByVal e As EventArgs) Handles rbNacional.CheckedChanged
        If _canEdit Then If _editMode Then ModoCambios()
    End Sub

    Private Sub CheckChangeModeOnShown(ByVal sender As Object, ByVal e As EventArgs) Handles rbExtranjero.CheckedChanged
        If _canEdit Then If _editMode Then ModoCambios()
    End Sub

#Region "Propiedades"
    Public Shared ReadOnly Property Instance(ByVal conexion As System.Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String) As frm_Principal
        Get
            ' Once created, the form is reused: later calls only activate it, and their arguments
            ' are ignored.
            If _instance Is Nothing Then
                _instance = New frm_Principal(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

    Public Shared ReadOnly Property Instance(ByVal conexion As System.Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String, ByVal _codigocliente_mostrar As Long) As frm_Principal
        Get
            ' This works like the other overload, but the first creation also passes the customer
            ' code to display.
            If _instance Is Nothing Then
                _instance = New frm_Principal(conexion, disco, proc, tamaño, idiomaTrad, _codigocliente_mostrar)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

#End Region
    Public Sub lanzarPrincipal()
        ' While _editMode is false, control-change handlers cannot call ModoCambios as
        ' InitializeComponent sets values.
        _editMode = False
        InitializeComponent()
        ' The colouring key is the assembly name, a dot, and the full type name, such as "A" and
        ' "N.frm_Principal" giving "A.N.frm_Principal".
        Me._colorizer = New Colorear(_accessConnection, _connectionString2, _appDirectory, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & _
                                "." & Me.GetType().ToString)
        _editMode = True
        Me._colorizer.ColorearFormulario(Me)

        ' The two fields are passed to the resizer as the reference size, then overwritten below
        ' with the resulting width and height.
        _resizer.ObtenerDimensiones(_discountValue, _depositBalance)
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, _discountValue, _depositBalance, True)
        'después de haber cambiado el tamaño del formulario con respecto a su tamaño original, guardamos en nuestras variables de ancho y alto original, el ancho y alto del formulario actual, que será
        'con el que desde ahora trabajemos.
        _discountValue = Me.Width
        _depositBalance = Me.Height

        ' This is read last, so edit-mode handlers stay inert until permissions are known.
        _canEdit = Me._colorizer.ObtenerRestriccionModificar(Me.Name)

    End Sub
    Private Sub TranslateFormIfNeeded()
        ' Any code other than "esp" triggers translation of the form's controls through Idiomas.
        If (_codigoEmpresa <> "esp") Then 'Si el idioma cambia de la en que está el programa, se cambiará, estableciéndolo en la base de datos, en la tabla conexion
            _editMode = False
            _languages = New Idiomas()

            _languages.TraducirFormulario(_accessConnection, Me)
            _editMode = True
        End If

    End Sub

    Public Sub AbroConexionInformes()
        Dim BD As String = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
                                  "" & "Data Source=" & Application.StartupPath() & "\Informes\Informes.accdb"

        ' The connection to Informes\Informes.accdb under the startup folder is only constructed
        ' here; nothing opens it.
        _lookupConnection = New System.Data.OleDb.OleDbConnection(BD)
    End Sub
    Public Function obtenerNombreBD() As String
        Dim NombreBD As String = ""
        ' Everything before the first dot of the file name is kept, so "Clientes.accdb" gives
        ' "Clientes", and "a.b.accdb" gives "a".
        NombreBD = Split(Path.GetFileName(_accessConnection.DataSource), ".")(0)  'Obtenemos el nombre de la BD así

        ' For Jet 4.0 or ACE 12.0 providers, the connection's Database property replaces the
        ' file-derived name.
        If LCase(_accessConnection.ConnectionString).Contains("provider=microsoft.jet.oledb.4.0;") _
        Or LCase(_accessConnection.ConnectionString).Contains("provider=microsoft.ace.oledb.12.0;") Then

            NombreBD = _accessConnection.Database
        End If
        ' The result is upper-cased, so "Clientes" is returned as "CLIENTES".
        Return UCase(NombreBD)
    End Function
End Class
