' Windows Forms form that lists suppliers (Terceros rows with Lg_Tipotercero = 3) in
' grid_Proveedores, lets the user move through them and starts a new record. Either constructor
' stores the connection, the two licence strings and the key built from them, then calls
' lanzarPrincipal and TranslateFormToLanguage. The Load handler wraps the connection in
' _conexionBd, which every query method here needs, then loads the opening employee, the migration
' flags, the grid and the regional label in that order. Each navigation handler moves the grid's
' current cell and then calls MostrarEmpleado.
Imports System.Data.OleDb

Imports Utilidades
Imports Helpers

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Initial values of these flags come from BlobReader integers at fixed offsets; any nonzero
    ''' value gives True.
    ''' </summary>
    Dim _advancedOptions As Boolean = BlobReader.ReadInt32(2124) <> 0

    Dim _dataSet As DataSet = New DataSet
    ''' <summary>
    ''' CargarDatosMigracion overwrites this during Load, so the initial value only lasts until the
    ''' form loads.
    ''' </summary>
    Dim _migracion As Boolean = BlobReader.ReadInt32(2128) <> 0
    Dim _nomTienda As String = ""
    Dim _empleadoQueAbrioPrograma As Long = 0
    Dim _lastFilter As String = ""

    ''' <summary>
    ''' OnAddProviderClicked sets this again from another BlobReader offset before it clears the
    ''' fields.
    ''' </summary>
    Dim _canModify As Boolean = BlobReader.ReadInt32(2136) <> 0
    Dim _cambiosPermitidos As Boolean = BlobReader.ReadInt32(2140) <> 0
    Private _pendingAction As String = ""
    ''' <summary>
    ''' Cargaridentificacionregional replaces this default during Load and also copies the result to
    ''' Label22.
    ''' </summary>
    Private _textoIdentificacion As String = StringResources.ReadString(7412)
    Private _initialVariables As Utilidades.VariablesIniciales = New Utilidades.VariablesIniciales

    ''' <summary>
    ''' Takes the connection and resizer from the caller. The parameterless constructor opens its
    ''' own connection and builds its own resizer instead.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, _
                   ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String)

        Me._accessConnection = conexion
        Me._claveLicencia = disco
        Me._licenseCode = proc
        Me._resizer = tamaño
        Me._translationLanguage = idiomaTrad

        ' The key is the two licence strings joined with nothing in between. LoadOpeningEmployee later
        ' puts it straight into its query text.
        _hardwareKey = _claveLicencia & _licenseCode
        AbroConexionInformes()
        ' _backupText is tested twice later. Load hides Frame4 when it contains "EURO", and the
        ' help button sends "1" only when it equals "Euro2000". Contains is case-sensitive, so
        ' "Euro2000" alone does not hide Frame4.
        _backupText = obtenerNombreBD()

        lanzarPrincipal()

        TranslateFormToLanguage()
    End Sub


    Public Sub New()

        ' The two licence fields are passed here before the key is built, so the key uses whatever
        ' they hold after this call.
        ObtenerDisco_Procesador(_claveLicencia, _licenseCode)
        _hardwareKey = _claveLicencia & _licenseCode
        AbroConexionInformes()
        ' This ConexionBD is kept only long enough to take its connection. OnFormLoad later
        ' replaces _conexionBd with a new ConexionBD over that same connection.
        _conexionBd = ConexionBD.AbrirConexion()

        _accessConnection = _conexionBd._conexion

        _backupText = obtenerNombreBD()

        _resizer = New Utilidades.Redimensionar(_accessConnection, _claveLicencia, _licenseCode)
        lanzarPrincipal()

        TranslateFormToLanguage()
    End Sub

#Region "AlleZo"

    ''' <summary>
    ''' Reads only the first row. If no row comes back, _empleadoQueAbrioPrograma keeps its previous value,
    ''' which is 0 on a fresh form. This must run after _conexionBd is created in Load.
    ''' </summary>
    Private Sub LoadOpeningEmployee()
        Dim dtrRecupero As DataTableReader
        ' The query text is a resource string, then the raw key, then another resource string. The
        ' column that is read is also named by a resource string.
        dtrRecupero = _conexionBd.ConsultaBD_DataTableReader(StringResources.ReadString(203) & _hardwareKey & StringResources.ReadString(328))
        If dtrRecupero.Read Then
            _empleadoQueAbrioPrograma = CLng(dtrRecupero(StringResources.ReadString(331)))
        End If
    End Sub

    Public Sub CargarDatosMigracion()
        Dim dtrRecuperoregistro As DataTableReader
        Dim miSql As String
        ' Both values are reset first. So a missing row, a null code or any code other than the
        ' two below leaves _migracion False and _nomTienda empty.
        _nomTienda = ""
        _migracion = False
        miSql = "SELECT * FROM Adherencias where Adherencia = 'NOTAS_DEVENGO'"
        dtrRecuperoregistro = _conexionBd.ConsultaBD_DataTableReader(miSql)
        ' Only the first Adherencias row is read. The code itself becomes _nomTienda: a row whose
        ' code is "RELFACTURAS" gives _migracion True and _nomTienda "RELFACTURAS".
        If dtrRecuperoregistro.Read Then
            If IsDBNull(dtrRecuperoregistro("Codigo_estructura")) = True Then
                _migracion = False
                _nomTienda = ""
            Else
                If dtrRecuperoregistro("Codigo_estructura") = "" Then
                    _migracion = False
                    _nomTienda = ""
                End If
                If dtrRecuperoregistro("Codigo_estructura") = "RELFACTURAS" Then
                    _migracion = True
                    _nomTienda = dtrRecuperoregistro("Codigo_estructura")
                End If
                If dtrRecuperoregistro("Codigo_estructura") = "FACTU_RECTI" Then
                    _migracion = True
                    _nomTienda = dtrRecuperoregistro("Codigo_estructura")
                End If
            End If
        End If


    End Sub


    Public Sub Cargaridentificacionregional()
        Dim miSql As String
        Dim dtrRecupero As DataTableReader
        miSql = "select * from con_regional"
        dtrRecupero = _conexionBd.ConsultaBD_DataTableReader(miSql)
        If dtrRecupero.Read Then
            ' Both a null lg_Identificacion and an empty con_regional table fall back to
            ' "Identificación". Only the first row is used.
            _textoIdentificacion = IIf(IsDBNull(dtrRecupero("lg_Identificacion")) = True, "Identificación", dtrRecupero("lg_Identificacion"))
        Else
            _textoIdentificacion = "Identificación"
        End If
        Label22.Text = _textoIdentificacion
    End Sub


    Private Sub OnExitClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click

        ' Clears the shared reference before closing, so that reference no longer points at this
        ' form.
        _instance = Nothing

        Me.Close()
    End Sub


    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must come first, because every call below queries through _conexionBd. _licencia also
        ' receives this connection object.
        _conexionBd = New ConexionBD(_accessConnection)
        _licencia = New Utilidades.Utilidades1(_conexionBd, _claveLicencia, _licenseCode, _backupText, Windows.Forms.Application.StartupPath)
        LoadOpeningEmployee()
        CargarDatosMigracion()

        cargarGridProveedores()
        Cargaridentificacionregional()
        MostrarEmpleado()
        If _backupText.Contains("EURO") Then
            Frame4.Visible = False
        End If

    End Sub
    Public Sub cargarGridProveedores()
        Dim consulta As String = "Select * from Terceros WHERE (Lg_Tipotercero = 3)"
        Dim dt As DataTable
        Dim cantidad As Integer
        dt = _conexionBd.ConsultaBD_DataTable(consulta)

        grid_Proveedores.DataSource = dt

        ' Starting at index 1, every third column up to Count - 2 is visited, and any visited
        ' column not named txtNombre or txtDeuda (case-insensitive) is hidden. With 10 columns,
        ' cantidad is 8, so columns 1, 4 and 7 are checked and the others keep the grid's default
        ' visibility.
        cantidad = grid_Proveedores.Columns.Count - 2
        For i As Integer = 1 To cantidad Step 3

            grid_Proveedores.Columns(i).Visible = True


            If (LCase(grid_Proveedores.Columns(i).Name) <> LCase("txtNombre")) And (LCase(grid_Proveedores.Columns(i).Name) <> LCase("txtDeuda")) Then
                grid_Proveedores.Columns(i).Visible = False
            End If

        Next
    End Sub


    Private Sub OnHelpClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Ayuda.Click
        Dim vbSw As String = ""
        If _backupText = "Euro2000" Then vbSw = "1"
        ' The help file path is StartupPath\Ayuda\ plus the title in lower case with every "&"
        ' removed, plus a resource suffix. For example, a title of "&Proveedores" becomes
        ' "proveedores".
        _resizer.AbrirAyuda(vbSw, Application.StartupPath & "\Ayuda\" & LCase(Replace(lblTitulo.Text, "&", "", 1, -1, CompareMethod.Text)) & StringResources.ReadString(1487))

    End Sub

    Private Sub OnRegionalConfigClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bandera.Click

        ' Opens the regional configuration form through its Instance member with this form's
        ' connection, licence strings, resizer and language, and shows it without blocking.
        Dim FormConfRegional = ConfRegional.frm_Principal.Instance(_accessConnection, _claveLicencia, _licenseCode, _resizer, _translationLanguage)
        FormConfRegional.Show()

    End Sub

#End Region

#Region "Navegacion"

    Private Sub OnNextRowClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click


        ' The next index is clamped to the last row, so clicking on the last row keeps it
        ' selected. With 5 rows and the current index at 4, siguiente becomes 5 and is then set
        ' back to 4. With no current row, it goes to row 0.
        If grid_Proveedores.RowCount > 0 Then
            Dim siguiente As Long
            If grid_Proveedores.CurrentRow Is Nothing Then
                siguiente = 0
            Else
                siguiente = grid_Proveedores.CurrentRow.Index + 1
            End If

            If siguiente >= grid_Proveedores.Rows.Count Then
                siguiente = grid_Proveedores.Rows.Count - 1
            End If

            grid_Proveedores.ClearSelection()
            ' Setting CurrentCell in the resource-named column is what moves the current row.
            ' MostrarEmpleado runs after that move.
            grid_Proveedores.CurrentCell = grid_Proveedores.Rows(siguiente).Cells(StringResources.ReadString(1498))
            grid_Proveedores.Refresh()
            MostrarEmpleado()
        End If
    End Sub


    Private Sub OnLastRowClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click

        If grid_Proveedores.RowCount > 0 Then
            grid_Proveedores.ClearSelection()
            grid_Proveedores.CurrentCell = grid_Proveedores.Rows(grid_Proveedores.RowCount - 1).Cells(StringResources.ReadString(1498))
            grid_Proveedores.Refresh()
            MostrarEmpleado()
        End If
    End Sub

    Private Sub OnPreviousRowClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click

        If grid_Proveedores.RowCount > 0 Then
            Dim siguiente As Long
            If grid_Proveedores.CurrentRow Is Nothing Then
                siguiente = 0
            Else
                ' Going back from row 0 gives -1, which is clamped to 0, so the first row stays
                ' current.
                siguiente = grid_Proveedores.CurrentRow.Index - 1
                If siguiente < 0 Then
                    siguiente = 0
                End If
            End If

            grid_Proveedores.ClearSelection()
            grid_Proveedores.CurrentCell = grid_Proveedores.Rows(siguiente).Cells(StringResources.ReadString(1498))
            grid_Proveedores.Refresh()
            MostrarEmpleado()
        End If
    End Sub


    Private Sub OnFirstRowClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click

        If grid_Proveedores.RowCount > 0 Then
            grid_Proveedores.ClearSelection()
            grid_Proveedores.CurrentCell = grid_Proveedores.Rows(0).Cells(StringResources.ReadString(1498))
            grid_Proveedores.Refresh()
            MostrarEmpleado()
        End If
    End Sub

    Private Sub OnGridCellClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_Proveedores.CellClick
        Dim siguiente As Long = e.RowIndex
        If grid_Proveedores.Rows.Count = 0 Then Exit Sub
        ' Clicking the column header gives a RowIndex of -1, and any index outside the rows falls
        ' back to row 0. So a header click selects the first row.
        If siguiente < 0 Or siguiente >= grid_Proveedores.Rows.Count Then
            siguiente = 0
        End If

        grid_Proveedores.ClearSelection()
        grid_Proveedores.CurrentCell = grid_Proveedores.Rows(siguiente).Cells(StringResources.ReadString(1498))
        grid_Proveedores.Refresh()
        MostrarEmpleado()

    End Sub


#End Region

#Region "Contadores"


#End Region

#Region "Nuevo/Eliminar"

    Private Sub OnAddProviderClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        ' When the licence item limit allows another record, the form is reset for a new entry.
        ' Otherwise a modal limit warning opens and nothing else happens.
        If _licencia.ComprobarLimiteItems(StringResources.ReadString(1525)) = True Then
            _canModify = BlobReader.ReadInt32(560) <> 0
            lblMensajeEliminar.Visible = BlobReader.ReadInt32(564) <> 0
            ClearFields()
            ' Runs after ClearFields, so the record state is loaded over the emptied fields before
            ' the name box receives focus.
            LoadRecordState()
            txtnombre.Focus()
            _statusMessage = StringResources.ReadString(1548)
        Else
            Dim frmAviso As New Avisos.frmAvisoLimite(_accessConnection, _claveLicencia, _licenseCode, _resizer, _translationLanguage, StringResources.ReadString(1525))
            Dim resultado As DialogResult = frmAviso.ShowDialog()
        End If
    End Sub

#End Region

#Region "HelpCenter/Escape"


#End Region

#Region "MostrarCliente/Guardar"

#End Region

#Region "PanelTactil"


#End Region

#Region "Configurar boton de ayuda"
#End Region


End Class
