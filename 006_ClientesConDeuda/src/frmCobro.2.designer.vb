Partial Class frmCobro
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._componentContainer = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCobro))
        Me.frCabecera = New System.Windows.Forms.Panel()
        Me.lblInfoDinDepsito = New System.Windows.Forms.Label()
        Me.cmdPagoDinDeposito = New System.Windows.Forms.Button()
        Me.lblInfoTarjetaRegalo = New System.Windows.Forms.Label()
        Me.cmdPagoTarjetaRegalo = New System.Windows.Forms.Button()
        Me.chkCajetin = New System.Windows.Forms.CheckBox()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.chkImprimir = New System.Windows.Forms.CheckBox()
        Me.cmdTerminarVenta = New System.Windows.Forms.Button()
        Me.frEmpleados = New System.Windows.Forms.Panel()
        Me.PanelEmpleados = New PanelTactil.PanelTactil()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblNomEmpleado = New System.Windows.Forms.Label()
        Me.frEntrega = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.frPagoMixto = New System.Windows.Forms.Panel()
        Me.txtMixtoCambio = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtMixtoEfectivo = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMixtoTarjeta = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCambio = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEntrega = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.frFormasPago = New System.Windows.Forms.Panel()
        Me.panelFormasPago = New PanelTactil.PanelTactil()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblNomFPago = New System.Windows.Forms.Label()
        Me.lblNomCliente = New System.Windows.Forms.Label()
        Me.tmrResalto = New System.Windows.Forms.Timer(Me._componentContainer)
        Me.frCabecera.SuspendLayout()
        Me.frEmpleados.SuspendLayout()
        Me.frEntrega.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.frPagoMixto.SuspendLayout()
        Me.frFormasPago.SuspendLayout()
        Me.SuspendLayout()
        '
        'frCabecera
        '
        Me.frCabecera.Controls.Add(Me.lblInfoDinDepsito)
        Me.frCabecera.Controls.Add(Me.cmdPagoDinDeposito)
        Me.frCabecera.Controls.Add(Me.lblInfoTarjetaRegalo)
        Me.frCabecera.Controls.Add(Me.cmdPagoTarjetaRegalo)
        Me.frCabecera.Controls.Add(Me.chkCajetin)
        Me.frCabecera.Controls.Add(Me.cmd_Salir)
        Me.frCabecera.Controls.Add(Me.chkImprimir)
        Me.frCabecera.Controls.Add(Me.cmdTerminarVenta)
        Me.frCabecera.Controls.Add(Me.frEmpleados)
        Me.frCabecera.Controls.Add(Me.frEntrega)
        Me.frCabecera.Controls.Add(Me.frFormasPago)
        Me.frCabecera.Controls.Add(Me.lblNomCliente)
        Me.frCabecera.Dock = System.Windows.Forms.DockStyle.Left
        Me.frCabecera.Location = New System.Drawing.Point(0, 0)
        Me.frCabecera.Name = "frCabecera"
        Me.frCabecera.Size = New System.Drawing.Size(422, 120)
        Me.frCabecera.TabIndex = 0
        '
        'lblInfoDinDepsito
        '
        Me.lblInfoDinDepsito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoDinDepsito.ForeColor = System.Drawing.Color.Black
        Me.lblInfoDinDepsito.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblInfoDinDepsito.Location = New System.Drawing.Point(151, 3)
        Me.lblInfoDinDepsito.Name = "lblInfoDinDepsito"
        Me.lblInfoDinDepsito.Size = New System.Drawing.Size(125, 20)
        Me.lblInfoDinDepsito.TabIndex = 161
        Me.lblInfoDinDepsito.Text = "Liquidez a disposición: 0.00€"
        Me.lblInfoDinDepsito.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfoDinDepsito.Visible = False
        '
        'cmdPagoDinDeposito
        '
        Me.cmdPagoDinDeposito.BackColor = System.Drawing.Color.White
        Me.cmdPagoDinDeposito.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPagoDinDeposito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdPagoDinDeposito.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPagoDinDeposito.Location = New System.Drawing.Point(4, 3)
        Me.cmdPagoDinDeposito.Name = "cmdPagoDinDeposito"
        Me.cmdPagoDinDeposito.Size = New System.Drawing.Size(141, 22)
        Me.cmdPagoDinDeposito.TabIndex = 166
        Me.cmdPagoDinDeposito.Text = "Liquidez a disposición"
        Me.cmdPagoDinDeposito.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdPagoDinDeposito.UseVisualStyleBackColor = False
        Me.cmdPagoDinDeposito.Visible = False
        '
        'lblInfoTarjetaRegalo
        '
        Me.lblInfoTarjetaRegalo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoTarjetaRegalo.ForeColor = System.Drawing.Color.Black
        Me.lblInfoTarjetaRegalo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblInfoTarjetaRegalo.Location = New System.Drawing.Point(151, 24)
        Me.lblInfoTarjetaRegalo.Name = "lblInfoTarjetaRegalo"
        Me.lblInfoTarjetaRegalo.Size = New System.Drawing.Size(125, 20)
        Me.lblInfoTarjetaRegalo.TabIndex = 151
        Me.lblInfoTarjetaRegalo.Text = "Saldo tarjeta regalo: 0,00€"
        Me.lblInfoTarjetaRegalo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfoTarjetaRegalo.Visible = False
        '
        'cmdPagoTarjetaRegalo
        '
        Me.cmdPagoTarjetaRegalo.BackColor = System.Drawing.Color.White
        Me.cmdPagoTarjetaRegalo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPagoTarjetaRegalo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdPagoTarjetaRegalo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPagoTarjetaRegalo.Location = New System.Drawing.Point(3, 24)
        Me.cmdPagoTarjetaRegalo.Name = "cmdPagoTarjetaRegalo"
        Me.cmdPagoTarjetaRegalo.Size = New System.Drawing.Size(141, 22)
        Me.cmdPagoTarjetaRegalo.TabIndex = 143
        Me.cmdPagoTarjetaRegalo.Text = "Saldo tarjeta regalo:"
        Me.cmdPagoTarjetaRegalo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdPagoTarjetaRegalo.UseVisualStyleBackColor = False
        '
        'chkCajetin
        '
        Me.chkCajetin.AutoSize = True
        Me.chkCajetin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCajetin.Location = New System.Drawing.Point(80, 441)
        Me.chkCajetin.Name = "chkCajetin"
        Me.chkCajetin.Size = New System.Drawing.Size(106, 17)
        Me.chkCajetin.TabIndex = 138
        Me.chkCajetin.Text = "Meter en cajetín"
        Me.chkCajetin.UseVisualStyleBackColor = True
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Salir.Location = New System.Drawing.Point(295, 458)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(109, 46)
        Me.cmd_Salir.TabIndex = 135
        Me.cmd_Salir.Text = "Anular"
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'chkImprimir
        '
        Me.chkImprimir.AutoSize = True
        Me.chkImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkImprimir.Location = New System.Drawing.Point(80, 458)
        Me.chkImprimir.Name = "chkImprimir"
        Me.chkImprimir.Size = New System.Drawing.Size(98, 17)
        Me.chkImprimir.TabIndex = 124
        Me.chkImprimir.Text = "Imprimir ticket"
        Me.chkImprimir.UseVisualStyleBackColor = True
        '
        'cmdTerminarVenta
        '
        Me.cmdTerminarVenta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdTerminarVenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTerminarVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTerminarVenta.Image = CType(resources.GetObject("cmdTerminarVenta.Image"), System.Drawing.Image)
        Me.cmdTerminarVenta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdTerminarVenta.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTerminarVenta.Location = New System.Drawing.Point(191, 458)
        Me.cmdTerminarVenta.Name = "cmdTerminarVenta"
        Me.cmdTerminarVenta.Size = New System.Drawing.Size(103, 46)
        Me.cmdTerminarVenta.TabIndex = 137
        Me.cmdTerminarVenta.Text = "Cobrar"
        Me.cmdTerminarVenta.UseVisualStyleBackColor = False
        Me.cmdTerminarVenta.Visible = False
        '
        'frEmpleados
        '
        Me.frEmpleados.Controls.Add(Me.PanelEmpleados)
        Me.frEmpleados.Controls.Add(Me.Label5)
        Me.frEmpleados.Controls.Add(Me.lblNomEmpleado)
        Me.frEmpleados.Location = New System.Drawing.Point(2, 46)
        Me.frEmpleados.Name = "frEmpleados"
        Me.frEmpleados.Size = New System.Drawing.Size(415, 34)
        Me.frEmpleados.TabIndex = 160
        Me.frEmpleados.Visible = False
        '
        'PanelEmpleados
        '
        Me.PanelEmpleados.BackColor = System.Drawing.SystemColors.Control
        Me.PanelEmpleados.ColorActivado = True
        Me.PanelEmpleados.ColorFondoPanel = System.Drawing.SystemColors.Control
        Me.PanelEmpleados.ColorVisible = True
        Me.PanelEmpleados.FlechaDerVisible = True
        Me.PanelEmpleados.FlechaIzqVisible = True
        Me.PanelEmpleados.Location = New System.Drawing.Point(40, 0)
        Me.PanelEmpleados.MovimientoActivado = True
        Me.PanelEmpleados.MovimientoVisible = True
        Me.PanelEmpleados.Name = "PanelEmpleados"
        Me.PanelEmpleados.NumColumnasPanelInterno = 1
        Me.PanelEmpleados.NumFilasPanelInterno = 1
        Me.PanelEmpleados.Size = New System.Drawing.Size(375, 34)
        Me.PanelEmpleados.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(3, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "DEPENDIENTE"
        '
        'lblNomEmpleado
        '
        Me.lblNomEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomEmpleado.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNomEmpleado.Location = New System.Drawing.Point(36, 49)
        Me.lblNomEmpleado.Name = "lblNomEmpleado"
        Me.lblNomEmpleado.Size = New System.Drawing.Size(389, 28)
        Me.lblNomEmpleado.TabIndex = 136
        Me.lblNomEmpleado.Tag = "BD,BC"
        Me.lblNomEmpleado.Text = "<Nombre Empleado>"
        Me.lblNomEmpleado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frEntrega
        '
        Me.frEntrega.Controls.Add(Me.Panel1)
        Me.frEntrega.Controls.Add(Me.Label1)
        Me.frEntrega.Location = New System.Drawing.Point(3, 360)
        Me.frEntrega.Name = "frEntrega"
        Me.frEntrega.Size = New System.Drawing.Size(401, 190)
        Me.frEntrega.TabIndex = 150
        Me.frEntrega.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.Panel1.Controls.Add(Me.frPagoMixto)
        Me.Panel1.Controls.Add(Me.txtCambio)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtEntrega)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtTotal)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Button12)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Button11)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Location = New System.Drawing.Point(15, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(368, 146)
        Me.Panel1.TabIndex = 126
        '
        'frPagoMixto
        '
        Me.frPagoMixto.BackColor = System.Drawing.Color.DarkGray
        Me.frPagoMixto.Controls.Add(Me.txtMixtoCambio)
        Me.frPagoMixto.Controls.Add(Me.Label14)
        Me.frPagoMixto.Controls.Add(Me.txtMixtoEfectivo)
        Me.frPagoMixto.Controls.Add(Me.Label12)
        Me.frPagoMixto.Controls.Add(Me.txtMixtoTarjeta)
        Me.frPagoMixto.Controls.Add(Me.Label13)
        Me.frPagoMixto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.frPagoMixto.Location = New System.Drawing.Point(5, 47)
        Me.frPagoMixto.Name = "frPagoMixto"
        Me.frPagoMixto.Size = New System.Drawing.Size(357, 96)
        Me.frPagoMixto.TabIndex = 165
        Me.frPagoMixto.Visible = False
        '
        'txtMixtoCambio
        '
        Me.txtMixtoCambio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMixtoCambio.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMixtoCambio.Location = New System.Drawing.Point(125, 55)
        Me.txtMixtoCambio.Name = "txtMixtoCambio"
        Me.txtMixtoCambio.ReadOnly = True
        Me.txtMixtoCambio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMixtoCambio.Size = New System.Drawing.Size(112, 20)
        Me.txtMixtoCambio.TabIndex = 171
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(11, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 172
        Me.Label14.Text = "CAMBIO"
        '
        'txtMixtoEfectivo
        '
        Me.txtMixtoEfectivo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMixtoEfectivo.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMixtoEfectivo.Location = New System.Drawing.Point(125, 8)
        Me.txtMixtoEfectivo.Name = "txtMixtoEfectivo"
        Me.txtMixtoEfectivo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMixtoEfectivo.Size = New System.Drawing.Size(112, 20)
        Me.txtMixtoEfectivo.TabIndex = 167
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(11, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 168
        Me.Label12.Text = "EFECTIVO"
        '
        'txtMixtoTarjeta
        '
        Me.txtMixtoTarjeta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMixtoTarjeta.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMixtoTarjeta.Location = New System.Drawing.Point(125, 30)
        Me.txtMixtoTarjeta.Name = "txtMixtoTarjeta"
        Me.txtMixtoTarjeta.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMixtoTarjeta.Size = New System.Drawing.Size(112, 20)
        Me.txtMixtoTarjeta.TabIndex = 169
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(11, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 170
        Me.Label13.Text = "TARJETA"
        '
        'txtCambio
        '
        Me.txtCambio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCambio.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCambio.Location = New System.Drawing.Point(268, 10)
        Me.txtCambio.MaxLength = 5
        Me.txtCambio.Name = "txtCambio"
        Me.txtCambio.ReadOnly = True
        Me.txtCambio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCambio.Size = New System.Drawing.Size(86, 20)
        Me.txtCambio.TabIndex = 121
        Me.txtCambio.Text = "0.00"
        Me.txtCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(198, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 122
        Me.Label3.Text = "CAMBIO"
        '
        'txtEntrega
        '
        Me.txtEntrega.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEntrega.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntrega.Location = New System.Drawing.Point(96, 8)
        Me.txtEntrega.MaxLength = 5
        Me.txtEntrega.Name = "txtEntrega"
        Me.txtEntrega.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtEntrega.Size = New System.Drawing.Size(77, 20)
        Me.txtEntrega.TabIndex = 117
        Me.txtEntrega.Text = "0.00"
        Me.txtEntrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(8, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = "ENTREGA"
        '
        'txtTotal
        '
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotal.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(268, 30)
        Me.txtTotal.MaxLength = 5
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotal.Size = New System.Drawing.Size(86, 20)
        Me.txtTotal.TabIndex = 124
        Me.txtTotal.Text = "0.00"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(201, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "TOTAL"
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.White
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button12.Location = New System.Drawing.Point(281, 53)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 46)
        Me.Button12.TabIndex = 118
        Me.Button12.Tag = "BC"
        Me.Button12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.White
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button9.Location = New System.Drawing.Point(281, 100)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 46)
        Me.Button9.TabIndex = 120
        Me.Button9.Tag = "BC"
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.White
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button10.Location = New System.Drawing.Point(188, 100)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 46)
        Me.Button10.TabIndex = 119
        Me.Button10.Tag = "BC"
        Me.Button10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.White
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button11.Location = New System.Drawing.Point(95, 100)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 46)
        Me.Button11.TabIndex = 133
        Me.Button11.Tag = "BC"
        Me.Button11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button6.Location = New System.Drawing.Point(281, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 46)
        Me.Button6.TabIndex = 134
        Me.Button6.Tag = "BC"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button7.Location = New System.Drawing.Point(188, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 46)
        Me.Button7.TabIndex = 136
        Me.Button7.Tag = "BC"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button8.Location = New System.Drawing.Point(95, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 46)
        Me.Button8.TabIndex = 141
        Me.Button8.Tag = "BC"
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button5.Location = New System.Drawing.Point(2, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 46)
        Me.Button5.TabIndex = 112
        Me.Button5.Tag = "BC"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(2, 50)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 46)
        Me.Button4.TabIndex = 116
        Me.Button4.Tag = "BC"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(2, 100)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 46)
        Me.Button3.TabIndex = 115
        Me.Button3.Tag = "BC"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(281, 150)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 46)
        Me.Button1.TabIndex = 121
        Me.Button1.Tag = "BC"
        Me.Button1.Text = "BC"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(95, 50)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 46)
        Me.Button2.TabIndex = 147
        Me.Button2.Tag = "BC"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(6, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 148
        Me.Label1.Text = "CONTABLE"
        '
        'frFormasPago
        '
        Me.frFormasPago.Controls.Add(Me.panelFormasPago)
        Me.frFormasPago.Controls.Add(Me.Label8)
        Me.frFormasPago.Controls.Add(Me.lblNomFPago)
        Me.frFormasPago.Location = New System.Drawing.Point(2, 86)
        Me.frFormasPago.Name = "frFormasPago"
        Me.frFormasPago.Size = New System.Drawing.Size(416, 34)
        Me.frFormasPago.TabIndex = 158
        '
        'panelFormasPago
        '
        Me.panelFormasPago.BackColor = System.Drawing.SystemColors.Control
        Me.panelFormasPago.ColorActivado = True
        Me.panelFormasPago.ColorFondoPanel = System.Drawing.SystemColors.Control
        Me.panelFormasPago.ColorVisible = True
        Me.panelFormasPago.FlechaDerVisible = True
        Me.panelFormasPago.FlechaIzqVisible = True
        Me.panelFormasPago.Location = New System.Drawing.Point(41, 0)
        Me.panelFormasPago.MovimientoActivado = True
        Me.panelFormasPago.MovimientoVisible = True
        Me.panelFormasPago.Name = "panelFormasPago"
        Me.panelFormasPago.NumColumnasPanelInterno = 1
        Me.panelFormasPago.NumFilasPanelInterno = 1
        Me.panelFormasPago.Size = New System.Drawing.Size(375, 34)
        Me.panelFormasPago.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(2, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 151
        Me.Label8.Text = "FORMAS PAGO:"
        '
        'lblNomFPago
        '
        Me.lblNomFPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomFPago.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNomFPago.Location = New System.Drawing.Point(37, 47)
        Me.lblNomFPago.Name = "lblNomFPago"
        Me.lblNomFPago.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblNomFPago.Size = New System.Drawing.Size(379, 28)
        Me.lblNomFPago.TabIndex = 136
        Me.lblNomFPago.Tag = "BD,BC"
        Me.lblNomFPago.Text = "<Nombre Empleado>"
        '
        'lblNomCliente
        '
        Me.lblNomCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomCliente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNomCliente.Location = New System.Drawing.Point(162, 34)
        Me.lblNomCliente.Name = "lblNomCliente"
        Me.lblNomCliente.Size = New System.Drawing.Size(250, 52)
        Me.lblNomCliente.TabIndex = 152
        Me.lblNomCliente.Text = "<Nombre Cliente>"
        Me.lblNomCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrResalto
        '
        Me.tmrResalto.Interval = 500
        '
        'frmCobro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1272, 560)
        Me.Controls.Add(Me.frCabecera)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCobro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmCobro"
        Me.frCabecera.ResumeLayout(False)
        Me.frCabecera.PerformLayout()
        Me.frEmpleados.ResumeLayout(False)
        Me.frEmpleados.PerformLayout()
        Me.frEntrega.ResumeLayout(False)
        Me.frEntrega.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.frPagoMixto.ResumeLayout(False)
        Me.frPagoMixto.PerformLayout()
        Me.frFormasPago.ResumeLayout(False)
        Me.frFormasPago.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
