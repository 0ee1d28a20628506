' Shows one employee's permissions as a checkable tree, loads which ones they already hold, and
' writes the checked ones back to the common database. Both constructors keep the employee and
' open a ConexionBD on SessionData.conexionComunes. On Load, PantallaInicial reads migration
' settings, builds the tree and ticks held permissions. On Apply, a statement keyed by the
' employee's codigo runs first, then the tree is walked and each topmost checked node's Permisos
' tag is written as its own row.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports Utilidades
Imports System.Web
Imports App.Resources


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPermisos
    Inherits System.Windows.Forms.Form

    'CONEXION CON LA BASE DE DATOS
    Dim _conexionBD As ConexionBD
    ''' <summary>
    ''' Not read or written anywhere in this class.
    ''' </summary>
    Dim _isLoaded As Boolean
    ''' <summary>
    ''' Filled only by CargarDatosMigracion; stays "" unless the migration field holds one of two
    ''' recognised values.
    ''' </summary>
    Dim _localDbName As String
    Dim _migrationFlag As Boolean

    'EMPLEADO
    Dim _currentEmployee As Empleado

    ''' <summary>
    ''' Designer component container.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents frHijo As System.Windows.Forms.Panel
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents trvPermisos As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdAplicarCambios As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblCambios As System.Windows.Forms.Label
    Friend WithEvents cmdCambiarContraseña As System.Windows.Forms.Button
    Friend WithEvents frCambioContraseñas As System.Windows.Forms.Panel
    Friend WithEvents txtAntigua As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents fr_SeparacionH2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtConfirmacion As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNueva As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdAyudaHtml As System.Windows.Forms.Button

    Public Sub New(ByVal conexion As System.Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String, ByVal _empleado As Empleado)
        MyBase.New()
        ' Stores the caller's connection, paths, sizing helper and language in shared SessionData
        ' so the second constructor, OnFormLoad and the regional-settings form can reuse them.
        SessionData.conexionComunes = conexion
        _conexionBD = New Utilidades.ConexionBD(SessionData.conexionComunes)           'Nos conectamos a la base de datos Maestra.
        SessionData.discoComunes = disco
        SessionData.procComunes = proc
        SessionData.tamaño = tamaño
        SessionData.idiomaTraduccion = idiomaTrad
        ' Builds the common path by joining disk and process, e.g. "C:" & "\App\" gives "C:\App\".
        ' It is set before inicializarDirectorios runs.
        SessionData.rutaComun = SessionData.discoComunes & SessionData.procComunes
        SessionData.inicializarDirectorios()
        SessionData.idiomaReferencia = SessionData.obtenerIdiomaReferencia()
        _currentEmployee = _empleado
        lanzarPrincipal()
    End Sub

    ''' <summary>
    ''' Sets no SessionData values, so SessionData.conexionComunes must already hold a connection,
    ''' for example from an earlier call to the other constructor.
    ''' </summary>
    Public Sub New(ByVal _empleado As Empleado)
        MyBase.New()
        _conexionBD = New Utilidades.ConexionBD(SessionData.conexionComunes)           'Nos conectamos a la base de datos Maestra.
        _currentEmployee = _empleado
        lanzarPrincipal()
    End Sub

    Private Sub OnCloseClicked(sender As Object, e As System.EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub OnFormLoad(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Replaces the connection object made in the constructor with a new one on the current
        ' SessionData.conexionComunes.
        _conexionBD = New Utilidades.ConexionBD(SessionData.conexionComunes)           'Nos conectamos a la base de datos Maestra.
        PantallaInicial()
    End Sub

    Public Sub PantallaInicial()
        '==================================================================
        '================ INICIALIZAR VARIABLES ===========================
        '==================================================================
        frCambioContraseñas.Location = frHijo.Location
        CargarDatosMigracion()
        ' The tree must be built before MarkCheckedPermissions, which walks trvPermisos.Nodes; an
        ' empty tree leaves nothing ticked.
        LoadPermissionsTree()
        MarkCheckedPermissions()
        SessionData.PonerIdioma(Frame4)
    End Sub

    Public Sub CargarDatosMigracion()
        ' Defaults are set first, so a query with no rows, or with a value that matches none of
        ' the cases below, leaves migration off and no database name.
        _localDbName = "" : _migrationFlag = False
        Dim RecuperarBD As DataTableReader = _conexionBD.ConsultaBD_DataTableReader(ResourceStringPool.ReadPooledString(11635))

        ' Only the first row returned is read.
        If RecuperarBD.Read Then
            ' The DBNull test comes first, so the string comparisons below only ever see a
            ' non-null value.
            If IsDBNull(RecuperarBD.Item(ResourceStringPool.ReadPooledString(11728))) Then
                _migrationFlag = False
                _localDbName = ""
            Else
                If RecuperarBD.Item(ResourceStringPool.ReadPooledString(11728)) = "" Then
                    _migrationFlag = False
                    _localDbName = ""
                End If
                ' Either of two pooled values turns migration on and takes the local database name
                ' from a second column. For example, if the field equals the second value,
                ' _migrationFlag becomes True and _localDbName gets that row's other column.
                If RecuperarBD.Item(ResourceStringPool.ReadPooledString(11728)) = ResourceStringPool.ReadPooledString(2636) Then
                    _migrationFlag = True
                    _localDbName = RecuperarBD.Item(ResourceStringPool.ReadPooledString(11751))
                End If
                If RecuperarBD.Item(ResourceStringPool.ReadPooledString(11728)) = ResourceStringPool.ReadPooledString(3175) Then
                    _migrationFlag = True
                    _localDbName = RecuperarBD.Item(ResourceStringPool.ReadPooledString(11751))
                End If
            End If
        End If
    End Sub

    Private Sub OnHelpClicked(sender As Object, e As EventArgs) Handles cmdAyudaHtml.Click
        Dim _sCodigo As String = ""
        ' The help code stays "" unless the reference language matches one pooled value. The help
        ' file path is always built from the application's startup folder.
        If SessionData.idiomaReferencia = ResourceStringPool.ReadPooledString(11776) Then
            _sCodigo = ResourceStringPool.ReadPooledString(11799)
        End If
        SessionData.tamaño.AbrirAyuda(_sCodigo, System.Windows.Forms.Application.StartupPath & ResourceStringPool.ReadPooledString(11886))
    End Sub

    Private Sub OnOpenRegionalConfig(sender As Object, e As EventArgs) Handles Bandera.Click
        ' Opens the regional-settings form modelessly, passing the same SessionData values the
        ' first constructor stored.
        Dim frmConfRegional = New ConfRegional.frm_Principal(SessionData.conexionComunes, SessionData.discoComunes, SessionData.procComunes, SessionData.tamaño, SessionData.idiomaTraduccion)
        frmConfRegional.Show()
    End Sub

    Private Sub OnApplyChanges(sender As Object, e As EventArgs) Handles cmdAplicarCambios.Click
        'Aplicar los cambios de filas seleccionadas las grabamos.
        Dim grabadoPadre = _conexionBD.GrabacionBD(ResourceStringPool.ReadPooledString(11947) & _currentEmployee.codigo)
        SaveCheckedPermissions()
        ' Hides the Apply button and shows the confirmation label. Nothing in this class shows the
        ' button again.
        cmdAplicarCambios.Visible = False
        lblCambios.Visible = True
    End Sub

    Private Sub SaveCheckedPermissions()
        'Aplicar los cambios de filas seleccionadas las grabamos.
        Dim nodo As TreeNode
        ' Only root nodes are visited here. Unchecked roots are handed to SaveNodePermissions for
        ' the descent.
        For Each nodo In trvPermisos.Nodes

            If nodo.Checked Then
                ' The children of a checked root are never visited, so only that root's permission
                ' is written.
                SavePermission(nodo.Tag, _currentEmployee.codigo)
            Else
                SaveNodePermissions(nodo)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recursive walk. On each path from the root, only the first checked node is written and the
    ''' nodes below it are skipped. Unchecked leaves write nothing.
    ''' </summary>
    Private Sub SaveNodePermissions(ByVal _nodo As TreeNode)
        'Iteracion que grabara todo el arbol trv
        If _nodo.Checked Then
            SavePermission(_nodo.Tag, _currentEmployee.codigo)
        Else
            If _nodo.Nodes.Count > 0 Then
                For Each nodo As TreeNode In _nodo.Nodes
                    SaveNodePermissions(nodo)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tag is passed as Permisos, so every node's Tag must hold a Permisos or the conversion fails
    ''' at run time. Writes one row built by concatenating the employee code with the permission's
    ''' dll, formulario and boton between pooled text pieces.
    ''' </summary>
    Private Sub SavePermission(ByVal cPermiso As Permisos, ByVal codigo As Long)
        _conexionBD.GrabacionBD(ResourceStringPool.ReadPooledString(12060) & codigo & ResourceStringPool.ReadPooledString(12210) & cPermiso.dll & ResourceStringPool.ReadPooledString(12215) & cPermiso.formulario & ResourceStringPool.ReadPooledString(12215) & cPermiso.boton & ResourceStringPool.ReadPooledString(7887))
    End Sub

    Private Sub MarkCheckedPermissions()
        ' Matching relies on List.Contains, so a node is ticked only when its Tag counts as equal
        ' under Permisos's equality.
        Dim lista As List(Of Permisos) = LoadPermissions()
        For Each nodo As TreeNode In trvPermisos.Nodes
            ' Mirrors the save walk: a root found in the list is ticked and its children are not
            ' examined. Otherwise CheckPermissionNodes handles that root's subtree.
            If lista.Contains(nodo.Tag) Then
                nodo.Checked = True
            Else
                If nodo.Nodes.Count > 0 Then
                    CheckPermissionNodes(nodo, lista)
                End If
            End If
        Next
    End Sub

End Class
