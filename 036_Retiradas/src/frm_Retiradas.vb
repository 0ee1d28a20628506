' Sets up a Windows Forms window whose constructor receives an open OleDb connection, the disk and
' processor identifiers, a resizing helper and a translation language, and keeps them in private
' fields for the rest of the class. The connection is also wrapped in a Utilidades.ConexionBD, so
' the class holds the raw connection and a wrapper around the same object. Construction follows a
' fixed order: store the arguments, build the terminal identifier, resolve the database name, call
' lanzarPrincipal, and only then decide server mode and the database format from the wrapper's
' connection string.
Imports System.ComponentModel
Imports System.Windows.Forms


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Retiradas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller owns this connection. The constructor stores it as given and also hands it to
    ''' oConexionBD, so both fields refer to the same connection object.
    ''' </summary>
    Private cnConexion As System.Data.OleDb.OleDbConnection
    Private cnConexionAux As System.Data.OleDb.OleDbConnection
    Private oRedimensionar As Utilidades.Redimensionar
    Private oColorear As Utilidades.Colorear
    ''' <summary>
    ''' Created with the instance, before the constructor body runs. The other helpers either arrive
    ''' through the constructor or stay Nothing until they are assigned.
    ''' </summary>
    Private oVariables As New Utilidades.VariablesIniciales()
    Private strDisco As String
    Private strProc As String
    Private dblTotal As Double
    Private dblPuedeRetirar As Double
    Private strIdiomaTrad As String
    Private strIdentificadorPC As String
    Private strNombreBD As String
    Private oIdiomas As Utilidades.Idiomas
    Private strFormatoBD As String = ""
    Private blnModoServidor As Boolean = False
    ''' <summary>
    ''' Shared, so the whole class has one slot for this value, not one per open form.
    ''' </summary>
    Private Shared m_instancia As frm_Retiradas

    'Requerido por el Diseñador de Windows Forms
    Private components As IContainer

    Friend WithEvents tmrIdiomas As Timer
    Friend WithEvents LblInfo_Zoom3 As Label
    Friend WithEvents LblInfo_Zoom4 As Label
    Friend WithEvents LblInfo_Zoom1 As Label
    Friend WithEvents lblInfo_bandera As Label
    Friend WithEvents LblInfo_Zoom2 As Label
    Friend WithEvents frHijo As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents fr_SeparacionH1 As Panel
    Friend WithEvents lblTitulo As Label
    Friend WithEvents Bandera As PictureBox
    Friend WithEvents fr_botones As Panel
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents ImagenTitulo As Button
    Friend WithEvents Frame4 As Panel
    Friend WithEvents lbIdiomas As ListBox
    Friend WithEvents fr_Zoom4 As Button
    Friend WithEvents fr_Zoom3 As Button
    Friend WithEvents fr_Zoom2 As Button
    Friend WithEvents fr_Zoom1 As Button
    Friend WithEvents fr_cabecera As Panel
    Friend WithEvents Label24 As Label
    Friend WithEvents txtImporte As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents lblPuedeRetirar As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblTotal3 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents lblRetirado As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents lblGastos As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblTotal2 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents lblTarjeta As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents lblcaja As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lblTotal1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblfacturado As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblinicial As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents panelEmpleados As PanelTactil.PanelTactil
    Friend WithEvents Panel5 As Panel
    Friend WithEvents txtClave As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents lblNomUsuario As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents cmdCancelarEmpleado As Button
    Friend WithEvents cmdAceptarEmpleado As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents LocucionVoz1 As LocucionVoz.LocucionVoz
    Friend WithEvents lblDll As Label

    Private intModo As Integer = 0
    Private oConexionBD As Utilidades.ConexionBD
    Private lngIdEmpleado As Long = 0
    Private strUsuario As String = ""
    Private strClave As String
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
    Private dblImporte As Double
    Private dblRetirado As Double

    ''' <summary>
    ''' Nothing is validated here: each argument is stored as given, and a Nothing conexion is
    ''' passed on to ConexionBD unchanged.
    ''' </summary>
    Public Sub New(conexion As System.Data.OleDb.OleDbConnection, disco As String, proc As String, tamaño As Utilidades.Redimensionar, idiomaTrad As String)
        cnConexion = conexion
        ' Built right after cnConexion is set, so the wrapper and the field share one connection.
        ' The server-mode test at the end reads the connection string through this wrapper rather
        ' than through cnConexion.
        oConexionBD = New Utilidades.ConexionBD(cnConexion)
        strDisco = disco
        strProc = proc
        oRedimensionar = tamaño
        strIdiomaTrad = idiomaTrad
        ' Disco and proc (the disk and processor ids) are joined with nothing between them: the
        ' terminal's identifier.
        strIdentificadorPC = strDisco & strProc
        ' Runs after strDisco, strProc and strIdentificadorPC are assigned, so those fields
        ' already hold this terminal's values when the database name is resolved.
        strNombreBD = obtenerNombreBD()
        ' Disco, proc, strIdentificadorPC and strNombreBD are all set before this call. The server-mode check
        ' runs after it, so during lanzarPrincipal blnModoServidor is still False and strFormatoBD
        ' still holds its initial value.
        lanzarPrincipal()
        If LCase(oConexionBD._conexion.ConnectionString).Contains("") Or LCase(oConexionBD._conexion.ConnectionString).Contains("") Then
            blnModoServidor = True
            strFormatoBD = ""
        End If
    End Sub
End Class
