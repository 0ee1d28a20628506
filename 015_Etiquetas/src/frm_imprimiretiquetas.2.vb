Imports System.Data.OleDb

Imports Utilidades.EntornoComun
Imports Utilidades
Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    'OBJETOS

    'Requerido por el Diseñador de Windows Forms

#End Region

#Region "Funciones generales"

    Private Sub ApplyTranslation()
        'Para que no refresque al cambiar idiomas
        If _language <> My.Resources.Recursos_Etiquetas.Español Then
            ' The flag is cleared while TraducirFormulario runs and set back afterwards, so it
            ' reads False during the translation.
            _isInitialized = False
            _languages = New Idiomas
            _languages.TraducirFormulario(_connection, Me)
            _isInitialized = True
        End If
    End Sub

    Public Sub AbroConexionInformes()
        'creo la conexion a la bd para que coja la historia a rellenar
        Dim cadena As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Application.StartupPath & "\informes.mdb"
        ' The connection is created but not opened here.
        _reportConnection = New OleDbConnection(cadena)
    End Sub

    Public Function obtenerNombreBD() As String
        Dim BD As String = ""
        ' For a Data Source of "C:\datos\Gestion.mdb", the file name splits into "Gestion"; Split
        ' compares case-sensitively, so ".MDB" would stay attached.
        Dim NombreBD() As String = Split(System.IO.Path.GetFileName(_connection.DataSource), ".mdb")
        BD = NombreBD(0)
        ' For SQL Server providers the Data Source is a server, so the Database property is used
        ' instead.
        If LCase(_connection.ConnectionString).Contains("sqlncli") Or LCase(_connection.ConnectionString).Contains("sqloledb") Then   'Base de datos SQL SERVER
            BD = _connection.Database
        End If
        obtenerNombreBD = UCase(BD)
    End Function

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        ' Reset first, so callers get empty strings when DISK has no rows.
        disco = ""
        procesador = ""
        Dim cadena As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Application.StartupPath & "\informes.mdb"
        Using Conexion As OleDbConnection = New OleDbConnection(cadena)
            Conexion.Open()
            Dim BD As Utilidades.ConexionBD = New ConexionBD(Conexion)
            Using Datos As OleDbDataReader = BD.ConsultaBD("SELECT * FROM DISK")
                ' Only the first row is read.
                If Datos.Read Then
                    disco = CStr(Datos("codigo_disk"))
                    procesador = CStr(Datos("procesador"))
                End If
            End Using
            Conexion.Close()
        End Using
    End Sub
#End Region

End Class
