Imports System.Data.OleDb
Imports Utilidades

''' <summary>
''' The time clock: the employee picks his name, types his password and clocks in or out; each clocking is a row of
''' Fichajes.
''' </summary>
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>Opened by a host: its connection, workstation, sizes and language go to SessionData.</summary>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String)
        MyBase.New()
        SessionData.conexionComunes = conexion
        SessionData.BD = New ConexionBD(conexion)
        SessionData.discoComunes = disco
        SessionData.procComunes = proc
        SessionData.tamaño = If(tamaño, New Redimensionar(conexion, disco, proc))
        SessionData.idiomaTraduccion = idiomaTrad
        SessionData.Inicializar()
        lanzarPrincipal()
    End Sub

    ''' <summary>The program's start: the shared data connection and this workstation (StartupPath\Equipo.mdb).</summary>
    Public Sub New()
        Me.New(ConexionBD.AbrirConexion()._conexion, Equipo()(0), Equipo()(1), Nothing, REGENTRADA)
    End Sub

    Private Shared Function Equipo() As String()
        Using cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Equipo.mdb")
            cn.Open()
            Dim dr As DataTableReader = New ConexionBD(cn).ConsultaBD_DataTableReader("SELECT ENTORNO, PROCESADOR FROM Equipo")
            If dr IsNot Nothing AndAlso dr.Read() Then Return {CStr(dr!ENTORNO), CStr(dr!PROCESADOR)}
        End Using
        Return {"", ""}
    End Function

    Private Sub lanzarPrincipal()
        _isLoading = True
        InitializeComponent()
        SessionData.cd = New Colorear(SessionData.fondo, SessionData.General, SessionData.contenedor, Reflection.Assembly.GetExecutingAssembly().GetName().Name & " - " & Me.GetType().ToString)
        SessionData.Redimensionador.ObtenerDimensiones(SessionData.Anchura_pantalla, SessionData.Altura_pantalla)
        SessionData.Redimensionador.CambiarTamaño(Me, Me.Width, Me.Height, SessionData.Anchura_pantalla, SessionData.Altura_pantalla, False)
        SessionData.AjustarFormulario(Me)
        SessionData.PonerIdioma(Frame4)
        For Each tecla As Button In Panel_teclado.Controls
            If tecla.Text.Length = 1 Then AddHandler tecla.Click, AddressOf Tecla_Click
        Next
        AddHandler Me.ResizeBegin, AddressOf SaveFormSize
        AddHandler Me.ResizeEnd, AddressOf ScaleFormToSavedSize
        AddHandler Me.Resize, AddressOf ScaleFormWhenMaximized
        _inputTextBox = txtClaveEmpleado
        _isKeyboardVisible = True
        _isLoading = False
    End Sub

    ''' <summary>One button a working employee (active, not deleted) in the touch panel.</summary>
    Private Sub panelEmpleados_Load(sender As Object, e As EventArgs) Handles panelEmpleados.Load
        panelEmpleados.MostrarLista(ListaEmpleados(AddressOf SeleccionarEmpleado))
    End Sub

    Private Sub SeleccionarEmpleado(sender As Object, contenedor As PanelTactil.ObjetoPanel)
        _selectedItem = contenedor.Valor
        Dim emp As Empleado = CType(_selectedItem, Empleado)
        _selectedCode = emp.codigo
        _isEmployeeSelected = True
        lblEmpSeleccionado.Text = emp.nombre & " " & emp.apellidos
        txtClaveEmpleado.Text = ""
        Label1.Text = ""
        txtClaveEmpleado.Focus()
    End Sub

    Private Sub bt_entrada_Click(sender As Object, e As EventArgs) Handles bt_entrada.Click
        Fichar("E")
    End Sub

    Private Sub bt_salida_Click(sender As Object, e As EventArgs) Handles bt_salida.Click
        Fichar("S")
    End Sub

    ''' <summary>Writes the clocking (E entry, S exit) of the chosen employee once his password is right.</summary>
    Private Sub Fichar(tipo As String)
        If Not _isEmployeeSelected Then
            Label1.Text = "Seleccione su nombre."
        ElseIf txtClaveEmpleado.Text <> CType(_selectedItem, Empleado).contraseña Then
            Label1.Text = "La contraseña no es correcta."
        Else
            Dim ahora As Date = Date.Now
            Using cmd As New OleDbCommand("INSERT INTO Fichajes (CodEmpleado, Fecha, Hora, Tipo) VALUES (?, ?, ?, ?)", SessionData.conexionComunes)
                cmd.Parameters.AddWithValue("?", CLng(Val(_selectedCode)))
                cmd.Parameters.AddWithValue("?", ahora.Date)
                cmd.Parameters.AddWithValue("?", ahora.ToString("HH:mm:ss"))
                cmd.Parameters.AddWithValue("?", tipo)
                cmd.ExecuteNonQuery()
            End Using
            Label1.Text = If(tipo = "E", "Entrada", "Salida") & " de " & lblEmpSeleccionado.Text & " a las " & ahora.ToString("HH:mm")
            txtClaveEmpleado.Text = ""
        End If
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs) Handles Button4.Click, Button40.Click, Button42.Click, Button44.Click
        If Escribir(_inputTextBox, sender) Then
            _isKeyboardVisible = False
            Panel_teclado.Visible = False
        End If
    End Sub

    Private Sub txtClaveEmpleado_Click(sender As Object, e As EventArgs) Handles txtClaveEmpleado.Click
        _isKeyboardVisible = True
        Panel_teclado.Visible = True
    End Sub

    ''' <summary>The employees' observations window.</summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Using f As New frmEmpleados()
            f.ShowDialog()
        End Using
    End Sub

    Private Sub ImagenTitulo_Click(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        lblDll.Text = Reflection.Assembly.GetExecutingAssembly().GetName().Name
        lblDll.Visible = True
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

End Class
