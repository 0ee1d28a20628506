' Drives the Azure query section of the main form: styling it, checking input before a query is
' sent, refreshing the query history and showing the selected query's question and answer.
' NuevaConsultaAzure prepares the view by colouring it, setting fonts and sizing the grid columns,
' in that order. Sending passes several gates: Button1 reveals Panel2 only after a query type is
' chosen, Button2 reveals Panel3 only when query text exists, and cmdEnviar sends only when
' IsValidEmail accepts the address. Each grid row keeps its ConsultaAzure object in its Tag, which
' the selection handler reads back.
Imports System.IO.Path
Imports Utilidades.GUI
Imports Utilidades.Validaciones
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports System.Environment

Partial Public Class frmPrincipal
    Inherits Form

#Region "PERSONALIZACION"
    Private cd As Utilidades.Colorear
#End Region

#Region "CONTROLES"
#End Region

#Region "NUEVA CONSULTA AZURE - CAMPOS OBLIGATORIOS"
    Private Sub txtConsulta_GotFocus(sender As Object, e As EventArgs) Handles txtConsulta.GotFocus
        ' sender is typed Object, so BackColor is resolved by late binding at run time. Any
        ' control wired to this handler must expose a BackColor property.
        sender.BackColor = cd.ObtenerColor_Foco
    End Sub

    Private Sub txtConsulta_LostFocus(sender As Object, e As EventArgs) Handles txtConsulta.LostFocus
        ' Restores the normal text-box colour, undoing the highlight set when the box took focus.
        sender.BackColor = cd.ObtenercolorTextBox
    End Sub
#End Region

#Region "NUEVA CONSULTA AZURE --> EMAIL"
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Panel2 stays hidden until one of the two query types is chosen, so the email step cannot
        ' be reached without a type.
        If optConsulta.Checked Or optAveria.Checked Then
            Panel2.Visible = True
        End If
    End Sub

    Private Sub cmdEnviar_Click(sender As Object, e As EventArgs) Handles cmdEnviar.Click
        ' An invalid address shows the warning label and leaves the form as it is, so the user can
        ' correct the address and press again.
        If IsValidEmail(txtEmail.Text) Then
            EnviarConsultaAzure()
        Else
            lblEmailNoValido.Visible = True
        End If
    End Sub

    Function IsValidEmail(email As String) As Boolean
        If email <> String.Empty Then

            Try

                Dim objRegex As New Regex("^[a-z][a-z|0-9|]*([_][a-z|0-9]+)*([.][a-z|0-9]+([_][a-z|0-9]+)*)?@[a-z][a-z|0-9|]*\.([a-z][a-z|0-9]*(\.[a-z][a-z|0-9]*)?)$")
                Dim objMatch As Match = objRegex.Match(email)

                ' When the match fails its capture collection is empty, so the count works as a
                ' success test.
                If objMatch.Captures.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                ' Any exception raised while matching counts as an invalid address, never as an
                ' error shown to the user.
                Return False
            End Try
        Else
            Return True
        End If
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Only the length is checked, so text made of spaces still opens Panel3. Empty text
        ' returns focus to the box.
        If txtConsulta.Text.Length > 0 Then
            Panel3.Visible = True
        Else
            txtConsulta.Focus()
        End If
    End Sub
#End Region

#Region "GESTIÓN AZURE"

    Private Sub NuevaConsultaAzure()


        ' Defaults the query type so that Button1 can open Panel2 straight away.
        optConsulta.Checked = True

        ColorearNuevaConsultaAzure()
        ' Fonts are applied after colouring and before the column sizes. Each step touches
        ' different properties, so none of them undoes another.
        PersonalizacionAzureGrilla()
        DataGridConsultasDiseñoAzure()

        lblEstadoAzure.Text = ""
        lblDetalleAzure.Text = "Detalle Consulta"

        txtRespuestaAzure.Text = "*Cuando su consulta reciba respuesta por parte de nuestro equipo√ASISTENCIA, se mostrará" &
                                " aquí y podrá escoger el medio por el cuál quiere recibirla."


    End Sub


    Private Sub PersonalizacionAzureGrilla()

        'Mediante el uso de la clase System.Drawing.Font se crea el objeto que va
        'a contener la fuente que se desea aplicar al DataGrid
        'Una vez creado el objeto de tipo Font que va a contener la nueva fuente, basta
        'con asignarlo al parámetro DataGrid.Font
        'Se realiza la misma opreación para cambiar la fuente de la cabecera, asignando
        'en este caso la nueva fuente a la propiedad ColumnHeadersDefaultCellStyle.Font.
        Dim Fuente1 As Font = New Font("Century Gothic", 11, FontStyle.Regular)
        ' Must run first: ChangeFont gives every nested control the 11-point font, and the larger
        ' label and button fonts set below would be overwritten if they came earlier.
        ChangeFont(Me, Fuente1)
        lblNuevaConsultaAzure.Font = New Font("Century Gothic", 14, FontStyle.Bold)
        lblHistorialAzure.Font = New Font("Century Gothic", 14, FontStyle.Bold)

        lblNuevaConsultaAzure.TextAlign = ContentAlignment.MiddleCenter
        lblHistorialAzure.TextAlign = ContentAlignment.MiddleCenter

        lblTitulo.Font = New Font("Century Gothic", 16, FontStyle.Bold)

        lblCabeceraAzure.Font = New Font("Century Gothic", 14, FontStyle.Bold)

        cmdEnviar.Font = New Font("Century Gothic", 10, FontStyle.Bold)

        lblCorreoAzure.Font = New Font("Century Gothic", 14, FontStyle.Bold)
        lblConsultaAzure.Font = New Font("Century Gothic", 14, FontStyle.Bold)
        lblDetalleAzure.Font = New Font("Century Gothic", 20, FontStyle.Bold)

        dgvConsultasAzure.Font = Fuente1
        dgvConsultasAzure.DefaultCellStyle.Font = Fuente1
        ' The header uses a bold font slightly larger than the body cells, so headings stand out.
        dgvConsultasAzure.ColumnHeadersDefaultCellStyle.Font = New Font("Century Gothic", 11.25, FontStyle.Bold)


    End Sub

    Private Sub ColorearNuevaConsultaAzure()
        ' Any exception ends the remaining assignments without notice, leaving the controls partly
        ' coloured.
        Try
            Dim ColorFondo As Color = cd.ObtenercolorHijo
            Dim ColorTextBox As Color = cd.ObtenercolorTextBox
            Dim ColorBoton As Color = cd.ObtenerColor_Foco
            Dim ColorLetra As Color = cd.Obtenercolorletra

            pnlNuevaConsultaAzure.BackColor = ColorFondo
            pnlHistorialAzure.BackColor = ColorFondo
            pnlWhatsAzure.BackColor = ColorFondo

            lblCabeceraAzure.ForeColor = ColorLetra
            lblSubCabeceraAzure.ForeColor = ColorLetra
            lblNuevaConsultaAzure.ForeColor = ColorLetra
            lblNuevaConsultaInfoAzure.ForeColor = ColorLetra
            lblTipoConsultaAzure.ForeColor = ColorLetra
            lblCorreoAzure.ForeColor = ColorLetra
            lblConsultaAzure.ForeColor = ColorLetra
            lblHistorialAzure.ForeColor = ColorLetra
            lblHistorialInfoAzure.ForeColor = ColorLetra
            lblDetalleAzure.ForeColor = ColorLetra
            lblEstadoAzure.ForeColor = ColorLetra

            optConsulta.ForeColor = ColorLetra
            optAveria.ForeColor = ColorLetra

            txtEmail.BackColor = ColorTextBox
            txtEmail.ForeColor = ColorLetra

            txtConsulta.BackColor = ColorTextBox
            txtConsulta.ForeColor = ColorLetra

            txtRespuestaAzure.BackColor = ColorTextBox
            txtRespuestaAzure.ForeColor = ColorLetra

            cmdEnviar.BackColor = ColorBoton
            cmdEnviar.ForeColor = ColorLetra

            btnActualizarAzure.BackColor = ColorBoton
            btnActualizarAzure.ForeColor = ColorLetra


            dgvConsultasAzure.BackgroundColor = ColorTextBox
            dgvConsultasAzure.DefaultCellStyle.BackColor = ColorTextBox
            dgvConsultasAzure.DefaultCellStyle.ForeColor = ColorLetra
            ' Selected rows use the focus colour, matching the highlighted buttons and the focused
            ' text box.
            dgvConsultasAzure.DefaultCellStyle.SelectionBackColor = ColorBoton
            dgvConsultasAzure.DefaultCellStyle.SelectionForeColor = ColorLetra

        Catch
        End Try
    End Sub

    'Más abajo tenemos la función de recursividad que va a recorrer los controles del
    'formulario y que nos va a permitir establecer la nueva fuente en los mismos.

    Private Sub ChangeFont(ByVal ctrl As Control, ByVal f As Font)
        ' Every level reuses the same Font object. Only controls inside ctrl are changed, not ctrl
        ' itself.
        For Each ctl As Control In ctrl.Controls
            ctl.Font = f

            ' Recursing into children reaches controls nested in panels and group boxes, which
            ' ctrl.Controls alone would miss.
            If ctl.HasChildren Then
                ChangeFont(ctl, f)
            End If
        Next
    End Sub

    'PERSONALIZACIÓN DATAGRID VIEW
    Private Sub DataGridConsultasDiseñoAzure()
        ' TAMAÑO DE CADA COLUMNA
        If dgvConsultasAzure Is Nothing Then
            Exit Sub
        End If
        ' The five fixed columns take 131+158+154+160+130 = 733 pixels. The query column, set to
        ' Fill, takes whatever width is left.
        colIndiceAzure.Width = 131
        colFechaAzure.Width = 158
        colHoraAzure.Width = 154
        colEstadoAzure.Width = 160
        colEliminarAzure.Width = 130
        colConsultaAzure.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

    End Sub


    Private Sub btnActualizarAzure_Click(sender As Object, e As EventArgs) Handles btnActualizarAzure.Click
        ' A manual refresh passes True, while the timer passes False. Both go through the same
        ' routine.
        IniciarVistaPrevia(True)
    End Sub


    Private Sub TimerActualizarAzure_Tick(sender As Object, e As EventArgs) Handles tmrActualizarAzure.Tick
        IniciarVistaPrevia(False)
    End Sub


    Private Function ObtenerTextoAMostrarDeConsulta(texto As String) As String
        ' Null, empty and whitespace-only input all give "", so callers can concatenate the result
        ' without a null check.
        If String.IsNullOrWhiteSpace(texto) Then
            Return ""
        Else
            ' Trims the text, then runs a fixed chain of plain and regex replacements before the
            ' final trim.
            Dim strTexto As String = texto.Replace("", "").Replace("", "").Trim()
            strTexto = Regex.Replace(strTexto, "", "", RegexOptions.IgnoreCase)
            strTexto = strTexto.Replace("", "").Replace("", "")
            strTexto = Regex.Replace(strTexto, "", "")
            strTexto = Regex.Replace(strTexto, "", "")
            strTexto = Regex.Replace(strTexto, "", "")
            strTexto = Regex.Replace(strTexto, "", "")
            strTexto = Regex.Replace(strTexto, "", "")
            Return strTexto.Trim().Replace("", "")
        End If
    End Function


    'AL SELECCIONAR UNA CONSULTA EN LA TABLA MOSTRAMOS SU PREGUNTA Y SU RESPUESTA
    Private Sub dgvConsultasAzure_SelectionChanged(sender As Object, e As EventArgs) Handles dgvConsultasAzure.SelectionChanged
        ' A selection change can fire when no row is selected, for example while the grid is being
        ' emptied, so it returns early.
        If dgvConsultasAzure Is Nothing OrElse dgvConsultasAzure.SelectedRows.Count = 0 Then Exit Sub
        ' TryCast yields Nothing for rows whose Tag holds no ConsultaAzure, and the next line
        ' exits in that case instead of failing.
        Dim objConsulta As ConsultaAzure = TryCast(dgvConsultasAzure.SelectedRows(0).Tag, ConsultaAzure)
        If objConsulta Is Nothing = True Then Exit Sub
        lblDetalleAzure.Text = "Consulta Nº: " & objConsulta.noConsultaAzure.ToString & " > " & ObtenerTextoEstadoConsulta(objConsulta.estadoYAccionConsultaAzure)


        Dim strConsulta As String = Me.ObtenerTextoAMostrarDeConsulta(objConsulta.consulta)

        Dim strRespuesta As String
        ' A missing answer is replaced by a placeholder, so the answer line is never blank.
        If String.IsNullOrWhiteSpace(objConsulta.respuestaAzure) Then
            strRespuesta = "*Esta consulta no ha sido respondida.*"
        Else
            strRespuesta = Me.ObtenerTextoAMostrarDeConsulta(objConsulta.respuestaAzure)
        End If

        ' Question and answer go on separate lines, each marked with "[-]".
        txtRespuestaAzure.Text = "[-] Pregunta: " & strConsulta & vbNewLine & "[-] Respuesta: " & strRespuesta

        'SITUAMOS EL CURSOR AL PRINCIPIO DEL TEXTO SIN SELECCIONAR NADA
        txtRespuestaAzure.SelectionStart = 0
        txtRespuestaAzure.SelectionLength = 0
    End Sub

#End Region

End Class
