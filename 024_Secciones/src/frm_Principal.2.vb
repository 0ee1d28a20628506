Imports System.Data.OleDb
Imports System.Reflection
Imports Utilidades

''' <summary>
''' The section file: its records (table Secciones, Status 1 active, 0 deleted), shown one at a
''' time and as buttons of the touch panel; new, change, delete, search, recover, colour, position.
''' </summary>
Partial Public Class frm_Principal
    Inherits Form

    Private cargando As Boolean
    Private blnEliminar As Boolean

#Region "Arranque"
    ''' <summary>The store's database (asked for as the siblings do when no caller hands it in) and the reports' connection on it.</summary>
    Public Sub AbroConexionInformes()
        If conexion Is Nothing Then conexion = ConexionBD.AbrirConexion()._conexion
        connect = New OleDbConnection(conexion.ConnectionString)
        connect.Open()
    End Sub

    Private Sub cerrarconexion()
        connect.Close()
    End Sub

    ''' <summary>The database's name, as the shared library reads it from the connection.</summary>
    Function obtenerNombreBD() As String
        Return New ConexionBD(conexion).obtenerNombreBD()
    End Function

    Public Sub lanzarPrincipal()
        cargando = True
        InitializeComponent()
        objcolores = New Colorear(conexion, strDisco, strProcesador, Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType.ToString)
        objcolores.ColorearFormulario(CType(Me, Form))
        Dim ancho, alto As Integer
        objTamaño_objetos.ObtenerDimensiones(ancho, alto)
        objTamaño_objetos.CambiarTamaño(Me, Me.Width, Me.Height, ancho, alto, True)
        dblAnchoForm = Me.Width
        dblAltoForm = Me.Height
        cargando = False
    End Sub

    Private Sub iniciacionObjetos()
        objCon = New ConexionBD(conexion)
        CargarSecciones()
        Mostrar(0)
    End Sub
#End Region

#Region "Datos"
    Private Function Ejecutar(sql As String, ParamArray valores() As Object) As Integer
        Using cmd As New OleDbCommand(sql, conexion)
            For Each v In valores
                cmd.Parameters.AddWithValue("?", v)
            Next
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>The active sections into dta and the touch panel.</summary>
    Private Sub CargarSecciones()
        dta = New DataSet
        dta.Tables.Add(objCon.ConsultaBD_DataTable("SELECT Codigo, Nombre, Color, Posicion FROM Secciones WHERE Status = 1 ORDER BY Codigo"))
        bindingSource.DataSource = dta.Tables(0)
        Dim lista As New List(Of Object)
        For Each fila As DataRow In dta.Tables(0).Rows
            objpanel_Seccion = New PanelTactil.ObjetoPanel
            objpanel_Seccion.TextoBoton = fila("Nombre").ToString
            If fila("Color").ToString <> "" Then objpanel_Seccion.ColorBoton = Color.FromArgb(CInt(fila("Color")))
            objpanel_Seccion.Valor = fila("Codigo")
            AddHandler objpanel_Seccion.ClickBoton, AddressOf SeccionPulsada
            lista.Add(objpanel_Seccion)
        Next
        panelSecciones.MostrarLista(lista)
    End Sub

    ''' <summary>Shows the row at fila (clamped); an empty file shows blank fields.</summary>
    Private Sub Mostrar(fila As Integer)
        cargando = True
        Dim tabla As DataTable = dta.Tables(0)
        intFila = Math.Max(0, Math.Min(fila, tabla.Rows.Count - 1))
        txtcodigo.Text = "" : txtnombre.Text = "" : lblPos.Text = "0"
        colorElegido = Color.Empty : cmdColor.BackColor = SystemColors.Control
        If tabla.Rows.Count > 0 Then
            Dim r As DataRow = tabla.Rows(intFila)
            intCodigo = CLng(r("Codigo"))
            txtcodigo.Text = intCodigo
            txtnombre.Text = r("Nombre").ToString
            lblPos.Text = Val(r("Posicion").ToString)
            If r("Color").ToString <> "" Then colorElegido = Color.FromArgb(CInt(r("Color"))) : cmdColor.BackColor = colorElegido
        End If
        blnNuevo = False : blnEditado = False : blnEliminar = False
        fm_boton.Visible = False : lblMensajeEliminar.Visible = False
        cargando = False
    End Sub

    Private Sub IrA(codigo As Long)
        For i As Integer = 0 To dta.Tables(0).Rows.Count - 1
            If CLng(dta.Tables(0).Rows(i)("Codigo")) = codigo Then Mostrar(i) : Exit Sub
        Next
    End Sub

    Private Sub ModoCambios()
        If cargando Then Exit Sub
        blnEditado = True
        fm_boton.Visible = True
    End Sub

    ''' <summary>A blank section with the next free code.</summary>
    Public Sub Nuevo()
        cargando = True
        Dim maximo As Object = objCon.ConsultaBD_DataTable("SELECT MAX(Codigo) AS M FROM Secciones").Rows(0)("M")
        lonCodigoMaximo = If(IsDBNull(maximo), 0, CLng(maximo))
        txtcodigo.Text = lonCodigoMaximo + 1
        txtnombre.Text = "" : lblPos.Text = "0"
        colorElegido = Color.Empty : cmdColor.BackColor = SystemColors.Control
        cargando = False
        blnNuevo = True : blnEliminar = False : lblMensajeEliminar.Visible = False
        ModoCambios()
        txtnombre.Focus()
    End Sub

    ''' <summary>Saves the new or changed section, or marks it deleted; then shows the file again.</summary>
    Public Sub Guardar()
        Dim codigo As Long = CLng(Val(txtcodigo.Text))
        Dim color As String = If(colorElegido.IsEmpty, "", colorElegido.ToArgb.ToString)
        If blnEliminar Then
            Ejecutar("UPDATE Secciones SET Status = 0 WHERE Codigo = ?", codigo)
        ElseIf Trim(txtnombre.Text) = "" Then
            MsgBox("Debe introducir un valor para 'Nombre'.", MsgBoxStyle.Exclamation, "ERROR")
            txtnombre.Focus()
            Exit Sub
        ElseIf blnNuevo Then
            Ejecutar("INSERT INTO Secciones (Codigo, Nombre, Color, Posicion, Status) VALUES (?, ?, ?, ?, 1)", codigo, txtnombre.Text, color, CLng(Val(lblPos.Text)))
        Else
            Ejecutar("UPDATE Secciones SET Nombre = ?, Color = ?, Posicion = ? WHERE Codigo = ?", txtnombre.Text, color, CLng(Val(lblPos.Text)), codigo)
        End If
        Dim fila As Integer = intFila
        CargarSecciones()
        Mostrar(fila)
        If Not blnEliminar Then IrA(codigo)
    End Sub

    ''' <summary>Moves to the first section whose name holds the text (any case).</summary>
    Public Function BuscarNombre(texto As String) As Boolean
        If texto = "" Then Return False
        For i As Integer = 0 To dta.Tables(0).Rows.Count - 1
            If dta.Tables(0).Rows(i)("Nombre").ToString.ToUpper.Contains(texto.ToUpper) Then Mostrar(i) : Return True
        Next
        Return False
    End Function
#End Region

#Region "Botones"
    Private Sub cmdPrimero_Click(sender As Object, e As EventArgs) Handles cmdPrimero.Click
        Mostrar(0)
    End Sub

    Private Sub cmdAnterior_Click(sender As Object, e As EventArgs) Handles cmdAnterior.Click
        Mostrar(intFila - 1)
    End Sub

    Private Sub cmdSiguiente_Click(sender As Object, e As EventArgs) Handles cmdSiguiente.Click
        Mostrar(intFila + 1)
    End Sub

    Private Sub cmdUltimo_Click(sender As Object, e As EventArgs) Handles cmdUltimo.Click
        Mostrar(dta.Tables(0).Rows.Count - 1)
    End Sub

    Private Sub SeccionPulsada(sender As Object, contenedor As PanelTactil.ObjetoPanel)
        IrA(CLng(contenedor.Valor))
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        Nuevo()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Guardar()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Mostrar(intFila)
    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        If txtcodigo.Text = "" Then Exit Sub
        ModoCambios()
        blnEliminar = True
        lblMensajeEliminar.Visible = True
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        strBuscar = InputBox("Nombre de la sección", "Buscar", strBuscar)
        BuscarNombre(strBuscar)
    End Sub

    Private Sub cmdRecuperar_Click(sender As Object, e As EventArgs) Handles cmdRecuperar.Click
        strRestaurar = New Recuperar.Secciones().Recuperar(conexion)
        If strRestaurar <> "" Then
            lonRestaurar = CLng(Val(Split(strRestaurar, " - ")(0)))
            CargarSecciones()
            IrA(lonRestaurar)
        End If
    End Sub

    Private Sub txtnombre_TextChanged(sender As Object, e As EventArgs) Handles txtnombre.TextChanged
        ModoCambios()
    End Sub

    Private Sub cmdColor_Click(sender As Object, e As EventArgs) Handles cmdColor.Click
        Dim dlg As New ColorDialog()
        If dlg.ShowDialog() = DialogResult.OK Then
            colorElegido = dlg.Color
            cmdColor.BackColor = colorElegido
            ModoCambios()
        End If
    End Sub

    Private Sub bt_botonSig_Click(sender As Object, e As EventArgs) Handles bt_botonSig.Click
        lblPos.Text = Val(lblPos.Text) + 1
        ModoCambios()
    End Sub

    Private Sub bt_botonAnt_Click(sender As Object, e As EventArgs) Handles bt_botonAnt.Click
        If Val(lblPos.Text) > 0 Then lblPos.Text = Val(lblPos.Text) - 1 : ModoCambios()
    End Sub

    Private Sub cmd_Ayuda_Click(sender As Object, e As EventArgs) Handles cmd_Ayuda.Click
        objTamaño_objetos.AbrirAyuda("", Application.StartupPath & "\Ayuda\" & LCase(lblTitulo.Text) & ".pdf")
    End Sub

    Private Sub Bandera_Click(sender As Object, e As EventArgs) Handles Bandera.Click
        ConfRegional.frm_Principal.Instance(conexion, strDisco, strProcesador, objTamaño_objetos, strIdiomaDefecto).Show()
    End Sub

    Private Sub Bandera_MouseMove(sender As Object, e As MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = True
    End Sub

    Private Sub Bandera_MouseLeave(sender As Object, e As EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = False
    End Sub

    Private Sub ImagenTitulo_Click(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        lblDll.Text = Assembly.GetExecutingAssembly().GetName().Name
        lblDll.Visible = True
    End Sub

    Private Sub fr_Zoom1_Click(sender As Object, e As EventArgs) Handles fr_Zoom1.Click
        objTamaño_objetos.ReducirResolucion(Me)
    End Sub

    Private Sub fr_Zoom2_Click(sender As Object, e As EventArgs) Handles fr_Zoom2.Click
        objcolores.AumentarIndicecol()
        objcolores.ColorearFormulario(Me)
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        instanciaOpciones = Nothing
        Me.Close()
    End Sub

    ''' <summary>Only maximizing, and restoring from it, are rescaled, from the size last kept.</summary>
    Private Sub frm_Principal_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If cargando OrElse objTamaño_objetos Is Nothing Then Exit Sub
        Static lastState As FormWindowState = FormWindowState.Normal
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then
            Dim W As Double = Me.Width, h As Double = Me.Height
            Me.Width = dblAnchoForm
            Me.Height = dblAltoForm
            objTamaño_objetos.CambiarTamaño(Me, dblAnchoForm, dblAltoForm, W, h, True)
            dblAnchoForm = Me.Width
            dblAltoForm = Me.Height
        End If
    End Sub
#End Region

End Class
