Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gridGastos As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents lblNumMeses As System.Windows.Forms.Label
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmdGuardar As System.Windows.Forms.Button
    Friend WithEvents txtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdNuevoGasto As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnGuardarDescrip As System.Windows.Forms.Button
    Friend WithEvents gridTotales As System.Windows.Forms.DataGridView
    Friend WithEvents txtTotalGeneral As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Eliminar As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Concepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_indice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents texto_Totales As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
