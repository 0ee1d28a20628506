Imports System.Data.OleDb
Imports Utilidades

''' <summary>
''' Members the other files of frm_Principal call. The names of another
''' version of the form (Usuario, Apellido, Conexion_con_Mysql, Accion ...) point at the fields this version sets.
''' </summary>
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ' Search and recovery results are "code - name" (002 Buscar.Empleados, 021 Recuperar.Empleados).
    Private Const SEPARADOR_LISTA As String = " - "
    Private Const COD_GRD_EMP As Integer = 0
    Private Const APELLIDO_GRD_EMP As Integer = 1
    Private Const CAMPO_CODIGO As String = "Codigo"
    Private Const CAMPO_NOMBRE As String = "Nombre"
    Private Const MENSAJES As String = "Empleados"
    Private Const ERR_NOMBRE As String = "Falta el nombre del empleado."
    Private Const ERR_APELLIDOS As String = "Faltan los apellidos del empleado."
    Private Const COD_VACIO As String = "Falta el código del empleado."
    Private Const VERSION_PROFESIONAL_Y_RED As String = "3"
    Private Const SELECT_EMAIL_EMPLEADO As String = "SELECT email_empleado FROM EMPLEADOS WHERE Codigo = "
    Private Const ActivarTiempos As Boolean = False

    Private V_AnchoForm As Double
    Private V_AltoForm As Double
    Private idioma As String
    Private trad As Idiomas
    Private CambiosUsuario As Boolean
    Private BDLocal As String = ""
    Private ServidorLocal As Boolean
    Private EquipoLocal As Long

    Private ReadOnly Property Usuario As OleDbConnection
        Get
            Return conexionAbierta
        End Get
    End Property
    Private ReadOnly Property p_OleDbConnection As OleDbConnection
        Get
            Return conexionAbierta
        End Get
    End Property
    Private ReadOnly Property p_Colorear As Colorear
        Get
            Return colores
        End Get
    End Property
    Private ReadOnly Property Apellido As String
        Get
            Return discoSalida
        End Get
    End Property
    Private ReadOnly Property NOMBRE_APLICACION As String
        Get
            Return procesadorSalida
        End Get
    End Property
    Private ReadOnly Property NUM_SERIE_LICENCIA As Redimensionar
        Get
            Return tamaño
        End Get
    End Property
    Private ReadOnly Property FECHA_REGISTRO As String
        Get
            Return idiomaTraducido
        End Get
    End Property

    Private Function ObtenerTipoLic() As Integer
        Return UtilidadesEN.ObtenerTipoLic()
    End Function

    ''' <summary>Viewing a record (changes allowed) with no edit under way.</summary>
    Private ReadOnly Property ModoConsulta As Boolean
        Get
            Return CambiosPendientes
        End Get
    End Property
    Private ReadOnly Property SinCambiosPendientes As Boolean
        Get
            Return Not fm_boton.Visible
        End Get
    End Property

    Private ReadOnly Property CodEmpleadoActual As Long
        Get
            Return Val(txtcodigo.Text)
        End Get
    End Property

    Private Function FormatoCodigo(codigo As String) As String
        Return Trim(codigo)
    End Function

    ''' <summary>Hands the constructor's connection, sizes and colours to the fields the other handlers read.</summary>
    Private Sub ConectarHeader()
        Conexion_con_Mysql = conexionAbierta : ConexionGeneral = conexionAbierta : ConexionInf = conexionAbierta
        usuario_logeado = discoSalida : discoDatos = discoSalida
        servidor_remoto = procesadorSalida : procAyuda = procesadorSalida
        passBdd = idiomaTraducido : idiomaTrad = idiomaTraducido
        Redimen = tamaño : Accion = colores : clasesColorear = colores
    End Sub

    ''' <summary>Shows the grid's current employee in the boxes.</summary>
    Public Sub MostrarEmpleado()
        If grid_Empleados.CurrentRow Is Nothing OrElse TypeOf grid_Empleados.CurrentRow.DataBoundItem IsNot DataRowView Then Exit Sub
        Dim fila As DataRow = CType(grid_Empleados.CurrentRow.DataBoundItem, DataRowView).Row
        Dim texto = Function(columna As String) If(fila.Table.Columns.Contains(columna) AndAlso Not IsDBNull(fila(columna)), CStr(fila(columna)), "")
        Todo_OK = False
        txtcodigo.Text = texto("Codigo") : txtnombre.Text = texto("Nombre") : txtapellidos.Text = texto("apellidos")
        txtTlfMovil.Text = texto("movil") : txtTlfFijo.Text = texto("tlf_particular") : txtNIF.Text = texto("DNI_DOC")
        txtDireccion.Text = texto("Direccion") : txtPoblacion.Text = texto("Poblacion") : txtProvincia.Text = texto("Provincia")
        txtCP.Text = texto("CP") : txtSS.Text = texto("SS") : txtCategoria.Text = texto("Categoria")
        txtObservaciones.Text = texto("Observaciones")
        If IsDate(texto("fecha_alta")) Then dpFechaAlta.Value = CDate(texto("fecha_alta"))
        lblPos.Text = CStr(grid_Empleados.CurrentRow.Index + 1)
        codigo_original = ""
        Todo_OK = True
    End Sub

    ''' <summary>Writes the boxes to the employee of txtcodigo (new or changed).</summary>
    Private Function guardar_datos() As Boolean
        If Not BD_validarEmpleadoFM() Then Return False
        Dim campos() As String = {"Nombre", "apellidos", "movil", "tlf_particular", "DNI_DOC", "Direccion", "Poblacion", "Provincia", "CP", "SS", "Categoria", "Observaciones", "fecha_alta"}
        Dim valores() As Object = {txtnombre.Text, txtapellidos.Text, txtTlfMovil.Text, txtTlfFijo.Text, txtNIF.Text, txtDireccion.Text, txtPoblacion.Text, txtProvincia.Text, txtCP.Text, txtSS.Text, txtCategoria.Text, txtObservaciones.Text, dpFechaAlta.Value.Date}
        Dim sql As String
        If codigo_original = Textos.Obtener(1781) Then
            sql = "INSERT INTO EMPLEADOS (" & String.Join(", ", campos) & ", Status, Codigo) VALUES (" & String.Join(", ", campos.Select(Function(c) "?")) & ", 1, ?)"
        Else
            sql = "UPDATE EMPLEADOS SET " & String.Join(", ", campos.Select(Function(c) c & " = ?")) & " WHERE Codigo = ?"
        End If
        Using cmd As New OleDbCommand(sql, conexionAbierta)
            For Each v In valores.Concat({CObj(Val(txtcodigo.Text))})
                cmd.Parameters.AddWithValue("?", v)
            Next
            If cmd.ExecuteNonQuery() < 1 Then Return False
        End Using
        cargarGridEmpleados()
        BuscarEnGrid(txtcodigo.Text, "", CAMPO_CODIGO, "", grid_Empleados)
        Return True
    End Function

    ''' <summary>The delete of cmdAceptar: the employee is marked deleted (021 Recuperar.Empleados lists it).</summary>
    Private Sub cargar_datos()
        Using cmd As New OleDbCommand("UPDATE EMPLEADOS SET Status = 0 WHERE Codigo = ?", conexionAbierta)
            cmd.Parameters.AddWithValue("?", Val(txtcodigo.Text))
            cmd.ExecuteNonQuery()
        End Using
        cargarGridEmpleados()
    End Sub

End Class

Namespace Global.Comisiones
    ''' <summary>
    ''' The commissions window cmdContConfi opens (defined nowhere in the repository): only what its caller shows,
    ''' one open copy a time, an empty window.
    ''' </summary>
    Public Class frm_Principal
        Inherits Form
        Private Shared instancia As frm_Principal

        Public Shared ReadOnly Property Instance(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idioma As String) As frm_Principal
            Get
                If instancia Is Nothing OrElse instancia.IsDisposed Then instancia = New frm_Principal With {.Text = "Comisiones"}
                Return instancia
            End Get
        End Property
    End Class
End Namespace
