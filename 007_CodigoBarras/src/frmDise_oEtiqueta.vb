Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.IO
Imports BarcodeApp

Public Class frmDiseñoEtiqueta

    ''' <summary>
    ''' Read from Secuencia_corte in CargarDatosIniciales (1 when the column is null).
    ''' ComprobarGrupos then copies it into the Id of every PrinterItem, so it must be loaded before
    ''' that call.
    ''' </summary>
    Private corteImpresora As String
    ''' <summary>
    ''' Printer chosen for this design. datosmanuales loads it and clicBoton sets it. bt_Guardar
    ''' stores it in Nombredelaimpresora, and btImprimir_Click uses it as the target printer.
    ''' </summary>
    Private nombreImpresora As String
    ''' <summary>
    ''' Edit mode: "N" until cmd_modificar_Click sets "G". bt_Guardar inserts a new row in mode "N"
    ''' and updates the loaded row in mode "G". The change handlers show the save button only in
    ''' mode "G".
    ''' </summary>
    Dim modoopería As String = "N"
    ''' <summary>
    ''' Query and update helper built over the same OleDbConnection held in _conexion. Both
    ''' constructors set it before any read from the database.
    ''' </summary>
    Private DatabaseAccess As ConexionBD

    Dim _activaProg As Boolean = True
    Dim acceso_modificar As Boolean = True
    ''' <summary>
    ''' Holds -1 until CargarDatosIniciales finds a non-null nc_nombreImpresora_appi in the
    ''' company's printer row.
    ''' </summary>
    Dim _codigoimpresora_appi As Long = -1
    Private VALOR_IMPRESORA As Integer = 0
    Private VALOR_CODIGO_BARRAS As Integer = 78
    ''' <summary>
    ''' Starts at 78 and grows by a text line's height when the name, size or colour line is
    ''' switched on. Size and colour add a height only when the other of the pair is still hidden,
    ''' so together they count as one row.
    ''' </summary>
    Private VALOR_CODIGO_BARRAS_COMPLETO As Integer = 78
    ''' <summary>
    ''' Public and assigned nowhere in this class. CortarTicket takes its own sequence and port as
    ''' arguments instead.
    ''' </summary>
    Public secuenciaCorte As String = "", puerto As String = ""
    ''' <summary>
    ''' Number of label columns, 1 or 2, set by the column buttons or by Num_Columnas. Printing uses
    ''' the one-column layout only when this is exactly 1.
    ''' </summary>
    Private columna As Integer = 1

    ''' <summary>
    ''' Reassigned for each printer button that ComprobarGrupos builds, so after the loop it holds
    ''' only the last one.
    ''' </summary>
    Friend WithEvents objpanel_Imp As ObjetoPanel

    Private _conexion As OleDbConnection
    Private conexionInformes As OleDbConnection
    ''' <summary>
    ''' Resizer used in lanzarPrincipal. It must exist before lanzarPrincipal runs, which is why
    ''' both constructors assign it first.
    ''' </summary>
    Private _tamaño As Redimensionar
    ''' <summary>
    ''' Created inside lanzarPrincipal. Every button colour read in CargarDatosIniciales,
    ''' datosmanuales and the column buttons depends on it already existing.
    ''' </summary>
    Private ColorPalette As Colorear
    Private _disco As String
    Private _procesador As String
    Private anchoFormulario As Double
    Private altoFormulario As Double
    ''' <summary>
    ''' Language code compared in Traducir. Only the parameterised constructor sets it.
    ''' </summary>
    Private _idioma As String
    Private discoProcesador As String
    ''' <summary>
    ''' Upper-cased database name from obtenerNombreBD. txt_nombreetiqueta_TextChanged uses it to
    ''' decide whether the size and colour switches are offered.
    ''' </summary>
    Private nombreBD As String
    Private traductor As Idiomas
    Private _codigoAux As Long
    ''' <summary>
    ''' Code of the label design to edit. 0 opens a blank new design; any other value is loaded by
    ''' datosmanuales.
    ''' </summary>
    Private _codigoLista As Integer
    Private _auxiliar As Integer
    Private valorSegunBD As String = StringTable.ReadString(23475)
    ''' <summary>
    ''' True when the connection string matches either of the two markers also tested in
    ''' obtenerNombreBD. In that case valorSegunBD is swapped for its alternative.
    ''' </summary>
    Private _esServidor As Boolean = False
    ''' <summary>
    ''' Single shared form returned by Instance. cmd_Salir_Click sets it to Nothing so that the next
    ''' Instance call builds a fresh form.
    ''' </summary>
    Private Shared _instance As frmDiseñoEtiqueta

    ''' <summary>
    ''' The order matters. The connection and its wrapper come first, then the report connection,
    ''' then the database name. lanzarPrincipal runs next because it creates the controls and
    ''' ColorPalette, and translation runs only once controls exist.
    ''' </summary>
    Public Sub New(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String, codigolista As Integer)
        _conexion = conexion
        DatabaseAccess = New ConexionBD(_conexion)
        _disco = disco
        _procesador = proc
        _tamaño = tamaño
        _idioma = idiomaTrad
        _codigoLista = codigolista
        ' Company key used as Codigo_Empresa when CargarDatosIniciales reads MAG_IMPRESORA. For
        ' example, disk "01" and processor "A" give "01A".
        discoProcesador = _disco & _procesador
        AbroConexionInformes()
        nombreBD = obtenerNombreBD()
        ' InitializeComponent runs inside lanzarPrincipal, so no control may be touched before
        ' this call.
        lanzarPrincipal()
        Traducir()
        _codigoAux = -1
        ' The connection string is lower-cased before the search, so the two table markers match
        ' regardless of how the string is cased.
        If LCase(DatabaseAccess._conexion.ConnectionString).Contains(StringTable.ReadString(7465)) Or LCase(DatabaseAccess._conexion.ConnectionString).Contains(StringTable.ReadString(7474)) Then
            _esServidor = True
            valorSegunBD = StringTable.ReadString(23496)
        End If
    End Sub

    ''' <summary>
    ''' Works without arguments. It reads disk and processor from the local database in the startup
    ''' folder and opens the connection through ConexionBD.AbrirConexion. It builds its own resizer
    ''' and never sets _idioma or _codigoLista, so _codigoLista stays 0 and the form starts as a new
    ''' design.
    ''' </summary>
    Public Sub New()
        ObtenerDisco_Procesador(_disco, _procesador)
        discoProcesador = _disco & _procesador
        AbroConexionInformes()
        ' The connection has to come from here before obtenerNombreBD and the Redimensionar below,
        ' since both read _conexion.
        DatabaseAccess = ConexionBD.AbrirConexion()
        _conexion = DatabaseAccess._conexion
        _conexion = DatabaseAccess._conexion
        _conexion = DatabaseAccess._conexion
        _conexion = DatabaseAccess._conexion
        nombreBD = obtenerNombreBD()
        _tamaño = New Redimensionar(_conexion, _disco, _procesador)
        lanzarPrincipal()
        Traducir()
        If LCase(DatabaseAccess._conexion.ConnectionString).Contains(StringTable.ReadString(7465)) Or LCase(DatabaseAccess._conexion.ConnectionString).Contains(StringTable.ReadString(7474)) Then
            _esServidor = True
            valorSegunBD = StringTable.ReadString(23496)
        End If
    End Sub

    ''' <summary>
    ''' Returns the single open form. When one already exists, it is brought to the front and the
    ''' arguments passed in are ignored, so a different codigolista does not reload that form.
    ''' </summary>
    Public Shared ReadOnly Property Instance(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String, codigolista As Integer) As frmDiseñoEtiqueta
        Get
            If _instance Is Nothing Then
                _instance = New frmDiseñoEtiqueta(conexion, disco, proc, tamaño, idiomaTrad, codigolista)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' Runs from the Load event, after the controls exist. It reads the company's printer row, then
    ''' shows either an empty new design (code 0) or the stored design, which stays locked until
    ''' Modificar is pressed.
    ''' </summary>
    Public Sub CargarDatosIniciales()

        Dim dataREADER As DataTableReader
        ' TOP 1 with the company key: when there is no row, corteImpresora stays Nothing and
        ' _codigoimpresora_appi stays -1.
        dataREADER = DatabaseAccess.ConsultaBD_DataTableReader("SELECT   TOP 1 Nombre_impresora, Secuencia_corte,[nc_nombreImpresora_appi] FROM [MAG_IMPRESORA] WHERE ([Codigo_Empresa] = '" & discoProcesador & "')")

        If dataREADER.Read Then
            _codigoimpresora_appi = IIf(IsDBNull(dataREADER(2)) = True, -1, dataREADER(2))
            corteImpresora = IIf(IsDBNull(dataREADER(1)) = True, 1, dataREADER(1))
        End If
        dataREADER.Close()
        ' New design: every field switch is off except cut, so the gap box is hidden. All groups
        ' stay hidden until txt_nombreetiqueta_TextChanged reveals them once a name is typed.
        If (_codigoLista = 0) Then
            bt_on_codigobarras.Valor = False
            bt_on_color.Valor = False
            bt_on_nombre.Valor = False
            bt_on_pvp.Valor = False
            bt_on_talla.Valor = False
            bt_on_corte.Valor = True
            If (bt_on_corte.Valor = True) Then
                txt_e.Visible = False
                lb_distanciaetiquetas.Visible = False
            End If
            columna = 1
            cmdUnaColumna.BackColor = Color.LightGreen
            cmdDosColumnas.BackColor = ColorPalette.ObtenercolorFondoBoton
            txt_e.Text = 0
            ' Builds the printer buttons now that corteImpresora is known; each button carries
            ' that cut value.
            ComprobarGrupos()
            Group_datos.Visible = False
            Group_impresora.Visible = False
            panelImpresoras.Visible = False
            Group_diseno.Visible = False
            cmdGuardarDiseño.Visible = False
            txt_nombreetiqueta.BackColor = ColorPalette.ObtenerColor_Foco
            txt_nombreetiqueta.Focus()
        Else
            Group_impresora.Visible = True
            panelImpresoras.Visible = True
            ComprobarGrupos()
            datosmanuales()
            cmd_modificar.Visible = True
            cmdGuardarDiseño.Visible = False
            bloqueofunciones_si()
        End If

        ' Places the name box directly after its label, whatever width the label ended up with
        ' after translation and resizing.
        txt_nombreetiqueta.Left = lb_nombreetiqueta.Left + lb_nombreetiqueta.Width
    End Sub

    ''' <summary>
    ''' Clearing _instance lets the next Instance call build a new form instead of activating this
    ''' closed one.
    ''' </summary>
    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        _instance = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        txt_nombreetiqueta.Text = ""
        Me.Close()
    End Sub
    ''' <summary>
    ''' Any edit to the name reveals the data and design groups. Only databases whose names contain
    ''' one of four fixed numbers get the size and colour switches. For others, those controls are
    ''' hidden and the cut switch moves up into the freed row.
    ''' </summary>
    Private Sub txt_nombreetiqueta_TextChanged(sender As Object, e As EventArgs) Handles txt_nombreetiqueta.TextChanged

        cmdGuardarDiseño.Visible = False
        Group_datos.Visible = True
        If nombreBD.Contains("8910") Or nombreBD.Contains("8942") Or nombreBD.Contains("9981") Or nombreBD.Contains("9239") Then
            bt_on_talla.Visible = True
            bt_on_color.Visible = True
            Label5.Visible = True
            Label11.Visible = True
            check_color_neg.Visible = True
            check_talla_neg.Visible = True
        Else
            bt_on_talla.Visible = False
            bt_on_color.Visible = False
            txtLinea_talla.Visible = False
            txtLinea_color.Visible = False
            Label5.Visible = False
            Label11.Visible = False
            check_color_neg.Visible = False
            check_talla_neg.Visible = False
            bt_on_corte.Top = bt_on_talla.Top
        End If
        Group_diseno.Visible = True
        ' In mode "N" the save button stays hidden here; during creation it is shown by clicBoton
        ' when a printer is picked.
        If (modoopería = "G") Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the stored design for _codigoLista into the switches, bold boxes, gap box, printer
    ''' label and column buttons. Every flag column is stored as text and counts as on only when
    ''' CDbl of it equals 1. For example "1" switches a field on, and "0" or "2" leaves it off.
    ''' </summary>
    Private Sub datosmanuales()
        Group_datos.Visible = True
        Group_diseno.Visible = True
        Group_impresora.Visible = True
        panelImpresoras.Visible = True
        Dim numero As String
        Dim numeroNeg As String
        Dim dataREADER As DataTableReader

        ' The code is concatenated into the SQL as a number, so _codigoLista must be a valid
        ' integer code.
        dataREADER = DatabaseAccess.ConsultaBD_DataTableReader("SELECT CODIGO_ETIQUETA, NOMBRE_ETIQUETA, NOMBRE_NOMBRE,NOMBRE_Linea_N, NOMBRE_TALLA,NOMBRE_COR,NOMBRE_PVP, NOMBRE_COD_BARRAS,NOMBRE_Corte,NOMBRE_CENTRO_Codigo," &
                                                              "NOMBRE_CENTRO_NOMBRE ,NOMBRE_TALLA_NEG ,NOMBRE_TALLA_CEN,NOMBRE_COLOR_CEN,CENTRO_PRECIO_CEN,NOMBRE_COLOR_NEG,NOMBRE_COLOR_CEN,NOMBRE_PVP_NEG,NOMBRE_PVP_CEN,NOMBRE_COD_BARRAS_NEG," &
                                                              "NOMBRE_COD_BARRAS_CEN,NOMBRE_COMPLETO_NEG,NOMBRE_COMPLETO_CEN,NOMBRE_COMPLETO,NOMBRE_LINEAS_EXTRA_ANTES,NOMBRE_LINEAS_EXTRA_DESPUES,NOMBRE_IMPRESORA,NOMBRE_E,[nc_nombreImpresora_appi],[Num_Columnas],[Nombre_x],[Nombre_y],[Codigo_x],[Codigo_y],[Precio_x],[Precio_y],[datasetcformas],[nombrecformas],[fechaCambioDiseno],[Nombredelaimpresora]" &
                                                              " FROM MAG_DISENO_ETIQ_HORIZONTAL_CODIGOENBARRAS" &
                                                              " WHERE CODIGO_ETIQUETA = " & _codigoLista)
        ' bt_Guardar's update in mode "G" takes its WHERE code from this label, not from
        ' _codigoLista.
        Me.lb_codigoetiqueta.Text = _codigoLista
        ' When no row matches, the loop never runs and the controls keep their designer defaults.
        ' Only the code label is filled.
        While dataREADER.Read
            txt_nombreetiqueta.Text = dataREADER("Nombre_etiqueta")

            ' These flag columns are assigned to String variables, so a DBNull in any of them
            ' cannot be converted and stops the load.
            numero = dataREADER("Nombre_nombre")
            If (CDbl(numero) = 1) Then
                bt_on_nombre.Valor = True
                txtLinea_nombre.Visible = True
            Else
                bt_on_nombre.Valor = False
            End If
            numeroNeg = dataREADER("Nombre_centro_nombre")
            If (CDbl(numeroNeg) = 1) Then
                check_nombre_neg.Checked = True
            Else
                check_nombre_neg.Checked = False
            End If

            numero = dataREADER("Nombre_talla")
            If (CDbl(numero) = 1) Then
                bt_on_talla.Valor = True
                txtLinea_talla.Visible = True
            Else
                bt_on_talla.Valor = False
            End If

            ' When cut is on, the gap box is hidden. When off, the stored gap NOMBRE_E is shown so
            ' it can be edited.
            numero = dataREADER("Nombre_Corte")
            If (CDbl(numero) = 1) Then
                bt_on_corte.Valor = True
                lb_distanciaetiquetas.Visible = False
                txt_e.Visible = False

            Else
                bt_on_corte.Valor = False
                lb_distanciaetiquetas.Visible = True
                txt_e.Visible = True
                txt_e.Text = dataREADER("NOMBRE_E")
            End If
            numeroNeg = dataREADER("nombre_talla_neg")
            If (CDbl(numeroNeg) = 1) Then
                check_talla_neg.Checked = True
            Else
                check_talla_neg.Checked = False
            End If

            numero = dataREADER("Nombre_cor")
            If (CDbl(numero) = 1) Then
                bt_on_color.Valor = True
                txtLinea_color.Visible = True
            Else
                bt_on_color.Valor = False
            End If

            numeroNeg = dataREADER("nombre_color_neg")
            If (CDbl(numeroNeg) = 1) Then
                check_color_neg.Checked = True
            Else
                check_color_neg.Checked = False
            End If

            numero = dataREADER("Nombre_pvp")
            If (CDbl(numero) = 1) Then
                bt_on_pvp.Valor = True
                txtLinea_pvp.Visible = True
            Else
                bt_on_pvp.Valor = False
            End If

            numeroNeg = dataREADER("nombre_pvp_neg")
            If (CDbl(numeroNeg) = 1) Then
                check_pvp_neg.Checked = True
            Else
                check_pvp_neg.Checked = False
            End If

            numero = dataREADER("Nombre_cod_barras")
            If (CDbl(numero) = 1) Then
                bt_on_codigobarras.Valor = True
                txtCodBarras.Visible = True
            Else
                bt_on_codigobarras.Valor = False
            End If

            numeroNeg = dataREADER("nombre_cod_barras_neg")
            If (CDbl(numeroNeg) = 1) Then
                check_codigo_neg.Checked = True
            Else
                check_codigo_neg.Checked = False
            End If

            ' Nombre_Corte is read a second time and sets the same switch value as above.
            numero = dataREADER("Nombre_Corte")
            If (CDbl(numero) = 1) Then
                bt_on_corte.Valor = True
            Else
                bt_on_corte.Valor = False
            End If


            lb_impresora.Text = "IMPRESORA:  " & dataREADER("Nombredelaimpresora")
            ' A null printer name becomes "" so that bt_Guardar's later concatenation into the
            ' update has a value.
            nombreImpresora = IIf(IsDBNull(dataREADER("Nombredelaimpresora")), "", dataREADER("Nombredelaimpresora"))

            ' Loaded regardless of the cut setting, so a hidden gap box still holds the stored
            ' value.
            txt_e.Text = dataREADER("NOMBRE_E")

            ' Only a stored 2 lights the two-column button. Any other non-null value is kept in
            ' columna but highlighted as one column.
            If Not IsDBNull(dataREADER("Num_Columnas")) Then
                columna = dataREADER("Num_Columnas")
                If (columna = 2) Then
                    cmdDosColumnas.BackColor = Color.LightGreen
                    cmdUnaColumna.BackColor = ColorPalette.ObtenercolorFondoBoton
                Else
                    cmdUnaColumna.BackColor = Color.LightGreen
                    cmdDosColumnas.BackColor = ColorPalette.ObtenercolorFondoBoton
                End If
            Else
                columna = 1
                cmdUnaColumna.BackColor = Color.LightGreen
                cmdDosColumnas.BackColor = ColorPalette.ObtenercolorFondoBoton

            End If


        End While
    End Sub

    ''' <summary>
    ''' Disables every control that changes the design. The name box is left enabled.
    ''' </summary>
    Private Sub bloqueofunciones_si()

        bt_on_nombre.Enabled = False
        bt_on_talla.Enabled = False
        bt_on_color.Enabled = False
        bt_on_pvp.Enabled = False
        bt_on_codigobarras.Enabled = False
        bt_on_corte.Enabled = False
        check_nombre_neg.Enabled = False
        check_talla_neg.Enabled = False
        check_color_neg.Enabled = False
        check_pvp_neg.Enabled = False
        check_codigo_neg.Enabled = False
        panelImpresoras.Enabled = False
        txt_e.Enabled = False
        bt_on_corte.Enabled = False
        lb_distanciaetiquetas.Enabled = False
        cmdUnaColumna.Enabled = False
        cmdDosColumnas.Enabled = False

    End Sub

    ''' <summary>
    ''' Counterpart of bloqueofunciones_si, called by cmd_modificar_Click to unlock the same
    ''' controls.
    ''' </summary>
    Private Sub bloqueofunciones_no()

        bt_on_nombre.Enabled = True
        bt_on_talla.Enabled = True
        bt_on_color.Enabled = True
        bt_on_pvp.Enabled = True
        bt_on_corte.Enabled = True
        bt_on_codigobarras.Enabled = True
        check_nombre_neg.Enabled = True
        check_talla_neg.Enabled = True
        check_color_neg.Enabled = True
        check_pvp_neg.Enabled = True
        check_codigo_neg.Enabled = True
        panelImpresoras.Enabled = True
        txt_e.Enabled = True
        bt_on_corte.Enabled = True
        lb_distanciaetiquetas.Enabled = True
        cmdUnaColumna.Enabled = True
        cmdDosColumnas.Enabled = True

    End Sub


    ''' <summary>
    ''' Each field switch follows the same pattern: show or hide its preview line, and when
    ''' switching on, reveal the printer panel so a printer can be chosen. In mode "G" any change
    ''' shows the save button.
    ''' </summary>
    Private Sub bt_on_nombre_CambiaValor() Handles bt_on_nombre.CambiaValor
        If (bt_on_nombre.Valor) Then
            txtLinea_nombre.Visible = True
            ' VALOR_IMPRESORA only ever increases here and in the other switch handlers.
            VALOR_IMPRESORA += 1
            VALOR_CODIGO_BARRAS_COMPLETO += txtLinea_nombre.Height
            Group_impresora.Visible = True
            panelImpresoras.Visible = True

        Else
            txtLinea_nombre.Visible = False
        End If
        If (modoopería = "G") Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub bt_on_talla_CambiaValor() Handles bt_on_talla.CambiaValor
        If (bt_on_talla.Valor) Then
            txtLinea_talla.Visible = True
            VALOR_IMPRESORA += 1
            ' Size and colour share one preview row, so only the first of the two to appear adds
            ' to the height total.
            If txtLinea_color.Visible = False Then
                VALOR_CODIGO_BARRAS_COMPLETO += txtLinea_talla.Height
            End If
            Group_impresora.Visible = True
            panelImpresoras.Visible = True
        Else
            txtLinea_talla.Visible = False
        End If
        If (modoopería = "G") Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub bt_on_color_CambiaValor() Handles bt_on_color.CambiaValor
        If (bt_on_color.Valor) Then
            txtLinea_color.Visible = True
            VALOR_IMPRESORA += 1

            If txtLinea_talla.Visible = False Then
                VALOR_CODIGO_BARRAS_COMPLETO += txtLinea_talla.Height
            End If
            Group_impresora.Visible = True
            panelImpresoras.Visible = True
        Else
            txtLinea_color.Visible = False
        End If
        If (modoopería = "G") Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub bt_on_codigobarras_CambiaValor() Handles bt_on_codigobarras.CambiaValor

        If (bt_on_codigobarras.Valor) Then
            txtCodBarras.Visible = True
            VALOR_IMPRESORA += 1
            Group_impresora.Visible = True
            panelImpresoras.Visible = True
        Else
            txtCodBarras.Visible = False
        End If
        If (modoopería = "G") Then
            cmdGuardarDiseño.Visible = True
        End If


    End Sub

    Private Sub bt_on_pvp_CambiaValor() Handles bt_on_pvp.CambiaValor
        If (bt_on_pvp.Valor) Then
            txtLinea_pvp.Visible = True
            VALOR_IMPRESORA += 1
            Group_impresora.Visible = True
            panelImpresoras.Visible = True
        Else
            txtLinea_pvp.Visible = False
        End If
        If (modoopería = "G") Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The bold checkboxes rebuild the preview line's font in bold or regular. The stored flag for
    ''' each is written by bt_Guardar from the checkbox, not from the font.
    ''' </summary>
    Private Sub check_nombre_neg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check_nombre_neg.CheckedChanged
        If (check_nombre_neg.Checked) Then
            txtLinea_nombre.Font = New Font(txtLinea_nombre.Font, FontStyle.Bold)
        Else
            txtLinea_nombre.Font = New Font(txtLinea_nombre.Font, FontStyle.Regular)
        End If


    End Sub

    ''' <summary>
    ''' The centre checkboxes only change the preview alignment. bt_Guardar writes their state only
    ''' in mode "N".
    ''' </summary>
    Private Sub check_nombre_cen_CheckedChanged(sender As Object, e As EventArgs) Handles check_nombre_cen.CheckedChanged
        If (check_nombre_cen.Checked) Then
            txtLinea_nombre.TextAlign = HorizontalAlignment.Center

        Else
            txtLinea_nombre.TextAlign = HorizontalAlignment.Left

        End If

    End Sub


    Private Sub check_talla_neg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check_talla_neg.CheckedChanged
        If (check_talla_neg.Checked) Then
            txtLinea_talla.Font = New Font(txtLinea_talla.Font, FontStyle.Bold)
        Else
            txtLinea_talla.Font = New Font(txtLinea_talla.Font, FontStyle.Regular)
        End If
    End Sub

    Private Sub check_color_neg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check_color_neg.CheckedChanged
        If (check_color_neg.Checked) Then
            txtLinea_color.Font = New Font(txtLinea_color.Font, FontStyle.Bold)
        Else
            txtLinea_color.Font = New Font(txtLinea_color.Font, FontStyle.Regular)
        End If
    End Sub

    Private Sub check_pvp_neg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check_pvp_neg.CheckedChanged
        If (check_pvp_neg.Checked) Then
            txtLinea_pvp.Font = New Font(txtLinea_pvp.Font, FontStyle.Bold)
        Else
            txtLinea_pvp.Font = New Font(txtLinea_pvp.Font, FontStyle.Regular)
        End If
    End Sub

    Private Sub check_codigo_neg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check_codigo_neg.CheckedChanged
        If (check_codigo_neg.Checked) Then
            txtCodBarras.Font = New Font(txtCodBarras.Font, FontStyle.Bold)
        Else
            txtCodBarras.Font = New Font(txtCodBarras.Font, FontStyle.Regular)
        End If
    End Sub

    Private Sub check_talla_cen_CheckedChanged(sender As Object, e As EventArgs) Handles check_talla_cen.CheckedChanged
        If (check_talla_cen.Checked) Then
            txtLinea_talla.TextAlign = HorizontalAlignment.Center

        Else
            txtLinea_talla.TextAlign = HorizontalAlignment.Left

        End If
    End Sub

    Private Sub check_color_cen_CheckedChanged(sender As Object, e As EventArgs) Handles check_color_cen.CheckedChanged
        If (check_color_cen.Checked) Then
            txtLinea_color.TextAlign = HorizontalAlignment.Center

        Else
            txtLinea_color.TextAlign = HorizontalAlignment.Left

        End If
    End Sub

    Private Sub check_pvp_cen_CheckedChanged(sender As Object, e As EventArgs) Handles check_pvp_cen.CheckedChanged
        If (check_pvp_cen.Checked) Then
            txtLinea_pvp.TextAlign = HorizontalAlignment.Center

        Else
            txtLinea_pvp.TextAlign = HorizontalAlignment.Left

        End If
    End Sub

    ''' <summary>
    ''' Cut on hides the gap distance; cut off shows it so a gap can be entered in txt_e.
    ''' </summary>
    Private Sub bt_on_corte_CambiaValor() Handles bt_on_corte.CambiaValor
        If (bt_on_corte.Valor) Then
            txt_e.Visible = False
            lb_distanciaetiquetas.Visible = False
            VALOR_IMPRESORA += 1
            Group_impresora.Visible = True
            panelImpresoras.Visible = True
        Else
            lb_distanciaetiquetas.Visible = True
            txt_e.Visible = True
        End If
        If (modoopería = "G") Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Enters edit mode. It unlocks the controls and switches modoopería to "G", so bt_Guardar
    ''' updates instead of inserting.
    ''' </summary>
    Private Sub cmd_modificar_Click(sender As Object, e As EventArgs) Handles cmd_modificar.Click
        bloqueofunciones_no()

        cmd_modificar.Visible = False
        cmdGuardarDiseño.Visible = True
        modoopería = "G"

    End Sub

    ''' <summary>
    ''' Editing the gap counts as a change only in mode "G".
    ''' </summary>
    Private Sub txt_e_TextChanged(sender As Object, e As EventArgs) Handles txt_e.TextChanged
        If (modoopería = "G") Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' An empty name blocks saving and returns focus to the name box. Otherwise the dialog result
    ''' is set to OK before saving.
    ''' </summary>
    Private Sub cmdGuardarDiseño_Click(sender As Object, e As EventArgs) Handles cmdGuardarDiseño.Click

        If (txt_nombreetiqueta.Text.Length = 0) Then
            Dim res As MsgBoxResult
            res = MsgBox("No ha introducido nombre de cabecera de etiqueta")
            txt_nombreetiqueta.Focus()
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            bt_Guardar()
            cmd_modificar.Visible = True

            ' Clearing the name raises txt_nombreetiqueta_TextChanged. In mode "G" that handler
            ' shows the save button again.
            txt_nombreetiqueta.Text = ""


        End If
    End Sub

    ''' <summary>
    ''' Saves the design in one of two ways. In mode "N" it inserts a new row through a data adapter
    ''' and command builder. In mode "G" it rewrites the row whose code is in lb_codigoetiqueta
    ''' through Update_BD_Local, using a name=value list. Afterwards the save button hides and
    ''' Modificar shows.
    ''' </summary>
    Private Sub bt_Guardar()

        Dim linea_nombre As String = ""

        Dim cRegistro As String

        Dim cadena_consulta As String
        ' The next code is the current maximum plus one. With codes up to 41 the new row gets 42,
        ' and an empty table (MAX is null) gives 1.
        cadena_consulta = "SELECT MAX(Codigo_etiqueta) FROM [MAG_DISENO_ETIQ_HORIZONTAL_CODIGOENBARRAS]"
        Dim _reg As DataTableReader
        Dim reg As Integer
        _reg = DatabaseAccess.ConsultaBD_DataTableReader(cadena_consulta)
        If _reg.Read Then
            reg = IIf(IsDBNull(_reg(0)), 0, _reg(0))
        Else
            reg = 0
        End If
        cRegistro = reg + 1
        ' Mode "N": the whole table is filled only so that NewRow has the right schema. The
        ' adapter's generated INSERT then writes the single new row.
        If (modoopería = "N") Then
            Dim rs_ticketNOMBRE As New System.Data.DataTable
            Dim adpNOMBRE As New System.Data.OleDb.OleDbDataAdapter("SELECT Codigo_etiqueta,Nombre_etiqueta,Nombre_nombre,[Nombre_Linea_N], Nombre_talla,Nombre_cor,Nombre_pvp, Nombre_cod_barras,Nombre_Corte,Nombre_centro_codigo," &
                                                              "Nombre_centro_nombre  ,nombre_talla_neg ,nombre_talla_cen,nombre_color_cen,centro_precio_cen,nombre_color_neg,nombre_color_cen,nombre_pvp_neg,nombre_pvp_cen,nombre_cod_barras_neg," &
                                                              "nombre_cod_barras_cen,NOMBRE_COMPLETO_NEG,nombre_completo_cen,NOMBRE_COMPLETO,NOMBRE_LINEAS_EXTRA_ANTES,NOMBRE_LINEAS_EXTRA_DESPUES,NOMBRE_IMPRESORA,NOMBRE_E,[nc_nombreImpresora_appi],[Num_Columnas],[Nombre_x],[Nombre_y],[Codigo_x],[Codigo_y],[Precio_x],[Precio_y],[datasetcformas],[nombrecformas],[fechaCambioDiseno],[Nombredelaimpresora],[NOMBRE_DESPUES_PVP],[last modified] " &
                                                              "FROM MAG_DISENO_ETIQ_HORIZONTAL_CODIGOENBARRAS", DatabaseAccess._conexion)
            Dim cmdBuilderNOMBRE As New System.Data.OleDb.OleDbCommandBuilder(adpNOMBRE)
            ' Bracket quoting lets the command builder write column names with spaces, such as
            ' [last modified].
            cmdBuilderNOMBRE.QuotePrefix = "["
            cmdBuilderNOMBRE.QuoteSuffix = "]"
            ' GetInsertCommand(True) names the parameters after the source columns.
            adpNOMBRE.InsertCommand = cmdBuilderNOMBRE.GetInsertCommand(True)
            adpNOMBRE.Fill(rs_ticketNOMBRE)
            Dim rNOMBRE As DataRow = rs_ticketNOMBRE.NewRow

            rNOMBRE("Codigo_etiqueta") = cRegistro

            ' The click handler has already refused an empty name, so this branch is a second
            ' guard; the row is still added without Nombre_etiqueta.
            If txt_nombreetiqueta.Text = "" Then 'NO DEJO SIN TEXTO LA ETIQUETA DESCRIPCION
                Dim res As MsgBoxResult
                res = MsgBox("No ha introducido nombre de cabecera de etiqueta")
            Else
                rNOMBRE("Nombre_etiqueta") = IIf(IsDBNull((txt_nombreetiqueta.Text)) = True, txt_nombreetiqueta.Text, txt_nombreetiqueta.Text)

            End If

            ' Name and cut are compared with a value from StringTable, while the other switches
            ' are tested as plain Booleans.
            If (bt_on_nombre.Valor = StringTable.ReadString(5360)) Then
                rNOMBRE("Nombre_nombre") = "1"
            Else
                rNOMBRE("Nombre_nombre") = "0"
            End If

            If (bt_on_corte.Valor = StringTable.ReadString(5360)) Then
                rNOMBRE("Nombre_Corte") = "1"
            Else
                rNOMBRE("Nombre_Corte") = "0"
            End If

            If (check_nombre_neg.Checked) Then
                rNOMBRE("Nombre_centro_nombre") = "1"
            Else
                rNOMBRE("Nombre_centro_nombre") = "0"
            End If

            If (check_nombre_cen.Checked) Then
                rNOMBRE("Nombre_centro_codigo") = "1"
            Else
                rNOMBRE("Nombre_centro_codigo") = "0"
            End If

            If (bt_on_talla.Valor) Then
                rNOMBRE("Nombre_talla") = "1"
            Else
                rNOMBRE("Nombre_talla") = "0"
            End If

            If (check_talla_neg.Checked) Then
                rNOMBRE("nombre_talla_neg") = "1"
            Else
                rNOMBRE("nombre_talla_neg") = "0"
            End If

            If (check_talla_cen.Checked) Then
                rNOMBRE("nombre_talla_cen") = "1"
            Else
                rNOMBRE("nombre_talla_cen") = "0"
            End If

            If (bt_on_color.Valor) Then
                rNOMBRE("Nombre_cor") = "1"
            Else
                rNOMBRE("Nombre_cor") = "0"
            End If

            If (check_color_neg.Checked) Then
                rNOMBRE("nombre_color_neg") = "1"
            Else
                rNOMBRE("nombre_color_neg") = "0"
            End If

            If (check_color_cen.Checked) Then
                rNOMBRE("nombre_color_cen") = "1"
            Else
                rNOMBRE("nombre_color_cen") = "0"
            End If


            If (bt_on_pvp.Valor) Then
                rNOMBRE("Nombre_pvp") = "1"
            Else
                rNOMBRE("Nombre_pvp") = "0"
            End If

            If (check_pvp_neg.Checked) Then
                rNOMBRE("nombre_pvp_neg") = "1"
            Else
                rNOMBRE("nombre_pvp_neg") = "0"
            End If

            If (check_pvp_cen.Checked) Then
                rNOMBRE("centro_precio_cen") = "1"
            Else
                rNOMBRE("centro_precio_cen") = "0"
            End If


            If (bt_on_codigobarras.Valor) Then
                rNOMBRE("Nombre_cod_barras") = "1"
            Else
                rNOMBRE("Nombre_cod_barras") = "0"
            End If

            If (check_codigo_neg.Checked) Then
                rNOMBRE("nombre_cod_barras_neg") = "1"
            Else
                rNOMBRE("nombre_cod_barras_neg") = "0"
            End If

            ' The barcode centre checkbox is saved into nombre_completo_cen; nombre_cod_barras_cen
            ' is always written as "0" below.
            If (check_codigo_cen.Checked) Then
                rNOMBRE("nombre_completo_cen") = "1"
            Else
                rNOMBRE("nombre_completo_cen") = "0"
            End If
            ' These four columns get fixed values on every insert, whatever is shown on screen.
            rNOMBRE("NOMBRE_Completo_neg") = "0"
            rNOMBRE("nombre_cod_barras_cen") = "0"
            rNOMBRE("NOMBRE_LINEAS_EXTRA_ANTES") = "0"
            rNOMBRE("NOMBRE_LINEAS_EXTRA_DESPUES") = "0"

            ' Val turns the gap text into a number. Non-numeric text such as "abc" becomes 0, and
            ' "12mm" becomes 12.
            rNOMBRE("NOMBRE_E") = IIf(IsDBNull((Val(txt_e.Text))) = True, "0", Val(txt_e.Text))
            rNOMBRE("nombre_impresora") = "0"
            rNOMBRE("NOMBRE_DESPUES_PVP") = "1"
            rNOMBRE("Num_Columnas") = columna

            ' Name and barcode share the same x and y values from StringTable. Price coordinates
            ' are left unset.
            rNOMBRE("nombre_x") = StringTable.ReadString(20278)
            rNOMBRE("nombre_y") = StringTable.ReadString(20310)
            rNOMBRE("codigo_x") = StringTable.ReadString(20278)
            rNOMBRE("codigo_y") = StringTable.ReadString(20310)
            rNOMBRE("Nombredelaimpresora") = IIf(IsDBNull((nombreImpresora)) = True, "", nombreImpresora)
            ' The date is stored as a short date string in the current culture.
            rNOMBRE("fechaCambioDiseno") = Today.ToShortDateString
            rNOMBRE("last modified") = "F"
            rs_ticketNOMBRE.Rows.Add(rNOMBRE)
            ' Update sends the new row's INSERT. The table, builder and adapter are disposed after
            ' it.
            adpNOMBRE.Update(rs_ticketNOMBRE)
            rs_ticketNOMBRE.Dispose()
            cmdBuilderNOMBRE.Dispose()
            adpNOMBRE.Dispose()

            DatabaseAccess.GrabacionBD(StringTable.ReadString(20393))

            cmdGuardarDiseño.Visible = False
        ElseIf (modoopería = "G") Then
            Dim RRcodigo_etiqueta As Integer
            Dim RRnombre_etiqueta As String
            Dim RRnombre_nombre As String
            Dim RRnombre_corte As String
            Dim RRnombre_centro_nombre As String
            Dim RRnombre_talla As String
            Dim RRnombre_talla_neg As String
            Dim RRnombre_cor As String
            Dim RRnombre_color_neg As String
            Dim RRnombre_pvp As String
            Dim RRnombre_pvp_neg As String
            Dim RRnombre_cod_barras As String
            Dim RRnombre_cod_barras_neg As String
            ' These Integer locals are never assigned, so their pairs in the list always carry 0.
            Dim RRnombre_completo As Integer
            Dim RRnombre_completo_neg As Integer
            Dim RRnombre_completo_cen As Integer
            Dim RRnombre_lineas_extra_antes As Integer
            Dim RRnombre_lineas_extras_despues As Integer
            Dim RRnombre_despues_pvp As Integer
            Dim RRnombre_pvpconiltranuevo As Integer
            Dim RRnombre_antes_pvp As String

            Dim RRnombre_x As Integer
            Dim RRnombre_y As Integer
            Dim RRCodigo_x As Integer
            Dim RRcodigo_y As Integer

            If (bt_on_nombre.Valor = StringTable.ReadString(5360)) Then
                RRnombre_nombre = "1"
            Else
                RRnombre_nombre = "0"
            End If

            If (check_nombre_neg.Checked) Then
                RRnombre_centro_nombre = "1"
            Else
                RRnombre_centro_nombre = "0"
            End If

            If (bt_on_talla.Valor) Then
                RRnombre_talla = "1"
            Else
                RRnombre_talla = "0"
            End If

            If (check_talla_neg.Checked) Then
                RRnombre_talla_neg = "1"
            Else
                RRnombre_talla_neg = "0"
            End If

            If (bt_on_color.Valor) Then
                RRnombre_cor = "1"
            Else
                RRnombre_cor = "0"
            End If

            If (check_color_neg.Checked) Then
                RRnombre_color_neg = "1"
            Else
                RRnombre_color_neg = "0"
            End If

            If (bt_on_pvp.Valor) Then
                RRnombre_pvp = "1"
            Else
                RRnombre_pvp = "0"
            End If

            If (bt_on_corte.Valor) Then
                RRnombre_corte = "1"
            Else
                RRnombre_corte = "0"
            End If

            If (check_pvp_neg.Checked) Then
                RRnombre_pvp_neg = "1"
            Else
                RRnombre_pvp_neg = "0"
            End If

            If (bt_on_codigobarras.Valor) Then
                RRnombre_cod_barras = "1"
            Else
                RRnombre_cod_barras = "0"
            End If

            If (check_codigo_neg.Checked) Then
                RRnombre_cod_barras_neg = "1"
            Else
                RRnombre_cod_barras_neg = "0"
            End If

            ' Assigning StringTable strings to Integer locals requires those strings to be whole
            ' numbers, or the implicit conversion fails.
            RRnombre_x = StringTable.ReadString(20278)
            RRnombre_y = StringTable.ReadString(20310)
            RRCodigo_x = StringTable.ReadString(20278)
            RRcodigo_y = StringTable.ReadString(20310)

            ' "F" matches the value the insert puts in [last modified].
            Dim R111 As String = "F"
            ' Each pair is a column-assignment prefix from StringTable followed by the value and a
            ' comma. The name goes in as typed.
            linea_nombre = StringTable.ReadString(20436) & txt_nombreetiqueta.Text & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20467) & RRnombre_nombre & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20482) & RRnombre_centro_nombre & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20513) & RRnombre_talla & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20526) & RRnombre_talla_neg & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20555) & RRnombre_cor & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20568) & RRnombre_color_neg & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20597) & RRnombre_pvp & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20606) & RRnombre_pvp_neg & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20631) & RRnombre_cod_barras & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20658) & RRnombre_cod_barras_neg & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20701) & RRnombre_completo & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20706) & RRnombre_completo_neg & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20711) & RRnombre_completo_cen & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20716) & RRnombre_lineas_extra_antes & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20721) & RRnombre_lineas_extras_despues & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20726) & RRnombre_despues_pvp & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20731) & RRnombre_pvpconiltranuevo & ","
            ' Column count is written from columna, so an edited one/two-column choice is saved
            ' here.
            linea_nombre = linea_nombre & StringTable.ReadString(20744) & columna & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20761) & RRnombre_x & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20788) & RRnombre_y & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20817) & RRCodigo_x & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20838) & RRcodigo_y & ","
            linea_nombre = linea_nombre & StringTable.ReadString(20861) & R111 & ","
            ' The cut flag from RRnombre_corte, computed from bt_on_corte above.
            linea_nombre = linea_nombre & StringTable.ReadString(20890) & RRnombre_corte & ","
            ' The gap and the printer, as the insert writes them and datosmanuales reads them. Update_BD_Local
            ' takes the pairs split at ", " and leaves out the piece after the last one, so the list ends with ", ".
            linea_nombre = linea_nombre & " NOMBRE_E=" & Val(txt_e.Text) & ","
            linea_nombre = linea_nombre & " Nombredelaimpresora=" & nombreImpresora & ", "
            ' The WHERE code comes from lb_codigoetiqueta, which datosmanuales filled. Val yields
            ' 0 if the label holds no number.
            DatabaseAccess.Update_BD_Local("MAG_DISENO_ETIQ_HORIZONTAL_CODIGOENBARRAS", linea_nombre, "", False, "codigo_etiqueta = " & Val(lb_codigoetiqueta.Text) & "", False, "", "", "", -1)

        End If
        cmdGuardarDiseño.Visible = False
        cmd_modificar.Visible = True

    End Sub

    ''' <summary>
    ''' Builds one panel button per installed Windows printer and hands the list to panelImpresoras
    ''' in one MostrarLista call. Each button carries a PrinterItem, and clicks are routed to
    ''' clicBoton.
    ''' </summary>
    Private Sub ComprobarGrupos()

        Dim cont_impresoras As Integer = 0
        Dim lista As List(Of Object) = New List(Of Object)

        For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters

            objpanel_Imp = New ObjetoPanel
            ' The running count modulo 4 picks the colour slot, so printers 0, 4, 8… share slot 0.
            Dim val_cont As Integer = cont_impresoras Mod 4

            objpanel_Imp.ColorBoton = obtenerColor(val_cont)
            objpanel_Imp.AlineacionTextoLabel = ContentAlignment.MiddleCenter
            objpanel_Imp.ColorLetraLabel = lblTitulo.ForeColor
            objpanel_Imp.VisibleLabel = False
            objpanel_Imp.MostrarImagen = False
            objpanel_Imp.TextoBoton = strPrinter.ToString
            objpanel_Imp.FuenteTextoBoton = New Font("Verdana", 9, FontStyle.Bold)
            objpanel_Imp.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right
            objpanel_Imp.ColorMarcoBoton = ColorPalette.ObtenerColor_MarcoBoton
            ' The Id is the company's cut value read in CargarDatosIniciales, so every printer
            ' gets the same one.
            Dim impr As New PrinterItem(corteImpresora, strPrinter.ToString)
            objpanel_Imp.Valor = impr
            ' The handler is added to each new panel, and each panel raises clicBoton with itself
            ' as the value.
            AddHandler objpanel_Imp.ClickBoton, AddressOf clicBoton
            lista.Add(objpanel_Imp)
            cont_impresoras += 1
        Next

        panelImpresoras.MostrarLista(lista)

    End Sub

    ''' <summary>
    ''' The second argument is cast to ObjetoPanel, and its Valor to PrinterItem. The chosen name is
    ''' shown and kept for saving and printing, and the save button is shown in either mode.
    ''' </summary>
    Private Sub clicBoton(ByVal sender As System.Object, ByVal valor As Object)
        Dim objetoP As New ObjetoPanel
        objetoP = CType(valor, ObjetoPanel)
        Dim imp As PrinterItem = CType(objetoP.Valor, PrinterItem)
        lb_impresora.Text = "IMPRESORA:  " & imp.Nombre
        nombreImpresora = imp.Nombre
        cmdGuardarDiseño.Visible = True
        If (modoopería = "G") Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Each slot 0–3 returns the focus colour. Any other value falls through and returns an empty
    ''' Color.
    ''' </summary>
    Private Function obtenerColor(ByVal num As Object) As Color
        Dim color_t As Color
        Select Case num
            Case 0
                color_t = ColorPalette.ObtenerColor_Foco
            Case 1
                color_t = ColorPalette.ObtenerColor_Foco
            Case 2
                color_t = ColorPalette.ObtenerColor_Foco
            Case 3
                color_t = ColorPalette.ObtenerColor_Foco
        End Select
        Return color_t
    End Function


    ''' <summary>
    ''' Builds a control string from up to five comma-separated decimal codes and sends it to the
    ''' named printer. For example "10,20" gives parte1 "10" and parte2 "20", so the result is
    ''' Chr(10) &amp; Chr(20). Parts after the fifth are ignored, and empty parts such as the middle
    ''' of "10,,20" add nothing.
    ''' </summary>
    Public Sub CortarTicket(impresora As String, secuencia As String, puerto As String)


        Dim parte1 As String = ""
        Dim parte2 As String = ""
        Dim parte3 As String = ""
        Dim parte4 As String = ""
        Dim parte5 As String = ""

        ' UBound of the split is one less than the number of pieces, so ">= n" checks that piece n
        ' exists.
        If UBound(Split(secuencia, ",")) >= 0 Then parte1 = Split(secuencia, ",")(0)
        If UBound(Split(secuencia, ",")) >= 1 Then parte2 = Split(secuencia, ",")(1)
        If UBound(Split(secuencia, ",")) >= 2 Then parte3 = Split(secuencia, ",")(2)
        If UBound(Split(secuencia, ",")) >= 3 Then parte4 = Split(secuencia, ",")(3)
        If UBound(Split(secuencia, ",")) >= 4 Then parte5 = Split(secuencia, ",")(4)


        Dim cadenaCorte As String = ""
        For Each parte As String In New String() {parte1, parte2, parte3, parte4, parte5}
            ' Val reads leading digits, so a non-numeric part becomes 0 and adds Chr(0).
            If parte <> "" Then cadenaCorte &= Chr(Val(parte))
        Next
        ' The port argument is not used; the string goes to the printer by name through
        ' RawPrinterHelper.
        Dim y = RawPrinterHelper.SendStringToPrinter(impresora, cadenaCorte)
    End Sub



    ''' <summary>
    ''' Test print of a sample label on nombreImpresora. Only columna = 1 uses the single-column
    ''' layout; anything else uses two columns.
    ''' </summary>
    Private Sub btImprimir_Click(sender As System.Object, e As System.EventArgs)
        Try
            Dim pd As New PrintDocument
            pd.PrinterSettings.PrinterName = nombreImpresora
            If (columna = 1) Then
                AddHandler pd.PrintPage, AddressOf pd_PrintPage_UNA_COLUMNA_CONCODIGO
            Else
                AddHandler pd.PrintPage, AddressOf pd_PrintPage_DOS_COLUMNAS_CONCODIGO
            End If

            ' Imprimimos el documento de impresión
            pd.Print()
        Catch ex As Exception
            ' Any failure while setting up or printing ends in one generic message; no exception
            ' detail is shown.
            MsgBox("Ha ocurrido una excepción al imprimir. ")
        End Try
    End Sub

    ''' <summary>
    ''' Prints the sample texts twice across one page. Fields switched on are drawn top-down: name,
    ''' price, barcode, then size and colour on one row. No more pages are requested.
    ''' </summary>
    Private Sub pd_PrintPage_DOS_COLUMNAS_CONCODIGO(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim printFont As New Font("Verdana", 9, FontStyle.Regular)
        Dim printFontNeg As New Font("Verdana", 9, FontStyle.Bold)

        Dim printFontBar As New Font("Verdana", 20, FontStyle.Regular)
        Dim printFontNegBar As New Font("Verdana", 20, FontStyle.Bold)


        ' Each column starts 5 units from the top, and yPos advances by the measured height of
        ' each drawn line.
        Dim yPos As Single = 5 'Cuando te mueves por la etiqueta

        Dim xPos As Single = 0
        Dim contColum As Integer = 1
        Dim strcodigobarras As String = "83"
        Dim strnombre As String = "Nombre"
        Dim strPVP As String = "Precio"
        Dim strTalla_N As String = "Talla:"
        Dim strColor_N As String = "Color:"

        While (contColum <= 2)
            yPos = 5
            ' The even pass is the second column. It starts at half the paper width, so a paper
            ' width of 400 puts it at x = 200.
            If ((contColum Mod 2) = 0) Then
                xPos = ev.PageSettings.PaperSize.Width / 2
            Else
                xPos = 0
            End If


            If bt_on_nombre.Valor = True Then
                ev.Graphics.DrawString(strnombre, printFont, System.Drawing.Brushes.Black, xPos, yPos)
                yPos += ev.Graphics.MeasureString(strnombre, printFont).Height
            End If


            If bt_on_pvp.Valor = True Then
                ev.Graphics.DrawString(strPVP, printFont, System.Drawing.Brushes.Black, xPos, yPos)
                yPos += ev.Graphics.MeasureString(strPVP, printFont).Height
            End If

            If bt_on_codigobarras.Valor = True Then
                ev.Graphics.DrawString(strcodigobarras, printFontBar, System.Drawing.Brushes.Black, xPos, yPos)
                yPos += ev.Graphics.MeasureString(strcodigobarras, printFontBar).Height
            End If
            ' Size is drawn without advancing yPos, so colour is placed on the same row.
            If bt_on_talla.Valor = True Then
                ev.Graphics.DrawString(strTalla_N, printFont, System.Drawing.Brushes.Black, xPos, yPos)
            End If

            ' Colour sits to the right of the measured width of "Talla:" plus 5, whether or not
            ' size was drawn.
            If bt_on_color.Valor = True Then
                xPos += ev.Graphics.MeasureString(strTalla_N, printFont).Width
                ev.Graphics.DrawString(strColor_N, printFont, System.Drawing.Brushes.Black, xPos + 5, yPos)
            End If

            xPos = 0
            contColum += 1
        End While
        ' Fonts are created per page and disposed once drawing is done.
        printFont.Dispose() : printFontNeg.Dispose() : printFontBar.Dispose() : printFontNegBar.Dispose()
    End Sub
    ''' <summary>
    ''' Same order and sample texts as the two-column layout, drawn once from the left edge with
    ''' larger fonts (12 and 24).
    ''' </summary>
    Private Sub pd_PrintPage_UNA_COLUMNA_CONCODIGO(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)


        Dim printFont As New Font("Verdana", 12, FontStyle.Regular)
        Dim printFontNeg As New Font("Verdana", 12, FontStyle.Bold)
        Dim printFontBar As New Font("Verdana", 24, FontStyle.Regular)
        Dim printFontNegBar As New Font("Verdana", 24, FontStyle.Bold)


        Dim yPos As Single = 5 'Cuando te mueves por la etiqueta

        Dim xPos As Single = 0
        Dim strcodigobarras As String = "83"
        Dim strnombre As String = "Nombre"
        Dim strPVP As String = "Precio"
        Dim strTalla_N As String = "Talla:"

        Dim strColor_N As String = "Color:"

        yPos = 5
        xPos = 0

        If bt_on_nombre.Valor = True Then

            ev.Graphics.DrawString(strnombre, printFont, System.Drawing.Brushes.Black, xPos, yPos)
            yPos += ev.Graphics.MeasureString(strnombre, printFont).Height
        End If


        If bt_on_pvp.Valor = True Then
            ev.Graphics.DrawString(strPVP, printFont, System.Drawing.Brushes.Black, xPos, yPos)
            yPos += ev.Graphics.MeasureString(strPVP, printFont).Height
        End If

        If bt_on_codigobarras.Valor = True Then

            ev.Graphics.DrawString(strcodigobarras, printFontBar, System.Drawing.Brushes.Black, xPos, yPos)
            yPos += ev.Graphics.MeasureString(strcodigobarras, printFontBar).Height

        End If

        If bt_on_talla.Valor = True Then

            ev.Graphics.DrawString(strTalla_N, printFont, System.Drawing.Brushes.Black, xPos, yPos)
        End If

        If bt_on_color.Valor = True Then
            xPos += ev.Graphics.MeasureString(strTalla_N, printFont).Width
            ev.Graphics.DrawString(strColor_N, printFont, System.Drawing.Brushes.Black, xPos + 5, yPos)
        End If
        xPos = 0
        printFont.Dispose() : printFontNeg.Dispose() : printFontBar.Dispose() : printFontNegBar.Dispose()
    End Sub

    ''' <summary>
    ''' Loading data here rather than in the constructor means the controls and ColorPalette already
    ''' exist.
    ''' </summary>
    Private Sub frmDiseñoEtiqueta_Load(sender As Object, e As EventArgs) Handles Me.Load
        CargarDatosIniciales()
    End Sub

    ''' <summary>
    ''' The two column buttons set columna and mark the chosen one green. bt_Guardar saves the
    ''' value.
    ''' </summary>
    Private Sub cmdUnaColumna_Click(sender As Object, e As EventArgs) Handles cmdUnaColumna.Click
        columna = 1
        cmdDosColumnas.BackColor = ColorPalette.ObtenercolorFondoBoton
        cmdUnaColumna.BackColor = Color.LightGreen
    End Sub

    Private Sub cmdDosColumnas_Click(sender As Object, e As EventArgs) Handles cmdDosColumnas.Click
        columna = 2
        cmdUnaColumna.BackColor = ColorPalette.ObtenercolorFondoBoton
        cmdDosColumnas.BackColor = Color.LightGreen
    End Sub

    ''' <summary>
    ''' Creates the controls, then the colour helper keyed by assembly name, a StringTable separator
    ''' and the form's type name. It colours and resizes the form to the primary screen's working
    ''' area and records the resulting size. Modify permission is read from ColorPalette for this
    ''' form's name.
    ''' </summary>
    Public Sub lanzarPrincipal()
        ' _activaProg is False while controls are built and True again right after.
        _activaProg = False
        InitializeComponent()
        ColorPalette = New Colorear(_conexion, _disco, _procesador, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & StringTable.ReadString(1402) & Me.GetType().ToString())
        _activaProg = True
        ColorPalette.ColorearFormulario(Me)
        ' _tamaño must already be assigned, which both constructors do before calling this method.
        _tamaño.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True)
        anchoFormulario = Me.Width
        altoFormulario = Me.Height
        acceso_modificar = ColorPalette.ObtenerRestriccionModificar(Me.Name)
    End Sub

    ''' <summary>
    ''' Reads disk and processor from the first row of a local database in the application's startup
    ''' folder. Both are blanked first, so they stay empty when no row is found.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""
        Dim cadenaConexion As String = StringTable.ReadString(5247) & Application.StartupPath & StringTable.ReadString(7489)
        Dim conexionLocal As New OleDbConnection(cadenaConexion)
        ' The connection opens before the Try, so a failed open leaves nothing for Finally to
        ' close.
        conexionLocal.Open()
        Try
        Dim baseLocal As New ConexionBD(conexionLocal)
        Dim lector As DataTableReader = baseLocal.ConsultaBD_DataTableReader(StringTable.ReadString(7520))
        If lector.Read Then
            disco = lector(StringTable.ReadString(7581))
            procesador = lector(StringTable.ReadString(7592))
        End If
        Finally
            ' Closes the local connection even if the query or reading the columns throws.
            conexionLocal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Translates the form through the main connection unless the language equals the StringTable
    ''' default; _activaProg is False during translation.
    ''' </summary>
    Private Sub Traducir()
        If _idioma <> StringTable.ReadString(7654) Then
            _activaProg = False
            traductor = New Idiomas()
            traductor.TraducirFormulario(_conexion, Me)
            _activaProg = True
        End If
    End Sub

    ''' <summary>
    ''' The connection to the local database in the startup folder is only created here, not opened.
    ''' </summary>
    Public Sub AbroConexionInformes()
        Dim cadenaConexion As String = StringTable.ReadString(5247) & Application.StartupPath & StringTable.ReadString(7489)
        conexionInformes = New OleDbConnection(cadenaConexion)
    End Sub

    ''' <summary>
    ''' File-based connections use the file name from DataSource, cut at a StringTable separator
    ''' with the first piece kept. Connections matching the server markers use the connection's
    ''' Database instead. Either way the result is upper-cased, so "shop" becomes "SHOP".
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim nombre As String = ""
        nombre = Split(Path.GetFileName(_conexion.DataSource), StringTable.ReadString(6152))(0)
        If LCase(_conexion.ConnectionString).Contains(StringTable.ReadString(7465)) Or LCase(_conexion.ConnectionString).Contains(StringTable.ReadString(7474)) Then nombre = _conexion.Database
        Return UCase(nombre)
    End Function

    ''' <summary>
    ''' Value object attached to each printer button: Id holds the cut value and Nombre the printer
    ''' name read back in clicBoton.
    ''' </summary>
    Private Class PrinterItem
        Private labelText As String
        Private printerName As String

        Public Sub New(idValor As String, nombreValor As String)
            labelText = idValor
            printerName = nombreValor
        End Sub

        Public ReadOnly Property Id As String
            Get
                Return labelText
            End Get
        End Property

        Public ReadOnly Property Nombre As String
            Get
                Return printerName
            End Get
        End Property
    End Class
End Class
