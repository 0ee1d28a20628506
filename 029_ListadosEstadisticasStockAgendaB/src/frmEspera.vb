''' <summary>
''' Shows a waiting form whose progress bar a timer advances until the form closes itself or is
''' closed from outside. Both constructors store the colouring, resizing and language helpers, then
''' call lanzarPrincipal to build and place the form, then traducir. Each tick adds 5 to the bar; at
''' 100 the form closes if fin is set or it is modal, otherwise the bar restarts.
''' </summary>
Public Class frmEspera
    Dim fin As Boolean

    Dim Col As Utilidades.Colorear
    Dim Tam As Utilidades.Redimensionar
    Dim Idioma As String

    Sub New(con As OleDb.OleDbConnection, posicion As Point, tamaño As Size,
            _col As Utilidades.Colorear, _tam As Utilidades.Redimensionar,
            _idioma As String)

        'instanciamos las variables
        Col = _col
        Tam = _tam
        Me.fin = False
        Idioma = _idioma

        'colocamos nuestro formulario
        lanzarPrincipal(tamaño, posicion)

        'traducimos los elementos
        traducir(con)

    End Sub

    Sub New(con As OleDb.OleDbConnection, posicion As Point, tamaño As Size,
            _col As Utilidades.Colorear, _tam As Utilidades.Redimensionar,
            _idioma As String, _fin As Boolean)

        Col = _col
        Tam = _tam
        Idioma = _idioma
        Me.fin = _fin

        lanzarPrincipal(tamaño, posicion)
        traducir(con)

    End Sub

    Private Sub traducir(v As Object)
        Dim traduc As New Utilidades.Idiomas

        ' Translation is skipped for the default language, so the connection is only used
        ' otherwise.
        If Idioma <> FIs3_Config.V_IDIOMA_DEFECTO Then
            traduc.TraducirFormulario(v, Me)
        End If
    End Sub

    Public Sub lanzarPrincipal(tamaño As Size, posicion As Point)

        ' Col and Tam must already be set, because the next lines use them.
        Me.InitializeComponent()

        Col.ColorearFormulario(Me) 'Coloreamos el formulario
        ' Width and Height here are the designer size that InitializeComponent just set, scaled to
        ' the requested tamaño.
        Tam.CambiarTamaño(Me, Width, Height, tamaño.Width, tamaño.Height, True)

        Me.Top = posicion.Y
        Me.Left = posicion.X
        Panel1.BackColor = Col.ObtenerColor_Barras

    End Sub

    Private Sub tmrEspera_Tick(sender As Object, e As EventArgs) Handles tmrEspera.Tick

        If progreso.Value = 100 Then
            If fin OrElse Modal Then
                tmrEspera.Enabled = False
                Me.Close()
            Else
                ' Without fin (and shown modeless) the bar keeps restarting, so Cerrar has to close the form.
                progreso.Value = 0 'Ponemos la barra a 0
            End If
        Else
            ' Starting from 0, twenty ticks of 5 reach 100.
            progreso.Value = progreso.Value + 5
        End If

    End Sub

    Public Sub Cerrar()
        ' The timer is disabled first so no further tick runs against the closing form.
        tmrEspera.Enabled = False
        Me.Close()
    End Sub

End Class
