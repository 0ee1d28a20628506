' Part of a form that keeps one shared instance, builds and styles its controls on demand, reads
' disk and processor values from a local Access database, and reports which database its
' connection points to. The Instance property creates the form on the first call and only
' reactivates it on later calls. lanzarPrincipal builds the controls first, then colors and
' resizes them.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.IO

Partial Public Class frmArbol
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

    Private Shared _instance As frmArbol

#End Region

#Region "Propiedades"

    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String) As frmArbol
        Get
            ' The constructor arguments are used only on the first call; later calls return the
            ' existing form and ignore any new connection or language.
            If (_instance Is Nothing) Then
                _instance = New frmArbol(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property



#End Region

#Region "Metodos"

    ' Funcion de inicializacion del formulario
    Public Sub lanzarPrincipal()

        InitializeComponent()
        _colorer.ColorearFormulario(Me)
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True)

    End Sub

    ' Obtenemos el disco del equipo
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)

        ' Both outputs start empty, so callers get empty strings when the table has no rows or the
        ' read fails.
        disco = ""
        procesador = ""

        Dim conexion As String
        conexion = "Provider=" & "Microsoft.ACE.OLEDB.12.0" & ";Data Source=" & Application.StartupPath & "\db1.accdb;"
        Dim bd_local As OleDbConnection = Nothing
        Dim dtr As DataTableReader = Nothing
        Try
            bd_local = New OleDbConnection(conexion)
            bd_local.Open()
            Dim conBD As ConexionBD
            conBD = New ConexionBD(bd_local)

            dtr = conBD.ConsultaBD_DataTableReader("SELECT * FROM local")
            ' Only the first row of the local table is read.
            If dtr.Read = True Then
                disco = dtr("disco")
                procesador = dtr("procesador")
            End If
            bd_local.Close()

        Catch ex As Exception
            Dim p As Process
            ' When any step fails, the reinstaller in the startup folder is launched and both
            ' outputs stay empty.
            p = Process.Start(Application.StartupPath & "\reinstalador.exe")
        Finally
            If dtr IsNot Nothing Then dtr.Close()
            If bd_local IsNot Nothing Then bd_local.Close()
        End Try


    End Sub

    ' Obtenemos el nombre de la bd utilizada
    Public Function obtenerNombreBD() As String

        Dim nombreBD As String = ""

        ' The default name is the data source's file name up to its first dot, so
        ' "C:\datos\empresa.accdb" gives "empresa".
        nombreBD = Split(Path.GetFileName(_connection.DataSource), ".")(0)

        ' For MySQL or SQL Server connection strings the catalog name replaces the file name;
        ' either result is upper-cased.
        If LCase(_connection.ConnectionString).Contains("databasetype=mysql") Or LCase(_connection.ConnectionString).Contains("databasetype=sqlserver") Then
            nombreBD = _connection.Database
        End If

        Return UCase(nombreBD)

    End Function

    ' Llamamos a la funcion que traduce el formulario
    Private Sub ApplyTranslation()

        ' Translation is skipped when the current language is exactly this text.
        If _currentLanguage = "Castellano (Change)" Then Exit Sub
        _languages = New Idiomas()
        _languages.TraducirFormulario(_connection, Me)

    End Sub

#End Region


    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            ' The components container is released only on explicit disposal, and the Finally
            ' block makes sure the base form is disposed even if that throws.
            If disposing AndAlso _components IsNot Nothing Then _components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
