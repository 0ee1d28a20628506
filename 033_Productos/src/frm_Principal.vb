' Maintenance form for products. Either constructor fills the connection, disk and processor
' fields and builds _idTerminal from them before the base and language setup runs. On Load, the
' form wraps the connection in a ConexionBD and then calls PantallaInicial. PantallaInicial
' adjusts the layout by database name, loads the initial values, combos and product grid, and
' shows the current product. The navigation button then moves through the grid and refreshes the
' shown product.
Imports System.Data.OleDb
Imports Utilidades.ConexionBD
Imports Utilidades.Utilidades1
Imports Utilidades.FuncionesPocket
Imports Utilidades.CalcPrecios

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private _isBusy As Boolean = False
    Private _isEditing As Boolean = False
    Private _isNewRecord As Boolean = False
    Private _numDecimales As Integer = 0
    Private _dataSet As New DataSet
    Private _migracion As Boolean = False
    Private _nomTienda As String = ""
    Private _languageCode As String = ""
    Private _canModify As Boolean = False
    Private _cambiosPermitidos As Boolean = False
    Private _selectedSection As String = ""
    Private _selectedSupplier As String = 0
    Private _imagePath As String = 0
    Private _empleadoQueAbrioPrograma As Integer = 0
    Private _isSaving As Boolean = False
    Private _bindingSource As New BindingSource
    Private _isConfirmingDelete As Boolean = True
    Private _mainForm As New Principal
    Private _initialSettings As New Utilidades.VariablesIniciales


    ''' <summary>
    ''' Asks _mainForm for every connection value and builds _resizer before InitializeComponent.
    ''' This overload leaves _databaseName unset, so the regional form opened from Bandera receives
    ''' whatever that field holds.
    ''' </summary>
    Sub New()
        _mainForm.ObtenerDisco_Procesador(_diskPath, _editCode)
        ' The terminal id is the two values joined with no separator, so disk "C1" and processor
        ' "X9" give "C1X9".
        _idTerminal = _diskPath & _editCode
        _secondaryConnection = _mainForm.AbroConexionInformes()
        _oleDbConnection = _mainForm.ObtenerConexionManual()
        _categoryFilter = _mainForm.obtenerNombreBD(_oleDbConnection)

        _resizer = New Utilidades.Redimensionar(_oleDbConnection, _diskPath, _editCode)

        ' Llamada necesaria para el diseñador
        InitializeComponent()

        '------------------------------------------------

        lanzarPrincipal()
        CargarIdiomaSeleccionado()

        '------------------------------------------------
    End Sub

    ''' <summary>
    ''' Takes the connection, disk, processor and resizer from the caller, so only the report
    ''' connection and database name still come from _mainForm. Here InitializeComponent runs before
    ''' any field is set.
    ''' </summary>
    Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String)
        ' Llamada necesaria para el diseñador
        InitializeComponent()

        '------------------------------------------------
        _oleDbConnection = conexion
        _diskPath = disco
        _editCode = proc

        _resizer = tamaño
        ' The idiomaTrad argument is kept in _databaseName, which OnRegionalConfigClick hands on
        ' unchanged.
        _databaseName = idiomaTrad

        _idTerminal = _diskPath & _editCode
        _secondaryConnection = _mainForm.AbroConexionInformes()
        _categoryFilter = _mainForm.obtenerNombreBD(_oleDbConnection)

        '------------------------------------------------
        lanzarPrincipal()
        CargarIdiomaSeleccionado()

        '------------------------------------------------
    End Sub

    Private Sub OnExitClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_Salir.Click
        _formInstance = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' _dbConnection must exist before PantallaInicial runs, because CargarDatosMigracion,
    ''' CargarDatosIniciales and estaEnCR all query through it.
    ''' </summary>
    Private Sub OnFormLoad(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        _dbConnection = New Utilidades.ConexionBD(_oleDbConnection)
        _licenseChecker = New Utilidades.Utilidades1(_dbConnection, _diskPath, _editCode, _categoryFilter, System.Windows.Forms.Application.StartupPath)
        PantallaInicial()

    End Sub

    ''' <summary>
    ''' CambiosPrograma runs first so panel visibility and positions are settled before data fills
    ''' them. The form's Name is the key used to read the modify restriction.
    ''' </summary>
    Public Sub PantallaInicial()

        CambiosPrograma()

        _borderColor = _colorizer.ObtenerColor_MarcoBoton

        _mainForm.CargarDatosMigracion(_dbConnection, _nomTienda, _migracion)
        _mainForm.CargarDatosIniciales(_dbConnection, _idTerminal, _numDecimales, _segundoImpuesto, _nomPrimerImpuesto, _empleadoQueAbrioPrograma)


        LoadProductPanels()

        LoadPanels()
        _mainForm.CargarComboSecciones(_oleDbConnection, cbSeccion, _cambiosPermitidos)
        _mainForm.CargarComboProveedores(_oleDbConnection, cbProveedor, _cambiosPermitidos)
        ' The fifth argument is True only for TELSAFEN, POSTGRES and LANNORIA.
        _mainForm.cargarGridProductos(_oleDbConnection, grid_Productos, _bindingSource, False, False, (_categoryFilter = "TELSAFEN" Or _categoryFilter = "POSTGRES" Or _categoryFilter = "LANNORIA"), False, False)
        MostrarProducto()

        If _segundoImpuesto Then
            Me.Label8.Visible = False
            Me.txtSegundoImpuesto.Visible = False
            Me.Label7.Visible = False
        Else
            Me.Label8.Visible = False
            Me.txtSegundoImpuesto.Visible = False
            Me.Label7.Visible = False
        End If

        ' The restriction is looked up by this form's Name property, so renaming the form changes
        ' which restriction applies.
        _canModify = _colorizer.ObtenerRestriccionModificar(Name)

        _mainForm.QuitarBotonesConfiguracion(_categoryFilter, Frame4)


        ' When estaEnCR returns True, panelCR is shown and the grid loses exactly the panel's
        ' height so both fit. The shrink happens again on every such call.
        _isSaving = estaEnCR()
        If _isSaving Then
            panelCR.Visible = True
            grid_Productos.Height -= panelCR.Height
        End If

    End Sub

    ''' <summary>
    ''' Only the first row of datos_locales is read. The result stays False when the table is empty
    ''' or anexo_cr is null. It becomes True only when anexo_cr converts to zero, because False
    ''' compares as 0.
    ''' </summary>
    Public Function estaEnCR() As Boolean
        Dim resul As Boolean
        Dim comprobarAnexo As System.Data.DataTableReader = _dbConnection.ConsultaBD_DataTableReader("select * from datos_locales")

        If (comprobarAnexo.Read()) Then
            If IsDBNull(comprobarAnexo("anexo_cr")) = False Then
                If Integer.Parse(comprobarAnexo("anexo_cr")) = False Then
                    resul = True
                End If
            End If
        End If
        Return resul
    End Function

    ''' <summary>
    ''' GELATO must match exactly, while the other names are matched as substrings, so a database
    ''' named "ALPE_SUR" also gets the image, price, code and TPV panels.
    ''' </summary>
    Public Sub CambiosPrograma()
        If _categoryFilter = "GELATO" Or _categoryFilter.Contains("LANNORIA") Or _categoryFilter.Contains("VELVARIA") Or _categoryFilter.Contains("ALPE") Or _categoryFilter.Contains("TELSAFEN") Or _categoryFilter.Contains("LORBEBEX") Or _categoryFilter.Contains("LORBENEX") Or _categoryFilter.Contains("DORLEFEN") Then
            Me.picImagen.Top = 20
            Me.picImagen.Left = 0
            Me.picImagen.Visible = True
            If _categoryFilter = "GELATO" Then
                Me.cmdNuevoCodigo.Visible = True
            End If
            Me.Panel5.Visible = True 'precio
            Me.Panel2.Visible = True 'codigo ,imagen
            Me.Label15.Visible = True
            Me.txtCI.Visible = True
            Me.Panel3.Visible = True
            ' frTPV takes Panel3's position so the two frames overlap in the same place.
            Me.frTPV.Location = Panel3.Location
            Me.frTPV.Visible = True
            Me.frUnidadMedida.Visible = True
            _isConfirmingDelete = True
        End If

        ' DRANETOR hides the code, stock, price and TPV panels.
        If _categoryFilter = "DRANETOR" Then
            Panel2.Visible = False
            Me.panel_Stock.Visible = False
            Me.Panel5.Visible = False ' Precios
            frTPV.Visible = False
        End If

    End Sub

    Private Sub OnHelpClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_Ayuda.Click
        ' Left empty unless the database is VALLAFEN. The PDF path comes from the title with
        ' "Productos / " removed and lowercased, so "Productos / Familias" gives
        ' "\Ayuda\Productos\familias.pdf".
        Dim nombreAyuda As String = ""
        '-------------------------------------------------------------------------
        ' Para esta base de datos es una excepción y devuelve un nombre de pdf
        ' independiente al nombre del programa
        If (_categoryFilter = "VALLAFEN") Then nombreAyuda = "Productos_Vallafen"
        '--------------------------------------------------------

        Call _resizer.AbrirAyuda(nombreAyuda, System.Windows.Forms.Application.StartupPath & "\Ayuda\Productos\" & LCase(Replace(lblTitulo.Text, "Productos / ", "")) & ".pdf")

    End Sub

    ''' <summary>
    ''' The regional configuration form is opened non-modally with this form's connection and
    ''' identifiers, so both windows stay usable.
    ''' </summary>
    Private Sub OnRegionalConfigClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Bandera.Click
        Dim f_ConfRegional As New ConfRegional.frm_Principal(_oleDbConnection, _diskPath, _editCode, _resizer, _databaseName)
        f_ConfRegional.Show()
    End Sub

    ''' <summary>
    ''' Runs only when the grid has at least two rows. The target is the row after the current one,
    ''' or row 0 when nothing is selected.
    ''' </summary>
    Private Sub OnNavigateRow(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSiguiente.Click

        If grid_Productos.RowCount > 1 Then

            Dim posActual As Long

            If grid_Productos.CurrentRow Is Nothing Then
                posActual = 0
            Else
                posActual = grid_Productos.CurrentRow.Index + 1
            End If

            ' The comparison reads as (posActual < Count) = False, so it clamps at the end. With 5
            ' rows and index 4 current, posActual 5 becomes 4 and the selection stays on the last
            ' row.
            If posActual < grid_Productos.Rows.Count = False Then posActual = grid_Productos.Rows.Count - 1

            grid_Productos.ClearSelection()
            ' Setting CurrentCell on the "Producto" column moves the grid's current row, and
            ' MostrarProducto then shows that row's product.
            grid_Productos.CurrentCell = grid_Productos.Rows(posActual).Cells("Producto")

            grid_Productos.Refresh()
            MostrarProducto()

        End If
    End Sub

End Class
