Partial Class frm_Caja
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtFiltroCod As System.Windows.Forms.TextBox
    Friend WithEvents codigo_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents precio_unit_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descuento_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nomempleado_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents unidades_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Num_Factura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents recargo_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents borrar_item As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ProductoDeMenu As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Menu_item As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CodMenu_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents impuesto_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents servido As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tipoimpuesto_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codempleado_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo_venta_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codfamilia_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tienda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents impuesto_2_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipoimpuesto_2_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents presupuesto_item As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents indice_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumFacturaPack_Consumo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coste_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MargenComercial_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents frDatosStokMinimo As System.Windows.Forms.Panel
    Friend WithEvents lblProvEntrega As Label
    Friend WithEvents lblFechaEntrega As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents CodigoBarras As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents pedido As DataGridViewTextBoxColumn
    Friend WithEvents StockMinimo As DataGridViewTextBoxColumn
    Friend WithEvents Stock As DataGridViewTextBoxColumn
    Friend WithEvents codProdReal As DataGridViewTextBoxColumn
    Friend WithEvents PedidoCaja As DataGridViewCheckBoxColumn
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
End Class
