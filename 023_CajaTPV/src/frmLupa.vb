' Builds a WinForms pop-up that opens at a caller-given position and size for one grid row, and
' keeps a text box that the caller passes in. The constructor runs fixed steps in order: it
' creates, colours, resizes and places the controls, then translates the form, then loads the
' row's data, and only then stores the target text box. The colouring object is shared by the
' form-wide styling and the per-control colours.
Imports Utilidades

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    Dim cajaTotalesDestino As TextBox
    ''' <summary>
    ''' Field initializers run before the constructor body, so cn, IdEmpresa and IdUsuario must
    ''' already hold values whenever this form is created; the last argument joins the assembly name
    ''' with this form's type name.
    ''' </summary>
    Private Colorear As Utilidades.Colorear = New Utilidades.Colorear(cn, IdEmpresa, IdUsuario, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name + "" + Me.GetType().ToString)
    Private components As System.ComponentModel.IContainer

    Friend WithEvents panelCambios As Panel
    Friend WithEvents fr_SeparacionH2 As Panel
    Friend WithEvents fr_SeparacionH1 As Panel
    Friend WithEvents fr_SeparacionV As Panel
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txtnombre_item As TextBox
    Friend WithEvents cmdBorrar As Button
    Friend WithEvents cmdOk As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtdescuento_item As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtPrecio As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtunidades_item As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtnomempleado_item As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtprecio_unit_item As TextBox
    Friend WithEvents frCambios As Panel
    Friend WithEvents frCambioPrecio As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblNuevoPrecio As Label
    Friend WithEvents txtNuevoValor As TextBox
    Friend WithEvents cmdAceptarDeuda As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents tmrMovimiento As System.Windows.Forms.Timer
    Friend WithEvents lblNuevoDescuento As Label
    Friend WithEvents lblNuevaCantidad As Label
    Friend WithEvents lblPermiso As Label
    Friend WithEvents cmdBeneficio As Button
    Friend WithEvents dgvBeneficio As DataGridView
    Friend WithEvents colConceptoBeneficio As DataGridViewTextBoxColumn
    Friend WithEvents colValorBeneficio As DataGridViewTextBoxColumn

#Region "objetos pequeños"
    Dim txtCantFraccionAnt As TextBox
    Dim txtPrecioUnitAnt As TextBox
    Dim panelActivo As Panel
#End Region

#Region "declaracion de objetos"
    Dim filaActual As DataGridViewRow
    Dim controles As List(Of Object) = New List(Of Object)
    Dim teclaActual As String
#End Region

    ''' <summary>
    ''' The order matters here: controls must exist before they are coloured, resized or translated,
    ''' and the row is loaded only after translation.
    ''' </summary>
    Sub New(posicion As Point, tamaño As Size, filaGrid As DataGridViewRow, cajatotales As TextBox)
        'inicializamos componentes
        lanzarPrincipal(tamaño, posicion)
        InicializarBasedatos()
        inicializarDataTables(filaGrid)
        ' This is assigned last, so while inicializarDataTables runs, cajaTotalesDestino is still
        ' Nothing.
        cajaTotalesDestino = cajatotales
    End Sub

    Sub lanzarPrincipal(tamaño As Size, posicion As Point)
        InitializeComponent()
        ' This must follow InitializeComponent, which is where every control gets created.
        Colorear.ColorearFormulario(Me)
        ' Scales the form from its designed Width and Height to the requested size, and passes
        ' RedimensionarVentanas along.
        Redimensionador.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, RedimensionarVentanas)
        ' The position is applied after resizing, so the form's top-left corner lands exactly on
        ' the given point.
        Me.Top = posicion.Y
        Me.Left = posicion.X

        ' Label1 takes the child colour once, and the other labels and the grid copy it, so they
        ' all match.
        Label1.BackColor = Colorear.ObtenercolorHijo
        Label2.BackColor = Label1.BackColor
        Label3.BackColor = Label1.BackColor
        Label4.BackColor = Label1.BackColor
        Label5.BackColor = Label1.BackColor
        Label6.BackColor = Label1.BackColor

        dgvBeneficio.BackgroundColor = Label1.BackColor

        dgvBeneficio.GridColor = Label1.BackColor
        dgvBeneficio.DefaultCellStyle.BackColor = Label1.BackColor
        dgvBeneficio.DefaultCellStyle.ForeColor = Label1.ForeColor
        ' Selection colours match the normal cell colours, so a selected cell in the profit grid
        ' shows no highlight.
        dgvBeneficio.DefaultCellStyle.SelectionBackColor = Label1.BackColor
        dgvBeneficio.DefaultCellStyle.SelectionForeColor = Label1.ForeColor
    End Sub

    Private Sub InicializarBasedatos()
        ' Translation only runs when idioma differs from "Español", and each such form replaces
        ' the shared idiomas instance.
        If idioma <> "Español" Then
            idiomas = New Utilidades.Idiomas
            idiomas.TraducirFormulario(cn, Me)
        End If
    End Sub

End Class
