' Shows a dialog that asks for the opening cash amount, then hands it back through cajaIniciales
' and the dialog result. The constructor stores the connection, drive, decimal count and resize
' helper, and then builds the form through lanzarPrincipal. The text box accepts only filtered
' numeric keys. Enter or the accept button validates the entry and closes the form with OK. Exit
' closes it with Cancel.
Imports Utilidades
Imports System.Data.OleDb
Public Class frmCajaInicial
    Dim c As OleDbConnection
    Dim conn As OleDbConnection

    Dim r As Redimensionar
    Dim oColorear As Colorear

    Dim GlobalVar As New VariablesIniciales
    Dim disco As String
    Dim desarrollador As String
    Dim anchoForm As Double
    Dim altoForm As Double
    Dim idiomaTraducir As String
    Dim baseDeDatos As String
    Dim usuario As String
    Dim idioma As Idiomas

    Dim FuenteLetraPuls As Color
    Dim FuenteLetra As Color
    Dim db As ConexionBD
    Dim intDecimales As Integer = 2
    ''' <summary>
    ''' Result read by the caller after an OK close; it stays 0 when the user cancels.
    ''' </summary>
    Friend cajaIniciales As Double = 0


    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal _proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String, ByVal _numdecimales As Integer)
        c = conexion
        db = New ConexionBD(c)
        Me.disco = disco
        desarrollador = _proc
        oColorear = New Colorear(c, Me.disco, desarrollador, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name + "" + Me.GetType().ToString)

        r = tamaño
        Me.idiomaTraducir = idiomaTrad
        baseDeDatos = Me.disco & desarrollador
        intDecimales = _numdecimales 'Numero de decimales
        lanzarPrincipal()
    End Sub

    ''' <summary>
    ''' Controls exist only after InitializeComponent, so colouring, resizing and translation must
    ''' follow it, all while layout is suspended.
    ''' </summary>
    Sub lanzarPrincipal()
        'Diseño del formulario
        Me.SuspendLayout()
        InitializeComponent()
        oColorear.ColorearFormulario(Me)
        r.ObtenerDimensiones(anchoForm, altoForm) 'Si hay que ajustarlo a la resolución de la pantalla para antiguas versiones de nuestros programas
        r.CambiarTamaño(Me, Me.Width, Me.Height, anchoForm, altoForm, True)
        ' Keeps the size after the resize, not the reference size returned by ObtenerDimensiones.
        anchoForm = Me.Width
        altoForm = Me.Height


        'Traducimos los controles
        TraducirFormulario()

        'Colores
        FuenteLetra = oColorear.Obtenercolorletra

        FuenteLetraPuls = cmd_Salir.FlatAppearance.BorderColor
        Me.ResumeLayout(False)

    End Sub

    Private Sub TraducirFormulario()
        ' An empty language string skips translation and leaves the designer texts.
        If idiomaTraducir <> "" Then
            idioma = New Idiomas
            idioma.TraducirFormulario(c, Me)
        End If
    End Sub

#Region "                 Gestión de botones"

    Private Sub cmd_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "                 Gestion del teclado"
    Private Sub txtCajaInicial_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCajaInicial.GotFocus
        txtCajaInicial.BackColor = oColorear.ObtenerColor_Foco
        ' Selecting everything lets new typing replace the previous amount.
        txtCajaInicial.SelectAll()

    End Sub

    Private Sub txtCajaInicial_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCajaInicial.KeyPress

        ' Enter runs the same validation as clicking accept, passing Nothing for the event
        ' arguments.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then 'Intro
            cmd_Aceptar_Click(cmd_Aceptar, Nothing)
        Else
            Dim oc As New Utilidades.Comprobaciones
            ' textoNumerico may replace the typed character, which lets the allowed decimal places
            ' depend on intDecimales.
            e.KeyChar = oc.textoNumerico(e.KeyChar, sender, intDecimales)
        End If
    End Sub


    Private Sub txtCajaInicial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCajaInicial.LostFocus
        txtCajaInicial.BackColor = oColorear.ObtenercolorTextBox

    End Sub


#End Region

#Region "                     Controles"

    Private Sub cmd_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Aceptar.Click
        'Comprobamos que antes de aceptar haya metido un valor en el textBox
        If txtCajaInicial.Text.Length > 0 Then
            ' The text is converted implicitly to Double, so its format follows the current
            ' culture.
            cajaIniciales = txtCajaInicial.Text
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            'Muestra el diálogo:
            MsgBox(Label1.Text.Replace(vbCrLf, ""), MsgBoxStyle.OkOnly, Me.Text)

            ' Returns focus so the user can type the amount after closing the message built from
            ' the prompt label.
            Me.txtCajaInicial.Focus()
        End If

    End Sub

    Private Sub txtCajaInicial_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCajaInicial.TextChanged

    End Sub


#End Region

    Private Sub frmCajaInicial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs after the constructor, so this background replaces the one set by
        ' ColorearFormulario.
        Me.BackColor = oColorear.ObtenerColor_Barras
    End Sub
End Class
