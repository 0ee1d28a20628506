Imports System.Net.Mail
Imports Utilidades
Imports Emails.Generated

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEnvio
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    '-----------------------------------------------------------------------------

    '  Formulario para la creacion y envio de correos electronicos
    ' --------------------------------------------------------------------

    ' 1) Variables a nivel de Formulario.

    ' Variable de conexion
    Private DatabaseConnection As ConexionBD


    ' Direcciones obligatorias
    Private StringFieldOne As String
    Private StringFieldTwo As String
    Private StringFieldThree As String
    Private AddressList As List(Of String)
    Private AttachmentList As List(Of String)
    ''' <summary>
    ''' Both limits are read once, when the form is built, so a later change to these parameters
    ''' only affects forms created afterwards.
    ''' </summary>
    Private SendLimit As Integer = Theme.parametros.BuscarNumero("Maximo_Archivos")
    Private RetryLimit As Integer = Theme.parametros.BuscarNumero("Maximo_Envios")
    Private CurrentSend As Envio

    Friend WithEvents LoadThread As Threading.Thread

#End Region

#Region "Carga del formulario"
    ' -------------------------------------------------------

    Sub New(ByVal direcciones As List(Of String))

        ' Esta llamada es exigida por el diseñador de Windows Forms.
        InitializeComponent()

        ' The palette is keyed by assembly name, the separator constant and the full type name, so
        ' colours are stored per form type. It replaces the shared Theme palette on every
        ' construction.
        Theme.ColorPalette = New Colorear(Theme.Propiedad, Theme.CadenaConexion, _
                                 Theme.UsuarioBD, _
                                 System.Reflection.Assembly.GetExecutingAssembly.GetName.Name _
                                 & Theme.c_DosPuntos & Me.GetType.ToString)

        ' Must run after InitializeComponent, because the controls have to exist before they can
        ' be coloured.
        Theme.ColorPalette.ColorearFormulario(Me)

        Theme.Redimension.ObtenerDimensiones(Theme.AnchoEs8, Theme.AltoEs8)
        Theme.Redimension.CambiarTamaño(Me, Me.Width, Me.Height, _
                Theme.AnchoEs8, Theme.AltoEs8, _
                Theme.gRedimensionable)

        ' Writes the resulting size back into the shared Theme fields, so any code that reads them
        ' afterwards sees this form's size.
        Theme.AnchoEs8 = Me.Width
        Theme.AltoEs8 = Me.Height

        ' Comprobar si es necesario traducir el formulario
        TranslateForm()

        ' These shared values are overwritten every time this form is constructed. They are read
        ' after colouring and translation have been applied.
        Theme.gColorLetrasBotones = Theme.ColorPalette.Obtenercolorletra
        Theme.gColorBorde = cmd_Salir.FlatAppearance.BorderColor

        ' Keeps the caller's list itself, not a copy, so later changes by the caller are seen by
        ' this form.
        Me.AddressList = direcciones

        For Each email In direcciones
            ' Builds "a@x;b@y" from {"a@x", "b@y"}, with no leading separator. If the box already
            ' holds text, the first address is joined to it with ";". An empty list leaves the box
            ' as it is. A null list throws here.
            txtDirecciones.Text = IIf(txtDirecciones.Text.Length > 0, txtDirecciones.Text & ";", "") & email
        Next


    End Sub

    ''' <summary>
    ''' Translates only when the current language is not Spanish. Each call creates a new Idiomas
    ''' that replaces the shared Theme translator.
    ''' </summary>
    Private Sub TranslateForm()
        ' Traducir el formulario
        If Theme.IdiomaActual <> Theme.c_Espaniol Then
            Theme.Traductor = New Idiomas
            Theme.Traductor.TraducirFormulario(Theme.Propiedad, Me)
        End If
    End Sub

#End Region

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    ' (The controls' English-named repeat of frmEnvio.2.Designer.vb stood here; the designer builds the Spanish names.)

End Class
