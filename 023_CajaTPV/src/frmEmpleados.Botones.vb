' frmEmpleados: the employee buttons and their alternating colours.
Partial Public Class frmEmpleados

    ''' <summary>The active employees (mpersonal) as panel buttons holding an objetoEmpleado.</summary>
    Private Function BuscarVectorEmpleados(ByVal bd As ConexionBD) As List(Of Object)
        Dim lista As New List(Of Object)
        If bd Is Nothing Then Return lista
        Dim n As Integer = 0
        For Each r As DataRow In bd.ConsultaBD_DataTable("SELECT codigo, nombre, apellidos, pw FROM mpersonal WHERE Activo ORDER BY nombre").Rows
            Dim emp As New objetoEmpleado With {.Codigo = CLng(r("codigo")), .Nombre = r("nombre").ToString(), .Apellido1 = r("apellidos").ToString(), .PW = r("pw").ToString()}
            Dim boton As ObjetoPanel = CargarDatosBoton(emp, emp.Nombre, "", gc_ImagenNoVisible, gc_TipoBotonCaja, ObtenerColorAR(n Mod 2), "", False)
            AddHandler boton.ClickBoton, AddressOf botonEmpleadoPulsado
            lista.Add(boton)
            n += 1
        Next
        Return lista
    End Function

    Private Function ObtenerColorAR(ByVal n As Integer) As Color
        Return If(n = 0, Color.White, Color.Gainsboro)
    End Function

    Private Function CargarDatosBoton(ByVal valor As Object, ByVal texto As String, ByVal imagen As String, ByVal puesto As Object, ByVal tipo As Object, ByVal color As Color, ByVal etiqueta As String, ByVal mostrarEtiqueta As Boolean) As ObjetoPanel
        Return CrearObjetoPanel(valor, texto, imagen, puesto, tipo, color, etiqueta, mostrarEtiqueta)
    End Function

End Class
