Imports System.Data.OleDb
Imports Utilidades

''' <summary>
''' The employees' observations: an employee picks his name and types his password; then he sees his observations
''' between two dates, writes a new one, or (director) opens his permissions.
''' </summary>
Partial Public Class frmEmpleados

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SessionData.cd.ColorearFormulario(Me)
        For Each tecla As Button In Panel_teclado.Controls
            If tecla.Text.Length = 1 Then AddHandler tecla.Click, AddressOf Tecla_Click
        Next
        AddHandler txtObservaciones.GotFocus, Sub() _pendingTextBox = txtObservaciones
        AddHandler txtClaveEmpleado.GotFocus, Sub() _pendingTextBox = txtClaveEmpleado
        _pendingTextBox = txtClaveEmpleado
        cldDesde.Value = Date.Today.AddMonths(-1)
    End Sub

    Private Sub panelEmpleados_Load(sender As Object, e As EventArgs) Handles panelEmpleados.Load
        panelEmpleados.MostrarLista(ListaEmpleados(AddressOf SeleccionarEmpleado))
    End Sub

    Private Sub SeleccionarEmpleado(sender As Object, contenedor As PanelTactil.ObjetoPanel)
        _selectedTag = contenedor.Valor
        Dim emp As Empleado = CType(_selectedTag, Empleado)
        _selectedCode = emp.codigo
        _currentEmployeeName = emp.nombre & " " & emp.apellidos
        lblEmpSeleccionado.Text = _currentEmployeeName
        lblNomCliente.Text = ""
        lb_Observaciones.DataSource = Nothing
        txtClaveEmpleado.Text = ""
        Label4.Text = ""
        txtClaveEmpleado.Focus()
    End Sub

    ''' <summary>The chosen employee has typed his password.</summary>
    Private Function Identificado() As Boolean
        If _selectedTag Is Nothing Then
            Label4.Text = "Seleccione su nombre."
        ElseIf txtClaveEmpleado.Text <> CType(_selectedTag, Empleado).contraseña Then
            Label4.Text = "La contraseña no es correcta."
        Else
            Label4.Text = ""
            Return True
        End If
        Return False
    End Function

    ''' <summary>The employee's observations between the two dates.</summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If Not Identificado() Then Exit Sub
        Dim dt As New DataTable
        Using da As New OleDbDataAdapter("SELECT Fecha, Hora, Observacion, numObservacion FROM ObservacionesEmpleados WHERE CodEmpleado = ? AND Fecha BETWEEN ? AND ? ORDER BY Fecha, Hora", SessionData.conexionComunes)
            da.SelectCommand.Parameters.AddWithValue("?", CLng(Val(_selectedCode)))
            da.SelectCommand.Parameters.AddWithValue("?", cldDesde.Value.Date)
            da.SelectCommand.Parameters.AddWithValue("?", cldHasta.Value.Date)
            da.Fill(dt)
        End Using
        lb_Observaciones.DataSource = dt
        lblNomCliente.Text = _currentEmployeeName
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Not Identificado() Then Exit Sub
        txtObservaciones.Text = ""
        frNuevaObs.Visible = True
        frNuevaObs.BringToFront()
        txtObservaciones.Focus()
    End Sub

    ''' <summary>Writes the new observation, numbered after the employee's last one.</summary>
    Private Sub cmdAceptarNuevo_Click(sender As Object, e As EventArgs) Handles cmdAceptarNuevo.Click
        If txtObservaciones.Text.Trim = "" Then Exit Sub
        Dim codigo As Long = CLng(Val(_selectedCode))
        Dim ultimo As Object
        Using cmd As New OleDbCommand("SELECT MAX(numObservacion) FROM ObservacionesEmpleados WHERE CodEmpleado = ?", SessionData.conexionComunes)
            cmd.Parameters.AddWithValue("?", codigo)
            ultimo = cmd.ExecuteScalar()
        End Using
        Dim ahora As Date = Date.Now
        Using cmd As New OleDbCommand("INSERT INTO ObservacionesEmpleados (CodEmpleado, numObservacion, Fecha, Hora, Observacion) VALUES (?, ?, ?, ?, ?)", SessionData.conexionComunes)
            cmd.Parameters.AddWithValue("?", codigo)
            cmd.Parameters.AddWithValue("?", If(IsDBNull(ultimo) OrElse ultimo Is Nothing, 0L, CLng(ultimo)) + 1)
            cmd.Parameters.AddWithValue("?", ahora.Date)
            cmd.Parameters.AddWithValue("?", ahora.ToString("HH:mm:ss"))
            cmd.Parameters.AddWithValue("?", txtObservaciones.Text)
            cmd.ExecuteNonQuery()
        End Using
        frNuevaObs.Visible = False
        If cldHasta.Value.Date < ahora.Date Then cldHasta.Value = ahora.Date
        Button8.PerformClick()
    End Sub

    Private Sub cmdCancelarNuevo_Click(sender As Object, e As EventArgs) Handles cmdCancelarNuevo.Click
        frNuevaObs.Visible = False
    End Sub

    ''' <summary>The chosen employee's permissions.</summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If Not Identificado() Then Exit Sub
        lblNomDirector.Text = _currentEmployeeName
        Using f As New frmPermisos(CType(_selectedTag, Empleado))
            f.ShowDialog()
        End Using
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs) Handles Button41.Click, Button47.Click, Button53.Click, Button55.Click
        If Escribir(_pendingTextBox, sender) Then Panel_teclado.Visible = False
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Close()
    End Sub

End Class
