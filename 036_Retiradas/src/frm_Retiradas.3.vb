Imports System.Data.OleDb

''' <summary>
''' Taking cash out of the drawer: the employee picks his name on the touch panel and types his password, the drawer's
''' totals are shown, and the amount entered is confirmed. Its sibling windows: 019's
''' frm_Incidencias, 011's employee panel, 009's regional settings behind the flag.
''' </summary>
Partial Public Class frm_Retiradas
    Inherits System.Windows.Forms.Form

    ''' <summary>The name of the data file the window was opened on, upper case (as 019's).</summary>
    Public Function obtenerNombreBD() As String
        Dim nombre As String = Split(System.IO.Path.GetFileName(cnConexion.DataSource), "/", -1, CompareMethod.Text)(0)
        If LCase(cnConexion.ConnectionString).Contains("sellerix") Or LCase(cnConexion.ConnectionString).Contains("demo") Then nombre = cnConexion.Database
        Return UCase(nombre)
    End Function

    ''' <summary>Builds the window, colours, sizes and translates it (as 019's), with the data the totals read.</summary>
    Sub lanzarPrincipal()
        InitializeComponent()
        ConexionBD = oConexionBD
        Moneda = "EUR" : ModeloImporte = "E1" : ModeloFecha = "yyyy-MM-dd" : Paises = 2
        oColorear = New Utilidades.Colorear(cnConexion, strDisco, strProc, Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & Me.GetType.ToString)
        oColorear.ColorearFormulario(Me)
        Dim ancho As Integer, alto As Integer
        oRedimensionar.ObtenerDimensiones(ancho, alto)
        oRedimensionar.CambiarTamaño(Me, Me.Width, Me.Height, ancho, alto, False)
        TraducirFormulario()
        GroupBox1.Enabled = False
    End Sub

    Private Sub TraducirFormulario()
        If strIdiomaTrad <> "esp" Then
            oIdiomas = New Utilidades.Idiomas
            oIdiomas.TraducirFormulario(cnConexion, Me)
        End If
    End Sub

    ''' <summary>
    ''' The sales day of this terminal (as 023's Venta.AsignarDiaVenta): today, or tomorrow once its shift has closed
    ''' when the shift opens and closes on the same day.
    ''' </summary>
    Private Function AsignarDiaVenta() As Date
        Dim apertura As Integer = 0, cierre As Integer = 0
        Dim fecha As Date = Date.Now
        Dim dr As DataTableReader = ConexionBD.ConsultaBD_DataTableReader("SELECT * FROM CierresCajaTurnos WHERE idTurno = '" & Replace(strIdentificadorPC, "'", "''") & "'")
        If dr.Read Then
            If Not IsDBNull(dr("fechaHoraApertura")) Then apertura = CDate(dr("fechaHoraApertura")).Hour
            If Not IsDBNull(dr("fechaHoraCierre")) Then cierre = CDate(dr("fechaHoraCierre")).Hour
        End If
        dr.Close()
        If apertura < cierre AndAlso Date.Now.Hour > cierre Then fecha = fecha.AddDays(1)
        Return fecha
    End Function

#Region "Empleado"

    ''' <summary>One button a working employee on the touch panel.</summary>
    Private Sub frm_Retiradas_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim lista As New List(Of Object)
        Dim dr As DataTableReader = oConexionBD.ConsultaBD_DataTableReader("SELECT Codigo, Nombre, apellidos, Clave FROM EMPLEADOS WHERE Status = 1 ORDER BY Nombre, apellidos")
        While dr.Read
            objPanel_Empleado = New PanelTactil.ObjetoPanel With {.TextoLabel = dr("Nombre") & " " & dr("apellidos"), .Valor = {dr("Codigo"), dr("Clave")}}
            AddHandler objPanel_Empleado.ClickBoton, AddressOf SeleccionarEmpleado
            lista.Add(objPanel_Empleado)
        End While
        panelEmpleados.MostrarLista(lista)
    End Sub

    Private Sub SeleccionarEmpleado(sender As Object, contenedor As PanelTactil.ObjetoPanel)
        lngIdEmpleado = contenedor.Valor(0)
        strClave = contenedor.Valor(1).ToString
        strUsuario = contenedor.TextoLabel
        lblNomUsuario.Text = strUsuario
        txtClave.Text = ""
        txtClave.Focus()
    End Sub

    ''' <summary>With the right password the withdrawal side opens and shows the drawer's totals.</summary>
    Private Sub cmdAceptarEmpleado_Click(sender As Object, e As EventArgs) Handles cmdAceptarEmpleado.Click
        If lngIdEmpleado = 0 OrElse txtClave.Text <> strClave Then
            txtClave.Text = ""
            txtClave.Focus()
            Return
        End If
        intModo = 1
        GroupBox1.Enabled = True
        GroupBox2.Enabled = False
        MostrarTotales()
    End Sub

    Private Sub cmdCancelarEmpleado_Click(sender As Object, e As EventArgs) Handles cmdCancelarEmpleado.Click
        lngIdEmpleado = 0 : strUsuario = "" : strClave = ""
        lblNomUsuario.Text = "" : txtClave.Text = ""
    End Sub

#End Region

#Region "Retirada"

    ''' <summary>The cash in the drawer for the sales day is what can be taken out.</summary>
    Private Sub MostrarTotales()
        dblTotal = ObtenerEfectivo()
        dblPuedeRetirar = dblTotal
        lblTotal3.Text = FormatNumber(dblTotal, Paises)
        lblRetirado.Text = FormatNumber(dblRetirado, Paises)
        lblPuedeRetirar.Text = FormatNumber(dblPuedeRetirar, Paises)
    End Sub

    ''' <summary>
    ''' An amount above zero and within what can be taken out is written to the drawer's control as a withdrawal (a
    ''' payment out of the drawer, signed as such) and the totals are read again.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        dblImporte = Val(Replace(txtImporte.Text, ",", "."))
        If intModo <> 1 OrElse dblImporte <= 0 OrElse dblImporte > dblPuedeRetirar Then
            txtImporte.SelectAll()
            txtImporte.Focus()
            Return
        End If
        Using cmd As New OleDbCommand("INSERT INTO " & CajonSastre.cDI.ControlCajas & " (Tipo_Operacion_Ctrl_Caja, Moneda_Ctrl_Caja, Cobro_CtrlCaja, Fecha_CtrlCaja, Cargo_CtrlCaja, Cobros, Pagos) VALUES (?, ?, 0, ?, ?, 0, ?)", cnConexion)
            cmd.Parameters.AddWithValue("?", CajonSastre.cWHERE.FiltroTipoOperacionCtrlCaja.Retiradas)
            cmd.Parameters.AddWithValue("?", Moneda)
            cmd.Parameters.AddWithValue("?", Format(AsignarDiaVenta(), ModeloFecha))
            cmd.Parameters.AddWithValue("?", strUsuario)
            cmd.Parameters.AddWithValue("?", -dblImporte)
            cmd.ExecuteNonQuery()
        End Using
        dblRetirado += dblImporte
        txtImporte.Text = ""
        MostrarTotales()
    End Sub

    Private Sub txtImporte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte.KeyPress
        e.KeyChar = New Utilidades.Comprobaciones().textoNumerico(e.KeyChar, sender, Paises)
    End Sub

    Private Sub txtClave_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtClave.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then cmdAceptarEmpleado.PerformClick()
    End Sub

#End Region

#Region "Cabecera"

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        m_instancia = Nothing
        Me.Close()
    End Sub

    Private Sub fr_Zoom1_Click(sender As Object, e As EventArgs) Handles fr_Zoom1.Click
        oRedimensionar.ReducirResolucion(Me)
    End Sub

    ''' <summary>Each click moves to the next colour scheme.</summary>
    Private Sub fr_Zoom2_Click(sender As Object, e As EventArgs) Handles fr_Zoom2.Click
        oColorear.AumentarIndicecol()
        oColorear.ColorearFormulario(Me)
    End Sub

    ''' <summary>Opens the language list; the timer folds it again.</summary>
    Private Sub fr_Zoom3_Click(sender As Object, e As EventArgs) Handles fr_Zoom3.Click
        Frame4.Height = lbIdiomas.Top + lbIdiomas.Height
        tmrIdiomas.Interval = 1500
        tmrIdiomas.Enabled = True
    End Sub

    Private Sub tmrIdiomas_Tick(sender As Object, e As EventArgs) Handles tmrIdiomas.Tick
        tmrIdiomas.Enabled = False
        Frame4.Height = lbIdiomas.Top - 2
    End Sub

    ''' <summary>The language picked translates the window.</summary>
    Private Sub lbIdiomas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbIdiomas.SelectedIndexChanged
        strIdiomaTrad = lbIdiomas.SelectedItem.ToString
        TraducirFormulario()
        Frame4.Height = lbIdiomas.Top - 2
    End Sub

    Private Sub Zoom_MouseMove(sender As Object, e As MouseEventArgs) Handles fr_Zoom1.MouseMove, fr_Zoom2.MouseMove, fr_Zoom3.MouseMove, fr_Zoom4.MouseMove, Bandera.MouseMove
        InfoDe(sender).Visible = True
    End Sub

    Private Sub Zoom_MouseLeave(sender As Object, e As EventArgs) Handles fr_Zoom1.MouseLeave, fr_Zoom2.MouseLeave, fr_Zoom3.MouseLeave, fr_Zoom4.MouseLeave, Bandera.MouseLeave
        InfoDe(sender).Visible = False
    End Sub

    Private Function InfoDe(boton As Object) As Label
        If boton Is Bandera Then Return lblInfo_bandera
        Return {LblInfo_Zoom1, LblInfo_Zoom2, LblInfo_Zoom3, LblInfo_Zoom4}(CInt(Strings.Right(boton.Name, 1)) - 1)
    End Function

    ''' <summary>The regional settings (009).</summary>
    Private Sub Bandera_Click(sender As Object, e As EventArgs) Handles Bandera.Click
        Dim conf As New ConfRegional.frm_Principal(cnConexion, strDisco, strProc, oRedimensionar, strIdiomaTrad)
        conf.Show()
    End Sub

    ''' <summary>The program's name under the title.</summary>
    Private Sub ImagenTitulo_Click(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        lblDll.Text = Reflection.Assembly.GetExecutingAssembly().GetName().Name
        lblDll.Visible = True
    End Sub

#End Region

End Class
