Imports Utilidades

Partial Public Class frmAltaTarifa
    Inherits System.Windows.Forms.Form

    Dim tlTamañoInicialHeight, tlTamañoInicialWidth As Integer
    Dim tgIDTarifa As Long
    Dim tsdtBusqueda As BindingSource = New BindingSource

    Public Sub New(codTarifa As Long)
        ' This call is required by the designer.
        lanzarPrincipal()
        ' Add any initialization after the InitializeComponent() call.
        tgIDTarifa = codTarifa
    End Sub

    Public Sub lanzarPrincipal()
        InitializeComponent()

        oColores = New Colorear(cnConexion, swNombrePrograma, [GetType]().ToString())
        oColores.ColorearFormulario(Me)

        oDimensiones.ObtenerDimensiones(tlTamañoInicialWidth, tlTamañoInicialHeight)
        oDimensiones.CambiarTamaño(Me, Me.Width, Me.Height, tlTamañoInicialWidth, tlTamañoInicialHeight, (Conf.Default.Cambiar.ToString <> "0"))

        ' Replace the values given to CambiarTamaño with the size reached after scaling.
        tlTamañoInicialWidth = Me.Width
        tlTamañoInicialHeight = Me.Height


        crearBarraHerramientas()
        ' Both panels occupy the same area.
        frProductos.Location = frHijo.Location
    End Sub

    Private Sub crearBarraHerramientas()
        If CInt(swIdioma) > 0 Then
            oImagen = New Idiomas
            oImagen.TraducirFormulario(cnConexion, Me)
        End If
    End Sub


End Class
