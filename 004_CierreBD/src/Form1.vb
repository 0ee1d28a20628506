' Loads a closing form that places its panels on load and reads the stored key from the closings
' database into the tag of the password box. The database file name and password fields build the
' path and connection string. Load runs ObtenerNombreBD, then cargarPwdDirector, then
' CargarCieeres.
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private _isLoaded As Boolean
    ''' <summary>
    ''' Base name of the Access file under the cierres folder, without the .accdb extension.
    ''' </summary>
    Private _databaseFileName As String = ""
    Private _databasePassword As String = ""
    Public claveCertificado As String = ""
    Public Nombrecertificado As String = ""
    Private MonthsToKeep As Integer = 12
    Private _dateFormat As String = "YOUR_SECRET_HERE"
    Private _isBusy As Boolean = False

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pgbCerrando As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdAceptarEliminarDatosPrueba As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents gridCierres As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents frPidePassword As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtClave As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblNomUsuario As System.Windows.Forms.Label

    Public Sub New()
        InitializeControls()
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Stacks each panel on the spot of another control so the two share one screen position.
        Panel5.Location = cmdAceptarEliminarDatosPrueba.Location
        frPidePassword.Location = Panel1.Location

        ' Runs before cargarPwdDirector, which builds its file path from _databaseFileName.
        ObtenerNombreBD()
        cargarPwdDirector()
        CargarCieeres()
    End Sub
    Public Sub cargarPwdDirector()

        Dim strSQL As String = "SELECT *,1 FROM tblLogin "
        ' For a name "C1" this gives StartupPath\cierres\C1.accdb.
        Dim strbd As String = System.Windows.Forms.Application.StartupPath & "\cierres\" & _databaseFileName & ".accdb"

        Dim conex As OleDbConnection
        ' The database password is appended to the end of the connection string.
        conex = New OleDbConnection(sConexionConNext & strbd & ";Persist Security Info=True;Jet OLEDB:Database Password=" & _databasePassword)

        Try
            ' If opening fails, the error is only shown in a message box and the method returns
            ' without reading.
            If (conex.State = ConnectionState.Closed) Then
                conex.Open()
            End If

        Catch ex As System.Exception
            MsgBox(ex.ToString)
            conex.Dispose()
            Exit Sub
        End Try

        Dim i As Integer
        Dim dtAdapta2 As OleDbDataAdapter
        Dim dt2 As Data.DataTable
        Dim dr2 As DataTableReader
        dtAdapta2 = New OleDbDataAdapter(strSQL, conex)
        Try
            dt2 = New DataTable()
            i = dtAdapta2.Fill(dt2)

            dr2 = dt2.CreateDataReader()
            ' Only the first row's clave is used; with no rows the tag becomes empty.
            If dr2.Read() Then
                ' A DBNull key is stored as an empty string.
                txtClave.Tag = IIf(IsDBNull((dr2("clave"))), "", dr2("clave"))
            Else
                txtClave.Tag = ""
            End If
            dr2.Close()
        Finally
            ' Runs even if Fill throws, so the connection is closed before the error leaves the
            ' method.
            dtAdapta2.Dispose()
            conex.Close()
        End Try
        txtClave.Focus()
    End Sub


End Class
