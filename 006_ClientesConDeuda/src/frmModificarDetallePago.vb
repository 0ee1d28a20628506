Imports CustomerDebtSupport

''' <summary>
''' Lets the user change one field of an existing payment row (its date, amount, payment method or
''' employee) and writes that change to REL_APUNTES_PAGOS. The constructor copies the grid row's
''' cells into text boxes and keeps the row itself, whose apunte code, date, employee code and
''' amount later build the condition string for every save. Date, amount and payment-method edits
''' each open one of three panels that share one spot. Each accept button, like the employee button,
''' first asks for an employee through frmEmpleados and saves only if one is picked. A save closes
''' the form with OK; Button1 closes it with Cancel.
''' </summary>
Public Class frmModificarDetallePago
    Dim Cod_Apunte As Long
    Dim Fila As DataGridViewRow
    ''' <summary>
    ''' Field initializers run before the constructor body, so this object already exists when
    ''' lanzarPrincipal colours the form; its last argument is the assembly name joined to this
    ''' type's full name.
    ''' </summary>
    Dim _colorear As New Utilidades.Colorear(SharedState.DatabaseConnection, SharedState.DefaultLanguageCode, SharedState.ImageFolder, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType().ToString())
    Dim _FormatoImportes As String = Utilidades._RecursosGenerales.FormatoImporte
    Dim _usarZerafillArticulos As Boolean = Utilidades._RecursosGenerales.ZerafillArticulos
    Private Sub cargarIdioma()
        ' Translation is skipped only when ReportPath equals "es-ES"; any other value builds a new
        ' Idiomas and translates this form's controls.
        If SharedState.ReportPath <> "es-ES" Then
            SharedState.Language = New Utilidades.Idiomas
            SharedState.Language.TraducirFormulario(SharedState.DatabaseConnection, Me)
        End If
    End Sub
    ''' <summary>
    ''' lanzarPrincipal must run first because InitializeComponent creates the text boxes filled
    ''' below. The employee code goes into the Tag of the name box, and the whole row is kept in
    ''' Fila for the save conditions.
    ''' </summary>
    Sub New(posicion As Point, tamaño As Size, DetallePago As DataGridViewRow)
        lanzarPrincipal(tamaño, posicion)
        cargarIdioma()
        txtFechaPago.Text = DetallePago.Cells("FechaPago").Value
        txtFPago_Pago.Text = DetallePago.Cells("FormaPago_Pago").Value
        txtImportePago.Text = DetallePago.Cells("ImportePago").Value
        txtnomempleadoPago.Text = DetallePago.Cells("NombreEmpleadoPago").Value
        txtnomempleadoPago.Tag = DetallePago.Cells("CodigoEmpleadoPago").Value
        Cod_Apunte = DetallePago.Cells("CodigoApunte_Pago").Value
        Fila = DetallePago
        ' When the lowercased connection string contains either name, amounts switch to the
        ' culture amount format. The same format is later used to format the payment date inside
        ' every save condition.
        If LCase(SharedState.Database._conexion.ConnectionString).Contains("clientedemo") Or LCase(SharedState.Database._conexion.ConnectionString).Contains("tiendaejemplo") Then
            _usarZerafillArticulos = Utilidades._RecursosGenerales.ZerafillArticulos
            _FormatoImportes = Utilidades._ConstantesGenerales.FormatoImportesCultura
        End If
    End Sub

    ''' <summary>
    ''' Lays the designer controls out, colours them, rescales from the designed size to the
    ''' caller's size without the final False option, and then moves the form to the caller's point.
    ''' </summary>
    Sub lanzarPrincipal(tamaño As Size, posicion As Point)
        InitializeComponent()
        _colorear.ColorearFormulario(Me)
        SharedState.Resizer.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, False)
        Me.Top = posicion.Y
        Me.Left = posicion.X
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdModFecha_Click(sender As Object, e As EventArgs) Handles cmdModFecha.Click
        OcultarFormas()
        frFecha.Visible = True
    End Sub

    Private Sub txtImporteNuevo_GotFocus(sender As Object, e As EventArgs) Handles txtImporteNuevo.GotFocus
        txtImporteNuevo.BackColor = _colorear.ObtenerColor_Foco
        txtImporteNuevo.SelectAll()
    End Sub

    Private Sub txtImporteNuevo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporteNuevo.KeyPress
        Dim Com As New Utilidades.Comprobaciones
        ' Each typed character is replaced by whatever textoNumerico returns for it, so that call
        ' decides which keys reach the amount box.
        e.KeyChar = Com.textoNumerico(e.KeyChar, sender, SharedState.MaxRows)
    End Sub

    Private Sub txtImporteNuevo_LostFocus(sender As Object, e As EventArgs) Handles txtImporteNuevo.LostFocus
        txtImporteNuevo.BackColor = _colorear.ObtenercolorTextBox
    End Sub

    ''' <summary>
    ''' Focus moves to the amount box after its panel is shown, which triggers the highlight and
    ''' select-all in the GotFocus handler.
    ''' </summary>
    Private Sub cmdModImporte_Click(sender As Object, e As EventArgs) Handles cmdModImporte.Click
        OcultarFormas()
        frImporte.Visible = True
        txtImporteNuevo.Focus()
    End Sub

    Private Sub frmModificarDetallePago_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The panels are positioned and hidden before the payment-method buttons are built, so the
        ' form opens with no edit panel showing.
        Posicionar_Paneles()
        OcultarFormas()
        cargarFPago()
    End Sub

    ''' <summary>
    ''' All three panels sit 2 pixels below cmdModFecha at the same location. OcultarFormas must run
    ''' before one of them is shown so that they never overlap.
    ''' </summary>
    Private Sub Posicionar_Paneles()
        frFecha.Left = cmdModFecha.Left
        frFecha.Top = cmdModFecha.Top + cmdModFecha.Height + 2
        frImporte.Location = frFecha.Location
        frFPago.Location = frFecha.Location
    End Sub

    Private Sub OcultarFormas()
        frFecha.Visible = False
        frImporte.Visible = False
        frFPago.Visible = False
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        frImporte.Visible = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frFecha.Visible = False
    End Sub

    Private Sub cmdModEmpleado_Click(sender As Object, e As EventArgs) Handles cmdModEmpleado.Click
        ' The picked employee both becomes the new COD_EMPLEADO and, through CLng of its Name, the
        ' last argument of the update, so that Name must convert to a Long.
        Dim cliente As SharedState.DebtItem = Seleccionar_Empleado()
        If cliente IsNot Nothing Then
            ' Every save path builds this same condition from the row's original values, not from
            ' the edited ones.
            Dim Condicion As String = "COD_APUNTE=" & Fila.Cells("CodigoApunte_Pago").Value & ", FECHA_MODIFICACION= '" & Format(Fila.Cells("FechaPago").Value, _FormatoImportes) & "'" & ", NOMBRE_USUARIO='" & Fila.Cells("CodigoEmpleadoPago").Value & "', USUARIO='" & Replace(Fila.Cells("ImportePago").Value, ",", ".")
            ' All four save paths pass the same table, the same three semicolon-separated names,
            ' and the same Notes and ShowDetails values. Only the SET clause differs.
            SharedState.Database.Update_BD_Local("REL_APUNTES_PAGOS", "UPDATE REL_APUNTES_PAGOS SET COD_EMPLEADO='" & cliente.Name & "'", SharedState.Notes, SharedState.ShowDetails, Condicion, False, 0, "LIS_CLIENTES;LIS_MODIFICACIONES_APUNTES;LIS_DEUDAS_ORIGINALES", "", CLng(cliente.Name))
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' The picker opens at the screen position of frFecha with that panel's size. Returning Nothing
    ''' on any result other than OK makes the callers skip the save and leave this form open.
    ''' </summary>
    Private Function Seleccionar_Empleado() As SharedState.DebtItem
        Dim p As New Point(Me.Left + frFecha.Left, Me.Top + frFecha.Top)
        Dim frmTarifas As New frmEmpleados(p, frFecha.Size, False)
        Dim Resultado As Windows.Forms.DialogResult = frmTarifas.ShowDialog()
        frmTarifas.Dispose()
        If Resultado = Windows.Forms.DialogResult.OK Then
            Dim Valor As SharedState.DebtItem = CType(frmTarifas.Valor, SharedState.DebtItem)
            Return Valor
        End If
        Return Nothing
    End Function

    Private Sub cargarFPago()
        Dim Lista As New List(Of Object)
        Dim num As Integer = 0
        ' TAmp is always 0 and Accion is never null, so each PaymentItem gets plain strings even
        ' for empty columns.
        Dim Consulta As String = "SELECT Cod, Nom, ISNULL(Accion,'') as Accion ,Color ,0 as TAmp FROM F_PAGO"
        Dim Dt As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(Consulta)
        Dim indice As Integer = 0
        Dim Color As Drawing.Color
        While Dt.Read
            Dim Valor As New SharedState.PaymentItem(Dt("Cod").ToString, Dt("Accion").ToString, Dt("Nom").ToString, Dt("Color").ToString, Dt("TAmp").ToString, False)
            ' A stored colour longer than 50 characters is converted and forced to full opacity
            ' (alpha 255). Otherwise the colour comes from the row position: the fifth row has num
            ' 4, which gives indice 0.
            If Dt("Color").ToString.Length > 50 Then
                Color = Drawing.Color.FromArgb(255, Drawing.Color.FromArgb(Dt("Color")))
            Else
                indice = num Mod 4
                Color = cargarColorDefecto(indice)
            End If
            Dim objBtn As PanelTactil.ObjetoPanel = SharedState.CreatePanelObject(Valor, Valor.Code, IIf(IsDBNull(Dt("Nom")), "", Dt("Nom")), SharedState.PrimaryColor, SharedState.SecondaryColor, Color, "", False)
            ' Every button routes its click to ClickBotonFPago, which only records the choice.
            ' Nothing is saved until cmdAceptarFPago is pressed.
            AddHandler objBtn.ClickBoton, AddressOf ClickBotonFPago
            Lista.Add(objBtn)
            num += 1
        End While
        panelFormasPago.MostrarLista(Lista)
    End Sub

    Private Sub ClickBotonFPago(sender As Object, objbtn As PanelTactil.ObjetoPanel)
        Dim objPanel As New PanelTactil.ObjetoPanel
        objPanel = objbtn
        Dim FAccion As String
        ' This is a reference check against the shared Payload object. That button maps to the
        ' Efectivo event type and clears the label; any other button's value must be a
        ' PaymentItem.
        If objPanel.Valor Is ObjectHolder.Payload Then
            FAccion = Utilidades.BD.TiposEvento.Efectivo
            lblNomFPago.Text = ""
        Else
            Dim FPago As SharedState.PaymentItem = CType(objPanel.Valor, SharedState.PaymentItem)
            FAccion = FPago.Name
            lblNomFPago.Text = FPago.Code
        End If
        ' The Tag holds the value that cmdAceptarFPago writes to FORMA_PAGO, while the label shows
        ' the item's Code.
        lblNomFPago.Tag = FAccion
    End Sub

    ''' <summary>
    ''' indice comes from num Mod 4, so only 0 to 3 arrive here, and each of them returns the same
    ''' button background colour.
    ''' </summary>
    Public Function cargarColorDefecto(ByVal indice As Integer) As Drawing.Color
        Select Case indice
            Case 0
                Return _colorear.ObtenercolorFondoBoton
            Case 1
                Return _colorear.ObtenercolorFondoBoton
            Case 2
                Return _colorear.ObtenercolorFondoBoton
            Case 3
                Return _colorear.ObtenercolorFondoBoton
        End Select
    End Function

    Private Sub cmdModFPago_Click(sender As Object, e As EventArgs) Handles cmdModFPago.Click
        OcultarFormas()
        frFPago.Visible = True
    End Sub

    Private Sub cmdCancelarFPago_Click(sender As Object, e As EventArgs) Handles cmdCancelarFPago.Click
        frFPago.Visible = False
    End Sub

    Private Sub cmdAceptarFPago_Click(sender As Object, e As EventArgs) Handles cmdAceptarFPago.Click
        ' Until a payment button sets the Tag it stays Nothing, which compares equal to 0, so
        ' accepting does nothing.
        If lblNomFPago.Tag <> 0 Then
            Dim cliente As SharedState.DebtItem = Seleccionar_Empleado()
            If cliente IsNot Nothing Then
                Dim Condicion As String = "COD_APUNTE=" & Fila.Cells("CodigoApunte_Pago").Value & ", FECHA_MODIFICACION= '" & Format(Fila.Cells("FechaPago").Value, _FormatoImportes) & "'" & ", NOMBRE_USUARIO='" & Fila.Cells("CodigoEmpleadoPago").Value & "', USUARIO='" & Replace(Fila.Cells("ImportePago").Value, ",", ".")
                SharedState.Database.Update_BD_Local("REL_APUNTES_PAGOS", "UPDATE REL_APUNTES_PAGOS SET FORMA_PAGO='" & lblNomFPago.Tag & "'", SharedState.Notes, SharedState.ShowDetails, Condicion, False, 0, "LIS_CLIENTES;LIS_MODIFICACIONES_APUNTES;LIS_DEUDAS_ORIGINALES", "", CLng(cliente.Name))
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles cmdAceptarImporte.Click
        Dim cliente As SharedState.DebtItem = Seleccionar_Empleado()
        If cliente IsNot Nothing Then
            Dim Condicion As String = "COD_APUNTE=" & Fila.Cells("CodigoApunte_Pago").Value & ", FECHA_MODIFICACION= '" & Format(Fila.Cells("FechaPago").Value, _FormatoImportes) & "'" & ", NOMBRE_USUARIO='" & Fila.Cells("CodigoEmpleadoPago").Value & "', USUARIO='" & Replace(Fila.Cells("ImportePago").Value, ",", ".")
            ' Single quotes in the typed amount are doubled before the value is embedded in the
            ' quoted SET value.
            SharedState.Database.Update_BD_Local("REL_APUNTES_PAGOS", "UPDATE REL_APUNTES_PAGOS SET IMPORTE_PAGO='" & Replace(txtImporteNuevo.Text, "'", "''") & "'", SharedState.Notes, SharedState.ShowDetails, Condicion, False, 0, "LIS_CLIENTES;LIS_MODIFICACIONES_APUNTES;LIS_DEUDAS_ORIGINALES", "", CLng(cliente.Name))
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cmdAceptarFecha_Click(sender As Object, e As EventArgs) Handles cmdAceptarFecha.Click
        Dim cliente As SharedState.DebtItem = Seleccionar_Empleado()
        If cliente IsNot Nothing Then
            Dim Condicion As String = "COD_APUNTE=" & Fila.Cells("CodigoApunte_Pago").Value & ", FECHA_MODIFICACION= '" & Format(Fila.Cells("FechaPago").Value, _FormatoImportes) & "'" & ", NOMBRE_USUARIO='" & Fila.Cells("CodigoEmpleadoPago").Value & "', USUARIO='" & Replace(Fila.Cells("ImportePago").Value, ",", ".")
            ' The last date selected in the calendar is concatenated in its default string form.
            SharedState.Database.Update_BD_Local("REL_APUNTES_PAGOS", "UPDATE REL_APUNTES_PAGOS SET FECHA_PAGO='" & mc_Fecha.SelectionEnd & "'", SharedState.Notes, SharedState.ShowDetails, Condicion, False, 0, "LIS_CLIENTES;LIS_MODIFICACIONES_APUNTES;LIS_DEUDAS_ORIGINALES", "", CLng(cliente.Name))
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
