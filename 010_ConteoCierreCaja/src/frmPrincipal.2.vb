' Builds the cash-closing count screen: for each payment type assigned to the logged-in user it
' generates a label and a text box in Panel1, and keeps txt_total equal to the sum of each box's
' quantity times the numeric value stored in its Tag. PantallaInicial drives the start-up. It
' builds those controls first, then reads the user's decimal setting and the PC serial value,
' decides whether blind closing count is enabled, and loads the other totals only when it is. The
' generated boxes are found again by the names txt_auxN and lbl_auxN, numbered from 0 with no
' gaps.
Imports System.Data.OleDb
Imports Utilidades.DesEncriptar
Imports Utilidades.Math
Imports System.IO
Imports Utilidades.Redimensionar
Imports Utilidades.Colorear
Imports System.Data.SqlClient
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Dim cn As Utilidades.ConexionBD
    ''' <summary>
    ''' Number of decimals used when showing txt_total. If the Usuarios query returns no row it
    ''' stays 0.
    ''' </summary>
    Dim DECIMALES As Integer
    Dim SERIAL_PC As String
    Dim conteoCierreActivado As Boolean
    Dim conexion As OleDbConnection
    Dim redimension As Utilidades.Redimensionar
    Dim coloreo As Utilidades.Colorear
    ''' <summary>
    ''' These three values are passed unchanged to the regional settings form opened from Bandera.
    ''' </summary>
    Dim parametroConf1 As String
    Dim parametroConf2 As String
    Dim parametroConf3 As String
    ''' <summary>
    ''' Key of the PARAMETROS row whose VALOR is loaded into SERIAL_PC.
    ''' </summary>
    Dim parametroSerialPc As String

    Public Sub PantallaInicial()
        ColorearControles()

        ' se obtiene la cantidad de decimales a visualizar
        Dim dtr As DataTableReader
        dtr = cn.ConsultaBD_DataTableReader("select Decimales from Usuarios where idUsuario=" & Parametros.id_usuario_conectado)
        If dtr.Read Then
            DECIMALES = IIf((IsDBNull(dtr("Decimales"))), Parametros.decimales_defecto, dtr("Decimales"))
        End If

        ' Single quotes are doubled so the key can be embedded in the SQL literal.
        dtr = cn.ConsultaBD_DataTableReader("select VALOR from PARAMETROS where PARAMETRO='" & Replace(parametroSerialPc, "'", "''") & "'")
        If dtr.Read Then
            SERIAL_PC = dtr("VALOR")
        End If

        ' Replaces the placeholder token in Label1 with the serial value. If no PARAMETROS row
        ' matched, SERIAL_PC is still unset.
        Label1.Text = Label1.Text.Replace("@Hal2007Ni@", SERIAL_PC)


        Panel2.Location = Panel1.Location

        ' Must run before the block below, because it sets conteoCierreActivado.
        CargarConteoCierreCiego()

        cargardatosconteo()

        'Llamos a los valor de otros
        If conteoCierreActivado = True Then
            CargarTotalOtros()
            CargarTotalTarjetas()
            CargarFacturacionTotal()

        End If

        LocucionVozMini1.ColorFondoBoton = coloreo.ObtenerColor_MarcoBoton
        ' Places the voice control at Button2's vertical midpoint, 47 pixels to the left of
        ' Button2.
        LocucionVozMini1.Top = Button2.Top + Button2.Height / 2
        LocucionVozMini1.Left = Button2.Left - 47


    End Sub

    Public Sub CargarConteoCierreCiego()
        ' Reset first, so the flag becomes True only if the first Empresa row holds exactly
        ' "Activado". A missing row, a null or any other text leaves it False.
        conteoCierreActivado = False
        Dim drt As DataTableReader
        drt = cn.ConsultaBD_DataTableReader("select [conteoCierre] from Empresa")
        If drt.Read Then
            If IsDBNull(drt.Item("conteoCierre")) = False Then
                If drt.Item("conteoCierre").ToString.Length > 0 Then
                    If drt.Item("conteoCierre").ToString = "Activado" Then
                        conteoCierreActivado = True
                    End If

                End If
            End If
        End If
        drt.Close()


    End Sub

    Private Sub cmd_Ayuda_Click(sender As Object, e As EventArgs) Handles cmd_Ayuda.Click
        ' Opens the file named from the startup path and the lower-cased form title, but only if
        ' that file exists.
        If File.Exists(Application.StartupPath & "" & LCase(Replace(lblTitulo.Text, "", "")) & "") Then
            Process.Start(Application.StartupPath & "" & LCase(Replace(lblTitulo.Text, "", "")) & "")
        End If
    End Sub

    Private Sub Bandera_Click(sender As Object, e As EventArgs) Handles Bandera.Click
        Dim conf As New ConfRegional.frm_Principal(conexion, parametroConf1, parametroConf2, redimension, parametroConf3)
        conf.Show()
    End Sub

    Private Sub ct_inicial_GotFocus(sender As Object, e As EventArgs) Handles ct_inicial.GotFocus
        sender.BackColor = coloreo.ObtenerColor_Foco
    End Sub
    Private Sub LimpiarControlInicial()
        ct_inicial.Text = ""
    End Sub
    Private Sub ct_inicial_LostFocus(sender As Object, e As EventArgs) Handles ct_inicial.LostFocus
        sender.BackColor = coloreo.ObtenercolorTextBox
    End Sub

    Private Sub ColorearControles()


        Dim aux As Integer = 0
        Dim aux2 As Integer = 0

        ' Removes the label and text box pairs left by an earlier call, going up from index 0
        ' until a txt_aux name is no longer found, so that a rebuild does not duplicate controls.
        While Me.Controls.Find("txt_aux" & CStr(aux), True).Count > 0

            Panel1.Controls.Remove(Me.Controls.Find("txt_aux" & CStr(aux), True)(0))
            Panel1.Controls.Remove(Me.Controls.Find("lbl_aux" & CStr(aux), True)(0))

            aux = aux + 1

        End While

        Dim Lista As New List(Of String)
        Dim dtr As DataTableReader
        dtr = cn.ConsultaBD_DataTableReader("SELECT TIPOS_PAGOS.letra FROM (TIPOS_PAGOS_USUARIOS LEFT JOIN TIPOS_PAGOS ON TIPOS_PAGOS_USUARIOS.fk_id_tipo_pago = TIPOS_PAGOS.id_tipo_pago) LEFT JOIN Usuarios ON TIPOS_PAGOS_USUARIOS.fk_id_usuario = Usuarios.idUsuario WHERE fk_id_usuario=" & Parametros.id_usuario_conectado)

        ' If any row has a null or empty letra, an update runs and every letter collected so far
        ' is dropped. Only letters read after the last such row remain.
        While dtr.Read
            If IsDBNull(dtr("letra")) = False Then
                If dtr("letra").ToString.Length > 0 Then
                    Lista.Add(dtr("letra"))
                Else
                    aux2 = cn.GrabacionBD("UPDATE [Tipos_pagos_Usuarios] SET [fk_id_usuario]=-1 WHERE [fk_id_tipo_pago]=1")
                    Lista.Clear()
                End If
            Else
                aux2 = cn.GrabacionBD("UPDATE [Tipos_pagos_Usuarios] SET [fk_id_usuario]=-1 WHERE [fk_id_tipo_pago]=1")
                Lista.Clear()
            End If

        End While

        ' An empty list, whether nothing was assigned or the list was cleared above, falls back to
        ' this fixed set of payment types.
        If Lista.Count = 0 Then
            ' el usuario no tiene asignado ningun tipo de pago, listar todos

            Lista.Add("Efectivo")
            Lista.Add("Pesos Efectivo")
            Lista.Add("Pesos Cheque")
            Lista.Add("Pesos Reconversion")
            Lista.Add("Dolares O/L")
            Lista.Add("Dolares Efectivo")
            Lista.Add("Pesos Retencion")
            Lista.Add("Pesos Diferenciales")
            Lista.Add("Pesos Retencion via O/L")
            Lista.Add("Reserva")
            Lista.Add("Cheque de Terceros")
            Lista.Add("Recupero Mercado")
            Lista.Add("Recupero Antel")
            Lista.Add("Recupero Mutualistas")
            Lista.Add("Recupero Asse")

        End If

        aux = 0

        For Each item As String In Lista


            Dim ll As New System.Windows.Forms.Label
            ll.Name = "lbl_aux" & aux

            ll.Text = item

            ll.Font = lblTipo_Aux.Font

            ll.AutoSize = True

            ll.Size = lblTipo_Aux.Size

            ll.TextAlign = lblTipo_Aux.TextAlign

            ll.ForeColor = coloreo.Obtenercolorletra


            Panel1.Controls.Add(ll)

            Dim tx As New System.Windows.Forms.TextBox

            tx.Name = "txt_aux" & aux

            tx.Text = ""

            tx.Font = txtTipo_Aux.Font

            Dim valorUnidad As Double
            ' The item text becomes the unit value when it parses as a number, so "100" gives Tag
            ' 100. Text such as "Efectivo" gives Tag 1.
            If Not Double.TryParse(item, valorUnidad) Then valorUnidad = 1
            tx.Tag = valorUnidad

            Panel1.Controls.Add(tx)

            tx.Location = txtTipo_Aux.Location

            ' The condition is true for index 2 and up, so boxes form two columns. Each box goes
            ' under the one two indexes back, for example txt_aux4 under txt_aux2. Index 0 keeps
            ' the template position, and index 1 sits to its right on the same row.
            If aux > 0 And (aux = 1) = False Then


                Dim tx_ As TextBox = Me.Controls.Find("txt_aux" & CStr(aux - 2), True)(0)

                tx.Top = tx_.Top + tx_.Height + 10

                tx.Left = tx_.Left

            ElseIf aux = 1 Then
                tx.Top = txtTipo_Aux.Top
                tx.Left = txtTipo_Aux.Left + txtTipo_Aux.Width + lblTipo_Aux.Width + 10

            End If

            AddHandler tx.TextChanged, AddressOf substotal
            AddHandler tx.GotFocus, AddressOf TxtAux_GotFocus
            AddHandler tx.LostFocus, AddressOf TxtAux_LostFocus
            AddHandler tx.KeyPress, AddressOf checkteclaprecionada
            ll.Top = tx.Top
            ' The label is placed immediately to the left of its text box.
            ll.Left = tx.Left - ll.Width

            aux = aux + 1

        Next


    End Sub
    ''' <summary>
    ''' Rescans every generated box on each keystroke. Example: txt_aux0 = "3" with Tag 100 and
    ''' txt_aux1 = "2" with Tag 1 give 302, formatted with DECIMALES places, no digit grouping and
    ''' no forced leading zero. Empty boxes count as 0.
    ''' </summary>
    Private Sub substotal(sender As Object, e As EventArgs)
        Dim subtotal As Double = 0
        Dim i As Integer = 0
        While Me.Controls.Find("txt_aux" & CStr(i), True).Count > 0
            Dim t As TextBox = Me.Controls.Find("txt_aux" & CStr(i), True)(0)
            Dim importe As Double = 0
            If t.Text.Length > 0 Then
                Dim cant As Integer = CInt(t.Text)
                importe = (cant * t.Tag)

            End If
            subtotal = subtotal + importe
            i = i + 1
        End While
        txt_total.Text = FormatNumber(subtotal, DECIMALES, TriState.False, TriState.False, TriState.False)
    End Sub

    Private Sub TxtAux_GotFocus(sender As Object, e As EventArgs)
        sender.BackColor = coloreo.ObtenerColor_Foco
        ' Selects the existing text so that typing replaces the whole quantity.
        sender.SelectAll()

    End Sub
    Private Sub TxtAux_LostFocus(sender As Object, e As EventArgs)
        sender.BackColor = coloreo.ObtenercolorTextBox

    End Sub
End Class
