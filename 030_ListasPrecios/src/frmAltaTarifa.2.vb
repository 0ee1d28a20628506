' Builds the form's controls, colors the form, resizes it from stored dimensions, translates it
' unless the language is Spanish, and places the products frame over the child frame.
Imports Utilidades

Partial Public Class frmAltaTarifa
    Inherits System.Windows.Forms.Form

    Dim tlTamañoInicialHeight, tlTamañoInicialWidth As Integer
    Dim tgIDTarifa As Long
    Dim tsdtBusqueda As BindingSource = New BindingSource

    ''' <summary>
    ''' The code is stored only after lanzarPrincipal finishes, so tgIDTarifa is still zero while
    ''' the form initializes.
    ''' </summary>
    Public Sub New(codTarifa As Long)
        ' This call is required by the designer.
        lanzarPrincipal()
        ' Add any initialization after the InitializeComponent() call.
        tgIDTarifa = codTarifa
    End Sub

    Public Sub lanzarPrincipal()
        InitializeComponent()

        gControlColore = New Colorear(gConexion, gDisco_Duro, gProcesador, [GetType]().ToString())
        gControlColore.ColorearFormulario(Me)

        g_tamañoT.ObtenerDimensiones(tlTamañoInicialWidth, tlTamañoInicialHeight)
        g_tamañoT.CambiarTamaño(Me, Me.Width, Me.Height, tlTamañoInicialWidth, tlTamañoInicialHeight, True)

        ' After resizing, the form's actual size replaces the obtained dimensions as its initial
        ' size.
        tlTamañoInicialWidth = Me.Width
        tlTamañoInicialHeight = Me.Height


        crearBarraHerramientas()
        frProductos.Location = frHijo.Location
    End Sub

    Private Sub crearBarraHerramientas()
        ' Translation is skipped only when gIdiomas is exactly "Español".
        If Not gIdiomas = "Español" Then
            g_traducirFormulario = New Idiomas
            g_traducirFormulario.TraducirFormulario(gConexion, Me)
        End If
    End Sub


End Class
