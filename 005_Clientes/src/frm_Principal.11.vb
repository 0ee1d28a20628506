Imports System.Data.OleDb
Imports App

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>Query that tells whether the company has its SMS service set up (one row is enough).</summary>
    Private Const SqlConfSMSEmpresa As String = "SELECT * FROM ConfSMSEmpresa"

    ''' <summary>Columns of Clientes that the form edits, in the order of the values GuardarDatosCampos gives.</summary>
    Private Shared ReadOnly CamposCliente() As String = {"Codigo", "Nombre", "Apellidos", "Movil", "Email", "Direccion", "Numero", "Piso", "Puerta",
        "Poblacion", "Provincia", "CodPostal", "Telefono", "DNI", "RecomendadoPor", "Descuento", "AtendidoPor", "Tarjeta", "FecNac", "FechaAlta",
        "Sexo", "Etiquetas", "SMS", "WhatsApp", "Extranjero", "Foto"}

    ''' <summary>
    ''' Shows the client of the grid's current row (none: an empty form) with its observations; edits made while
    ''' showing do not start change mode.
    ''' </summary>
    Public Sub MostrarCliente()
        Dim fila As DataGridViewRow = grid_Clientes.CurrentRow
        ' _editMode stays off until the end of the method and is only set back to True after
        ' _accionActual has been cleared.
        _editMode = False
        LimpiarFormulario()
        If fila IsNot Nothing Then
            ' Val turns an empty or non-numeric code into 0. A grid without a CodCliente column
            ' therefore leaves _clientId at 0.
            _clientId = Val(Celda(fila, "CodCliente"))
            txtcodigo.Text = Celda(fila, "Codigo")
            txtnombre.Text = Celda(fila, "Nombre")
            txtapellidos.Text = Celda(fila, "Apellidos")
            txtTlfMovil.Text = Celda(fila, "Movil")
            txtEmail.Text = Celda(fila, "Email")
            txtDireccion.Text = Celda(fila, "Direccion")
            txtNumero.Text = Celda(fila, "Numero")
            txtPiso.Text = Celda(fila, "Piso")
            txtPuerta.Text = Celda(fila, "Puerta")
            txtPoblacion.Text = Celda(fila, "Poblacion")
            txtProvincia.Text = Celda(fila, "Provincia")
            txtCP.Text = Celda(fila, "CodPostal")
            txtTlfFijo.Text = Celda(fila, "Telefono")
            txtNIF.Text = Celda(fila, "DNI")
            txtRecomendadoPor.Text = Celda(fila, "RecomendadoPor")
            txtDescuento.Text = Celda(fila, "Descuento")
            txtAtendidoPor.Text = Celda(fila, "AtendidoPor")
            txtTarjeta.Text = Celda(fila, "Tarjeta")
            txtUltimaVisita.Text = Celda(fila, "UltimaVisita")
            ' The date pickers are only set when the cell parses as a date. Otherwise they keep
            ' whatever LimpiarFormulario left in them.
            If IsDate(Celda(fila, "FecNac")) Then dpCumpleaños.Value = CDate(Celda(fila, "FecNac"))
            If IsDate(Celda(fila, "FechaAlta")) Then dpFechaAlta.Value = CDate(Celda(fila, "FechaAlta"))
            cbSexo.Text = Celda(fila, "Sexo")
            ' CStr of a Boolean cell gives "True" or "False". An empty result, from a null cell or
            ' a missing column, leaves the box unchecked.
            ch_Etiquetas.Checked = Celda(fila, "Etiquetas") = "True"
            chkSMS.Checked = Celda(fila, "SMS") = "True"
            chkWA.Checked = Celda(fila, "WhatsApp") = "True"
            rbExtranjero.Checked = Celda(fila, "Extranjero") = "True"
            ' rbNacional is set to the opposite of rbExtranjero, so exactly one of the pair ends
            ' up checked even when Extranjero is empty.
            rbNacional.Checked = Not rbExtranjero.Checked
            ' The path is kept in Tag because guardar_datos writes Tag back as the Foto column. A
            ' path whose file no longer exists is still kept and saved, but no image is loaded.
            picFoto.Tag = Celda(fila, "Foto")
            If IO.File.Exists(picFoto.Tag) Then picFoto.Load(picFoto.Tag)
            ' The 1900 to 3999 date range is wide enough to cover any realistic observation date.
            QueryHelpers.FillReportGrid(_accessConnection, _clientId, lb_Observaciones, _currentUser, _isAdmin, #1/1/1900#, #1/1/3999#)
        End If
        ' With _accionActual cleared, the next guardar_datos builds an UPDATE unless "NUEVO" is
        ' set again.
        _accionActual = ""
        _editMode = True
    End Sub

    Private Shared Function Celda(ByVal fila As DataGridViewRow, ByVal columna As String) As String
        ' OrElse short-circuits, so Cells(columna) is never indexed for a column the grid lacks.
        ' For example, a grid without UltimaVisita yields "".
        If Not fila.DataGridView.Columns.Contains(columna) OrElse IsDBNull(fila.Cells(columna).Value) Then Return ""
        Return CStr(fila.Cells(columna).Value)
    End Function

    ''' <summary>
    ''' Saves the form's client: a new row for "NUEVO" (its number came from LoadNextNumber), else the row of
    ''' _clientId. False when a required field is missing.
    ''' </summary>
    Public Function guardar_datos() As Boolean
        If Not ValidateInput() Then Return False
        ' OLE DB binds "?" parameters by position, so this order must match CamposCliente exactly.
        ' Val makes Descuento numeric and stops at a comma, so "12,5" is saved as 12.
        Dim valores() As Object = {txtcodigo.Text, txtnombre.Text, txtapellidos.Text, txtTlfMovil.Text, txtEmail.Text, txtDireccion.Text,
            txtNumero.Text, txtPiso.Text, txtPuerta.Text, txtPoblacion.Text, txtProvincia.Text, txtCP.Text, txtTlfFijo.Text, txtNIF.Text,
            txtRecomendadoPor.Text, Val(txtDescuento.Text), txtAtendidoPor.Text, txtTarjeta.Text, dpCumpleaños.Value.Date, dpFechaAlta.Value.Date,
            cbSexo.Text, ch_Etiquetas.Checked, chkSMS.Checked, chkWA.Checked, rbExtranjero.Checked, CStr(picFoto.Tag)}
        Dim sql As String
        If _accionActual = "NUEVO" Then
            ' With the 26 columns, Repeat produces 28 placeholders: the 26 values, then CodCliente
            ' and Usuario.
            sql = "INSERT INTO Clientes (" & String.Join(", ", CamposCliente) & ", CodCliente, Usuario) VALUES (" &
                  String.Join(", ", Enumerable.Repeat("?", CamposCliente.Length + 2)) & ")"
        Else
            ' CodCliente and Usuario sit in the WHERE clause after the 26 SET values. The same
            ' parameter sequence therefore serves both statements, and only a row belonging to
            ' _currentUser is changed.
            sql = "UPDATE Clientes SET " & String.Join(", ", CamposCliente.Select(Function(c) c & "=?")) & " WHERE CodCliente=? AND Usuario=?"
        End If
        Using cmd As New OleDbCommand(sql, _accessConnection)
            For Each v In valores
                cmd.Parameters.AddWithValue("?", v)
            Next
            cmd.Parameters.AddWithValue("?", _clientId)
            cmd.Parameters.AddWithValue("?", _currentUser)
            ' The connection is opened only when it is not already open, and it is left open
            ' afterwards.
            If _accessConnection.State <> ConnectionState.Open Then _accessConnection.Open()
            cmd.ExecuteNonQuery()
        End Using
        lblMensajeEliminar.Visible = False
        cargarGridClientes()
        ' After the grid reloads, the saved client is found again by its Codigo so the grid's
        ' selection lands back on it.
        BuscarEnGrid(txtcodigo.Text, "", "Codigo", "", grid_Clientes)
        Return True
    End Function

    ''' <summary>
    ''' Writes the edited text over the observation chosen with cmdModificarObservacion (its employee, text and date
    ''' are in txtobs.Tag) and shows the client's observations again.
    ''' </summary>
    Public Sub ModificarObservacion()
        ' Tag holds the observation's fields joined by a null character: index 0 is the employee
        ' and index 1 is the original text.
        Dim partes() As String = Split(CStr(txtobs.Tag), vbNullChar)
        ' The row is matched on its old text. Every observation of this client and employee with
        ' the same text is therefore overwritten together.
        Using cmd As New OleDbCommand("UPDATE OBSERVACIONES SET OBSERVACION=? WHERE CODCLIENTE=? AND EMPLEADO=? AND OBSERVACION=?", _accessConnection)
            cmd.Parameters.AddWithValue("?", txtobs.Text)
            cmd.Parameters.AddWithValue("?", CStr(_clientId))
            cmd.Parameters.AddWithValue("?", partes(0))
            cmd.Parameters.AddWithValue("?", partes(1))
            If _accessConnection.State <> ConnectionState.Open Then _accessConnection.Open()
            cmd.ExecuteNonQuery()
        End Using
        frModObsCaja.Visible = False
        ' The list is reloaded with the same wide date range as MostrarCliente, so the edited text
        ' shows immediately.
        QueryHelpers.FillReportGrid(_accessConnection, _clientId, lb_Observaciones, _currentUser, _isAdmin, #1/1/1900#, #1/1/3999#)
    End Sub

End Class
