' Sets up the tariff entry form. On load it turns on key preview so F2 and F7 move focus to the
' two search boxes, then fills the combos. When shown, it sets the default date range, reads the
' filter type from the database to decide whether the product frames appear, and hides some grid
' columns depending on the view name. A helper runs the product load on a background thread while
' a wait form is shown.
Imports Utilidades
Imports ConfRegional

Partial Public Class frmAltaTarifa
  Inherits System.Windows.Forms.Form

  Private Sub frmAltaTarifa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    ' Keys are suppressed by default and only unhandled keys are let through, so F2 and F7 do not
    ' reach the focused control.
    e.SuppressKeyPress = True

    Select Case e.KeyValue
      Case Keys.F2
        ct_buscar_n.Focus()

      Case Keys.F7
        ct_buscar_c.Focus()

      Case Else
        e.SuppressKeyPress = False
    End Select
  End Sub

  Private Sub frmAltaTarifa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' Without KeyPreview the form would not see keys pressed inside child controls.
    Me.KeyPreview = True
    AddHandler Me.KeyDown, AddressOf frmAltaTarifa_KeyDown

    CargarCombos()

  End Sub

  Private Sub CargarProductosConEspera()
    ' Places the wait form at half the height of frProductos and gives it the same size.
    Dim pos As New Point(0, frProductos.Height / 2)
    Dim t As New Size(frProductos.Width, frProductos.Height)
    Dim frmE As frmEspera
    Dim vivo As Boolean

    mThreadCarga = New Threading.Thread(AddressOf Me.CargarProductosGrid)
    mThreadCarga.Start()

    frmE = New frmEspera(gConexion, pos, t, gControlColore, g_tamañoT, gIdiomas, True)
    frmE.Show()

    vivo = False
    ' DoEvents keeps the UI responsive while polling the thread, and the wait form closes once the
    ' thread has ended.
    Do
      vivo = mThreadCarga.IsAlive
      System.Windows.Forms.Application.DoEvents()

      If vivo = False Then
        frmE.Cerrar()
      End If
    Loop While vivo

  End Sub

  Private Sub frmAltaTarifa_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    dtpDesde.Value = Date.Now
    dtpHasta.Value = Date.Now.AddDays(18)
    dtpDesdeAux.Value = dtpDesde.Value
    dtpHastaAux.Value = dtpHasta.Value
    frNuevoProducto.Top = Label14.Top
    frNuevoProducto.Left = gridSeleccionados.Left

    Dim dr = gConexionBD.ConsultaBD_DataTableReader(Comunes.sqlInsertFiltro)

    If dr.Read Then
      ' A null TipoFiltro becomes 0, which leaves the product frames hidden.
      TipoFiltro = IIf(IsDBNull(dr("TipoFiltro")), 0, dr("TipoFiltro"))
    End If

    'clientefinal  Or Prov Or Marca 
    If TipoFiltro > 0 Then
      ocultarColumnas()
      frHijo.Visible = True
      frProductos.Visible = True

    End If


    If NombreVista.Contains("listClientes") Or
      NombreVista.Contains("clieConsumi") Or
      NombreVista.Contains("VistaProductosCarritoEstandar") Or
      NombreVista.Contains("VistaProductosCarrito'") Then
      gridProductos.Columns("EanIndispensable").Visible = False
      gridProductos.Columns("Marca").Visible = False
      gridSeleccionados.Columns("codClienteHijo").Visible = False
      gridSeleccionados.Columns("codClientePadre").Visible = False
    End If

    CargarCategorias()
    CargarVariantes()
    Zoom(Frame4)

  End Sub

End Class
