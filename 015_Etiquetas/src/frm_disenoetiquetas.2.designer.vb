Partial Class frm_disenoetiquetas
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_disenoetiquetas))
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Panel_datos = New System.Windows.Forms.Panel()
        Me.lb_codigoetiqueta = New System.Windows.Forms.Label()
        Me.panel_impresoras = New PanelTactil.PanelTactil()
        Me.cmd_modificar = New System.Windows.Forms.Button()
        Me.txt_nombreetiqueta = New System.Windows.Forms.TextBox()
        Me.Group_impresora = New System.Windows.Forms.GroupBox()
        Me.lb_impresora = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lb_nombreetiqueta = New System.Windows.Forms.Label()
        Me.Group_tamano = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_anchoetiqueta = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_etixcol = New System.Windows.Forms.TextBox()
        Me.txt_altoetiqueta = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_anchopapel = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_altopapel = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_etiqxfila = New System.Windows.Forms.TextBox()
        Me.Group_margenes = New System.Windows.Forms.GroupBox()
        Me.txt_f = New System.Windows.Forms.TextBox()
        Me.txt_e = New System.Windows.Forms.TextBox()
        Me.txt_d = New System.Windows.Forms.TextBox()
        Me.txt_c = New System.Windows.Forms.TextBox()
        Me.txt_b = New System.Windows.Forms.TextBox()
        Me.txt_a = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Group_diseno = New System.Windows.Forms.GroupBox()
        Me.txtLinea_pvp = New System.Windows.Forms.TextBox()
        Me.txtCodBarras = New System.Windows.Forms.TextBox()
        Me.txtLinea_color = New System.Windows.Forms.TextBox()
        Me.txtLinea_talla = New System.Windows.Forms.TextBox()
        Me.txtLinea_nombre = New System.Windows.Forms.TextBox()
        Me.bt_probar = New System.Windows.Forms.Button()
        Me.Group_datos = New System.Windows.Forms.GroupBox()
        Me.check_talla_cen = New System.Windows.Forms.CheckBox()
        Me.check_color_cen = New System.Windows.Forms.CheckBox()
        Me.check_codigo_cen = New System.Windows.Forms.CheckBox()
        Me.check_pvp_cen = New System.Windows.Forms.CheckBox()
        Me.check_nombre_cen = New System.Windows.Forms.CheckBox()
        Me.check_talla_neg = New System.Windows.Forms.CheckBox()
        Me.check_color_neg = New System.Windows.Forms.CheckBox()
        Me.check_codigo_neg = New System.Windows.Forms.CheckBox()
        Me.check_pvp_neg = New System.Windows.Forms.CheckBox()
        Me.check_nombre_neg = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.cmdGuardarDiseño = New System.Windows.Forms.Button()
        Me.bt_imprimir = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tmrIdiomas = New System.Windows.Forms.Timer(Me._components)
        Me.SubInformesTableAdapter1 = New Etiquetas.InformesDataSetTableAdapters.SubInformesTableAdapter()
        Me.fr_horizontal = New System.Windows.Forms.Panel()
        Me.bt_on_pvp = New Etiquetas.btnOnOff()
        Me.bt_on_codigobarras = New Etiquetas.btnOnOff()
        Me.bt_on_color = New Etiquetas.btnOnOff()
        Me.bt_on_talla = New Etiquetas.btnOnOff()
        Me.bt_on_nombre = New Etiquetas.btnOnOff()
        Me.fr_cabecera.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_datos.SuspendLayout()
        Me.Group_impresora.SuspendLayout()
        Me.Group_tamano.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Group_margenes.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group_diseno.SuspendLayout()
        Me.Group_datos.SuspendLayout()
        Me.SuspendLayout()
        '
        'fr_cabecera
        '
        Me.fr_cabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.fr_cabecera.Controls.Add(Me.Panel1)
        Me.fr_cabecera.Controls.Add(Me.Panel_datos)
        resources.ApplyResources(Me.fr_cabecera, "fr_cabecera")
        Me.fr_cabecera.Name = "fr_cabecera"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'lblTitulo
        '
        resources.ApplyResources(Me.lblTitulo, "lblTitulo")
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.Name = "lblTitulo"
        '
        'Panel_datos
        '
        Me.Panel_datos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_datos.Controls.Add(Me.lb_codigoetiqueta)
        Me.Panel_datos.Controls.Add(Me.panel_impresoras)
        Me.Panel_datos.Controls.Add(Me.cmd_modificar)
        Me.Panel_datos.Controls.Add(Me.txt_nombreetiqueta)
        Me.Panel_datos.Controls.Add(Me.Group_impresora)
        Me.Panel_datos.Controls.Add(Me.lb_nombreetiqueta)
        Me.Panel_datos.Controls.Add(Me.Group_tamano)
        Me.Panel_datos.Controls.Add(Me.Group_margenes)
        Me.Panel_datos.Controls.Add(Me.Group_diseno)
        Me.Panel_datos.Controls.Add(Me.bt_probar)
        Me.Panel_datos.Controls.Add(Me.Group_datos)
        Me.Panel_datos.Controls.Add(Me.cmd_Salir)
        Me.Panel_datos.Controls.Add(Me.cmdGuardarDiseño)
        Me.Panel_datos.Controls.Add(Me.bt_imprimir)
        Me.Panel_datos.Controls.Add(Me.Button1)
        resources.ApplyResources(Me.Panel_datos, "Panel_datos")
        Me.Panel_datos.Name = "Panel_datos"
        '
        'lb_codigoetiqueta
        '
        resources.ApplyResources(Me.lb_codigoetiqueta, "lb_codigoetiqueta")
        Me.lb_codigoetiqueta.Name = "lb_codigoetiqueta"
        '
        'panel_impresoras
        '
        CType(Me.panel_impresoras, System.Windows.Forms.Control).BackColor = System.Drawing.Color.White
        Me.panel_impresoras.ColorActivado = True
        Me.panel_impresoras.ColorFondoPanel = System.Drawing.Color.White
        Me.panel_impresoras.ColorVisible = False
        Me.panel_impresoras.FlechaDerVisible = True
        Me.panel_impresoras.FlechaIzqVisible = True
        resources.ApplyResources(Me.panel_impresoras, "panel_impresoras")
        Me.panel_impresoras.MovimientoActivado = False
        Me.panel_impresoras.MovimientoVisible = False
        CType(Me.panel_impresoras, System.Windows.Forms.Control).Name = "panel_impresoras"
        Me.panel_impresoras.NumColumnasPanelInterno = 3
        Me.panel_impresoras.NumFilasPanelInterno = 2
        '
        'cmd_modificar
        '
        Me.cmd_modificar.BackColor = System.Drawing.Color.White
        Me.cmd_modificar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.cmd_modificar, "cmd_modificar")
        Me.cmd_modificar.Name = "cmd_modificar"
        Me.cmd_modificar.UseVisualStyleBackColor = False
        '
        'txt_nombreetiqueta
        '
        Me.txt_nombreetiqueta.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txt_nombreetiqueta, "txt_nombreetiqueta")
        Me.txt_nombreetiqueta.Name = "txt_nombreetiqueta"
        '
        'Group_impresora
        '
        Me.Group_impresora.Controls.Add(Me.lb_impresora)
        Me.Group_impresora.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Group_impresora, "Group_impresora")
        Me.Group_impresora.Name = "Group_impresora"
        Me.Group_impresora.TabStop = False
        '
        'lb_impresora
        '
        resources.ApplyResources(Me.lb_impresora, "lb_impresora")
        Me.lb_impresora.Name = "lb_impresora"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lb_nombreetiqueta
        '
        resources.ApplyResources(Me.lb_nombreetiqueta, "lb_nombreetiqueta")
        Me.lb_nombreetiqueta.Name = "lb_nombreetiqueta"
        '
        'Group_tamano
        '
        Me.Group_tamano.Controls.Add(Me.GroupBox2)
        Me.Group_tamano.Controls.Add(Me.GroupBox1)
        Me.Group_tamano.Controls.Add(Me.Label7)
        Me.Group_tamano.Controls.Add(Me.txt_etiqxfila)
        resources.ApplyResources(Me.Group_tamano, "Group_tamano")
        Me.Group_tamano.Name = "Group_tamano"
        Me.Group_tamano.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txt_anchoetiqueta)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txt_etixcol)
        Me.GroupBox2.Controls.Add(Me.txt_altoetiqueta)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txt_anchoetiqueta
        '
        Me.txt_anchoetiqueta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_anchoetiqueta, "txt_anchoetiqueta")
        Me.txt_anchoetiqueta.Name = "txt_anchoetiqueta"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txt_etixcol
        '
        Me.txt_etixcol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_etixcol, "txt_etixcol")
        Me.txt_etixcol.Name = "txt_etixcol"
        '
        'txt_altoetiqueta
        '
        Me.txt_altoetiqueta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_altoetiqueta, "txt_altoetiqueta")
        Me.txt_altoetiqueta.Name = "txt_altoetiqueta"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_anchopapel)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txt_altopapel)
        Me.GroupBox1.Controls.Add(Me.Label22)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txt_anchopapel
        '
        Me.txt_anchopapel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_anchopapel, "txt_anchopapel")
        Me.txt_anchopapel.Name = "txt_anchopapel"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txt_altopapel
        '
        Me.txt_altopapel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_altopapel, "txt_altopapel")
        Me.txt_altopapel.Name = "txt_altopapel"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txt_etiqxfila
        '
        Me.txt_etiqxfila.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_etiqxfila, "txt_etiqxfila")
        Me.txt_etiqxfila.Name = "txt_etiqxfila"
        '
        'Group_margenes
        '
        Me.Group_margenes.Controls.Add(Me.txt_f)
        Me.Group_margenes.Controls.Add(Me.txt_e)
        Me.Group_margenes.Controls.Add(Me.txt_d)
        Me.Group_margenes.Controls.Add(Me.txt_c)
        Me.Group_margenes.Controls.Add(Me.txt_b)
        Me.Group_margenes.Controls.Add(Me.txt_a)
        Me.Group_margenes.Controls.Add(Me.Label21)
        Me.Group_margenes.Controls.Add(Me.Label20)
        Me.Group_margenes.Controls.Add(Me.Label19)
        Me.Group_margenes.Controls.Add(Me.Label18)
        Me.Group_margenes.Controls.Add(Me.Label17)
        Me.Group_margenes.Controls.Add(Me.Label16)
        Me.Group_margenes.Controls.Add(Me.PictureBox1)
        Me.Group_margenes.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.Group_margenes, "Group_margenes")
        Me.Group_margenes.Name = "Group_margenes"
        Me.Group_margenes.TabStop = False
        '
        'txt_f
        '
        Me.txt_f.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_f, "txt_f")
        Me.txt_f.Name = "txt_f"
        '
        'txt_e
        '
        Me.txt_e.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_e, "txt_e")
        Me.txt_e.Name = "txt_e"
        '
        'txt_d
        '
        Me.txt_d.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_d, "txt_d")
        Me.txt_d.Name = "txt_d"
        '
        'txt_c
        '
        Me.txt_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_c, "txt_c")
        Me.txt_c.Name = "txt_c"
        '
        'txt_b
        '
        Me.txt_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_b, "txt_b")
        Me.txt_b.Name = "txt_b"
        '
        'txt_a
        '
        Me.txt_a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txt_a, "txt_a")
        Me.txt_a.Name = "txt_a"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Group_diseno
        '
        Me.Group_diseno.Controls.Add(Me.txtLinea_pvp)
        Me.Group_diseno.Controls.Add(Me.txtCodBarras)
        Me.Group_diseno.Controls.Add(Me.txtLinea_color)
        Me.Group_diseno.Controls.Add(Me.txtLinea_talla)
        Me.Group_diseno.Controls.Add(Me.txtLinea_nombre)
        resources.ApplyResources(Me.Group_diseno, "Group_diseno")
        Me.Group_diseno.Name = "Group_diseno"
        Me.Group_diseno.TabStop = False
        '
        'txtLinea_pvp
        '
        Me.txtLinea_pvp.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtLinea_pvp, "txtLinea_pvp")
        Me.txtLinea_pvp.Name = "txtLinea_pvp"
        '
        'txtCodBarras
        '
        Me.txtCodBarras.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCodBarras.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtCodBarras, "txtCodBarras")
        Me.txtCodBarras.Name = "txtCodBarras"
        Me.txtCodBarras.ReadOnly = True
        Me.txtCodBarras.Tag = ""
        '
        'txtLinea_color
        '
        Me.txtLinea_color.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtLinea_color, "txtLinea_color")
        Me.txtLinea_color.Name = "txtLinea_color"
        '
        'txtLinea_talla
        '
        Me.txtLinea_talla.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtLinea_talla, "txtLinea_talla")
        Me.txtLinea_talla.Name = "txtLinea_talla"
        '
        'txtLinea_nombre
        '
        Me.txtLinea_nombre.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtLinea_nombre, "txtLinea_nombre")
        Me.txtLinea_nombre.Name = "txtLinea_nombre"
        '
        'bt_probar
        '
        Me.bt_probar.BackColor = System.Drawing.Color.White
        Me.bt_probar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.bt_probar, "bt_probar")
        Me.bt_probar.Name = "bt_probar"
        Me.bt_probar.UseVisualStyleBackColor = False
        '
        'Group_datos
        '
        Me.Group_datos.Controls.Add(Me.check_talla_cen)
        Me.Group_datos.Controls.Add(Me.check_color_cen)
        Me.Group_datos.Controls.Add(Me.check_codigo_cen)
        Me.Group_datos.Controls.Add(Me.check_pvp_cen)
        Me.Group_datos.Controls.Add(Me.check_nombre_cen)
        Me.Group_datos.Controls.Add(Me.check_talla_neg)
        Me.Group_datos.Controls.Add(Me.check_color_neg)
        Me.Group_datos.Controls.Add(Me.check_codigo_neg)
        Me.Group_datos.Controls.Add(Me.check_pvp_neg)
        Me.Group_datos.Controls.Add(Me.check_nombre_neg)
        Me.Group_datos.Controls.Add(Me.bt_on_pvp)
        Me.Group_datos.Controls.Add(Me.bt_on_codigobarras)
        Me.Group_datos.Controls.Add(Me.bt_on_color)
        Me.Group_datos.Controls.Add(Me.bt_on_talla)
        Me.Group_datos.Controls.Add(Me.bt_on_nombre)
        Me.Group_datos.Controls.Add(Me.Label13)
        Me.Group_datos.Controls.Add(Me.Label12)
        Me.Group_datos.Controls.Add(Me.Label11)
        Me.Group_datos.Controls.Add(Me.Label5)
        Me.Group_datos.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.Group_datos, "Group_datos")
        Me.Group_datos.Name = "Group_datos"
        Me.Group_datos.TabStop = False
        '
        'check_talla_cen
        '
        resources.ApplyResources(Me.check_talla_cen, "check_talla_cen")
        Me.check_talla_cen.Name = "check_talla_cen"
        Me.check_talla_cen.UseVisualStyleBackColor = True
        '
        'check_color_cen
        '
        resources.ApplyResources(Me.check_color_cen, "check_color_cen")
        Me.check_color_cen.Name = "check_color_cen"
        Me.check_color_cen.UseVisualStyleBackColor = True
        '
        'check_codigo_cen
        '
        resources.ApplyResources(Me.check_codigo_cen, "check_codigo_cen")
        Me.check_codigo_cen.Name = "check_codigo_cen"
        Me.check_codigo_cen.UseVisualStyleBackColor = True
        '
        'check_pvp_cen
        '
        resources.ApplyResources(Me.check_pvp_cen, "check_pvp_cen")
        Me.check_pvp_cen.Name = "check_pvp_cen"
        Me.check_pvp_cen.UseVisualStyleBackColor = True
        '
        'check_nombre_cen
        '
        resources.ApplyResources(Me.check_nombre_cen, "check_nombre_cen")
        Me.check_nombre_cen.Name = "check_nombre_cen"
        Me.check_nombre_cen.UseVisualStyleBackColor = True
        '
        'check_talla_neg
        '
        resources.ApplyResources(Me.check_talla_neg, "check_talla_neg")
        Me.check_talla_neg.Name = "check_talla_neg"
        Me.check_talla_neg.UseVisualStyleBackColor = True
        '
        'check_color_neg
        '
        resources.ApplyResources(Me.check_color_neg, "check_color_neg")
        Me.check_color_neg.Name = "check_color_neg"
        Me.check_color_neg.UseVisualStyleBackColor = True
        '
        'check_codigo_neg
        '
        resources.ApplyResources(Me.check_codigo_neg, "check_codigo_neg")
        Me.check_codigo_neg.Name = "check_codigo_neg"
        Me.check_codigo_neg.UseVisualStyleBackColor = True
        '
        'check_pvp_neg
        '
        resources.ApplyResources(Me.check_pvp_neg, "check_pvp_neg")
        Me.check_pvp_neg.Name = "check_pvp_neg"
        Me.check_pvp_neg.UseVisualStyleBackColor = True
        '
        'check_nombre_neg
        '
        resources.ApplyResources(Me.check_nombre_neg, "check_nombre_neg")
        Me.check_nombre_neg.Name = "check_nombre_neg"
        Me.check_nombre_neg.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.White
        Me.cmd_Salir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.cmd_Salir, "cmd_Salir")
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'cmdGuardarDiseño
        '
        Me.cmdGuardarDiseño.BackColor = System.Drawing.Color.White
        Me.cmdGuardarDiseño.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.cmdGuardarDiseño, "cmdGuardarDiseño")
        Me.cmdGuardarDiseño.Name = "cmdGuardarDiseño"
        Me.cmdGuardarDiseño.UseVisualStyleBackColor = False
        '
        'bt_imprimir
        '
        Me.bt_imprimir.BackColor = System.Drawing.Color.White
        Me.bt_imprimir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.bt_imprimir, "bt_imprimir")
        Me.bt_imprimir.Name = "bt_imprimir"
        Me.bt_imprimir.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'tmrIdiomas
        '
        Me.tmrIdiomas.Interval = 5000
        '
        'SubInformesTableAdapter1
        '
        Me.SubInformesTableAdapter1.ClearBeforeFill = True
        '
        'fr_horizontal
        '
        Me.fr_horizontal.BackColor = System.Drawing.SystemColors.Highlight
        resources.ApplyResources(Me.fr_horizontal, "fr_horizontal")
        Me.fr_horizontal.Name = "fr_horizontal"
        '
        'bt_on_pvp
        '
        Me.bt_on_pvp.BackColor = System.Drawing.Color.Transparent
        Me.bt_on_pvp.Linea = -1
        resources.ApplyResources(Me.bt_on_pvp, "bt_on_pvp")
        Me.bt_on_pvp.Name = "bt_on_pvp"
        Me.bt_on_pvp.Valor = False
        '
        'bt_on_codigobarras
        '
        Me.bt_on_codigobarras.BackColor = System.Drawing.Color.Transparent
        Me.bt_on_codigobarras.Linea = -1
        resources.ApplyResources(Me.bt_on_codigobarras, "bt_on_codigobarras")
        Me.bt_on_codigobarras.Name = "bt_on_codigobarras"
        Me.bt_on_codigobarras.Valor = False
        '
        'bt_on_color
        '
        Me.bt_on_color.BackColor = System.Drawing.Color.Transparent
        Me.bt_on_color.Linea = -1
        resources.ApplyResources(Me.bt_on_color, "bt_on_color")
        Me.bt_on_color.Name = "bt_on_color"
        Me.bt_on_color.Valor = False
        '
        'bt_on_talla
        '
        Me.bt_on_talla.BackColor = System.Drawing.Color.Transparent
        Me.bt_on_talla.Linea = -1
        resources.ApplyResources(Me.bt_on_talla, "bt_on_talla")
        Me.bt_on_talla.Name = "bt_on_talla"
        Me.bt_on_talla.Valor = False
        '
        'bt_on_nombre
        '
        Me.bt_on_nombre.BackColor = System.Drawing.Color.Transparent
        Me.bt_on_nombre.Linea = -1
        resources.ApplyResources(Me.bt_on_nombre, "bt_on_nombre")
        Me.bt_on_nombre.Name = "bt_on_nombre"
        Me.bt_on_nombre.Valor = False
        '
        'frm_disenoetiquetas
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fr_horizontal)
        Me.Controls.Add(Me.fr_cabecera)
        Me.Name = "frm_disenoetiquetas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.fr_cabecera.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_datos.ResumeLayout(False)
        Me.Panel_datos.PerformLayout()
        Me.Group_impresora.ResumeLayout(False)
        Me.Group_impresora.PerformLayout()
        Me.Group_tamano.ResumeLayout(False)
        Me.Group_tamano.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Group_margenes.ResumeLayout(False)
        Me.Group_margenes.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group_diseno.ResumeLayout(False)
        Me.Group_diseno.PerformLayout()
        Me.Group_datos.ResumeLayout(False)
        Me.Group_datos.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
