<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModificarDetallePago
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModificarDetallePago))
        Me.frModificarPago = New System.Windows.Forms.Panel()
        Me.frFPago = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblNomFPago = New System.Windows.Forms.Label()
        Me.cmdCancelarFPago = New System.Windows.Forms.Button()
        Me.cmdAceptarFPago = New System.Windows.Forms.Button()
        Me.panelFormasPago = New PanelTactil.PanelTactil()
        Me.cmdModFPago = New System.Windows.Forms.Button()
        Me.cmdModEmpleado = New System.Windows.Forms.Button()
        Me.frImporte = New System.Windows.Forms.Panel()
        Me.txtImporteNuevo = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdAceptarImporte = New System.Windows.Forms.Button()
        Me.cmdModImporte = New System.Windows.Forms.Button()
        Me.cmdModFecha = New System.Windows.Forms.Button()
        Me.frFecha = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdAceptarFecha = New System.Windows.Forms.Button()
        Me.mc_Fecha = New System.Windows.Forms.MonthCalendar()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFPago_Pago = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtnomempleadoPago = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtImportePago = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtFechaPago = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.frModificarPago.SuspendLayout()
        Me.frFPago.SuspendLayout()
        Me.frImporte.SuspendLayout()
        Me.frFecha.SuspendLayout()
        Me.SuspendLayout()
        Me.frModificarPago.BackColor = System.Drawing.Color.Silver
        Me.frModificarPago.Controls.Add(Me.frFPago)
        Me.frModificarPago.Controls.Add(Me.cmdModFPago)
        Me.frModificarPago.Controls.Add(Me.cmdModEmpleado)
        Me.frModificarPago.Controls.Add(Me.frImporte)
        Me.frModificarPago.Controls.Add(Me.cmdModImporte)
        Me.frModificarPago.Controls.Add(Me.cmdModFecha)
        Me.frModificarPago.Controls.Add(Me.frFecha)
        Me.frModificarPago.Controls.Add(Me.Button1)
        Me.frModificarPago.Controls.Add(Me.Label5)
        Me.frModificarPago.Controls.Add(Me.txtFPago_Pago)
        Me.frModificarPago.Controls.Add(Me.Label11)
        Me.frModificarPago.Controls.Add(Me.txtnomempleadoPago)
        Me.frModificarPago.Controls.Add(Me.Label12)
        Me.frModificarPago.Controls.Add(Me.txtImportePago)
        Me.frModificarPago.Controls.Add(Me.Label13)
        Me.frModificarPago.Controls.Add(Me.txtFechaPago)
        Me.frModificarPago.Controls.Add(Me.Label3)
        Me.frModificarPago.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frModificarPago.Location = New System.Drawing.Point(0, 0)
        Me.frModificarPago.Name = "frModificarPago"
        Me.frModificarPago.Size = New System.Drawing.Size(500, 430)
        Me.frModificarPago.TabIndex = 0
        Me.frFPago.Controls.Add(Me.Label8)
        Me.frFPago.Controls.Add(Me.lblNomFPago)
        Me.frFPago.Controls.Add(Me.cmdCancelarFPago)
        Me.frFPago.Controls.Add(Me.cmdAceptarFPago)
        Me.frFPago.Controls.Add(Me.panelFormasPago)
        Me.frFPago.Location = New System.Drawing.Point(10, 245)
        Me.frFPago.Name = "frFPago"
        Me.frFPago.Size = New System.Drawing.Size(480, 180)
        Me.frFPago.TabIndex = 19
        Me.frFPago.Visible = False
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(3, 132)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 20)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Forma de pago:"
        Me.lblNomFPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomFPago.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNomFPago.Location = New System.Drawing.Point(3, 155)
        Me.lblNomFPago.Name = "lblNomFPago"
        Me.lblNomFPago.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNomFPago.Size = New System.Drawing.Size(240, 20)
        Me.lblNomFPago.TabIndex = 4
        Me.lblNomFPago.Tag = Utilidades.BD.TiposEvento.Efectivo
        Me.cmdCancelarFPago.BackColor = System.Drawing.Color.White
        Me.cmdCancelarFPago.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelarFPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelarFPago.Image = CType(resources.GetObject("cmdCancelarFPago.Image"), System.Drawing.Image)
        Me.cmdCancelarFPago.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelarFPago.Location = New System.Drawing.Point(365, 130)
        Me.cmdCancelarFPago.Name = "cmdCancelarFPago"
        Me.cmdCancelarFPago.Size = New System.Drawing.Size(110, 45)
        Me.cmdCancelarFPago.TabIndex = 2
        Me.cmdCancelarFPago.Text = "Cancelar"
        Me.cmdCancelarFPago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelarFPago.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelarFPago.UseVisualStyleBackColor = False
        Me.cmdAceptarFPago.BackColor = System.Drawing.Color.White
        Me.cmdAceptarFPago.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptarFPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptarFPago.Image = CType(resources.GetObject("cmdAceptarFPago.Image"), System.Drawing.Image)
        Me.cmdAceptarFPago.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptarFPago.Location = New System.Drawing.Point(250, 130)
        Me.cmdAceptarFPago.Name = "cmdAceptarFPago"
        Me.cmdAceptarFPago.Size = New System.Drawing.Size(110, 45)
        Me.cmdAceptarFPago.TabIndex = 1
        Me.cmdAceptarFPago.Text = "Aceptar"
        Me.cmdAceptarFPago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptarFPago.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptarFPago.UseVisualStyleBackColor = False
        Me.panelFormasPago.BackColor = System.Drawing.Color.Silver
        Me.panelFormasPago.ColorActivado = False
        Me.panelFormasPago.ColorFondoPanel = System.Drawing.Color.Silver
        Me.panelFormasPago.ColorVisible = False
        Me.panelFormasPago.FlechaDerVisible = True
        Me.panelFormasPago.FlechaIzqVisible = True
        Me.panelFormasPago.Location = New System.Drawing.Point(3, 3)
        Me.panelFormasPago.MovimientoActivado = True
        Me.panelFormasPago.MovimientoVisible = True
        Me.panelFormasPago.Name = "panelFormasPago"
        Me.panelFormasPago.NumColumnasPanelInterno = 4
        Me.panelFormasPago.NumFilasPanelInterno = 2
        Me.panelFormasPago.Size = New System.Drawing.Size(474, 122)
        Me.panelFormasPago.TabIndex = 0
        Me.cmdModFPago.BackColor = System.Drawing.Color.White
        Me.cmdModFPago.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModFPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModFPago.Image = CType(resources.GetObject("cmdModFPago.Image"), System.Drawing.Image)
        Me.cmdModFPago.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModFPago.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdModFPago.Location = New System.Drawing.Point(370, 190)
        Me.cmdModFPago.Name = "cmdModFPago"
        Me.cmdModFPago.Size = New System.Drawing.Size(120, 50)
        Me.cmdModFPago.TabIndex = 18
        Me.cmdModFPago.Text = "F. Pago"
        Me.cmdModFPago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdModFPago.UseVisualStyleBackColor = False
        Me.cmdModEmpleado.BackColor = System.Drawing.Color.White
        Me.cmdModEmpleado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModEmpleado.Image = CType(resources.GetObject("cmdModEmpleado.Image"), System.Drawing.Image)
        Me.cmdModEmpleado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModEmpleado.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdModEmpleado.Location = New System.Drawing.Point(250, 190)
        Me.cmdModEmpleado.Name = "cmdModEmpleado"
        Me.cmdModEmpleado.Size = New System.Drawing.Size(115, 50)
        Me.cmdModEmpleado.TabIndex = 17
        Me.cmdModEmpleado.Text = "Empleado"
        Me.cmdModEmpleado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdModEmpleado.UseVisualStyleBackColor = False
        Me.frImporte.Controls.Add(Me.txtImporteNuevo)
        Me.frImporte.Controls.Add(Me.Button3)
        Me.frImporte.Controls.Add(Me.Label2)
        Me.frImporte.Controls.Add(Me.cmdAceptarImporte)
        Me.frImporte.Location = New System.Drawing.Point(10, 245)
        Me.frImporte.Name = "frImporte"
        Me.frImporte.Size = New System.Drawing.Size(480, 180)
        Me.frImporte.TabIndex = 16
        Me.frImporte.Visible = False
        Me.txtImporteNuevo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImporteNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporteNuevo.Location = New System.Drawing.Point(10, 45)
        Me.txtImporteNuevo.Name = "txtImporteNuevo"
        Me.txtImporteNuevo.Size = New System.Drawing.Size(220, 29)
        Me.txtImporteNuevo.TabIndex = 0
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(365, 40)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 45)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Cancelar"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = False
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(10, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(220, 30)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nuevo importe"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptarImporte.BackColor = System.Drawing.Color.White
        Me.cmdAceptarImporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptarImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptarImporte.Image = CType(resources.GetObject("cmdAceptarImporte.Image"), System.Drawing.Image)
        Me.cmdAceptarImporte.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptarImporte.Location = New System.Drawing.Point(250, 40)
        Me.cmdAceptarImporte.Name = "cmdAceptarImporte"
        Me.cmdAceptarImporte.Size = New System.Drawing.Size(110, 45)
        Me.cmdAceptarImporte.TabIndex = 1
        Me.cmdAceptarImporte.Text = "Aceptar"
        Me.cmdAceptarImporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptarImporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptarImporte.UseVisualStyleBackColor = False
        Me.cmdModImporte.BackColor = System.Drawing.Color.White
        Me.cmdModImporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModImporte.Image = CType(resources.GetObject("cmdModImporte.Image"), System.Drawing.Image)
        Me.cmdModImporte.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModImporte.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdModImporte.Location = New System.Drawing.Point(130, 190)
        Me.cmdModImporte.Name = "cmdModImporte"
        Me.cmdModImporte.Size = New System.Drawing.Size(115, 50)
        Me.cmdModImporte.TabIndex = 15
        Me.cmdModImporte.Text = "Importe"
        Me.cmdModImporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdModImporte.UseVisualStyleBackColor = False
        Me.cmdModFecha.BackColor = System.Drawing.Color.White
        Me.cmdModFecha.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModFecha.Image = CType(resources.GetObject("cmdModFecha.Image"), System.Drawing.Image)
        Me.cmdModFecha.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModFecha.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdModFecha.Location = New System.Drawing.Point(10, 190)
        Me.cmdModFecha.Name = "cmdModFecha"
        Me.cmdModFecha.Size = New System.Drawing.Size(115, 50)
        Me.cmdModFecha.TabIndex = 14
        Me.cmdModFecha.Text = "Fecha Pago"
        Me.cmdModFecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdModFecha.UseVisualStyleBackColor = False
        Me.frFecha.Controls.Add(Me.Button2)
        Me.frFecha.Controls.Add(Me.Label1)
        Me.frFecha.Controls.Add(Me.cmdAceptarFecha)
        Me.frFecha.Controls.Add(Me.mc_Fecha)
        Me.frFecha.Location = New System.Drawing.Point(10, 245)
        Me.frFecha.Name = "frFecha"
        Me.frFecha.Size = New System.Drawing.Size(480, 180)
        Me.frFecha.TabIndex = 13
        Me.frFecha.Visible = False
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(365, 100)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(110, 45)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Cancelar"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = False
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(250, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(225, 30)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nueva fecha"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptarFecha.BackColor = System.Drawing.Color.White
        Me.cmdAceptarFecha.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptarFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptarFecha.Image = CType(resources.GetObject("cmdAceptarFecha.Image"), System.Drawing.Image)
        Me.cmdAceptarFecha.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptarFecha.Location = New System.Drawing.Point(250, 100)
        Me.cmdAceptarFecha.Name = "cmdAceptarFecha"
        Me.cmdAceptarFecha.Size = New System.Drawing.Size(110, 45)
        Me.cmdAceptarFecha.TabIndex = 1
        Me.cmdAceptarFecha.Text = "Modificar"
        Me.cmdAceptarFecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptarFecha.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptarFecha.UseVisualStyleBackColor = False
        Me.mc_Fecha.Location = New System.Drawing.Point(10, 10)
        Me.mc_Fecha.Name = "mc_Fecha"
        Me.mc_Fecha.TabIndex = 0
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(375, 45)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 135)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Volver"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 150)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 30)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Forma de Pago"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtFPago_Pago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFPago_Pago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFPago_Pago.Location = New System.Drawing.Point(165, 150)
        Me.txtFPago_Pago.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFPago_Pago.Name = "txtFPago_Pago"
        Me.txtFPago_Pago.ReadOnly = True
        Me.txtFPago_Pago.Size = New System.Drawing.Size(200, 26)
        Me.txtFPago_Pago.TabIndex = 11
        Me.txtFPago_Pago.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(10, 115)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(150, 30)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Empleado"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtnomempleadoPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnomempleadoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnomempleadoPago.Location = New System.Drawing.Point(165, 115)
        Me.txtnomempleadoPago.Margin = New System.Windows.Forms.Padding(4)
        Me.txtnomempleadoPago.Name = "txtnomempleadoPago"
        Me.txtnomempleadoPago.ReadOnly = True
        Me.txtnomempleadoPago.Size = New System.Drawing.Size(200, 26)
        Me.txtnomempleadoPago.TabIndex = 9
        Me.txtnomempleadoPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 80)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(150, 30)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Importe"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtImportePago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImportePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImportePago.Location = New System.Drawing.Point(165, 80)
        Me.txtImportePago.Margin = New System.Windows.Forms.Padding(4)
        Me.txtImportePago.Name = "txtImportePago"
        Me.txtImportePago.ReadOnly = True
        Me.txtImportePago.Size = New System.Drawing.Size(200, 26)
        Me.txtImportePago.TabIndex = 7
        Me.txtImportePago.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 45)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 30)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Fecha"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtFechaPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFechaPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaPago.Location = New System.Drawing.Point(165, 45)
        Me.txtFechaPago.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFechaPago.Name = "txtFechaPago"
        Me.txtFechaPago.ReadOnly = True
        Me.txtFechaPago.Size = New System.Drawing.Size(200, 26)
        Me.txtFechaPago.TabIndex = 5
        Me.txtFechaPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(500, 38)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Detalle del Pago"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 430)
        Me.Controls.Add(Me.frModificarPago)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmModificarDetallePago"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.frModificarPago.ResumeLayout(False)
        Me.frModificarPago.PerformLayout()
        Me.frFPago.ResumeLayout(False)
        Me.frFPago.PerformLayout()
        Me.frImporte.ResumeLayout(False)
        Me.frImporte.PerformLayout()
        Me.frFecha.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents frModificarPago As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFPago_Pago As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtnomempleadoPago As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtImportePago As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtFechaPago As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents frFecha As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptarFecha As System.Windows.Forms.Button
    Friend WithEvents mc_Fecha As System.Windows.Forms.MonthCalendar
    Friend WithEvents cmdModFPago As System.Windows.Forms.Button
    Friend WithEvents cmdModEmpleado As System.Windows.Forms.Button
    Friend WithEvents cmdModImporte As System.Windows.Forms.Button
    Friend WithEvents cmdModFecha As System.Windows.Forms.Button
    Friend WithEvents frImporte As System.Windows.Forms.Panel
    Friend WithEvents txtImporteNuevo As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptarImporte As System.Windows.Forms.Button
    Friend WithEvents frFPago As System.Windows.Forms.Panel
    Friend WithEvents panelFormasPago As PanelTactil.PanelTactil
    Friend WithEvents cmdCancelarFPago As System.Windows.Forms.Button
    Friend WithEvents cmdAceptarFPago As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblNomFPago As System.Windows.Forms.Label
End Class
