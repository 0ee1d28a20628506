Namespace Utilidades
Partial Public Class Colorear

    ''' <summary>
    ''' Paints the form and, level by level, its nested controls with the scheme of the current
    ''' colour index (Utl_Parametros), and disables the buttons and date pickers listed as not
    ''' editable for it in Pro_OperAdmin. Controls whose Tag contains "Script" are not painted.
    ''' </summary>
    Public Sub ColorearFormulario(ByRef form As Form)
        LeerConfiguracionGeneral(ObtenerIndicecol())
        ListaCamposAdmin = RellenarListaAdminCampos(form.Name)
        form.BackColor = ObtenerColorPadre
        ColorearControles(form, 1)
    End Sub

    Private Sub ColorearControles(ByVal contenedor As Control, ByVal nivel As Integer)
        For Each c As Control In contenedor.Controls
            If c.Tag IsNot Nothing AndAlso c.Tag.ToString.Contains("Script") Then Continue For
            If TypeOf c Is Panel Or TypeOf c Is GroupBox Or TypeOf c Is TabPage Then
                c.BackColor = If(nivel = 1, ObtenercolorHijo, If(nivel = 2, ObtenercolorNieto, ObtenercolorBisNieto))
            ElseIf TypeOf c Is TextBox Or TypeOf c Is ComboBox Or TypeOf c Is MaskedTextBox Or TypeOf c Is NumericUpDown Then
                c.BackColor = ObtenercolorTextBox
            ElseIf TypeOf c Is ListBox Then
                c.BackColor = ObtenerColor_Fondo_Lista
            ElseIf TypeOf c Is Label Or TypeOf c Is CheckBox Or TypeOf c Is RadioButton Then
                c.ForeColor = Obtenercolorletra
            ElseIf TypeOf c Is Button Then
                c.BackColor = ObtenercolorFondoBoton
                c.ForeColor = ObtenerColor_Letra_Boton
                c.Enabled = Not ListaCamposAdmin.Contains(c.Name)
            ElseIf TypeOf c Is DateTimePicker Then
                If ListaCamposAdmin.Contains(c.Name) Then c.Enabled = False
            ElseIf TypeOf c Is DataGridView Then
                Dim grid As DataGridView = c
                grid.BackgroundColor = ObtenerColor_Fondo_Grid
                grid.ColumnHeadersDefaultCellStyle.BackColor = ObtenerColor_Cabecera_Grid
                grid.DefaultCellStyle.SelectionBackColor = ObtenerColor_Color_Foco_Grid
                grid.DefaultCellStyle.SelectionForeColor = Color.Black
            End If
            If c.HasChildren Then ColorearControles(c, nivel + 1)
        Next
    End Sub

End Class
End Namespace
