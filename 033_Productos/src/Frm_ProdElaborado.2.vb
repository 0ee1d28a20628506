' Runs the startup and reset logic of the prepared-product form. On load it creates the database
' connection and a helper built from the shared user, company and database values, then calls
' PantallaInicial. PantallaInicial fills the sections combo, the product grid and the available
' ingredients, shows the current product, sets whether the second tax is visible and reads the
' modify permission. ClearFields resets every input to its default, and several defaults come from
' global flags compared with 1.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports Utilidades.FuncionesGlobales_Cadenas
Imports Utilidades.FuncionesGlobales_Char
Imports Utilidades.Validaciones
Imports Utilidades.FuncionesGlobales_Bool
Imports Utilidades
Imports App.ResourceData

Partial Public Class frm_ProdElaborado
    Inherits System.Windows.Forms.Form

    Private Sub OnCloseClicked(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        ' Stores ProdElaboradoFormSlot.Form in _instance before the form closes.
        _instance = ProdElaboradoFormSlot.Form
        Me.Close()

    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        'Creación de la conexión BD
        _dbConnection = New ConexionBD(_connection)

        ' _dbConnection has to exist before PantallaInicial runs, because that method passes it to
        ' its loading calls.
        _licenseChecker = New Utilidades1(_dbConnection, _currentUser, _companyName, _databaseName, Application.StartupPath)
        PantallaInicial()

    End Sub

    Public Sub PantallaInicial()

        'si hay que migrar los datos de access
        Call _principal.CargarDatosMigracion(_dbConnection, _nomTienda, _migracion)

        ' This fills _segundoImpuesto, which the tax visibility block below tests, so this call has to
        ' run first.
        _principal.CargarDatosIniciales(_dbConnection, _diskProcessorId, _numDecimales, _segundoImpuesto, _nomPrimerImpuesto, _empleadoQueAbrioPrograma)
        _principal.CargarComboSecciones(_connection, cbSeccion, _flagTwo)
        _principal.cargarGridProductosElaboradosPanaderia(_connection, grid_Productos, _bindingSourceMain)
        CargarIngredientesDisponibles()
        MostrarProducto()


        'Visibilidad de los impuestos
        If _segundoImpuesto Then
            ' The three controls are visible only when both conditions hold. For example,
            ' _segundoImpuesto True with gVerSegundoImpuesto 0 hides them.
            Label8.Visible = (gVerSegundoImpuesto = 1)
            txtSegundoImpuesto.Visible = (gVerSegundoImpuesto = 1)
            Label7.Visible = (gVerSegundoImpuesto = 1)
        Else
            Label8.Visible = False
            txtSegundoImpuesto.Visible = False
            Label7.Visible = False
        End If


        '¿TIENE PERMISO PARA MODIFICAR CAMBIOS EN ESTE FORMULARIO?
        Me._canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)

        _principal.QuitarBotonesConfiguracion(_databaseName, Frame4)

    End Sub

    Private Sub ClearFields()

        Me.txtnombre.Text = ""
        ' Setting index 0 requires at least one item in the combo, or the assignment throws
        ' ArgumentOutOfRangeException. The same applies to cmbUnidad below.
        Me.cbSeccion.SelectedIndex = 0
        Me.txtCodigoBarras.Text = ""
        ' The code and stock fields reset to "0" rather than empty.
        Me.txtcodigo.Text = "0"
        Me.txtmargen.Text = ""
        Me.txtPrecio.Text = ""
        Me.txtCoste.Text = ""
        Me.txtEntrada.Text = "0"
        Me.txtSalida.Text = "0"
        Me.txtStockMinimo.Text = "0"
        Me.txtStock.Text = "0"
        Me.txtImpuesto.Text = ""
        Me.txtSegundoImpuesto.Text = ""
        Me.picImagen.BackColor = System.Drawing.Color.Transparent
        Me.picImagen.Tag = ""
        Me.chMostrarEnCaja.Checked = (gMostrarEnCaja = 1)
        Me.optUnidades.Checked = (gModoVentaUnidades = 1)
        Me.lblPos.Text = "0"
        ' Any flag value other than 1 hides both navigation buttons.
        Me.bt_botonAnt.Visible = (gNumeroBotonesDesplazamientos = 1)
        Me.bt_botonSig.Visible = (gNumeroBotonesDesplazamientos = 1)
        Me.cmbUnidad.SelectedIndex = 0

        'Borrando el Grid de Ingredientes
        Me.gridIngredientes.Rows.Clear()

        'Visibilidad de Frames
        frPrecio.Visible = (gFrOpcPrecios = 1)
        frCaracteristicas.Visible = (gFrOpcCaracteristicas = 1)
        frGrids.Visible = (gFrOpcCodigos = 1)

    End Sub

End Class
