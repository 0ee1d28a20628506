Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Principal))
        Me.tmrIdiomas = New System.Windows.Forms.Timer(Me._components)
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label()
        Me.lblInfo_bandera = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.fr_botones = New System.Windows.Forms.Panel()
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.fm_boton = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmd_Ayuda = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.cmdParametrosRepDom = New System.Windows.Forms.Button()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.Panel()
        Me.lbIdiomas = New System.Windows.Forms.ListBox()
        Me.fr_Zoom4 = New System.Windows.Forms.Button()
        Me.fr_Zoom3 = New System.Windows.Forms.Button()
        Me.fr_Zoom2 = New System.Windows.Forms.Button()
        Me.fr_Zoom1 = New System.Windows.Forms.Button()
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.frBoleta = New System.Windows.Forms.Panel()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.txtBoletaInicial = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.panelBanderas = New PanelTactil.PanelTactil()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.LocucionVozMini7 = New LocucionVoz.LocucionVozMini()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtFormatoNumFactura = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkActivarFormatFactura = New System.Windows.Forms.CheckBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.txtSimboloOtro = New System.Windows.Forms.TextBox()
        Me.txtNomMoneda = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCotOtro = New System.Windows.Forms.TextBox()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCotDolar = New System.Windows.Forms.TextBox()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCotEuro = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.txtAlbInicial = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.LocucionVozMini3 = New LocucionVoz.LocucionVozMini()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.txtFactInicial = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.LocucionVozMini1 = New LocucionVoz.LocucionVozMini()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.txtidFiscal = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.opt24H = New System.Windows.Forms.RadioButton()
        Me.opt12h = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.LocucionVozMini2 = New LocucionVoz.LocucionVozMini()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.txtNomImpuesto = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.optNoQuitar_Punit = New System.Windows.Forms.RadioButton()
        Me.optQuitar_Punit = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.LocucionVozMini6 = New LocucionVoz.LocucionVozMini()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtNumDecimales = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LocucionVozMini5 = New LocucionVoz.LocucionVozMini()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtSimbolo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.divisa = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LocucionVozMini4 = New LocucionVoz.LocucionVozMini()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.optNo_SegundoImp = New System.Windows.Forms.RadioButton()
        Me.optSi_SegundoImp = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.picBanderaSel = New System.Windows.Forms.PictureBox()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.AssemblyNameLabel = New System.Windows.Forms.Label()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fr_botones.SuspendLayout()
        Me.fm_boton.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.fr_cabecera.SuspendLayout()
        Me.frBoleta.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel28.SuspendLayout()
        CType(Me.picBanderaSel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'tmrIdiomas
        Me.tmrIdiomas.Interval = 500
        'LblInfo_Zoom3
        resources.ApplyResources(Me.LblInfo_Zoom3, "LblInfo_Zoom3")
        Me.LblInfo_Zoom3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom3.Name = "LblInfo_Zoom3"
        'LblInfo_Zoom4
        resources.ApplyResources(Me.LblInfo_Zoom4, "LblInfo_Zoom4")
        Me.LblInfo_Zoom4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom4.Name = "LblInfo_Zoom4"
        'LblInfo_Zoom1
        resources.ApplyResources(Me.LblInfo_Zoom1, "LblInfo_Zoom1")
        Me.LblInfo_Zoom1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom1.Name = "LblInfo_Zoom1"
        'lblInfo_bandera
        resources.ApplyResources(Me.lblInfo_bandera, "lblInfo_bandera")
        Me.lblInfo_bandera.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblInfo_bandera.Name = "lblInfo_bandera"
        'LblInfo_Zoom2
        resources.ApplyResources(Me.LblInfo_Zoom2, "LblInfo_Zoom2")
        Me.LblInfo_Zoom2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom2.Name = "LblInfo_Zoom2"
        'lblTitulo
        resources.ApplyResources(Me.lblTitulo, "lblTitulo")
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.Name = "lblTitulo"
        'Bandera
        resources.ApplyResources(Me.Bandera, "Bandera")
        Me.Bandera.Name = "Bandera"
        Me.Bandera.TabStop = False
        'fr_botones
        Me.fr_botones.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.fr_botones.Controls.Add(Me.AssemblyNameLabel)
        Me.fr_botones.Controls.Add(Me.BotonAyuda1)
        Me.fr_botones.Controls.Add(Me.fm_boton)
        Me.fr_botones.Controls.Add(Me.cmd_Ayuda)
        Me.fr_botones.Controls.Add(Me.cmd_Salir)
        Me.fr_botones.Controls.Add(Me.cmdParametrosRepDom)
        resources.ApplyResources(Me.fr_botones, "fr_botones")
        Me.fr_botones.Name = "fr_botones"
        'BotonAyuda1
        resources.ApplyResources(Me.BotonAyuda1, "BotonAyuda1")
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.WebAyuda = Nothing
        'fm_boton
        Me.fm_boton.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.fm_boton.Controls.Add(Me.cmdCancelar)
        Me.fm_boton.Controls.Add(Me.cmdAceptar)
        resources.ApplyResources(Me.fm_boton, "fm_boton")
        Me.fm_boton.Name = "fm_boton"
        'cmdCancelar
        Me.cmdCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.cmdCancelar, "cmdCancelar")
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = False
        'cmdAceptar
        Me.cmdAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.cmdAceptar, "cmdAceptar")
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = False
        'cmd_Ayuda
        Me.cmd_Ayuda.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.cmd_Ayuda, "cmd_Ayuda")
        Me.cmd_Ayuda.Name = "cmd_Ayuda"
        Me.cmd_Ayuda.UseVisualStyleBackColor = False
        'cmd_Salir
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.cmd_Salir, "cmd_Salir")
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.UseVisualStyleBackColor = False
        'cmdParametrosRepDom
        Me.cmdParametrosRepDom.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdParametrosRepDom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdParametrosRepDom.FlatAppearance.BorderColor = System.Drawing.Color.White
        resources.ApplyResources(Me.cmdParametrosRepDom, "cmdParametrosRepDom")
        Me.cmdParametrosRepDom.ForeColor = System.Drawing.Color.Black
        Me.cmdParametrosRepDom.Name = "cmdParametrosRepDom"
        Me.cmdParametrosRepDom.UseVisualStyleBackColor = False
        'ImagenTitulo
        Me.ImagenTitulo.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.ImagenTitulo, "ImagenTitulo")
        Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.ImagenTitulo.UseVisualStyleBackColor = False
        'Frame4
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame4.Controls.Add(Me.lbIdiomas)
        Me.Frame4.Controls.Add(Me.fr_Zoom4)
        Me.Frame4.Controls.Add(Me.fr_Zoom3)
        Me.Frame4.Controls.Add(Me.fr_Zoom2)
        Me.Frame4.Controls.Add(Me.fr_Zoom1)
        resources.ApplyResources(Me.Frame4, "Frame4")
        Me.Frame4.Name = "Frame4"
        'lbIdiomas
        Me.lbIdiomas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbIdiomas, "lbIdiomas")
        Me.lbIdiomas.FormattingEnabled = True
        Me.lbIdiomas.Items.AddRange(New Object() {resources.GetString("lbIdiomas.Items"), resources.GetString("lbIdiomas.Items1"), resources.GetString("lbIdiomas.Items2"), resources.GetString("lbIdiomas.Items3"), resources.GetString("lbIdiomas.Items4"), resources.GetString("lbIdiomas.Items5"), resources.GetString("lbIdiomas.Items6")})
        Me.lbIdiomas.Name = "lbIdiomas"
        'fr_Zoom4
        Me.fr_Zoom4.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.fr_Zoom4, "fr_Zoom4")
        Me.fr_Zoom4.Name = "fr_Zoom4"
        Me.fr_Zoom4.UseVisualStyleBackColor = False
        'fr_Zoom3
        Me.fr_Zoom3.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_Zoom3, "fr_Zoom3")
        Me.fr_Zoom3.Name = "fr_Zoom3"
        Me.fr_Zoom3.UseVisualStyleBackColor = False
        'fr_Zoom2
        Me.fr_Zoom2.BackColor = System.Drawing.Color.DarkGray
        Me.fr_Zoom2.FlatAppearance.BorderColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.fr_Zoom2, "fr_Zoom2")
        Me.fr_Zoom2.Name = "fr_Zoom2"
        Me.fr_Zoom2.UseVisualStyleBackColor = False
        'fr_Zoom1
        Me.fr_Zoom1.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.fr_Zoom1, "fr_Zoom1")
        Me.fr_Zoom1.Name = "fr_Zoom1"
        Me.fr_Zoom1.UseVisualStyleBackColor = False
        'fr_cabecera
        Me.fr_cabecera.BackColor = System.Drawing.Color.White
        Me.fr_cabecera.Controls.Add(Me.frBoleta)
        Me.fr_cabecera.Controls.Add(Me.panelBanderas)
        Me.fr_cabecera.Controls.Add(Me.Panel22)
        Me.fr_cabecera.Controls.Add(Me.Panel24)
        Me.fr_cabecera.Controls.Add(Me.Panel20)
        Me.fr_cabecera.Controls.Add(Me.Panel16)
        Me.fr_cabecera.Controls.Add(Me.Panel18)
        Me.fr_cabecera.Controls.Add(Me.Panel12)
        Me.fr_cabecera.Controls.Add(Me.Panel14)
        Me.fr_cabecera.Controls.Add(Me.Panel10)
        Me.fr_cabecera.Controls.Add(Me.Panel8)
        Me.fr_cabecera.Controls.Add(Me.Panel6)
        Me.fr_cabecera.Controls.Add(Me.Panel2)
        Me.fr_cabecera.Controls.Add(Me.Panel1)
        Me.fr_cabecera.Controls.Add(Me.Panel4)
        Me.fr_cabecera.Controls.Add(Me.Frame4)
        Me.fr_cabecera.Controls.Add(Me.fr_botones)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom4)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom3)
        Me.fr_cabecera.Controls.Add(Me.Panel28)
        Me.fr_cabecera.Controls.Add(Me.Panel30)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom1)
        resources.ApplyResources(Me.fr_cabecera, "fr_cabecera")
        Me.fr_cabecera.Name = "fr_cabecera"
        Me.fr_cabecera.Tag = ""
        'frBoleta
        Me.frBoleta.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.frBoleta.Controls.Add(Me.Panel29)
        Me.frBoleta.Controls.Add(Me.Label19)
        resources.ApplyResources(Me.frBoleta, "frBoleta")
        Me.frBoleta.Name = "frBoleta"
        'Panel29
        Me.Panel29.Controls.Add(Me.txtBoletaInicial)
        resources.ApplyResources(Me.Panel29, "Panel29")
        Me.Panel29.Name = "Panel29"
        'txtBoletaInicial
        Me.txtBoletaInicial.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtBoletaInicial, "txtBoletaInicial")
        Me.txtBoletaInicial.Name = "txtBoletaInicial"
        'Label19
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        'panelBanderas
        Me.panelBanderas.BackColor = System.Drawing.SystemColors.ControlText
        Me.panelBanderas.ColorActivado = True
        Me.panelBanderas.ColorFondoPanel = System.Drawing.SystemColors.ControlText
        Me.panelBanderas.ColorVisible = True
        Me.panelBanderas.FlechaDerVisible = True
        Me.panelBanderas.FlechaIzqVisible = True
        resources.ApplyResources(Me.panelBanderas, "panelBanderas")
        Me.panelBanderas.MovimientoActivado = True
        Me.panelBanderas.MovimientoVisible = True
        Me.panelBanderas.Name = "panelBanderas"
        Me.panelBanderas.NumColumnasPanelInterno = 5
        Me.panelBanderas.NumFilasPanelInterno = 2
        'Panel22
        Me.Panel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel22.Controls.Add(Me.LocucionVozMini7)
        Me.Panel22.Controls.Add(Me.Panel23)
        Me.Panel22.Controls.Add(Me.Label11)
        Me.Panel22.Controls.Add(Me.chkActivarFormatFactura)
        resources.ApplyResources(Me.Panel22, "Panel22")
        Me.Panel22.Name = "Panel22"
        'LocucionVozMini7
        Me.LocucionVozMini7.AudiosBotonAyuda = ""
        Me.LocucionVozMini7.AudiosNomPrograma = "ConfRegional"
        Me.LocucionVozMini7.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini7.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini7.IdAudio = "LocucionVozMini1"
        resources.ApplyResources(Me.LocucionVozMini7, "LocucionVozMini7")
        Me.LocucionVozMini7.Name = "LocucionVozMini7"
        Me.LocucionVozMini7.Tag = "IdAudio=LocucionVozMini7, AudiosTipoProgramaAyuda=,AudiosNomPrograma=ConfRegi" &
    "onal, AudiosBotonAyuda="
        'Panel23
        Me.Panel23.Controls.Add(Me.Label18)
        Me.Panel23.Controls.Add(Me.Label17)
        Me.Panel23.Controls.Add(Me.Label12)
        Me.Panel23.Controls.Add(Me.txtFormatoNumFactura)
        resources.ApplyResources(Me.Panel23, "Panel23")
        Me.Panel23.Name = "Panel23"
        'Label18
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        'Label17
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        'Label12
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        'txtFormatoNumFactura
        resources.ApplyResources(Me.txtFormatoNumFactura, "txtFormatoNumFactura")
        Me.txtFormatoNumFactura.Name = "txtFormatoNumFactura"
        'Label11
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        'chkActivarFormatFactura
        resources.ApplyResources(Me.chkActivarFormatFactura, "chkActivarFormatFactura")
        Me.chkActivarFormatFactura.Name = "chkActivarFormatFactura"
        Me.chkActivarFormatFactura.UseVisualStyleBackColor = False
        'Panel24
        Me.Panel24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel24.Controls.Add(Me.Panel27)
        Me.Panel24.Controls.Add(Me.Panel26)
        Me.Panel24.Controls.Add(Me.Panel25)
        Me.Panel24.Controls.Add(Me.Label13)
        resources.ApplyResources(Me.Panel24, "Panel24")
        Me.Panel24.Name = "Panel24"
        'Panel27
        Me.Panel27.Controls.Add(Me.txtSimboloOtro)
        Me.Panel27.Controls.Add(Me.txtNomMoneda)
        Me.Panel27.Controls.Add(Me.Label16)
        Me.Panel27.Controls.Add(Me.txtCotOtro)
        resources.ApplyResources(Me.Panel27, "Panel27")
        Me.Panel27.Name = "Panel27"
        'txtSimboloOtro
        Me.txtSimboloOtro.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtSimboloOtro, "txtSimboloOtro")
        Me.txtSimboloOtro.Name = "txtSimboloOtro"
        'txtNomMoneda
        Me.txtNomMoneda.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtNomMoneda, "txtNomMoneda")
        Me.txtNomMoneda.Name = "txtNomMoneda"
        'Label16
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        'txtCotOtro
        Me.txtCotOtro.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtCotOtro, "txtCotOtro")
        Me.txtCotOtro.Name = "txtCotOtro"
        'Panel26
        Me.Panel26.Controls.Add(Me.Label15)
        Me.Panel26.Controls.Add(Me.txtCotDolar)
        resources.ApplyResources(Me.Panel26, "Panel26")
        Me.Panel26.Name = "Panel26"
        'Label15
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        'txtCotDolar
        Me.txtCotDolar.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtCotDolar, "txtCotDolar")
        Me.txtCotDolar.Name = "txtCotDolar"
        'Panel25
        Me.Panel25.Controls.Add(Me.Label14)
        Me.Panel25.Controls.Add(Me.txtCotEuro)
        resources.ApplyResources(Me.Panel25, "Panel25")
        Me.Panel25.Name = "Panel25"
        'Label14
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        'txtCotEuro
        Me.txtCotEuro.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtCotEuro, "txtCotEuro")
        Me.txtCotEuro.Name = "txtCotEuro"
        'Label13
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        'Panel20
        Me.Panel20.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Panel20.Controls.Add(Me.Panel21)
        Me.Panel20.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.Panel20, "Panel20")
        Me.Panel20.Name = "Panel20"
        'Panel21
        Me.Panel21.Controls.Add(Me.txtAlbInicial)
        resources.ApplyResources(Me.Panel21, "Panel21")
        Me.Panel21.Name = "Panel21"
        'txtAlbInicial
        Me.txtAlbInicial.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtAlbInicial, "txtAlbInicial")
        Me.txtAlbInicial.Name = "txtAlbInicial"
        'Label10
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        'Panel16
        Me.Panel16.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel16.Controls.Add(Me.LocucionVozMini3)
        Me.Panel16.Controls.Add(Me.Panel17)
        Me.Panel16.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.Name = "Panel16"
        'LocucionVozMini3
        Me.LocucionVozMini3.AudiosBotonAyuda = ""
        Me.LocucionVozMini3.AudiosNomPrograma = ""
        Me.LocucionVozMini3.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini3.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini3.IdAudio = "LocucionVozMini1"
        resources.ApplyResources(Me.LocucionVozMini3, "LocucionVozMini3")
        Me.LocucionVozMini3.Name = "LocucionVozMini3"
        Me.LocucionVozMini3.Tag = "IdAudio=LocucionVozMini7, AudiosTipoProgramaAyuda=,AudiosNomPrograma=ConfRegi" &
    "onal, AudiosBotonAyuda="
        'Panel17
        Me.Panel17.Controls.Add(Me.txtFactInicial)
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.Name = "Panel17"
        'txtFactInicial
        Me.txtFactInicial.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtFactInicial, "txtFactInicial")
        Me.txtFactInicial.Name = "txtFactInicial"
        'Label8
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        'Panel18
        Me.Panel18.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Panel18.Controls.Add(Me.LocucionVozMini1)
        Me.Panel18.Controls.Add(Me.Panel19)
        Me.Panel18.Controls.Add(Me.Label9)
        resources.ApplyResources(Me.Panel18, "Panel18")
        Me.Panel18.Name = "Panel18"
        'LocucionVozMini1
        Me.LocucionVozMini1.AudiosBotonAyuda = ""
        Me.LocucionVozMini1.AudiosNomPrograma = "ConfRegional"
        Me.LocucionVozMini1.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini1.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini1.IdAudio = "LocucionVozMini1"
        resources.ApplyResources(Me.LocucionVozMini1, "LocucionVozMini1")
        Me.LocucionVozMini1.Name = "LocucionVozMini1"
        Me.LocucionVozMini1.Tag = "IdAudio=LocucionVozMini7, AudiosTipoProgramaAyuda=,AudiosNomPrograma=ConfRegi" &
    "onal, AudiosBotonAyuda="
        'Panel19
        Me.Panel19.Controls.Add(Me.txtidFiscal)
        resources.ApplyResources(Me.Panel19, "Panel19")
        Me.Panel19.Name = "Panel19"
        'txtidFiscal
        Me.txtidFiscal.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtidFiscal, "txtidFiscal")
        Me.txtidFiscal.Name = "txtidFiscal"
        'Label9
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        'Panel12
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel12.Controls.Add(Me.Panel13)
        Me.Panel12.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        'Panel13
        Me.Panel13.Controls.Add(Me.opt24H)
        Me.Panel13.Controls.Add(Me.opt12h)
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.Name = "Panel13"
        'opt24H
        resources.ApplyResources(Me.opt24H, "opt24H")
        Me.opt24H.Checked = True
        Me.opt24H.Name = "opt24H"
        Me.opt24H.TabStop = True
        Me.opt24H.UseVisualStyleBackColor = True
        'opt12h
        resources.ApplyResources(Me.opt12h, "opt12h")
        Me.opt12h.Name = "opt12h"
        Me.opt12h.UseVisualStyleBackColor = True
        'Label6
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        'Panel14
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel14.Controls.Add(Me.LocucionVozMini2)
        Me.Panel14.Controls.Add(Me.Panel15)
        Me.Panel14.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.Name = "Panel14"
        'LocucionVozMini2
        Me.LocucionVozMini2.AudiosBotonAyuda = ""
        Me.LocucionVozMini2.AudiosNomPrograma = "ConfRegional"
        Me.LocucionVozMini2.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini2.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini2.IdAudio = "LocucionVozMini3"
        resources.ApplyResources(Me.LocucionVozMini2, "LocucionVozMini2")
        Me.LocucionVozMini2.Name = "LocucionVozMini2"
        Me.LocucionVozMini2.Tag = "IdAudio=LocucionVozMini7, AudiosTipoProgramaAyuda=,AudiosNomPrograma=ConfRegi" &
    "onal, AudiosBotonAyuda="
        'Panel15
        Me.Panel15.Controls.Add(Me.txtNomImpuesto)
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.Name = "Panel15"
        'txtNomImpuesto
        Me.txtNomImpuesto.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtNomImpuesto, "txtNomImpuesto")
        Me.txtNomImpuesto.Name = "txtNomImpuesto"
        'Label7
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        'Panel10
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        'Panel11
        Me.Panel11.Controls.Add(Me.optNoQuitar_Punit)
        Me.Panel11.Controls.Add(Me.optQuitar_Punit)
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        'optNoQuitar_Punit
        resources.ApplyResources(Me.optNoQuitar_Punit, "optNoQuitar_Punit")
        Me.optNoQuitar_Punit.Checked = True
        Me.optNoQuitar_Punit.Name = "optNoQuitar_Punit"
        Me.optNoQuitar_Punit.TabStop = True
        Me.optNoQuitar_Punit.UseVisualStyleBackColor = True
        'optQuitar_Punit
        resources.ApplyResources(Me.optQuitar_Punit, "optQuitar_Punit")
        Me.optQuitar_Punit.Name = "optQuitar_Punit"
        Me.optQuitar_Punit.UseVisualStyleBackColor = True
        'Label5
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        'Panel8
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel8.Controls.Add(Me.LocucionVozMini6)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        'LocucionVozMini6
        Me.LocucionVozMini6.AudiosBotonAyuda = ""
        Me.LocucionVozMini6.AudiosNomPrograma = "ConfRegional"
        Me.LocucionVozMini6.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini6.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini6.IdAudio = "LocucionVozMini10"
        resources.ApplyResources(Me.LocucionVozMini6, "LocucionVozMini6")
        Me.LocucionVozMini6.Name = "LocucionVozMini6"
        Me.LocucionVozMini6.Tag = "IdAudio=LocucionVozMini7, AudiosTipoProgramaAyuda=,AudiosNomPrograma=ConfRegi" &
    "onal, AudiosBotonAyuda="
        'Panel9
        Me.Panel9.Controls.Add(Me.txtNumDecimales)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        'txtNumDecimales
        Me.txtNumDecimales.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtNumDecimales, "txtNumDecimales")
        Me.txtNumDecimales.Name = "txtNumDecimales"
        'Label4
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        'Panel6
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.Panel6.Controls.Add(Me.LocucionVozMini5)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        'LocucionVozMini5
        Me.LocucionVozMini5.AudiosBotonAyuda = ""
        Me.LocucionVozMini5.AudiosNomPrograma = "ConfRegional"
        Me.LocucionVozMini5.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini5.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini5.IdAudio = "LocucionVozMini9"
        resources.ApplyResources(Me.LocucionVozMini5, "LocucionVozMini5")
        Me.LocucionVozMini5.Name = "LocucionVozMini5"
        Me.LocucionVozMini5.Tag = "IdAudio=LocucionVozMini7, AudiosTipoProgramaAyuda=,AudiosNomPrograma=ConfRegi" &
    "onal, AudiosBotonAyuda="
        'Panel7
        Me.Panel7.Controls.Add(Me.txtSimbolo)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        'txtSimbolo
        Me.txtSimbolo.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtSimbolo, "txtSimbolo")
        Me.txtSimbolo.Name = "txtSimbolo"
        'Label3
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        'Panel3
        Me.Panel3.Controls.Add(Me.divisa)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        'divisa
        resources.ApplyResources(Me.divisa, "divisa")
        Me.divisa.FormattingEnabled = True
        Me.divisa.Items.AddRange(New Object() {resources.GetString("divisa.Items"), resources.GetString("divisa.Items1"), resources.GetString("divisa.Items2"), resources.GetString("divisa.Items3"), resources.GetString("divisa.Items4"), resources.GetString("divisa.Items5"), resources.GetString("divisa.Items6"), resources.GetString("divisa.Items7"), resources.GetString("divisa.Items8"), resources.GetString("divisa.Items9"), resources.GetString("divisa.Items10"), resources.GetString("divisa.Items11"), resources.GetString("divisa.Items12"), resources.GetString("divisa.Items13"), resources.GetString("divisa.Items14")})
        Me.divisa.Name = "divisa"
        'Label1
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.LocucionVozMini4)
        Me.Panel1.Controls.Add(Me.Label24)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        'LocucionVozMini4
        Me.LocucionVozMini4.AudiosBotonAyuda = ""
        Me.LocucionVozMini4.AudiosNomPrograma = "ConfRegional"
        Me.LocucionVozMini4.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini4.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini4.IdAudio = "LocucionVozMini4"
        resources.ApplyResources(Me.LocucionVozMini4, "LocucionVozMini4")
        Me.LocucionVozMini4.Name = "LocucionVozMini4"
        Me.LocucionVozMini4.Tag = "IdAudio=LocucionVozMini7, AudiosTipoProgramaAyuda=,AudiosNomPrograma=ConfRegi" &
    "onal, AudiosBotonAyuda="
        'Label24
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        'Panel4
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        'Panel5
        Me.Panel5.Controls.Add(Me.optNo_SegundoImp)
        Me.Panel5.Controls.Add(Me.optSi_SegundoImp)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        'optNo_SegundoImp
        resources.ApplyResources(Me.optNo_SegundoImp, "optNo_SegundoImp")
        Me.optNo_SegundoImp.Checked = True
        Me.optNo_SegundoImp.Name = "optNo_SegundoImp"
        Me.optNo_SegundoImp.TabStop = True
        Me.optNo_SegundoImp.UseVisualStyleBackColor = True
        'optSi_SegundoImp
        resources.ApplyResources(Me.optSi_SegundoImp, "optSi_SegundoImp")
        Me.optSi_SegundoImp.Name = "optSi_SegundoImp"
        Me.optSi_SegundoImp.UseVisualStyleBackColor = True
        'Label2
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        'Panel28
        Me.Panel28.Controls.Add(Me.ImagenTitulo)
        Me.Panel28.Controls.Add(Me.lblInfo_bandera)
        Me.Panel28.Controls.Add(Me.LblInfo_Zoom2)
        Me.Panel28.Controls.Add(Me.lblTitulo)
        Me.Panel28.Controls.Add(Me.Bandera)
        Me.Panel28.Controls.Add(Me.picBanderaSel)
        resources.ApplyResources(Me.Panel28, "Panel28")
        Me.Panel28.Name = "Panel28"
        'picBanderaSel
        resources.ApplyResources(Me.picBanderaSel, "picBanderaSel")
        Me.picBanderaSel.Name = "picBanderaSel"
        Me.picBanderaSel.TabStop = False
        'Panel30
        resources.ApplyResources(Me.Panel30, "Panel30")
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Tag = ""
        'lblDll
        resources.ApplyResources(Me.AssemblyNameLabel, "lblDll")
        Me.AssemblyNameLabel.Name = "lblDll"
        'frm_Principal
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.fr_cabecera)
        Me.Name = "frm_Principal"
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fr_botones.ResumeLayout(False)
        Me.fr_botones.PerformLayout()
        Me.fm_boton.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.fr_cabecera.ResumeLayout(False)
        Me.fr_cabecera.PerformLayout()
        Me.frBoleta.ResumeLayout(False)
        Me.frBoleta.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        CType(Me.picBanderaSel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
