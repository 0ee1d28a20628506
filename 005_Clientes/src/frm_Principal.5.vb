' Handles part of the main client form: saving a client's observation text to the database,
' opening a box to edit an existing observation, recovering a client through a dialog, showing and
' saving a client's deposit flag, and filtering keystrokes in the phone and postal code boxes.
' Database work goes through the shared _dbConnection object, and the current client is identified
' by _clientId and _currentUser. After a client record is saved or recovered, the same sequence
' follows: cargarGridClientes reloads grid_Clientes, BuscarEnGrid selects the client in it, and
' MostrarCliente shows that row. Two paths check the licence type and, for certain values, show
' frmModCaducado instead of the requested screen.
Imports Utilidades.Cadenas
Imports Utilidades.Fechas
Imports Utilidades.Ficheros
Imports Utilidades.Utiles
Imports Ticket.Ticket
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports ConfRegional
Imports LocucionVoz
Imports Avisos
Imports Clinicas
Imports HistorialClinico.Ctrl_Historial
Imports FichaTecnica.Producto
Imports Mascotas.DatosMascotas
Imports Utilidades
Imports EnvioMensajes.EnvioSMS
Imports EnvioMensajes.EnvioEMAIL
Imports ServicioCorreos

Partial Public Class frm_Principal
    Inherits Form

#Region "Observaciones"

    ''' <summary>
    ''' Stores one observation as one or more rows that all share the number from
    ''' ObtenerNumObservacion and carry their 1-based piece order in Nº, so the text can be rebuilt
    ''' by reading the rows of one Nº_OBS in Nº order. That number is fetched before the empty
    ''' check, so an invalid client code throws even when the text is empty.
    ''' </summary>
    Public Sub GuardarObservacion(empleado As String, cadena As String, codCliente As String, FECHA As Date)

        'Para no trabajar con más de 180 caracteres en los updates, hay que dividirlo en tantos updates como necesite.

        Dim i As Integer
        Dim n_paq As Integer

        Dim sql_update As String
        Dim sql_insert As String

        Dim Num As Long = ObtenerNumObservacion(codCliente)

        'Antes de guardarlo, quitar los saltos de línea que hubiese, para no causar problemas en el SQL SERVER.
        cadena = Replace(cadena, vbCrLf, Chr(150))
        ' Each CR LF pair has already become Chr(150); any lone CR or LF left is turned into an
        ' underscore. Every replacement swaps one character for one, so sql_update has the same
        ' length as cadena and the piece count can mix the two.
        sql_update = Replace(cadena, Chr(13), "_")
        sql_update = Replace(sql_update, Chr(10), "_")

        If Len(cadena) > 0 Then

            ' The piece count is the length divided by 180, rounded up: 400 characters give 400 \
            ' 180 + 1 = 3 pieces (1-180, 181-360, 361-400), while 360 give exactly 2.
            If Len(cadena) Mod 180 > 0 Then
                n_paq = Val((Len(sql_update) \ 180) + 1)
            Else
                n_paq = Val((Len(sql_update) / 180))
            End If

            Dim NumPaq As Integer = n_paq - 1
            For i = 0 To NumPaq

                sql_insert = "INSERT INTO OBSERVACIONES (CODCLIENTE, FECHA, EMPLEADO, OBSERVACION, Nº, Nº_OBS) VALUES ('" & Replace(codCliente, "'", "''") & "',"
                ' The date is written with ToShortDateString, so its format follows the current
                ' culture.
                sql_insert = sql_insert & "'" & FECHA.ToShortDateString & "',"
                sql_insert = sql_insert & "'" & Replace(empleado, "'", "''") & "',"
                ' Mid takes piece i starting at 180*i+1; Trim drops spaces at its ends, and single
                ' quotes are doubled so the text stays inside the SQL string literal.
                sql_insert = sql_insert & "'" & Replace(Trim(Mid(sql_update, 180 * i + 1, 180)), "'", "''") & "',"
                sql_insert = sql_insert & "" & CStr(i + 1) & ","
                sql_insert = sql_insert & "" & Num & ")"

                _dbConnection.Insert_BD_Local("Obs", sql_insert, _bonusSearch, _isAdmin, "")

            Next

        End If


    End Sub
    ''' <summary>
    ''' Returns the next observation number for a client: the highest Nº_OBS in NumObs for that code
    ''' plus one, so a stored maximum of 4 gives 5. The code must parse as an invariant-culture
    ''' integer, otherwise ArgumentException is thrown; the parsed Long, not the raw text, goes into
    ''' the query.
    ''' </summary>
    Public Function ObtenerNumObservacion(cod As String) As Long

        Dim num As Long = 0

        Dim codigo As Long
        If Not Long.TryParse(cod, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, codigo) Then
            Throw New ArgumentException("Código de cliente no válido.", "cod")
        End If

        Dim lector As DataTableReader = _dbConnection.ConsultaBD_DataTableReader("SELECT MAX(Nº_OBS) FROM NumObs WHERE codCliente=" & codigo.ToString(Globalization.CultureInfo.InvariantCulture))

        ' If no row is read, or MAX returns NULL because the client has no entries, num stays 0.
        If lector.Read Then
            If IsDBNull(lector(0)) Then
                num = 0
            Else
                num += lector(0) + 1
            End If
        End If

        Return num

    End Function

    ''' <summary>
    ''' Runs when cmdModificarObservacion is clicked: it copies the selected row's name, text and
    ''' date from columns 0, 1 and 2 and opens the edit box over the observations grid, with txtobs
    ''' holding the text. Rows with an empty name open nothing.
    ''' </summary>
    Private Sub OnObservacionRowSelected(sender As Object, e As EventArgs) Handles cmdModificarObservacion.Click

        If lb_Observaciones.CurrentRow Is Nothing Then Exit Sub
        Dim Nombre As String
        Nombre = lb_Observaciones.CurrentRow.Cells(0).Value.ToString
        Dim Observ As String = lb_Observaciones.CurrentRow.Cells(1).Value.ToString
        Dim fecha As String = lb_Observaciones.CurrentRow.Cells(2).Value.ToString

        If Not lb_Observaciones.CurrentRow Is Nothing Then

            If Nombre.Length > 0 Then
                ' Name, text and date are joined with vbNullChar, a character no one can type,
                ' in that order, so a reader splits them back by position.
                txtobs.Tag = Nombre & vbNullChar & Observ & vbNullChar & fecha
                '22/06/09
                frModObsCaja.Top = lb_Observaciones.Top
                frModObsCaja.Left = lb_Observaciones.Left
                ' Both frames take the colour returned by ObtenerColor_Foco.
                frModObsCaja.BackColor = _colorizer.ObtenerColor_Foco
                frModObs.BackColor = _colorizer.ObtenerColor_Foco

                frModObsCaja.Visible = True
                frModObs.Visible = True

                txtobs.Text = Observ

            End If

        End If

    End Sub
    Private Sub OnModificarObservacionClick(sender As Object, e As EventArgs) Handles cmdAceptarMod.Click

        ModificarObservacion()

    End Sub
    ''' <summary>
    ''' Cancel only hides frModObsCaja; txtobs keeps its text and Tag until another row is chosen
    ''' for editing.
    ''' </summary>
    Private Sub HideObservacionBox(sender As Object, e As EventArgs) Handles cmdCancelarMod.Click

        frModObsCaja.Visible = False

    End Sub

#End Region

#Region "Recuperar"

    Private Sub OnBuscarClienteClick(sender As Object, e As EventArgs) Handles cmdRecuperar.Click

        Dim tipolic As String = _licencia.ObtenerTipoLic
        ' Licence type "Agenda" blocks recovery: the frmModCaducado notice is shown modally and
        ' the recovery dialog is not opened.
        If tipolic = "Agenda" Then
            'SI esta usando la aplicacion en régimen de ALQUILER
            Dim frCaducado As New Avisos.frmModCaducado(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa)
            frCaducado.ShowDialog()

        Else
            Dim recuperaR As String

            Dim Dialogo As New Recuperar.Clientes
            recuperaR = Dialogo.Recuperar(_accessConnection)

            ' The dialog returns "" when nothing was chosen. Otherwise it returns client
            ' and pointer joined by " - ". The grid is reloaded first so the recovered client
            ' can be found in it.
            If recuperaR <> "" Then
                'se vuelve a rellenar el grid de clientes...
                cargarGridClientes()
                Dim cliente As String = Split(recuperaR, " - ")(0)
                Dim puntero As String = Split(recuperaR, " - ")(1)
                BuscarEnGrid(cliente, puntero, "NomCliente", "", grid_Clientes)
                'se muestra el cliente elegido
                MostrarCliente()
            End If
        End If

    End Sub

#End Region

#Region "Deposito"

    Private Sub OnMostrarDepositoClick(sender As Object, e As EventArgs) Handles cmddeposito.Click

        ' Here the licence type is compared with 1; when it matches, the notice is shown,
        ' _instance is cleared and the main form closes, so the deposit frame is not shown.
        If _licencia.ObtenerTipoLic = 1 Then
            'SI esta usando la aplicacion en régimen de ALQUILER
            Dim frCaducado As New Avisos.frmModCaducado(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa)
            frCaducado.ShowDialog()
            _instance = Nothing
            Me.Close()
        Else


#Region "DineroDeposito"

            ' The deposit frame is placed at Panel1's position and both are shown; the cancel and
            ' accept handlers hide them again.
            FrameDeposito.Top = Panel1.Top
            FrameDeposito.Left = Panel1.Left
            Panel1.Visible = True
            FrameDeposito.Visible = True

            'limpiamos los controles
            If grid_Clientes.CurrentRow.Cells("DineroDeposito").Value = True Then
                lblCliente.Visible = True
                lblCliente.Text = txtnombre.Text & " " & txtapellidos.Text
                lblSaldoDinDep.Visible = True
                lbl_depositodisponible.Visible = True

                lbl_intro.Visible = True
                cmdAceptarDinDep.Visible = True
                cmdCancelarDinDep.Visible = True
                lbl_desactivar.Visible = True
                cmdAceptarDinDep.Visible = True
                cmdCancelarDinDep.Visible = True
                Dim SaldoDinDep As Double = 0
                ' A NULL Deposito is shown as 0. FormatNumber gives two decimals, a leading zero,
                ' a minus sign rather than parentheses, and digit grouping, so 1234.5 shows as
                ' 1,234.50 under a culture with comma grouping and point decimals.
                If Not IsDBNull(grid_Clientes.CurrentRow.Cells("Deposito").Value) Then SaldoDinDep = grid_Clientes.CurrentRow.Cells("Deposito").Value
                lblSaldoDinDep.Text = FormatNumber(SaldoDinDep, 2, TriState.True, TriState.False, TriState.True)
                lbl_desactivar.Visible = True
                cmdCancelarDinDep.Visible = True
                lblDinDepActivado.Visible = True
            Else
                lblCliente.Visible = False
                lblSaldoDinDep.Visible = False
                lbl_depositodisponible.Visible = False
                lbl_desactivar.Visible = False
                lbl_intro.Visible = False
                lblCliente.Text = txtnombre.Text & " " & txtapellidos.Text
                cmdAceptarDinDep.Visible = True
                cmdCancelarDinDep.Visible = True
                lblDinDepActivado.Visible = True
            End If
            'desactivamos los de ultima visita
            txtUltimaVisita.Visible = False


#End Region

        End If
    End Sub

    Private Sub OnCancelarDepositoClick(sender As Object, e As EventArgs) Handles cmdCancelarDinDep.Click

        FrameDeposito.Visible = False
        Panel1.Visible = False

    End Sub

    Private Sub OnAceptarDepositoClick(sender As Object, e As EventArgs) Handles cmdAceptarDinDep.Click

        guardarOpsDinDep()
        FrameDeposito.Visible = False
        Panel1.Visible = False

    End Sub

    ''' <summary>
    ''' Saves the deposit flag for the current client from lbl_desactivar.Visible: visible writes
    ''' CInt(True), which is -1 in Visual Basic, and hidden writes 0. The update matches both
    ''' CodCliente and Usuario, with quotes in the user name doubled, and is followed by the reload,
    ''' reselect and show sequence.
    ''' </summary>
    Sub guardarOpsDinDep()

        Dim setDeposito As String = ""

        If lbl_desactivar.Visible = True Then

            setDeposito += "DineroDeposito=" & CInt(True) & ","


        Else

            setDeposito += "DineroDeposito=" & CInt(False) & ","

        End If

        _dbConnection.Update_BD_Local("Clientes", setDeposito, _bonusSearch, _isAdmin, "CodCliente=" & CStr(_clientId) & " AND Usuario='" & Replace(_currentUser, "'", "''") & "'", False, "", "", "", _customerCode)

        'se vuelve a rellenar el grid de clientes...
        cargarGridClientes()
        BuscarEnGrid(CStr(_clientId), "", "NomCliente", "", grid_Clientes)
        'se muestra el cliente elegido
        MostrarCliente()

    End Sub

#End Region

#Region "ComprobarNumeros"

    ''' <summary>
    ''' Each keystroke in the mobile, landline and postal code boxes is replaced by whatever
    ''' textoSoloNumeros returns for it; a new Comprobaciones object is made on every key press.
    ''' </summary>
    Private Sub OnSoloNumerosKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTlfMovil.KeyPress
        Dim comprobar As New Utilidades.Comprobaciones
        e.KeyChar = comprobar.textoSoloNumeros(e.KeyChar)
    End Sub

    Private Sub OnSoloNumerosKeyPress2(sender As Object, e As KeyPressEventArgs) Handles txtTlfFijo.KeyPress
        Dim comprobar As New Utilidades.Comprobaciones
        e.KeyChar = comprobar.textoSoloNumeros(e.KeyChar)
    End Sub
    Private Sub OnSoloNumerosKeyPress3(sender As Object, e As KeyPressEventArgs) Handles txtCP.KeyPress
        Dim comprobar As New Utilidades.Comprobaciones
        e.KeyChar = comprobar.textoSoloNumeros(e.KeyChar)
    End Sub


#End Region

End Class
