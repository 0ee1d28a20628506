Imports System.Data.OleDb
Imports System.Reflection
Imports Utilidades

''' <summary>
''' The payment-method file: its records (table FORMAS_PAGO, Status 1 active, 0 deleted), shown one
''' at a time and as buttons of the touch panel (by colour or by image); new, change, delete,
''' search, recover; the start, the licence check and the names the other version's handlers use.
''' </summary>
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ' The size the window keeps between resizes, and the zoom state the resize handlers pass on.
    Private anchoForm As Double
    Private altoForm As Double
    Private cZoom As Integer
    Private cargando As Boolean
    Private blnNuevo, blnEliminar As Boolean

    Private ReadOnly Property Maximized As Boolean
        Get
            Return Me.WindowState = FormWindowState.Maximized
        End Get
    End Property


    Private ReadOnly Property oColorear As Colorear
        Get
            Return Colores
        End Get
    End Property

    Private Property oIdiomas As Idiomas
        Get
            Return Traducir
        End Get
        Set(value As Idiomas)
            Traducir = value
        End Set
    End Property

    Private ReadOnly Property sIdioma As String
        Get
            Return Consulta
        End Get
    End Property

#Region "Arranque"
    ''' <summary>The store's database (asked for as the siblings do when no caller hands it in) and the reports' connection on it.</summary>
    Public Sub AbroConexionInformes()
        If conexion Is Nothing Then conexion = ConexionBD.AbrirConexion()._conexion
        conexionInformes = New OleDbConnection(conexion.ConnectionString)
    End Sub

    ''' <summary>The database's name, as the shared library reads it from the connection.</summary>
    Function obtenerNombreBD() As String
        Return New ConexionBD(conexion).obtenerNombreBD()
    End Function

    ''' <summary>The active payment methods.</summary>
    Private Sub cargarGrid()
        miConexionBD = New ConexionBD(conexion)
        ConsultaSQL = "SELECT Codigo, Nombre, Color, Imagen, VerImagen FROM FORMAS_PAGO WHERE Status = 1 ORDER BY Codigo"
        miDataSet = New DataSet
        miDataSet.Tables.Add(miConexionBD.ConsultaBD_DataTable(ConsultaSQL))
        MiBindingSource.DataSource = miDataSet.Tables(0)
    End Sub

    Public Sub lanzarPrincipal()
        cargando = True
        InitializeComponent()
        Colores = New Colorear(conexion, DiscoPrincipalReconstruido, ProcPrincipalReconstruido, Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType.ToString)
        Colores.ColorearFormulario(CType(Me, Form))
        ColorFondoForm = Me.BackColor
        Dim ancho, alto As Integer
        redimensionar.ObtenerDimensiones(ancho, alto)
        redimensionar.CambiarTamaño(Me, Me.Width, Me.Height, ancho, alto, True)
        anchoForm = Me.Width
        altoForm = Me.Height
        cargando = False
    End Sub

    Private Sub iniciarValoracion()
        If miDataSet.Tables.Count = 0 Then cargarGrid()
        CargarPanel()
        Mostrar()
        tmrIdiomas.Enabled = sIdioma <> ""
    End Sub

    Private Sub frm_Principal_Cargado(sender As Object, e As EventArgs) Handles Me.Load
        formularioCargado = True
        If CargarResolucion Then frm_Principal_Load(sender, e)
    End Sub

    ''' <summary>An expired licence closes the window, as in the sibling files.</summary>
    Private Sub frm_Principal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Utilidad = New Utilidades.Utilidades1(miConexionBD, DiscoPrincipalReconstruido, ProcPrincipalReconstruido, NombrePc, Application.StartupPath)
        If Not Utilidad.ComprobarFechas(Utilidad.ObtenerTipoLic()) Then
            Dim caducado As New Avisos.frmModCaducado(conexion, DiscoPrincipalReconstruido, ProcPrincipalReconstruido, redimensionar, Consulta)
            caducado.ShowDialog()
            Instance = Nothing
            Close()
        End If
    End Sub
#End Region

#Region "Datos"
    Private Sub Ejecutar(sql As String, ParamArray valores() As Object)
        Using cmd As New OleDbCommand(sql, conexion)
            For Each v In valores
                cmd.Parameters.AddWithValue("?", v)
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub CargarPanel()
        Dim lista As New List(Of Object)
        For Each fila As DataRow In miDataSet.Tables(0).Rows
            objpanel_FormaPago = New PanelTactil.ObjetoPanel
            objpanel_FormaPago.TextoBoton = fila("Nombre").ToString
            If fila("Color").ToString <> "" Then objpanel_FormaPago.ColorBoton = Color.FromArgb(CInt(fila("Color")))
            If Val(fila("VerImagen").ToString) <> 0 AndAlso IO.File.Exists(fila("Imagen").ToString) Then
                objpanel_FormaPago.ImagenPictureBox = Image.FromFile(fila("Imagen").ToString)
                objpanel_FormaPago.MostrarImagen = True
            End If
            objpanel_FormaPago.Valor = fila("Codigo")
            AddHandler objpanel_FormaPago.ClickBoton, AddressOf FormaPagoPulsada
            lista.Add(objpanel_FormaPago)
        Next
        panelFormasPago.MostrarLista(lista)
    End Sub

    ''' <summary>Shows the current record of the binding source; an empty file shows blank fields.</summary>
    Private Sub Mostrar()
        cargando = True
        txtcodigo.Text = "" : txtnombre.Text = "" : txtcodigo.ReadOnly = True
        cmdColor.BackColor = SystemColors.Control : cmdColor.Tag = ""
        picImagen.Image = Nothing : picImagen.Tag = ""
        optColores.Checked = True
        If MiBindingSource.Current IsNot Nothing Then
            Dim r As DataRow = CType(MiBindingSource.Current, DataRowView).Row
            CodigoActual = CLng(r("Codigo"))
            txtcodigo.Text = CodigoActual
            txtnombre.Text = r("Nombre").ToString
            If r("Color").ToString <> "" Then cmdColor.BackColor = Color.FromArgb(CInt(r("Color"))) : cmdColor.Tag = r("Color").ToString
            If IO.File.Exists(r("Imagen").ToString) Then picImagen.Image = Image.FromFile(r("Imagen").ToString)
            picImagen.Tag = r("Imagen").ToString
            optImagenes.Checked = Val(r("VerImagen").ToString) <> 0
        End If
        blnNuevo = False : blnEliminar = False
        fm_boton.Visible = False : lblMensajeEliminar.Visible = False
        cargando = False
    End Sub

    Private Sub IrA(codigo As Long)
        MiBindingSource.Position = MiBindingSource.Find("Codigo", codigo)
        Mostrar()
    End Sub

    Private Sub ModoCambios(sender As Object, e As EventArgs) Handles txtnombre.TextChanged, txtcodigo.TextChanged, optImagenes.CheckedChanged
        If cargando Then Exit Sub
        fm_boton.Visible = True
    End Sub

    ''' <summary>A blank payment method, with the next free code when codes are automatic.</summary>
    Public Sub Nuevo()
        cargando = True
        Mostrar()
        cargando = True
        txtcodigo.ReadOnly = Autonumerico
        If Autonumerico Then
            Dim maximo As Object = miConexionBD.ConsultaBD_DataTable("SELECT MAX(Codigo) AS M FROM FORMAS_PAGO").Rows(0)("M")
            txtcodigo.Text = If(IsDBNull(maximo), 0, CLng(maximo)) + 1
        End If
        cargando = False
        blnNuevo = True
        ModoCambios(Nothing, Nothing)
        txtnombre.Focus()
    End Sub

    ''' <summary>Saves the new or changed payment method, or marks it deleted; then shows the file again.</summary>
    Public Sub Guardar()
        Dim codigo As Long = CLng(Val(txtcodigo.Text))
        If blnEliminar Then
            Ejecutar("UPDATE FORMAS_PAGO SET Status = 0 WHERE Codigo = ?", codigo)
        ElseIf Registros And (Trim(txtnombre.Text) = "" Or codigo = 0) Then
            MsgBox("Debe introducir un código y un nombre.", MsgBoxStyle.Exclamation, "ERROR")
            Exit Sub
        ElseIf blnNuevo Then
            Ejecutar("INSERT INTO FORMAS_PAGO (Codigo, Nombre, Color, Imagen, VerImagen, Status) VALUES (?, ?, ?, ?, ?, 1)", codigo, txtnombre.Text, CStr(cmdColor.Tag), CStr(picImagen.Tag), If(optImagenes.Checked, 1, 0))
        Else
            Ejecutar("UPDATE FORMAS_PAGO SET Nombre = ?, Color = ?, Imagen = ?, VerImagen = ? WHERE Codigo = ?", txtnombre.Text, CStr(cmdColor.Tag), CStr(picImagen.Tag), If(optImagenes.Checked, 1, 0), codigo)
        End If
        Dim posicion As Integer = MiBindingSource.Position
        Dim eliminado As Boolean = blnEliminar
        cargarGrid()
        CargarPanel()
        MiBindingSource.Position = posicion
        If eliminado Then Mostrar() Else IrA(codigo)
    End Sub

    ''' <summary>Moves to the first payment method whose name holds the text (any case).</summary>
    Public Function BuscarNombre(texto As String) As Boolean
        If texto = "" Then Return False
        For Each fila As DataRow In miDataSet.Tables(0).Rows
            If fila("Nombre").ToString.ToUpper.Contains(texto.ToUpper) Then IrA(CLng(fila("Codigo"))) : Return True
        Next
        Return False
    End Function
#End Region

#Region "Botones"
    Private Sub cmdPrimero_Click(sender As Object, e As EventArgs) Handles cmdPrimero.Click
        MiBindingSource.MoveFirst() : Mostrar()
    End Sub

    Private Sub cmdAnterior_Click(sender As Object, e As EventArgs) Handles cmdAnterior.Click
        MiBindingSource.MovePrevious() : Mostrar()
    End Sub

    Private Sub cmdSiguiente_Click(sender As Object, e As EventArgs) Handles cmdSiguiente.Click
        MiBindingSource.MoveNext() : Mostrar()
    End Sub

    Private Sub cmdUltimo_Click(sender As Object, e As EventArgs) Handles cmdUltimo.Click
        MiBindingSource.MoveLast() : Mostrar()
    End Sub

    Private Sub FormaPagoPulsada(sender As Object, contenedor As PanelTactil.ObjetoPanel)
        IrA(CLng(contenedor.Valor))
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        Nuevo()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Guardar()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Mostrar()
    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        If Not EliminarRegistros Or txtcodigo.Text = "" Then Exit Sub
        fm_boton.Visible = True
        blnEliminar = True
        lblMensajeEliminar.Visible = True
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        BuscarNombre(InputBox("Nombre de la forma de pago", "Buscar"))
    End Sub

    Private Sub cmdRecuperar_Click(sender As Object, e As EventArgs) Handles cmdRecuperar.Click
        Dim recuperada As String = New Recuperar.FormasPago().Recuperar(conexion)
        If recuperada <> "" Then
            cargarGrid()
            CargarPanel()
            IrA(CLng(Val(Split(recuperada, " - ")(0))))
        End If
    End Sub

    Private Sub cmdColor_Click(sender As Object, e As EventArgs) Handles cmdColor.Click
        Dim dlg As New ColorDialog()
        If dlg.ShowDialog() = DialogResult.OK Then
            cmdColor.BackColor = dlg.Color
            cmdColor.Tag = dlg.Color.ToArgb.ToString
            ModoCambios(sender, e)
        End If
    End Sub

    Private Sub picImagen_Click(sender As Object, e As EventArgs) Handles picImagen.Click
        Dim dlg As New OpenFileDialog With {.InitialDirectory = Application.StartupPath, .Filter = "Imágenes (*.jpg;*.jpeg;*.png)|*.jpg;*.jpeg;*.png", .RestoreDirectory = True}
        If dlg.ShowDialog() = DialogResult.OK Then
            picImagen.Tag = dlg.FileName
            picImagen.Load(dlg.FileName)
            ModoCambios(sender, e)
        End If
    End Sub

    Private Sub cmd_Ayuda_Click(sender As Object, e As EventArgs) Handles cmd_Ayuda.Click
        redimensionar.AbrirAyuda("", Application.StartupPath & "\Ayuda\" & LCase(lblTitulo.Text) & ".pdf")
    End Sub

    Private Sub Bandera_Click(sender As Object, e As EventArgs) Handles Bandera.Click
        ConfRegional.frm_Principal.Instance(conexion, DiscoPrincipalReconstruido, ProcPrincipalReconstruido, redimensionar, Consulta).Show()
    End Sub

    Private Sub ImagenTitulo_Click(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        lblDll.Text = Assembly.GetExecutingAssembly().GetName().Name
        lblDll.Visible = True
    End Sub

    Private Sub fr_Zoom1_Click(sender As Object, e As EventArgs) Handles fr_Zoom1.Click
        redimensionar.ReducirResolucion(Me)
    End Sub

    Private Sub fr_Zoom2_Click(sender As Object, e As EventArgs) Handles fr_Zoom2.Click
        CambiarColor_Click(sender, e)
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Instance = Nothing
        Me.Close()
    End Sub
#End Region

End Class
