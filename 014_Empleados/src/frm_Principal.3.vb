Imports Utilidades
Imports System.Data.OleDb
Imports Avisos
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Dim obj_funciones As Utilidades1
    Dim db As ConexionBD
    Dim valor_tabla As String
    Dim CambiosPendientes As Boolean
    Dim Todo_OK As Boolean
    ''' <summary>
    ''' Computed by the first query in AbrirTablaEmpleados and concatenated into every DatoExiste
    ''' query, so DatoExiste results depend on the last AbrirTablaEmpleados call.
    ''' </summary>
    Dim empleado_codigo As Long
    ''' <summary>
    ''' Marks the pending action for cmdAceptar_Click. cmdNuevo and cmdEliminar set it, and
    ''' ModoCambios sets it only when it is empty.
    ''' </summary>
    Dim codigo_original As String
    Dim tab_pos As String
    Dim Conexion_con_Mysql As OleDbConnection
    Dim Redimen As Utilidades.Redimensionar
    Dim Accion As Colorear
    Dim usuario_logeado As String
    Dim servidor_remoto As String
    Dim passBdd As String

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        ' The limit check is turned into 1 or 0 and compared with a configured number. On a
        ' mismatch the limit dialog opens instead and receives the connection, user, server,
        ' resizer and password fields.
        If If(obj_funciones.ComprobarLimiteItems(Textos.Obtener(1762)), 1, 0) = Valores.Obtener(596) Then
            CambiosPendientes = Valores.Obtener(600) <> 0
            lblMensajeEliminar.Visible = Valores.Obtener(604) <> 0
            Limpiar_Text_box()
            AbrirTablaEmpleados()
            txtnombre.Focus()
            ' Set after the code is proposed, so cmdAceptar_Click treats the next confirmation as
            ' a new record.
            codigo_original = Textos.Obtener(1781)
        Else
            Dim aviso As New frmAvisoLimite(Conexion_con_Mysql, usuario_logeado, servidor_remoto, Redimen, passBdd, Textos.Obtener(1762))
            aviso.ShowDialog()
        End If
    End Sub
    Sub AbrirTablaEmpleados()

        Dim sqlcadena As String = Textos.Obtener(1792)

        Dim dtr As DataTableReader = db.ConsultaBD_DataTableReader(sqlcadena)
        If dtr.Read Then
            Dim codigo As Long
            ' IIf substitutes a configured default when the column is DBNull. The result is parsed
            ' from text, so both cases yield a Long before the configured increment is added.
            codigo = Long.Parse(CStr(IIf(IsDBNull(dtr.Item(Textos.Obtener(1873))), Valores.Obtener(608), dtr.Item(Textos.Obtener(1873)))))
            empleado_codigo = codigo + Valores.Obtener(612)
        Else
            empleado_codigo = Valores.Obtener(616)
        End If

        sqlcadena = Textos.Obtener(1880)


        'hay q omitir la baja logica para obtener el penultimo Codigo 
        Dim existeBajaLogica As Boolean = LCase(Conexion_con_Mysql.ConnectionString).Contains(Textos.Obtener(2084)) Or LCase(Conexion_con_Mysql.ConnectionString).Contains(Textos.Obtener(2093))


        ' Both texts are matched against the lower-cased connection string, so casing does not
        ' matter. Either match replaces the second query.
        If existeBajaLogica Then
            sqlcadena = Textos.Obtener(2108)
        End If


        dtr = db.ConsultaBD_DataTableReader(sqlcadena)

        If dtr.Read Then
            ' IsNumeric is False for DBNull. When its 1/0 result equals the configured value the
            ' box is cleared, otherwise the column plus a configured step is proposed.
            If If(IsNumeric(dtr.Item(Textos.Obtener(2336))), 1, 0) = Valores.Obtener(620) Then
                txtcodigo.Text = ""
            Else
                txtcodigo.Text = CStr(dtr.Item(Textos.Obtener(2336)) + Valores.Obtener(624))
            End If
        Else
            txtcodigo.Text = Textos.Obtener(2345)
        End If
        ' A missing row and a blank result both fall back to the same configured default code.
        If txtcodigo.Text = "" Then
            txtcodigo.Text = Textos.Obtener(2345)
        End If
        ' When DatoExiste returns more than a configured threshold, the returned value replaces
        ' the proposal. If that value is also reported, the code advances by a configured step,
        ' and each pass runs one more query until DatoExiste no longer exceeds the threshold.
        Dim codigo_existente As Long = DatoExiste(txtcodigo.Text)
        If codigo_existente > Valores.Obtener(636) Then
            txtcodigo.Text = CStr(codigo_existente)
            If DatoExiste(txtcodigo.Text) > Valores.Obtener(640) Then
                Dim A1 As Long
                A1 = codigo_existente + Valores.Obtener(644)
                txtcodigo.Text = CStr(A1)
                Do While DatoExiste(txtcodigo.Text) > Valores.Obtener(652)
                    A1 = A1 + Valores.Obtener(648)
                    txtcodigo.Text = CStr(A1)
                Loop
            End If
        End If
    End Sub
    Private Function DatoExiste(ByVal campo As String) As Long

        ' Single quotes in campo are doubled before it is concatenated into the SQL. The first
        ' row's column is returned, or a configured default when there is no row.
        Dim dtr As DataTableReader = db.ConsultaBD_DataTableReader(Textos.Obtener(2348) & Replace(campo, "'", "''") & Textos.Obtener(2453) _
                                                                   & CStr(empleado_codigo) & Textos.Obtener(2486))
        Dim codigo As Long = Valores.Obtener(680)
        If dtr.Read Then
            codigo = CLng(dtr.Item(Textos.Obtener(1568)))
        End If
        ' The reader is closed because AbrirTablaEmpleados may call this repeatedly inside its
        ' loop.
        dtr.Close()
        Return codigo
    End Function
    Private Sub Limpiar_Text_box()
        txtcodigo.Text = ""
        txtnombre.Text = ""
        txtapellidos.Text = ""
        txtTlfMovil.Text = ""
        txtDireccion.Text = ""
        txtPoblacion.Text = ""
        txtProvincia.Text = ""
        txtCP.Text = ""
        txtTlfFijo.Text = ""
        txtNIF.Text = ""
        txtSS.Text = ""

        txtCategoria.Text = ""

        dpCumpleaños.Value = Date.Now
        dpFechaAlta.Value = Date.Now
        dpFechaBaja.Value = Date.Now
        cbSexo.SelectedIndex = Valores.Obtener(684)


        ' Tag is cleared along with the placeholder image, for both the photo and the colour, so
        ' the stored value is reset and not only the picture.
        picFoto.Image = My.Resources.borra
        picFoto.Tag = ""

        lblEjemploColor.Visible = Valores.Obtener(688) <> 0
        lblEjemploColor.BackColor = picColor.BackColor
        picColor.Image = My.Resources.borra
        picColor.Tag = ""

        lblPos.Text = Textos.Obtener(1369)
        txtObservaciones.Text = ""

        chkAgenda.Checked = Valores.Obtener(692) <> 0
        chkComercial.Checked = Valores.Obtener(696) <> 0
        chkCaja.Checked = Valores.Obtener(700) <> 0

        chkControlHorario.Checked = Valores.Obtener(704) <> 0
        chkNivelAcceso.Checked = Valores.Obtener(708) <> 0

        tab_pos = valor_tabla


    End Sub
    Private Sub txtcodigo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.GotFocus, txtCategoria.GotFocus, txtSS.GotFocus, txtCP.GotFocus, txtapellidos.GotFocus, txtnombre.GotFocus, txtTlfFijo.GotFocus, txtTlfMovil.GotFocus, txtProvincia.GotFocus, txtPoblacion.GotFocus, txtObservaciones.GotFocus, txtNIF.GotFocus, txtDireccion.GotFocus

        ' CallByName assigns the focus colour to whichever control raised the event, through a
        ' property named by a lookup string. The LostFocus handler restores the normal colour the
        ' same way.
        CallByName(sender, Textos.Obtener(2521), CallType.Let, Accion.ObtenerColor_Foco)
    End Sub

    Private Sub txtcodigo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnombre.LostFocus, txtCategoria.LostFocus, txtTlfMovil.LostFocus, txtTlfFijo.LostFocus, txtSS.LostFocus, txtProvincia.LostFocus, txtPoblacion.LostFocus, txtObservaciones.LostFocus, txtNIF.LostFocus, txtDireccion.LostFocus, txtCP.LostFocus, txtcodigo.LostFocus, txtapellidos.LostFocus

        CallByName(sender, Textos.Obtener(2521), CallType.Let, Accion.ObtenercolorTextBox)
    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged, txtCategoria.TextChanged, txtSS.TextChanged, txtCP.TextChanged, txtapellidos.TextChanged, txtnombre.TextChanged, txtTlfFijo.TextChanged, txtTlfMovil.TextChanged, txtProvincia.TextChanged, txtPoblacion.TextChanged, txtObservaciones.TextChanged, txtNIF.TextChanged, txtDireccion.TextChanged, lblPos.TextChanged

        ' Both flags must be True, so code that sets either one to False can fill the controls
        ' without showing the panel.
        If CambiosPendientes Then
            If Todo_OK Then
                ModoCambios()
            End If
        End If
    End Sub
    Public Sub ModoCambios()
        ' The panel is placed at a configured top, aligned with cmdPrimero's left edge, and then
        ' made visible.
        fm_boton.Top = Valores.Obtener(728)
        fm_boton.Left = cmdPrimero.Left
        fm_boton.Visible = Valores.Obtener(732) <> 0

        lblMensajeEliminar.Visible = Valores.Obtener(736) <> 0
        ' Only an empty marker becomes the edit marker, so a pending new-record or delete marker
        ' survives later edits.
        If codigo_original = "" Then
            codigo_original = Textos.Obtener(2540)
        End If
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CancelarCambios()
        CambiosPendientes = Accion.ObtenerRestriccionModificar(Me.Name)
    End Sub
    Private Sub CancelarCambios()
        fm_boton.Visible = Valores.Obtener(748) <> 0
        ' cmdAceptar_Click relies on this after each successful action to hide the panel and
        ' redisplay the record.
        MostrarEmpleado()
    End Sub

    Private Sub dpFechaAlta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpFechaAlta.ValueChanged, dpCumpleaños.ValueChanged
        If CambiosPendientes Then
            If Todo_OK Then
                ModoCambios()
            End If

        End If
    End Sub

    Private Sub cbSexo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSexo.SelectedIndexChanged
        If CambiosPendientes Then
            If Todo_OK Then
                ModoCambios()
            End If
        End If

    End Sub



    Private Sub chkAgenda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAgenda.CheckedChanged
        If CambiosPendientes Then
            If Todo_OK Then
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        ' The typed code is checked once, up front. The new and edit branches save only when
        ' DatoExiste returns the configured value, and otherwise report the code it returned. Only
        ' the new branch resets CambiosPendientes after saving.
        Dim codigo As Long = DatoExiste(txtcodigo.Text)
        Select Case codigo_original
            Case Textos.Obtener(1781)
                If codigo = Valores.Obtener(764) Then
                    If guardar_datos() Then
                        CancelarCambios()
                        CambiosPendientes = Accion.ObtenerRestriccionModificar(Me.Name)

                    End If
                Else
                    ' Str prefixes a space to non-negative numbers before FormatoCodigo receives
                    ' the value.
                    MsgBox(Textos.Obtener(2576) + FormatoCodigo(Str(codigo)), CType(Valores.Obtener(768), MsgBoxStyle), Textos.Obtener(2685))
                End If
            Case Textos.Obtener(2540)
                If codigo = Valores.Obtener(772) Then
                    If guardar_datos() Then
                        CancelarCambios()
                    End If
                Else
                    MsgBox(Textos.Obtener(2576) + FormatoCodigo(Str(codigo)), CType(Valores.Obtener(776), MsgBoxStyle), Textos.Obtener(2685))
                End If
            ' The delete branch runs cargar_datos and then CancelarCambios, whatever DatoExiste
            ' returned.
            Case Textos.Obtener(2559)
                cargar_datos()
                CancelarCambios()
        End Select

    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Dim tipo_lic As String
        tipo_lic = obj_funciones.ObtenerTipoLic
        ' A licence type that matches the lookup string opens frmModCaducado and discards its
        ' result. Otherwise the form enters change mode and marks a deletion.
        If tipo_lic = Textos.Obtener(2718) Then
            Dim avisLic As New frmModCaducado(Conexion_con_Mysql, usuario_logeado, servidor_remoto, Redimen, passBdd)
            Dim Opagar As System.Windows.Forms.DialogResult = avisLic.ShowDialog()
        Else

            ' ModoCambios runs first, so an empty marker briefly becomes the edit marker before it
            ' is overwritten with the delete marker.
            ModoCambios()
            codigo_original = Textos.Obtener(2559)
            lblMensajeEliminar.Visible = Valores.Obtener(788) <> 0
        End If

    End Sub



End Class
