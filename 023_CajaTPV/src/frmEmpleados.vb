' Lets the cashier pick an employee from a touch panel of buttons and, optionally, choose the
' till's tariff. The employee list is queried from the local database when the form is created,
' and on Load each button is wired to botonEmpleadoPulsado. A click either returns the employee at
' once through Valor with DialogResult OK, or, when the key frame is visible, stages the employee
' and waits for a token in txtPW confirmed by cmdAceptar_Click. Tariffs valid at the current
' moment fill a second panel, and picking one updates the shared tariff globals and writes the
' choice to ConfiguracionGeneral.
Imports PanelTactil
Public Class frmEmpleados
    Dim ancho As Double
    Dim alto As Double
    Dim m_FormatoReducido As Boolean = False
    'Es un vector que guarda los registros consultados en la BD
    Dim vectorEmpleados As List(Of Object) = BuscarVectorEmpleados(gc_ConexionBDLocal)
    Dim objColorear As Utilidades.Colorear
    ''' <summary>
    ''' Formats Date.Now in the tariff validity query; the constructor switches it to
    ''' ddMMyyHHmmssffff when the connection string matches.
    ''' </summary>
    Dim FormatoFechaHora As String = "yyyy-MM-dd HH:mm:ss"
    Dim m_CajonPuertoSerie As Boolean = True
    ''' <summary>
    ''' Receives the chosen employee object; only the OK paths add to it, so an Abort close leaves
    ''' it empty.
    ''' </summary>
    Public Valor As List(Of Object) = New List(Of Object)
    Friend WithEvents objPanel_Empleado As ObjetoPanel
    ''' <summary>
    ''' PW holds the staged employee's token; PWcorrecta is reset to False each time an employee is
    ''' staged and is checked by cmdAceptar_Click.
    ''' </summary>
    Dim PW As String = ""
    Dim PWcorrecta As Boolean = False
    Friend WithEvents objPanel_Tarifa As ObjetoPanel

    Public Sub New()
        ' objColorear must exist before lanzarPrincipal, which uses it to colour the form right
        ' after InitializeComponent.
        objColorear = New Utilidades.Colorear(gc_Conexion, gc_SeguridadBD, gc_AplicarSeguridadBD, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "\" & Me.GetType.ToString)
        lanzarPrincipal()

        'Si es una F4 están desactivados estos campos
        If LCase(gc_ConexionBDLocal._conexion.ConnectionString).Contains("flactfour") Or LCase(gc_ConexionBDLocal._conexion.ConnectionString).Contains("flactfourdemo") Then
            m_CajonPuertoSerie = False
            FormatoFechaHora = "ddMMyyHHmmssffff"
        End If
    End Sub
#Region "LANZAR PRINCIPAL FORMULARIO"
    Public Sub lanzarPrincipal()
        InitializeComponent()
        objColorear.ColorearFormulario(Me)

        ' ancho and alto go to ObtenerDimensiones and then to CambiarTamaño as target dimensions;
        ' after resizing they are replaced by the form's actual size.
        objRedimensionar.ObtenerDimensiones(ancho, alto)

        objRedimensionar.CambiarTamaño(Me, Me.Width, Me.Height, Me.ancho, Me.alto, False)
        Me.ancho = Me.Width
        Me.alto = Me.Height

        Traducir()
    End Sub
    Private Sub Traducir()
        ' The form is only translated when the configured language is not Spanish.
        If gc_Idioma <> "Español" Then
            objIdiomas.TraducirFormulario(gc_Conexion, Me)
        End If
    End Sub
    Private Sub frmEmpleados_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Siempre se va a permitir configurar la tarifa de la caja
        frClave.Visible = Folio_Doble_Proveedor_Partida
        ' The reduced layout moves the panel up under Label10, shrinks the inner grid to 2 by 2
        ' and hides the key frame, overriding the visibility just set.
        If m_FormatoReducido Then
            panelEmpleados.Top = Label10.Top + Label10.Height
            cmdSalir.Image = My.Resources.iconoCancel

            panelEmpleados.NumColumnasPanelInterno = 2
            panelEmpleados.NumFilasPanelInterno = 2

            frClave.Visible = False
        End If
        ' Buttons built next show their image only when colouring is off, as ExtraerListaEmpleados
        ' reads gb_CambiarColor.
        panelEmpleados.ColorActivado = gb_CambiarColor
        ExtraerListaEmpleados()
        CargarTarifas()
    End Sub
    Private Sub ExtraerListaEmpleados()
        Dim objPanel As ObjetoPanel
        ' The typed loop variable casts each item to ObjetoPanel, so every entry in
        ' vectorEmpleados must be a panel button.
        For Each objPanel In vectorEmpleados
            objPanel.MostrarImagen = (gb_CambiarColor = False)
            AddHandler objPanel.ClickBoton, AddressOf botonEmpleadoPulsado
        Next
        panelEmpleados.MostrarLista(vectorEmpleados)
    End Sub
    Private Sub botonEmpleadoPulsado(sender As Object, e As ObjetoPanel)
        Dim objPanelAuxiliar As New ObjetoPanel
        objPanelAuxiliar = e
        Dim objEmpleado As objetoEmpleado
        objEmpleado = objPanelAuxiliar.Valor

        ' With the key frame shown, a click only stages the employee (name in the label, object in
        ' its Tag, expected token in PW) and moves focus to txtPW; cmdAceptar_Click completes the
        ' choice.
        If frClave.Visible = True Then
            PWcorrecta = False
            lblNomEmpleado.Text = objEmpleado.Nombre & " " & objEmpleado.Apellido1
            lblNomEmpleado.Tag = objEmpleado
            PW = objEmpleado.PW
            txtPW.Focus()
        Else
            Me.Valor.Add(objEmpleado)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()

    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub
#End Region
#Region "PANEL TACTIL"
    Private Sub panelEmpleados_ColorActivadoChanged(sender As Object, e As EventArgs) Handles panelEmpleados.ColorActivadoChanged
        ' An active colour gives the string Color:True|, written to the local ConfiguracionGeneral
        ' record for this connection sequence and device serial.
        Dim info As String = "Color:" & panelEmpleados.ColorActivado & "|"
        gc_ConexionBDLocal.Update_BD_Local("ConfiguracionGeneral", info,
          gb_SecuenciaConexionBD, gb_SerieEquipo, "", False, "", "", "", 0)
        gb_CambiarColor = panelEmpleados.ColorActivado
    End Sub
    Private Sub cargarTarifas()

        Dim ObjUtilidades1 As New Utilidades.Utilidades1(gc_ConexionBDLocal, gc_SeguridadBD, gc_AplicarSeguridadBD, gc_Clientes, System.Windows.Forms.Application.StartupPath)
        Dim LicenciaDemo As String
        LicenciaDemo = ObjUtilidades1.ObtenerTipoLic
        Dim vectorTarifas As List(Of Object)
        Dim n As Integer
        Dim contador As Integer
        ' Demo FleteWin licences skip the whole tariff panel, leaving lblNomTarifa and gb_idTarifa
        ' untouched.
        If gc_Clientes.Contains("FleteWin") And LicenciaDemo = "DEMO" Then
            'No es necesario cargar las tarifas porque está activada la tarifa por defecto que tiene el 
            'trabajdor dado de alta en la BD
        Else
            'Aqui nos tenemos que preguntar primero si ya hay alguna tarifa guardada en el pc
            If gc_TarifaCajaPC Is Nothing Then
                lblNomTarifa.Text = "Sin tarifa"
                gb_idTarifa = 0
            Else
                lblNomTarifa.Text = gc_TarifaCajaPC.NombreTarifa
                gb_idTarifa = gc_TarifaCajaPC.idTarifa
            End If
            vectorTarifas = New List(Of Object)
            ' Only tariffs whose FechaInicio to FechaFin range contains the current moment are
            ' listed, sorted by name.
            Dim Cadena As String = "select NombreTarifa, idTarifas from tarifas where FechaInicio <= '" & Format(Date.Now, FormatoFechaHora) & "' and FechaFin >= '" & Format(Date.Now, FormatoFechaHora) & "' order by NombreTarifa"
            Dim dtReaderTarifas As DataTableReader
            dtReaderTarifas = gc_ConexionBDLocal.ConsultaBD_DataTableReader(Cadena)
            ' The panel is shown only when at least one tariff exists; this Read already consumed
            ' a row, so that row is built here before the loop reads the rest.
            If dtReaderTarifas.Read = True Then
                frTarifas.Visible = True
                'Para hacer el color alternativo hay que seguir el siguiente comando
                n = contador Mod 2
                Dim ColorAR As Color = ObtenerColorAR(n)
                ' A Sin tarifa button with id 0 is always placed first so the till can clear its
                ' tariff.
                Dim objTarifa As New objetoTarifa("Sin tarifa", 0)
                objPanel_Tarifa = CargarDatosBoton(objTarifa, objTarifa.NombreTarifa, "", gc_ImagenNoVisible, gc_TipoBotonCaja, ColorAR, "", False)
                vectorTarifas.Add(objPanel_Tarifa)
                AddHandler objPanel_Tarifa.ClickBoton, AddressOf botonTarifaPulsado

                contador += 1

                n = contador Mod 2
                ColorAR = ObtenerColorAR(n)
                objTarifa = New objetoTarifa(dtReaderTarifas("NombreTarifa"), dtReaderTarifas("idTarifas"))
                objPanel_Tarifa = CargarDatosBoton(objTarifa, objTarifa.NombreTarifa, "", gc_ImagenNoVisible, gc_TipoBotonCaja, ColorAR, "", False)
                vectorTarifas.Add(objPanel_Tarifa)
                AddHandler objPanel_Tarifa.ClickBoton, AddressOf botonTarifaPulsado

                contador += 1

                Do While dtReaderTarifas.Read
                    ' Later rows with an empty name are skipped without advancing contador, so the
                    ' colour alternation stays unbroken.
                    If String.IsNullOrEmpty(dtReaderTarifas("NombreTarifa").ToString) Then
                        Continue Do
                    End If
                    n = contador Mod 2
                    ColorAR = ObtenerColorAR(n)
                    objTarifa = New objetoTarifa(dtReaderTarifas("NombreTarifa"), dtReaderTarifas("idTarifas"))
                    objPanel_Tarifa = CargarDatosBoton(objTarifa, objTarifa.NombreTarifa, "", gc_ImagenNoVisible, gc_TipoBotonCaja, ColorAR, "", False)
                    vectorTarifas.Add(objPanel_Tarifa)
                    AddHandler objPanel_Tarifa.ClickBoton, AddressOf botonTarifaPulsado
                    contador += 1
                Loop
                Me.panelTarifas.MostrarLista(vectorTarifas)
            End If
            ' Reached on both branches, including when no tariff was found.
            dtReaderTarifas.Close()

        End If
    End Sub
    Private Sub botonTarifaPulsado(sender As Object, e As ObjetoPanel)
        Dim objPanelAuxiliar As New ObjetoPanel
        objPanelAuxiliar = e
        Dim objTarifaAuxiliar As objetoTarifa
        objTarifaAuxiliar = objPanelAuxiliar.Valor
        lblNomTarifa.Text = objTarifaAuxiliar.NombreTarifa
        ' cargarTarifas reads gc_TarifaCajaPC to show this tariff the next time the form loads.
        gb_idTarifa = objTarifaAuxiliar.idTarifa
        gc_TarifaCajaPC = objTarifaAuxiliar


        'GRABAMOS EL CAMBIO DE TARIFA EN EL CONFIG GENERAL
        'Actualizamos los valores en BD Local

        gc_ConexionBDLocal.GrabacionBD("update ConfiguracionGeneral set TarifaPorCaja = 1 where SecuenciaConexionBD = '" & Secuencia_Conexion_BD & "'")
        ' Two updates enable per-till tariffs and store the chosen id for the same connection
        ' sequence; choosing Sin tarifa stores id 0.
        gc_ConexionBDLocal.GrabacionBD("update ConfiguracionGeneral set idTarifaCaja = '" & gb_idTarifa & "' where SecuenciaConexionBD = '" & Secuencia_Conexion_BD & "'")


    End Sub
#End Region

    Private Sub frmEmpleados_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmd_Aceptar.Click
        'Veo si la clave introducida es correcta
        If frClave.Visible = True Then
            ' When the key frame is visible, PWcorrecta must be True before the token is compared.
            If PWcorrecta = False Then
                MsgBox("El Token es incorrecto", MsgBoxStyle.Critical, Aviso.TituloAplicacion)
                Exit Sub
            End If
        End If
        ' A match returns the employee held in lblNomEmpleado.Tag, the one staged by the last
        ' button click.
        If PW = txtPW.Text Then
            Me.Valor.Add(lblNomEmpleado.Tag)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("El Token es incorrecto", MsgBoxStyle.Critical, Aviso.TituloAplicacion)
        End If

    End Sub
    Private Sub txtPW_GotFocus(sender As Object, e As EventArgs) Handles txtPW.GotFocus
        txtPW.BackColor = objColorear.ObtenerColor_Foco
        ' Selecting all lets a newly typed token replace the previous entry.
        txtPW.SelectAll()
    End Sub

    Private Sub txtPW_LostFocus(sender As Object, e As EventArgs) Handles txtPW.LostFocus
        ' Restores the normal text box colour once focus leaves.
        txtPW.BackColor = objColorear.ObtenercolorTextBox
    End Sub
End Class
