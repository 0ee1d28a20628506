Imports Recursos

Partial Class frmOpcionesCaja
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LocucionVozMini1 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini2 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini3 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini4 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini5 As LocucionVoz.LocucionVozMini
    Friend WithEvents lblDiasDevolucion As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents slDiasDevolucion As System.Windows.Forms.TrackBar
    Friend WithEvents lblDiasTarjetaRegalo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents slCadTarjetaRegalo As System.Windows.Forms.TrackBar
    Friend WithEvents chkBalanza As System.Windows.Forms.CheckBox
    Friend WithEvents chkLineaXProducto As System.Windows.Forms.CheckBox
    Friend WithEvents chkPideCantidad As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPresupuesto As System.Windows.Forms.Button
    Friend WithEvents cmdCierreCaja As System.Windows.Forms.Button
    Friend WithEvents lbldiasCad As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents slDiasCad As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optPosicion As System.Windows.Forms.RadioButton
    Friend WithEvents optNombre As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCambioCliente As System.Windows.Forms.Button
    Friend WithEvents cmdCajaInicial As System.Windows.Forms.Button
    Friend WithEvents cmdBorrar As System.Windows.Forms.Button
    Friend WithEvents cmdObservaciones As System.Windows.Forms.Button
    Friend WithEvents cmdGastos As System.Windows.Forms.Button
    Friend WithEvents cmdDevolucion As System.Windows.Forms.Button
    Friend WithEvents cmdModificacion As System.Windows.Forms.Button
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents chkPwdCambioEmpleado As System.Windows.Forms.CheckBox
    Friend WithEvents cmdTarjetasRegalo As System.Windows.Forms.Button
    Friend WithEvents cmdValeDescuento As System.Windows.Forms.Button
    Friend WithEvents LocucionVozMini6 As LocucionVoz.LocucionVozMini

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpcionesCaja))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.cmd_Ayuda = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LocucionVozMini6 = New LocucionVoz.LocucionVozMini()
        Me.chkPwdCambioEmpleado = New System.Windows.Forms.CheckBox()
        Me.cmdTarjetasRegalo = New System.Windows.Forms.Button()
        Me.cmdValeDescuento = New System.Windows.Forms.Button()
        Me.LocucionVozMini5 = New LocucionVoz.LocucionVozMini()
        Me.LocucionVozMini4 = New LocucionVoz.LocucionVozMini()
        Me.LocucionVozMini3 = New LocucionVoz.LocucionVozMini()
        Me.LocucionVozMini2 = New LocucionVoz.LocucionVozMini()
        Me.LocucionVozMini1 = New LocucionVoz.LocucionVozMini()
        Me.lblDiasDevolucion = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.slDiasDevolucion = New System.Windows.Forms.TrackBar()
        Me.lblDiasTarjetaRegalo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.slCadTarjetaRegalo = New System.Windows.Forms.TrackBar()
        Me.chkBalanza = New System.Windows.Forms.CheckBox()
        Me.chkLineaXProducto = New System.Windows.Forms.CheckBox()
        Me.chkPideCantidad = New System.Windows.Forms.CheckBox()
        Me.cmdPresupuesto = New System.Windows.Forms.Button()
        Me.cmdCierreCaja = New System.Windows.Forms.Button()
        Me.lbldiasCad = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.slDiasCad = New System.Windows.Forms.TrackBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optPosicion = New System.Windows.Forms.RadioButton()
        Me.optNombre = New System.Windows.Forms.RadioButton()
        Me.cmdCambioCliente = New System.Windows.Forms.Button()
        Me.cmdCajaInicial = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.cmdObservaciones = New System.Windows.Forms.Button()
        Me.cmdGastos = New System.Windows.Forms.Button()
        Me.cmdDevolucion = New System.Windows.Forms.Button()
        Me.cmdModificacion = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.slDiasDevolucion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slCadTarjetaRegalo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slDiasCad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmd_Salir)
        Me.Panel1.Controls.Add(Me.cmd_Ayuda)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Dock = CType(ValoresDisenio.Entero(27192), System.Windows.Forms.DockStyle)
        Me.Panel1.Location = New System.Drawing.Point(ValoresDisenio.Entero(27196), ValoresDisenio.Entero(27200))
        Me.Panel1.Name = TextosDisenio.Texto(7463)
        Me.Panel1.Size = New System.Drawing.Size(ValoresDisenio.Entero(27204), ValoresDisenio.Entero(27208))
        Me.Panel1.TabIndex = ValoresDisenio.Entero(27212)
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(27216), ValoresDisenio.Entero(27220), ValoresDisenio.Entero(27224))
        Me.cmd_Salir.FlatStyle = CType(ValoresDisenio.Entero(27228), System.Windows.Forms.FlatStyle)
        Me.cmd_Salir.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(27232), CType(ValoresDisenio.Entero(27236), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(27240), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(27244), Byte))
        Me.cmd_Salir.ImeMode = CType(ValoresDisenio.Entero(27248), System.Windows.Forms.ImeMode)
        Me.cmd_Salir.Location = New System.Drawing.Point(ValoresDisenio.Entero(27252), ValoresDisenio.Entero(27256))
        Me.cmd_Salir.Name = TextosDisenio.Texto(7476)
        Me.cmd_Salir.Size = New System.Drawing.Size(ValoresDisenio.Entero(27260), ValoresDisenio.Entero(27264))
        Me.cmd_Salir.TabIndex = ValoresDisenio.Entero(27268)
        Me.cmd_Salir.Text = TextosDisenio.Texto(7495)
        Me.cmd_Salir.TextImageRelation = CType(ValoresDisenio.Entero(27272), System.Windows.Forms.TextImageRelation)
        Me.cmd_Salir.UseVisualStyleBackColor = ValoresDisenio.Entero(27276) <> 0
        '
        'cmd_Ayuda
        '
        Me.cmd_Ayuda.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(27280), ValoresDisenio.Entero(27284), ValoresDisenio.Entero(27288))
        Me.cmd_Ayuda.FlatStyle = CType(ValoresDisenio.Entero(27292), System.Windows.Forms.FlatStyle)
        Me.cmd_Ayuda.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(27296), CType(ValoresDisenio.Entero(27300), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(27304), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(27308), Byte))
        Me.cmd_Ayuda.Image = CType(resources.GetObject(TextosDisenio.Texto(37793)), System.Drawing.Image)
        Me.cmd_Ayuda.ImageAlign = CType(ValoresDisenio.Entero(27312), System.Drawing.ContentAlignment)
        Me.cmd_Ayuda.ImeMode = CType(ValoresDisenio.Entero(27316), System.Windows.Forms.ImeMode)
        Me.cmd_Ayuda.Location = New System.Drawing.Point(ValoresDisenio.Entero(27320), ValoresDisenio.Entero(27324))
        Me.cmd_Ayuda.Name = TextosDisenio.Texto(37824)
        Me.cmd_Ayuda.Size = New System.Drawing.Size(ValoresDisenio.Entero(27328), ValoresDisenio.Entero(27332))
        Me.cmd_Ayuda.TabIndex = ValoresDisenio.Entero(27336)
        Me.cmd_Ayuda.Text = TextosDisenio.Texto(37843)
        Me.cmd_Ayuda.TextAlign = CType(ValoresDisenio.Entero(27340), System.Drawing.ContentAlignment)
        Me.cmd_Ayuda.UseVisualStyleBackColor = ValoresDisenio.Entero(27344) <> 0
        Me.cmd_Ayuda.Visible = ValoresDisenio.Entero(27348) <> 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LocucionVozMini6)
        Me.Panel2.Controls.Add(Me.chkPwdCambioEmpleado)
        Me.Panel2.Controls.Add(Me.cmdTarjetasRegalo)
        Me.Panel2.Controls.Add(Me.cmdValeDescuento)
        Me.Panel2.Controls.Add(Me.LocucionVozMini5)
        Me.Panel2.Controls.Add(Me.LocucionVozMini4)
        Me.Panel2.Controls.Add(Me.LocucionVozMini3)
        Me.Panel2.Controls.Add(Me.LocucionVozMini2)
        Me.Panel2.Controls.Add(Me.LocucionVozMini1)
        Me.Panel2.Controls.Add(Me.lblDiasDevolucion)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.slDiasDevolucion)
        Me.Panel2.Controls.Add(Me.lblDiasTarjetaRegalo)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.slCadTarjetaRegalo)
        Me.Panel2.Controls.Add(Me.chkBalanza)
        Me.Panel2.Controls.Add(Me.chkLineaXProducto)
        Me.Panel2.Controls.Add(Me.chkPideCantidad)
        Me.Panel2.Controls.Add(Me.cmdPresupuesto)
        Me.Panel2.Controls.Add(Me.cmdCierreCaja)
        Me.Panel2.Controls.Add(Me.lbldiasCad)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.slDiasCad)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.cmdCambioCliente)
        Me.Panel2.Controls.Add(Me.cmdCajaInicial)
        Me.Panel2.Controls.Add(Me.cmdBorrar)
        Me.Panel2.Controls.Add(Me.cmdObservaciones)
        Me.Panel2.Controls.Add(Me.cmdGastos)
        Me.Panel2.Controls.Add(Me.cmdDevolucion)
        Me.Panel2.Controls.Add(Me.cmdModificacion)
        Me.Panel2.Location = New System.Drawing.Point(ValoresDisenio.Entero(27352), ValoresDisenio.Entero(27356))
        Me.Panel2.Name = TextosDisenio.Texto(8126)
        Me.Panel2.Size = New System.Drawing.Size(ValoresDisenio.Entero(27360), ValoresDisenio.Entero(27364))
        Me.Panel2.TabIndex = ValoresDisenio.Entero(27368)
        '
        'LocucionVozMini6
        '
        Me.LocucionVozMini6.AudiosBotonAyuda = ""
        Me.LocucionVozMini6.AudiosNomPrograma = TextosDisenio.Texto(4337)
        Me.LocucionVozMini6.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini6.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini6.IdAudio = TextosDisenio.Texto(37854)
        Me.LocucionVozMini6.Location = New System.Drawing.Point(ValoresDisenio.Entero(27372), ValoresDisenio.Entero(27376))
        Me.LocucionVozMini6.Name = TextosDisenio.Texto(37859)
        Me.LocucionVozMini6.Size = New System.Drawing.Size(ValoresDisenio.Entero(27380), ValoresDisenio.Entero(27384))
        Me.LocucionVozMini6.TabIndex = ValoresDisenio.Entero(27388)
        Me.LocucionVozMini6.Tag = TextosDisenio.Texto(37892)
        '
        'chkPwdCambioEmpleado
        '
        Me.chkPwdCambioEmpleado.AutoSize = ValoresDisenio.Entero(27392) <> 0
        Me.chkPwdCambioEmpleado.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(27396), CType(ValoresDisenio.Entero(27400), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(27404), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(27408), Byte))
        Me.chkPwdCambioEmpleado.Location = New System.Drawing.Point(ValoresDisenio.Entero(27412), ValoresDisenio.Entero(27416))
        Me.chkPwdCambioEmpleado.Name = TextosDisenio.Texto(37895)
        Me.chkPwdCambioEmpleado.Size = New System.Drawing.Size(ValoresDisenio.Entero(27420), ValoresDisenio.Entero(27424))
        Me.chkPwdCambioEmpleado.TabIndex = ValoresDisenio.Entero(27428)
        Me.chkPwdCambioEmpleado.Text = TextosDisenio.Texto(37936)
        Me.chkPwdCambioEmpleado.UseVisualStyleBackColor = ValoresDisenio.Entero(27432) <> 0
        '
        'cmdTarjetasRegalo
        '
        Me.cmdTarjetasRegalo.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(27436), ValoresDisenio.Entero(27440), ValoresDisenio.Entero(27444))
        Me.cmdTarjetasRegalo.FlatStyle = CType(ValoresDisenio.Entero(27448), System.Windows.Forms.FlatStyle)
        Me.cmdTarjetasRegalo.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(27452), CType(ValoresDisenio.Entero(27456), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(27460), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(27464), Byte))
        Me.cmdTarjetasRegalo.Image = CType(resources.GetObject(TextosDisenio.Texto(38015)), System.Drawing.Image)
        Me.cmdTarjetasRegalo.ImageAlign = CType(ValoresDisenio.Entero(27468), System.Drawing.ContentAlignment)
        Me.cmdTarjetasRegalo.ImeMode = CType(ValoresDisenio.Entero(27472), System.Windows.Forms.ImeMode)
        Me.cmdTarjetasRegalo.Location = New System.Drawing.Point(ValoresDisenio.Entero(27476), ValoresDisenio.Entero(27480))
        Me.cmdTarjetasRegalo.Name = TextosDisenio.Texto(38062)
        Me.cmdTarjetasRegalo.Size = New System.Drawing.Size(ValoresDisenio.Entero(27484), ValoresDisenio.Entero(27488))
        Me.cmdTarjetasRegalo.TabIndex = ValoresDisenio.Entero(27492)
        Me.cmdTarjetasRegalo.Text = TextosDisenio.Texto(38097)
        Me.cmdTarjetasRegalo.TextAlign = CType(ValoresDisenio.Entero(27496), System.Drawing.ContentAlignment)
        Me.cmdTarjetasRegalo.TextImageRelation = CType(ValoresDisenio.Entero(27500), System.Windows.Forms.TextImageRelation)
        Me.cmdTarjetasRegalo.UseVisualStyleBackColor = ValoresDisenio.Entero(27504) <> 0
        '
        'cmdValeDescuento
        '
        Me.cmdValeDescuento.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(27508), ValoresDisenio.Entero(27512), ValoresDisenio.Entero(27516))
        Me.cmdValeDescuento.FlatStyle = CType(ValoresDisenio.Entero(27520), System.Windows.Forms.FlatStyle)
        Me.cmdValeDescuento.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(27524), CType(ValoresDisenio.Entero(27528), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(27532), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(27536), Byte))
        Me.cmdValeDescuento.Image = CType(resources.GetObject(TextosDisenio.Texto(38128)), System.Drawing.Image)
        Me.cmdValeDescuento.ImageAlign = CType(ValoresDisenio.Entero(27540), System.Drawing.ContentAlignment)
        Me.cmdValeDescuento.ImeMode = CType(ValoresDisenio.Entero(27544), System.Windows.Forms.ImeMode)
        Me.cmdValeDescuento.Location = New System.Drawing.Point(ValoresDisenio.Entero(27548), ValoresDisenio.Entero(27552))
        Me.cmdValeDescuento.Name = TextosDisenio.Texto(38173)
        Me.cmdValeDescuento.Size = New System.Drawing.Size(ValoresDisenio.Entero(27556), ValoresDisenio.Entero(27560))
        Me.cmdValeDescuento.TabIndex = ValoresDisenio.Entero(27564)
        Me.cmdValeDescuento.Text = TextosDisenio.Texto(38206)
        Me.cmdValeDescuento.TextAlign = CType(ValoresDisenio.Entero(27568), System.Drawing.ContentAlignment)
        Me.cmdValeDescuento.TextImageRelation = CType(ValoresDisenio.Entero(27572), System.Windows.Forms.TextImageRelation)
        Me.cmdValeDescuento.UseVisualStyleBackColor = ValoresDisenio.Entero(27576) <> 0
        '
        'LocucionVozMini5
        '
        Me.LocucionVozMini5.AudiosBotonAyuda = ""
        Me.LocucionVozMini5.AudiosNomPrograma = TextosDisenio.Texto(4337)
        Me.LocucionVozMini5.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini5.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini5.IdAudio = TextosDisenio.Texto(38257)
        Me.LocucionVozMini5.Location = New System.Drawing.Point(ValoresDisenio.Entero(27580), ValoresDisenio.Entero(27584))
        Me.LocucionVozMini5.Name = TextosDisenio.Texto(38264)
        Me.LocucionVozMini5.Size = New System.Drawing.Size(ValoresDisenio.Entero(27588), ValoresDisenio.Entero(27592))
        Me.LocucionVozMini5.TabIndex = ValoresDisenio.Entero(27596)
        Me.LocucionVozMini5.Tag = TextosDisenio.Texto(37892)
        '
        'LocucionVozMini4
        '
        Me.LocucionVozMini4.AudiosBotonAyuda = ""
        Me.LocucionVozMini4.AudiosNomPrograma = TextosDisenio.Texto(4337)
        Me.LocucionVozMini4.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini4.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini4.IdAudio = TextosDisenio.Texto(38297)
        Me.LocucionVozMini4.Location = New System.Drawing.Point(ValoresDisenio.Entero(27600), ValoresDisenio.Entero(27604))
        Me.LocucionVozMini4.Name = TextosDisenio.Texto(38304)
        Me.LocucionVozMini4.Size = New System.Drawing.Size(ValoresDisenio.Entero(27608), ValoresDisenio.Entero(27612))
        Me.LocucionVozMini4.TabIndex = ValoresDisenio.Entero(27616)
        Me.LocucionVozMini4.Tag = TextosDisenio.Texto(37892)
        '
        'LocucionVozMini3
        '
        Me.LocucionVozMini3.AudiosBotonAyuda = ""
        Me.LocucionVozMini3.AudiosNomPrograma = TextosDisenio.Texto(4337)
        Me.LocucionVozMini3.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini3.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini3.IdAudio = TextosDisenio.Texto(38337)
        Me.LocucionVozMini3.Location = New System.Drawing.Point(ValoresDisenio.Entero(27620), ValoresDisenio.Entero(27624))
        Me.LocucionVozMini3.Name = TextosDisenio.Texto(38344)
        Me.LocucionVozMini3.Size = New System.Drawing.Size(ValoresDisenio.Entero(27628), ValoresDisenio.Entero(27632))
        Me.LocucionVozMini3.TabIndex = ValoresDisenio.Entero(27636)
        Me.LocucionVozMini3.Tag = TextosDisenio.Texto(37892)
        '
        'LocucionVozMini2
        '
        Me.LocucionVozMini2.AudiosBotonAyuda = ""
        Me.LocucionVozMini2.AudiosNomPrograma = TextosDisenio.Texto(4337)
        Me.LocucionVozMini2.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini2.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini2.IdAudio = TextosDisenio.Texto(38377)
        Me.LocucionVozMini2.Location = New System.Drawing.Point(ValoresDisenio.Entero(27640), ValoresDisenio.Entero(27644))
        Me.LocucionVozMini2.Name = TextosDisenio.Texto(38384)
        Me.LocucionVozMini2.Size = New System.Drawing.Size(ValoresDisenio.Entero(27648), ValoresDisenio.Entero(27652))
        Me.LocucionVozMini2.TabIndex = ValoresDisenio.Entero(27656)
        Me.LocucionVozMini2.Tag = TextosDisenio.Texto(37892)
        '
        'LocucionVozMini1
        '
        Me.LocucionVozMini1.AudiosBotonAyuda = ""
        Me.LocucionVozMini1.AudiosNomPrograma = TextosDisenio.Texto(38417)
        Me.LocucionVozMini1.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini1.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini1.IdAudio = TextosDisenio.Texto(38426)
        Me.LocucionVozMini1.Location = New System.Drawing.Point(ValoresDisenio.Entero(27660), ValoresDisenio.Entero(27664))
        Me.LocucionVozMini1.Name = TextosDisenio.Texto(38433)
        Me.LocucionVozMini1.Size = New System.Drawing.Size(ValoresDisenio.Entero(27668), ValoresDisenio.Entero(27672))
        Me.LocucionVozMini1.TabIndex = ValoresDisenio.Entero(27676)
        Me.LocucionVozMini1.Tag = TextosDisenio.Texto(37892)
        '
        'lblDiasDevolucion
        '
        Me.lblDiasDevolucion.Location = New System.Drawing.Point(ValoresDisenio.Entero(27680), ValoresDisenio.Entero(27684))
        Me.lblDiasDevolucion.Name = TextosDisenio.Texto(38466)
        Me.lblDiasDevolucion.Size = New System.Drawing.Size(ValoresDisenio.Entero(27688), ValoresDisenio.Entero(27692))
        Me.lblDiasDevolucion.TabIndex = ValoresDisenio.Entero(27696)
        Me.lblDiasDevolucion.Text = TextosDisenio.Texto(612)
        Me.lblDiasDevolucion.TextAlign = CType(ValoresDisenio.Entero(27700), System.Drawing.ContentAlignment)
        '
        'Label4
        '
        Me.Label4.AutoSize = ValoresDisenio.Entero(27704) <> 0
        Me.Label4.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(27708), CType(ValoresDisenio.Entero(27712), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(27716), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(27720), Byte))
        Me.Label4.Location = New System.Drawing.Point(ValoresDisenio.Entero(27724), ValoresDisenio.Entero(27728))
        Me.Label4.Name = TextosDisenio.Texto(615)
        Me.Label4.Size = New System.Drawing.Size(ValoresDisenio.Entero(27732), ValoresDisenio.Entero(27736))
        Me.Label4.TabIndex = ValoresDisenio.Entero(27740)
        Me.Label4.Text = TextosDisenio.Texto(38501)
        '
        'slDiasDevolucion
        '
        Me.slDiasDevolucion.Location = New System.Drawing.Point(ValoresDisenio.Entero(27744), ValoresDisenio.Entero(27748))
        Me.slDiasDevolucion.Maximum = ValoresDisenio.Entero(27752)
        Me.slDiasDevolucion.Minimum = ValoresDisenio.Entero(27756)
        Me.slDiasDevolucion.Name = TextosDisenio.Texto(38550)
        Me.slDiasDevolucion.Size = New System.Drawing.Size(ValoresDisenio.Entero(27760), ValoresDisenio.Entero(27764))
        Me.slDiasDevolucion.TabIndex = ValoresDisenio.Entero(27768)
        Me.slDiasDevolucion.Value = ValoresDisenio.Entero(27772)
        '
        'lblDiasTarjetaRegalo
        '
        Me.lblDiasTarjetaRegalo.Location = New System.Drawing.Point(ValoresDisenio.Entero(27776), ValoresDisenio.Entero(27780))
        Me.lblDiasTarjetaRegalo.Name = TextosDisenio.Texto(38583)
        Me.lblDiasTarjetaRegalo.Size = New System.Drawing.Size(ValoresDisenio.Entero(27784), ValoresDisenio.Entero(27788))
        Me.lblDiasTarjetaRegalo.TabIndex = ValoresDisenio.Entero(27792)
        Me.lblDiasTarjetaRegalo.Text = TextosDisenio.Texto(612)
        Me.lblDiasTarjetaRegalo.TextAlign = CType(ValoresDisenio.Entero(27796), System.Drawing.ContentAlignment)
        '
        'Label3
        '
        Me.Label3.AutoSize = ValoresDisenio.Entero(27800) <> 0
        Me.Label3.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(27804), CType(ValoresDisenio.Entero(27808), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(27812), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(27816), Byte))
        Me.Label3.Location = New System.Drawing.Point(ValoresDisenio.Entero(27820), ValoresDisenio.Entero(27824))
        Me.Label3.Name = TextosDisenio.Texto(4245)
        Me.Label3.Size = New System.Drawing.Size(ValoresDisenio.Entero(27828), ValoresDisenio.Entero(27832))
        Me.Label3.TabIndex = ValoresDisenio.Entero(27836)
        Me.Label3.Text = TextosDisenio.Texto(38624)
        '
        'slCadTarjetaRegalo
        '
        Me.slCadTarjetaRegalo.Location = New System.Drawing.Point(ValoresDisenio.Entero(27840), ValoresDisenio.Entero(27844))
        Me.slCadTarjetaRegalo.Maximum = ValoresDisenio.Entero(27848)
        Me.slCadTarjetaRegalo.Minimum = ValoresDisenio.Entero(27852)
        Me.slCadTarjetaRegalo.Name = TextosDisenio.Texto(38673)
        Me.slCadTarjetaRegalo.Size = New System.Drawing.Size(ValoresDisenio.Entero(27856), ValoresDisenio.Entero(27860))
        Me.slCadTarjetaRegalo.TabIndex = ValoresDisenio.Entero(27864)
        Me.slCadTarjetaRegalo.Value = ValoresDisenio.Entero(27868)
        '
        'chkBalanza
        '
        Me.chkBalanza.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(27872), CType(ValoresDisenio.Entero(27876), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(27880), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(27884), Byte))
        Me.chkBalanza.Location = New System.Drawing.Point(ValoresDisenio.Entero(27888), ValoresDisenio.Entero(27892))
        Me.chkBalanza.Name = TextosDisenio.Texto(38710)
        Me.chkBalanza.Size = New System.Drawing.Size(ValoresDisenio.Entero(27896), ValoresDisenio.Entero(27900))
        Me.chkBalanza.TabIndex = ValoresDisenio.Entero(27904)
        Me.chkBalanza.Text = TextosDisenio.Texto(38731)
        Me.chkBalanza.UseVisualStyleBackColor = ValoresDisenio.Entero(27908) <> 0
        Me.chkBalanza.Visible = ValoresDisenio.Entero(27912) <> 0
        '
        'chkLineaXProducto
        '
        Me.chkLineaXProducto.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(27916), CType(ValoresDisenio.Entero(27920), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(27924), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(27928), Byte))
        Me.chkLineaXProducto.Location = New System.Drawing.Point(ValoresDisenio.Entero(27932), ValoresDisenio.Entero(27936))
        Me.chkLineaXProducto.Name = TextosDisenio.Texto(38782)
        Me.chkLineaXProducto.Size = New System.Drawing.Size(ValoresDisenio.Entero(27940), ValoresDisenio.Entero(27944))
        Me.chkLineaXProducto.TabIndex = ValoresDisenio.Entero(27948)
        Me.chkLineaXProducto.Text = TextosDisenio.Texto(38817)
        Me.chkLineaXProducto.UseVisualStyleBackColor = ValoresDisenio.Entero(27952) <> 0
        '
        'chkPideCantidad
        '
        Me.chkPideCantidad.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(27956), CType(ValoresDisenio.Entero(27960), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(27964), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(27968), Byte))
        Me.chkPideCantidad.Location = New System.Drawing.Point(ValoresDisenio.Entero(27972), ValoresDisenio.Entero(27976))
        Me.chkPideCantidad.Name = TextosDisenio.Texto(38894)
        Me.chkPideCantidad.Size = New System.Drawing.Size(ValoresDisenio.Entero(27980), ValoresDisenio.Entero(27984))
        Me.chkPideCantidad.TabIndex = ValoresDisenio.Entero(27988)
        Me.chkPideCantidad.Text = TextosDisenio.Texto(38925)
        Me.chkPideCantidad.UseVisualStyleBackColor = ValoresDisenio.Entero(27992) <> 0
        '
        'cmdPresupuesto
        '
        Me.cmdPresupuesto.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(27996), ValoresDisenio.Entero(28000), ValoresDisenio.Entero(28004))
        Me.cmdPresupuesto.FlatStyle = CType(ValoresDisenio.Entero(28008), System.Windows.Forms.FlatStyle)
        Me.cmdPresupuesto.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28012), CType(ValoresDisenio.Entero(28016), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28020), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28024), Byte))
        Me.cmdPresupuesto.Image = CType(resources.GetObject(TextosDisenio.Texto(39002)), System.Drawing.Image)
        Me.cmdPresupuesto.ImageAlign = CType(ValoresDisenio.Entero(28028), System.Drawing.ContentAlignment)
        Me.cmdPresupuesto.ImeMode = CType(ValoresDisenio.Entero(28032), System.Windows.Forms.ImeMode)
        Me.cmdPresupuesto.Location = New System.Drawing.Point(ValoresDisenio.Entero(28036), ValoresDisenio.Entero(28040))
        Me.cmdPresupuesto.Name = TextosDisenio.Texto(39043)
        Me.cmdPresupuesto.Size = New System.Drawing.Size(ValoresDisenio.Entero(28044), ValoresDisenio.Entero(28048))
        Me.cmdPresupuesto.TabIndex = ValoresDisenio.Entero(28052)
        Me.cmdPresupuesto.Text = TextosDisenio.Texto(39072)
        Me.cmdPresupuesto.TextAlign = CType(ValoresDisenio.Entero(28056), System.Drawing.ContentAlignment)
        Me.cmdPresupuesto.TextImageRelation = CType(ValoresDisenio.Entero(28060), System.Windows.Forms.TextImageRelation)
        Me.cmdPresupuesto.UseVisualStyleBackColor = ValoresDisenio.Entero(28064) <> 0
        '
        'cmdCierreCaja
        '
        Me.cmdCierreCaja.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(28068), ValoresDisenio.Entero(28072), ValoresDisenio.Entero(28076))
        Me.cmdCierreCaja.FlatStyle = CType(ValoresDisenio.Entero(28080), System.Windows.Forms.FlatStyle)
        Me.cmdCierreCaja.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28084), CType(ValoresDisenio.Entero(28088), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28092), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28096), Byte))
        Me.cmdCierreCaja.Image = CType(resources.GetObject(TextosDisenio.Texto(39123)), System.Drawing.Image)
        Me.cmdCierreCaja.ImageAlign = CType(ValoresDisenio.Entero(28100), System.Drawing.ContentAlignment)
        Me.cmdCierreCaja.ImeMode = CType(ValoresDisenio.Entero(28104), System.Windows.Forms.ImeMode)
        Me.cmdCierreCaja.Location = New System.Drawing.Point(ValoresDisenio.Entero(28108), ValoresDisenio.Entero(28112))
        Me.cmdCierreCaja.Name = TextosDisenio.Texto(39162)
        Me.cmdCierreCaja.Size = New System.Drawing.Size(ValoresDisenio.Entero(28116), ValoresDisenio.Entero(28120))
        Me.cmdCierreCaja.TabIndex = ValoresDisenio.Entero(28124)
        Me.cmdCierreCaja.Text = TextosDisenio.Texto(39189)
        Me.cmdCierreCaja.TextAlign = CType(ValoresDisenio.Entero(28128), System.Drawing.ContentAlignment)
        Me.cmdCierreCaja.TextImageRelation = CType(ValoresDisenio.Entero(28132), System.Windows.Forms.TextImageRelation)
        Me.cmdCierreCaja.UseVisualStyleBackColor = ValoresDisenio.Entero(28136) <> 0
        '
        'lbldiasCad
        '
        Me.lbldiasCad.Location = New System.Drawing.Point(ValoresDisenio.Entero(28140), ValoresDisenio.Entero(28144))
        Me.lbldiasCad.Name = TextosDisenio.Texto(39236)
        Me.lbldiasCad.Size = New System.Drawing.Size(ValoresDisenio.Entero(28148), ValoresDisenio.Entero(28152))
        Me.lbldiasCad.TabIndex = ValoresDisenio.Entero(28156)
        Me.lbldiasCad.Text = TextosDisenio.Texto(612)
        Me.lbldiasCad.TextAlign = CType(ValoresDisenio.Entero(28160), System.Drawing.ContentAlignment)
        '
        'Label1
        '
        Me.Label1.AutoSize = ValoresDisenio.Entero(28164) <> 0
        Me.Label1.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28168), CType(ValoresDisenio.Entero(28172), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28176), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28180), Byte))
        Me.Label1.Location = New System.Drawing.Point(ValoresDisenio.Entero(28184), ValoresDisenio.Entero(28188))
        Me.Label1.Name = TextosDisenio.Texto(3846)
        Me.Label1.Size = New System.Drawing.Size(ValoresDisenio.Entero(28192), ValoresDisenio.Entero(28196))
        Me.Label1.TabIndex = ValoresDisenio.Entero(28200)
        Me.Label1.Text = TextosDisenio.Texto(39257)
        '
        'slDiasCad
        '
        Me.slDiasCad.Location = New System.Drawing.Point(ValoresDisenio.Entero(28204), ValoresDisenio.Entero(28208))
        Me.slDiasCad.Maximum = ValoresDisenio.Entero(28212)
        Me.slDiasCad.Minimum = ValoresDisenio.Entero(28216)
        Me.slDiasCad.Name = TextosDisenio.Texto(39306)
        Me.slDiasCad.Size = New System.Drawing.Size(ValoresDisenio.Entero(28220), ValoresDisenio.Entero(28224))
        Me.slDiasCad.TabIndex = ValoresDisenio.Entero(28228)
        Me.slDiasCad.Value = ValoresDisenio.Entero(28232)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optPosicion)
        Me.GroupBox1.Controls.Add(Me.optNombre)
        Me.GroupBox1.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28236), CType(ValoresDisenio.Entero(28240), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28244), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28248), Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(ValoresDisenio.Entero(28252), ValoresDisenio.Entero(28256))
        Me.GroupBox1.Name = TextosDisenio.Texto(39325)
        Me.GroupBox1.Size = New System.Drawing.Size(ValoresDisenio.Entero(28260), ValoresDisenio.Entero(28264))
        Me.GroupBox1.TabIndex = ValoresDisenio.Entero(28268)
        Me.GroupBox1.TabStop = ValoresDisenio.Entero(28272) <> 0
        Me.GroupBox1.Text = TextosDisenio.Texto(39344)
        '
        'optPosicion
        '
        Me.optPosicion.AutoSize = ValoresDisenio.Entero(28276) <> 0
        Me.optPosicion.Location = New System.Drawing.Point(ValoresDisenio.Entero(28280), ValoresDisenio.Entero(28284))
        Me.optPosicion.Name = TextosDisenio.Texto(39449)
        Me.optPosicion.Size = New System.Drawing.Size(ValoresDisenio.Entero(28288), ValoresDisenio.Entero(28292))
        Me.optPosicion.TabIndex = ValoresDisenio.Entero(28296)
        Me.optPosicion.TabStop = ValoresDisenio.Entero(28300) <> 0
        Me.optPosicion.Text = TextosDisenio.Texto(39472)
        Me.optPosicion.UseVisualStyleBackColor = ValoresDisenio.Entero(28304) <> 0
        '
        'optNombre
        '
        Me.optNombre.AutoSize = ValoresDisenio.Entero(28308) <> 0
        Me.optNombre.Location = New System.Drawing.Point(ValoresDisenio.Entero(28312), ValoresDisenio.Entero(28316))
        Me.optNombre.Name = TextosDisenio.Texto(39513)
        Me.optNombre.Size = New System.Drawing.Size(ValoresDisenio.Entero(28320), ValoresDisenio.Entero(28324))
        Me.optNombre.TabIndex = ValoresDisenio.Entero(28328)
        Me.optNombre.TabStop = ValoresDisenio.Entero(28332) <> 0
        Me.optNombre.Text = TextosDisenio.Texto(39532)
        Me.optNombre.UseVisualStyleBackColor = ValoresDisenio.Entero(28336) <> 0
        '
        'cmdCambioCliente
        '
        Me.cmdCambioCliente.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(28340), ValoresDisenio.Entero(28344), ValoresDisenio.Entero(28348))
        Me.cmdCambioCliente.FlatStyle = CType(ValoresDisenio.Entero(28352), System.Windows.Forms.FlatStyle)
        Me.cmdCambioCliente.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28356), CType(ValoresDisenio.Entero(28360), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28364), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28368), Byte))
        Me.cmdCambioCliente.Image = CType(resources.GetObject(TextosDisenio.Texto(39569)), System.Drawing.Image)
        Me.cmdCambioCliente.ImageAlign = CType(ValoresDisenio.Entero(28372), System.Drawing.ContentAlignment)
        Me.cmdCambioCliente.ImeMode = CType(ValoresDisenio.Entero(28376), System.Windows.Forms.ImeMode)
        Me.cmdCambioCliente.Location = New System.Drawing.Point(ValoresDisenio.Entero(28380), ValoresDisenio.Entero(28384))
        Me.cmdCambioCliente.Name = TextosDisenio.Texto(39614)
        Me.cmdCambioCliente.Size = New System.Drawing.Size(ValoresDisenio.Entero(28388), ValoresDisenio.Entero(28392))
        Me.cmdCambioCliente.TabIndex = ValoresDisenio.Entero(28396)
        Me.cmdCambioCliente.Text = TextosDisenio.Texto(39647)
        Me.cmdCambioCliente.TextAlign = CType(ValoresDisenio.Entero(28400), System.Drawing.ContentAlignment)
        Me.cmdCambioCliente.TextImageRelation = CType(ValoresDisenio.Entero(28404), System.Windows.Forms.TextImageRelation)
        Me.cmdCambioCliente.UseVisualStyleBackColor = ValoresDisenio.Entero(28408) <> 0
        '
        'cmdCajaInicial
        '
        Me.cmdCajaInicial.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(28412), ValoresDisenio.Entero(28416), ValoresDisenio.Entero(28420))
        Me.cmdCajaInicial.FlatStyle = CType(ValoresDisenio.Entero(28424), System.Windows.Forms.FlatStyle)
        Me.cmdCajaInicial.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28428), CType(ValoresDisenio.Entero(28432), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28436), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28440), Byte))
        Me.cmdCajaInicial.Image = CType(resources.GetObject(TextosDisenio.Texto(39674)), System.Drawing.Image)
        Me.cmdCajaInicial.ImageAlign = CType(ValoresDisenio.Entero(28444), System.Drawing.ContentAlignment)
        Me.cmdCajaInicial.ImeMode = CType(ValoresDisenio.Entero(28448), System.Windows.Forms.ImeMode)
        Me.cmdCajaInicial.Location = New System.Drawing.Point(ValoresDisenio.Entero(28452), ValoresDisenio.Entero(28456))
        Me.cmdCajaInicial.Name = TextosDisenio.Texto(39715)
        Me.cmdCajaInicial.Size = New System.Drawing.Size(ValoresDisenio.Entero(28460), ValoresDisenio.Entero(28464))
        Me.cmdCajaInicial.TabIndex = ValoresDisenio.Entero(28468)
        Me.cmdCajaInicial.Text = TextosDisenio.Texto(12722)
        Me.cmdCajaInicial.TextAlign = CType(ValoresDisenio.Entero(28472), System.Drawing.ContentAlignment)
        Me.cmdCajaInicial.TextImageRelation = CType(ValoresDisenio.Entero(28476), System.Windows.Forms.TextImageRelation)
        Me.cmdCajaInicial.UseVisualStyleBackColor = ValoresDisenio.Entero(28480) <> 0
        '
        'cmdBorrar
        '
        Me.cmdBorrar.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(28484), ValoresDisenio.Entero(28488), ValoresDisenio.Entero(28492))
        Me.cmdBorrar.FlatStyle = CType(ValoresDisenio.Entero(28496), System.Windows.Forms.FlatStyle)
        Me.cmdBorrar.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28500), CType(ValoresDisenio.Entero(28504), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28508), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28512), Byte))
        Me.cmdBorrar.Image = CType(resources.GetObject(TextosDisenio.Texto(35126)), System.Drawing.Image)
        Me.cmdBorrar.ImageAlign = CType(ValoresDisenio.Entero(28516), System.Drawing.ContentAlignment)
        Me.cmdBorrar.ImeMode = CType(ValoresDisenio.Entero(28520), System.Windows.Forms.ImeMode)
        Me.cmdBorrar.Location = New System.Drawing.Point(ValoresDisenio.Entero(28524), ValoresDisenio.Entero(28528))
        Me.cmdBorrar.Name = TextosDisenio.Texto(35157)
        Me.cmdBorrar.Size = New System.Drawing.Size(ValoresDisenio.Entero(28532), ValoresDisenio.Entero(28536))
        Me.cmdBorrar.TabIndex = ValoresDisenio.Entero(28540)
        Me.cmdBorrar.Text = TextosDisenio.Texto(39744)
        Me.cmdBorrar.TextAlign = CType(ValoresDisenio.Entero(28544), System.Drawing.ContentAlignment)
        Me.cmdBorrar.TextImageRelation = CType(ValoresDisenio.Entero(28548), System.Windows.Forms.TextImageRelation)
        Me.cmdBorrar.UseVisualStyleBackColor = ValoresDisenio.Entero(28552) <> 0
        '
        'cmdObservaciones
        '
        Me.cmdObservaciones.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(28556), ValoresDisenio.Entero(28560), ValoresDisenio.Entero(28564))
        Me.cmdObservaciones.FlatStyle = CType(ValoresDisenio.Entero(28568), System.Windows.Forms.FlatStyle)
        Me.cmdObservaciones.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28572), CType(ValoresDisenio.Entero(28576), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28580), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28584), Byte))
        Me.cmdObservaciones.Image = CType(resources.GetObject(TextosDisenio.Texto(39791)), System.Drawing.Image)
        Me.cmdObservaciones.ImageAlign = CType(ValoresDisenio.Entero(28588), System.Drawing.ContentAlignment)
        Me.cmdObservaciones.ImeMode = CType(ValoresDisenio.Entero(28592), System.Windows.Forms.ImeMode)
        Me.cmdObservaciones.Location = New System.Drawing.Point(ValoresDisenio.Entero(28596), ValoresDisenio.Entero(28600))
        Me.cmdObservaciones.Name = TextosDisenio.Texto(39836)
        Me.cmdObservaciones.Size = New System.Drawing.Size(ValoresDisenio.Entero(28604), ValoresDisenio.Entero(28608))
        Me.cmdObservaciones.TabIndex = ValoresDisenio.Entero(28612)
        Me.cmdObservaciones.Text = TextosDisenio.Texto(36313)
        Me.cmdObservaciones.TextAlign = CType(ValoresDisenio.Entero(28616), System.Drawing.ContentAlignment)
        Me.cmdObservaciones.TextImageRelation = CType(ValoresDisenio.Entero(28620), System.Windows.Forms.TextImageRelation)
        Me.cmdObservaciones.UseVisualStyleBackColor = ValoresDisenio.Entero(28624) <> 0
        '
        'cmdGastos
        '
        Me.cmdGastos.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(28628), ValoresDisenio.Entero(28632), ValoresDisenio.Entero(28636))
        Me.cmdGastos.FlatStyle = CType(ValoresDisenio.Entero(28640), System.Windows.Forms.FlatStyle)
        Me.cmdGastos.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28644), CType(ValoresDisenio.Entero(28648), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28652), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28656), Byte))
        Me.cmdGastos.Image = CType(resources.GetObject(TextosDisenio.Texto(39869)), System.Drawing.Image)
        Me.cmdGastos.ImageAlign = CType(ValoresDisenio.Entero(28660), System.Drawing.ContentAlignment)
        Me.cmdGastos.ImeMode = CType(ValoresDisenio.Entero(28664), System.Windows.Forms.ImeMode)
        Me.cmdGastos.Location = New System.Drawing.Point(ValoresDisenio.Entero(28668), ValoresDisenio.Entero(28672))
        Me.cmdGastos.Name = TextosDisenio.Texto(39900)
        Me.cmdGastos.Size = New System.Drawing.Size(ValoresDisenio.Entero(28676), ValoresDisenio.Entero(28680))
        Me.cmdGastos.TabIndex = ValoresDisenio.Entero(28684)
        Me.cmdGastos.Text = TextosDisenio.Texto(39919)
        Me.cmdGastos.TextAlign = CType(ValoresDisenio.Entero(28688), System.Drawing.ContentAlignment)
        Me.cmdGastos.TextImageRelation = CType(ValoresDisenio.Entero(28692), System.Windows.Forms.TextImageRelation)
        Me.cmdGastos.UseVisualStyleBackColor = ValoresDisenio.Entero(28696) <> 0
        '
        'cmdDevolucion
        '
        Me.cmdDevolucion.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(28700), ValoresDisenio.Entero(28704), ValoresDisenio.Entero(28708))
        Me.cmdDevolucion.FlatStyle = CType(ValoresDisenio.Entero(28712), System.Windows.Forms.FlatStyle)
        Me.cmdDevolucion.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28716), CType(ValoresDisenio.Entero(28720), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28724), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28728), Byte))
        Me.cmdDevolucion.Image = CType(resources.GetObject(TextosDisenio.Texto(39932)), System.Drawing.Image)
        Me.cmdDevolucion.ImageAlign = CType(ValoresDisenio.Entero(28732), System.Drawing.ContentAlignment)
        Me.cmdDevolucion.ImeMode = CType(ValoresDisenio.Entero(28736), System.Windows.Forms.ImeMode)
        Me.cmdDevolucion.Location = New System.Drawing.Point(ValoresDisenio.Entero(28740), ValoresDisenio.Entero(28744))
        Me.cmdDevolucion.Name = TextosDisenio.Texto(39971)
        Me.cmdDevolucion.Size = New System.Drawing.Size(ValoresDisenio.Entero(28748), ValoresDisenio.Entero(28752))
        Me.cmdDevolucion.TabIndex = ValoresDisenio.Entero(28756)
        Me.cmdDevolucion.Text = TextosDisenio.Texto(39998)
        Me.cmdDevolucion.TextAlign = CType(ValoresDisenio.Entero(28760), System.Drawing.ContentAlignment)
        Me.cmdDevolucion.TextImageRelation = CType(ValoresDisenio.Entero(28764), System.Windows.Forms.TextImageRelation)
        Me.cmdDevolucion.UseVisualStyleBackColor = ValoresDisenio.Entero(28768) <> 0
        '
        'cmdModificacion
        '
        Me.cmdModificacion.BackColor = System.Drawing.Color.FromArgb(ValoresDisenio.Entero(28772), ValoresDisenio.Entero(28776), ValoresDisenio.Entero(28780))
        Me.cmdModificacion.FlatStyle = CType(ValoresDisenio.Entero(28784), System.Windows.Forms.FlatStyle)
        Me.cmdModificacion.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28788), CType(ValoresDisenio.Entero(28792), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28796), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28800), Byte))
        Me.cmdModificacion.Image = CType(resources.GetObject(TextosDisenio.Texto(40081)), System.Drawing.Image)
        Me.cmdModificacion.ImageAlign = CType(ValoresDisenio.Entero(28804), System.Drawing.ContentAlignment)
        Me.cmdModificacion.ImeMode = CType(ValoresDisenio.Entero(28808), System.Windows.Forms.ImeMode)
        Me.cmdModificacion.Location = New System.Drawing.Point(ValoresDisenio.Entero(28812), ValoresDisenio.Entero(28816))
        Me.cmdModificacion.Name = TextosDisenio.Texto(40124)
        Me.cmdModificacion.Size = New System.Drawing.Size(ValoresDisenio.Entero(28820), ValoresDisenio.Entero(28824))
        Me.cmdModificacion.TabIndex = ValoresDisenio.Entero(28828)
        Me.cmdModificacion.Text = TextosDisenio.Texto(40155)
        Me.cmdModificacion.TextAlign = CType(ValoresDisenio.Entero(28832), System.Drawing.ContentAlignment)
        Me.cmdModificacion.TextImageRelation = CType(ValoresDisenio.Entero(28836), System.Windows.Forms.TextImageRelation)
        Me.cmdModificacion.UseVisualStyleBackColor = ValoresDisenio.Entero(28840) <> 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = ValoresDisenio.Entero(28844) <> 0
        Me.lblTitulo.Font = New System.Drawing.Font(TextosDisenio.Texto(410), ValoresDisenio.Real(28848), CType(ValoresDisenio.Entero(28852), System.Drawing.FontStyle), CType(ValoresDisenio.Entero(28856), System.Drawing.GraphicsUnit), CType(ValoresDisenio.Entero(28860), Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = CType(ValoresDisenio.Entero(28864), System.Windows.Forms.ImeMode)
        Me.lblTitulo.Location = New System.Drawing.Point(ValoresDisenio.Entero(28868), ValoresDisenio.Entero(28872))
        Me.lblTitulo.Name = TextosDisenio.Texto(4197)
        Me.lblTitulo.Size = New System.Drawing.Size(ValoresDisenio.Entero(28876), ValoresDisenio.Entero(28880))
        Me.lblTitulo.TabIndex = ValoresDisenio.Entero(28884)
        Me.lblTitulo.Text = TextosDisenio.Texto(40200)
        Me.lblTitulo.TextAlign = CType(ValoresDisenio.Entero(28888), System.Drawing.ContentAlignment)
        '
        'frmOpcionesCaja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(ValoresDisenio.Real(28892), ValoresDisenio.Real(28896))
        Me.AutoScaleMode = CType(ValoresDisenio.Entero(28900), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(ValoresDisenio.Entero(28904), ValoresDisenio.Entero(28908))
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = CType(ValoresDisenio.Entero(28912), System.Windows.Forms.FormBorderStyle)
        Me.Name = TextosDisenio.Texto(40233)
        Me.ShowInTaskbar = ValoresDisenio.Entero(28916) <> 0
        Me.StartPosition = CType(ValoresDisenio.Entero(28920), System.Windows.Forms.FormStartPosition)
        Me.Panel1.ResumeLayout(ValoresDisenio.Entero(28924) <> 0)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(ValoresDisenio.Entero(28928) <> 0)
        Me.Panel2.PerformLayout()
        CType(Me.slDiasDevolucion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slCadTarjetaRegalo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slDiasCad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(ValoresDisenio.Entero(28932) <> 0)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(ValoresDisenio.Entero(28936) <> 0)

    End Sub
End Class
