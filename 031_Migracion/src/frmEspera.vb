' Shows a titled waiting form at a caller-given position and width, coloured through the shared
' Colorear helper; both constructors store the helpers and language, then run the same setup.
Imports Utilidades

Public Class frmEspera
    Private _col As Colorear
    Private _tam As Redimensionar
    Private _idioma As String
    Private _finCarga As Boolean


    Public Sub New(titulo As String, posicion As Point, tamaño As Size, _col As Colorear, _tam As Redimensionar, _idioma As String)
        Me._col = _col
        Me._tam = _tam
        Me._idioma = _idioma
        Me._finCarga = True
        lanzarPrincipal(tamaño, posicion, titulo)
    End Sub

    Public Sub New(titulo As String, posicion As Point, tamaño As Size, _col As Colorear, _tam As Redimensionar, ByVal _idioma As String, _fin As Boolean)
        Me._col = _col
        Me._tam = _tam
        Me._idioma = _idioma
        Me._finCarga = _fin
        lanzarPrincipal(tamaño, posicion, titulo)

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first, because the colouring, resizing and label assignment
    ''' below use controls it creates.
    ''' </summary>
    Public Sub lanzarPrincipal(tamaño As Size, posicion As Point, ByVal titulo As String)
        InitializeComponent()
        'Cargamos modificando colores y tamaño del formulario al tamaño del padre.
        _col.ColorearFormulario(Me)
        ' Only the width follows tamaño; the form's current height is passed as both old and new
        ' height.
        _tam.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, Me.Height, False)
        Me.Top = posicion.Y
        Me.Left = posicion.X
        Panel1.BackColor = _col.ObtenerColor_Barras
        lblNomTabla.Text = titulo
    End Sub

    ''' <summary>
    ''' Gives code elsewhere in the assembly a way to close this form.
    ''' </summary>
    Friend Sub Cerrar()
        Me.Close()
    End Sub
End Class
