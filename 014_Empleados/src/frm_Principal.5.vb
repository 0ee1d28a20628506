' Runs a single-instance Windows form whose shared accessor either builds the form or brings the
' existing one forward; the shared reference is cleared on closing so the next call builds a fresh
' form. When shown, the form checks the license and closes itself after a notice dialog if the
' check fails. Edit controls call ModoCambios only while both restriccionMod and cambiar are True.
' lanzarPrincipal loads header data, then colours and resizes the form, and then reads the modify
' restriction. Other members open OleDb connections and derive the database name.
Imports System.Data.OleDb
Imports System.IO
Imports System.Reflection

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Dim clasesUtilidades As Utilidades.Utilidades1
    ''' <summary>
    ''' True when this form's name is allowed to modify data, read at the end of lanzarPrincipal; it
    ''' gates every edit handler below.
    ''' </summary>
    Dim restriccionMod As Boolean
    ''' <summary>
    ''' Set to True only while ConectarHeader runs in lanzarPrincipal.
    ''' </summary>
    Dim cambiar As Boolean
    Dim ConexionGeneral As OleDbConnection
    Dim ConexionInf As OleDbConnection

    Dim clasesColorear As Utilidades.Colorear

    Dim discoDatos As String
    Private procAyuda As String 'Carpeta donde está la base de datos 
    Private anchuraOficial As Double
    Private alturaOficial As Double
    Dim idiomaTrad As String
    ''' <summary>
    ''' Shared single instance returned by Instance; reset to Nothing on closing or a failed license
    ''' check.
    ''' </summary>
    Private Shared instancia As frm_Principal

    Private Sub bt_botonAnt_Click(sender As Object, e As EventArgs) Handles bt_botonAnt.Click
        ' Val turns the label text into a number, so "1" becomes "0" and the button hides;
        ' non-numeric text counts as 0 and gives "-1".
        lblPos.Text = CStr(Val(lblPos.Text) - 1)
        If Val(lblPos.Text) < 1 Then bt_botonAnt.Visible = False
    End Sub

    Private Sub chkComercial_CheckedChanged(sender As Object, e As EventArgs) Handles chkComercial.CheckedChanged
        If restriccionMod Then
            If cambiar Then ModoCambios()
        End If
    End Sub

    Private Sub chkCaja_CheckedChanged(sender As Object, e As EventArgs) Handles chkCaja.CheckedChanged
        If restriccionMod Then
            If cambiar Then ModoCambios()
        End If
    End Sub

    Private Sub frm_Principal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not ComprobarLicencia() Then
            Dim frmCaducado As New Avisos.frmModCaducado(ConexionGeneral, discoDatos, procAyuda, tamaño, idiomaTrad)
            Dim resultado As DialogResult = frmCaducado.ShowDialog()
            ' The shared reference is cleared before closing so a later Instance call builds a new
            ' form.
            instancia = Nothing
            Me.Close()
        End If
    End Sub

    Private Function ComprobarLicencia() As Boolean
        Dim tipoLic As String = CStr(clasesUtilidades.ObtenerTipoLic())
        Dim valida As Boolean = True
        ' Dates are checked only when the license type equals 1; any other type is treated as
        ' valid.
        If CDbl(tipoLic) = 1 Then valida = clasesUtilidades.ComprobarFechas(CInt(tipoLic))
        Return valida
    End Function

    Private Sub cmdContConfi_Click(sender As Object, e As EventArgs) Handles cmdContConfi.Click
        Dim frmComisiones As Global.Comisiones.frm_Principal = Global.Comisiones.frm_Principal.Instance(ConexionGeneral, discoDatos, procAyuda, tamaño, idiomaTrad)
        frmComisiones.Show()
    End Sub

    Private Sub frm_Principal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        instancia = Nothing
    End Sub

    Private Sub cmdQuitarFoto_Click(sender As Object, e As EventArgs) Handles cmdQuitarFoto.Click
        If restriccionMod Then
            If cambiar Then
                picFoto.Image = Nothing
                picFoto.Tag = ""
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub cmdQuitarColor_Click(sender As Object, e As EventArgs) Handles cmdQuitarColor.Click
        If restriccionMod Then
            If cambiar Then
                lblEjemploColor.Visible = False
                ' The sample label takes picColor's background so no chosen colour remains
                ' visible.
                lblEjemploColor.BackColor = picColor.BackColor
                picColor.Image = Nothing
                picColor.Tag = ""
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub chkControlHorario_CheckedChanged(sender As Object, e As EventArgs) Handles chkControlHorario.CheckedChanged
        If restriccionMod Then
            If cambiar Then ModoCambios()
        End If
    End Sub

    Private Sub ImagenTitulo_Click(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        lblDll.Text = Assembly.GetExecutingAssembly().GetName().Name
        lblDll.Visible = True
    End Sub

    Private Sub chkNivelAcceso_CheckedChanged(sender As Object, e As EventArgs) Handles chkNivelAcceso.CheckedChanged
        If restriccionMod Then
            If cambiar Then ModoCambios()
        End If
    End Sub

    ''' <summary>
    ''' When an instance already exists, the arguments are ignored and that form is only activated.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String) As frm_Principal
        Get
            If instancia Is Nothing Then
                instancia = New frm_Principal(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                instancia.Activate()
            End If
            Return instancia
        End Get
    End Property

    Public Sub lanzarPrincipal()
        cambiar = True
        ConectarHeader()
        cambiar = False


        clasesColorear.ColorearFormulario(Me)
        ' The official size from tamaño is used as the reference for resizing, then replaced below
        ' by the resulting form size.
        tamaño.ObtenerDimensiones(anchuraOficial, alturaOficial)
        tamaño.CambiarTamaño(Me, Me.Width, Me.Height, anchuraOficial, alturaOficial, ActivarTiempos)
        Me.anchuraOficial = Me.Width 'Esto es así para el control de layoutLayer
        Me.alturaOficial = Me.Height
        Me.restriccionMod = clasesColorear.ObtenerRestriccionModificar(Me.Name)
    End Sub

    Public Sub AbroConexionInformes()
        ' Only builds the connection to Data\Informes.mdb beside the executable; it is not opened
        ' here.
        Dim servidor = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                       & Application.StartupPath & "\Data\Informes.mdb"
        Me.ConexionInf = New OleDbConnection(servidor)
    End Sub

    Private Sub AbroConexionGeneral()
        Dim servidor As String

        servidor = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="

        Me.ConexionGeneral = New OleDbConnection(servidor)
        Try
            Me.ConexionGeneral.Open()
        Catch ex As Exception
            ' Throw rethrows the original exception with its stack, so open failures reach the
            ' caller.
            Throw
        End Try
    End Sub

    Public Function obtenerNombreBD() As String
        'Obtiene el nombre de la base de datos actual
        'SALIDAS: Nombre de la base de datos; Cadena vacía si no se pudo obtener
        ' ENTRADAS:  ninguna
        '--------------------------------------------------------------------------------
        Dim nombreBD As String = ""

        ' Takes the data source file name up to the first dot, e.g. "C:\Data\Empleados.mdb" gives
        ' "Empleados".
        nombreBD = Split(Path.GetFileName(ConexionGeneral.DataSource), ".")(0)  'sin la extensión

        ' For connection strings containing "oledb" or "jet" in any case, the connection's
        ' Database value replaces the file-derived name.
        If LCase(ConexionGeneral.ConnectionString).Contains("oledb") _
        Or LCase(ConexionGeneral.ConnectionString).Contains("jet") Then
            'Almaceno el nombre, por si hay que usarlo
            nombreBD = ConexionGeneral.Database
        End If

        ' The name is returned in upper case, so the example above gives "EMPLEADOS".
        Return UCase(nombreBD)
    End Function

End Class
