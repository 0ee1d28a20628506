' Lets the user find a client in the grid, pick a client photo, save the client, open the detailed
' client report and add observations to the client. The search button passes the two fields
' returned by the search dialog to BuscarEnGrid, which moves the grid's current cell to the first
' matching row, and then calls MostrarCliente. _clientId and _customerCode are shared: the
' observation picker overwrites _customerCode, and SaveClient later passes it to Update_BD_Local.
' SaveClient writes first, then reloads the grid, then shows the client again.
Imports System.Data.OleDb
Imports Utilidades
Imports App
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has two modes. If Columna is empty, it matches any cell that contains the text. If Columna
    ''' is set, it matches rows whose column starts with the text. The search ignores case by
    ''' upper-casing both sides. It returns True only when a row was made current. For example, with
    ''' texts "ana" and "lopez" and no column, it looks for "ANA LOPEZ" anywhere in any cell.
    ''' </summary>
    Public Function BuscarEnGrid(TextoABuscar As String, TextoABuscar2 As String, Columna As String, Columna2 As String, ByRef grid As DataGridView) As Boolean
        Dim Texto1 As String = TextoABuscar
        Dim Texto2 As String = TextoABuscar2
        Dim Col As String = Columna
        Dim Col2 As String = Columna2
        Dim encontrado As Boolean = False

        ' Leaving here returns the default False without touching the selection.
        If Texto1 = String.Empty Then Exit Function
        If grid.RowCount = 0 Then Exit Function
        ' Clears earlier highlighting so that only the found row ends up selected.
        grid.ClearSelection()
        If Col = String.Empty Then
            ' The query yields a row once for every matching cell, so the same row can appear more
            ' than once; Exit For keeps only the first.
            For Each row As DataGridViewRow In (From myrow As DataGridViewRow In grid.Rows
                                                From mycell As DataGridViewCell In myrow.Cells
                                                Where mycell IsNot Nothing AndAlso
                                                       Not IsDBNull(mycell) AndAlso
                                                       mycell.Value IsNot Nothing AndAlso
                                                       mycell.Value.ToString.ToUpper.Contains(If(Texto2 = String.Empty, Texto1.ToUpper, Texto1.ToUpper & String.Concat(" ", Texto2.ToUpper)))
                                                Select myrow)
                ' Setting CurrentCell needs a visible cell, so the first visible column of the
                ' matched row is used.
                grid.CurrentCell = row.Cells(grid.Columns.GetFirstColumn(DataGridViewElementStates.Visible).Index)
                grid.Rows(row.Index).Selected = True
                encontrado = True
                Exit For
            Next
        Else
            Dim rows2 As IEnumerable(Of DataGridViewRow)
            If Col2 = String.Empty Then
                ' This is a prefix test, so "GAR" matches "García" but not "Edgar".
                rows2 = From row As DataGridViewRow In grid.Rows
                        Where row.Cells(Col).Value IsNot DBNull.Value AndAlso
                              row.Cells(Col).Value.ToString().ToUpper().StartsWith(Texto1.ToUpper())
                        Select row
            Else
                ' Both columns must start with their own text for the row to match.
                rows2 = From row As DataGridViewRow In grid.Rows
                        Where row.Cells(Col).Value IsNot DBNull.Value AndAlso
                              row.Cells(Col).Value.ToString().ToUpper().StartsWith(Texto1.ToUpper()) AndAlso
                              row.Cells(Col2).Value IsNot DBNull.Value AndAlso
                              row.Cells(Col2).Value.ToString().ToUpper().StartsWith(Texto2.ToUpper())
                        Select row
            End If

            ' The query is deferred, so Any and FirstOrDefault each run it again. Any guarantees
            ' that FirstOrDefault is not Nothing.
            If rows2.Any() Then
                grid.ClearSelection()
                ' The current cell goes to the "Nombre" column when the grid has one, and to the
                ' searched column otherwise.
                grid.CurrentCell = grid.Rows(rows2.FirstOrDefault().Index).Cells(If(grid.Columns.Contains("Nombre"), "Nombre", Col))
                grid.Refresh()
                encontrado = True
            End If
        End If
        Return encontrado
    End Function

#Region "Ver modificación del código"

    Private Sub OnPhotoClick(sender As Object, e As EventArgs) Handles picFoto.Click
        SelectPhoto()
    End Sub
#End Region

#Region "Métodos Privados"

    ''' <summary>
    ''' If the image fails to load, a message is shown and the method returns before Tag or the edit
    ''' mode changes.
    ''' </summary>
    Private Sub SelectPhoto()

        'Show the Open File dialog. If the user clicks OK, load the
        'picture that the user chose.

        Dim choofdlog As New System.Windows.Forms.OpenFileDialog
        choofdlog.Title = "Buscar foto cliente"
        choofdlog.InitialDirectory = Application.StartupPath
        choofdlog.Filter = "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*"
        choofdlog.FilterIndex = 1
        choofdlog.RestoreDirectory = True
        If choofdlog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim sFile As String = choofdlog.FileName
            If sFile.Length > 0 Then
                Try
                    picFoto.Load(sFile)
                Catch ex As Exception
                    MsgBox("No se puede cargar la imagen seleccionada.", MsgBoxStyle.Exclamation, "Buscar foto cliente")
                    Exit Sub
                End Try
                ' The Tag keeps the chosen file path next to the loaded image.
                picFoto.Tag = sFile

                ' Change mode starts only when editing is allowed and the form is already in edit
                ' mode.
                If _canEdit Then
                    If _editMode Then
                        ModoCambios()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub SaveClient()
        Dim CondicionWHERE As String = "Cliente=" & 1 & ";"

        ' Updates the Clientes table filtered by the current _clientId, then the grid is reloaded
        ' and the client shown again.
        _dbConnection.Update_BD_Local("Clientes", CondicionWHERE, _bonusSearch, _isAdmin, "Cliente=" & _clientId, True, "", "", "", _customerCode)
        cargarGridClientes()
        MostrarCliente()
    End Sub

    Private Sub OnReportClick(sender As Object, e As EventArgs) Handles cmdContConfi.Click
        ' Nothing happens unless _confirmLicense is set. The question defaults to No, so pressing
        ' Enter keeps the changes.
        If _confirmLicense Then
            Dim myres As Object = MsgBox("Existen datos sin guardar." & vbCrLf & "¿Desea ignorar los cambios realizados?.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Descartar cambios")
            If (myres = MsgBoxResult.Yes) Then
                Dim u As New Utilidades1(_dbConnection, _connectionString2, _appDirectory, _accessRights, Application.StartupPath)
                Dim Resultado As Integer = u.ObtenerTipoLic

                ' An expired licence only shows its notice. In every other case the record is
                ' saved and the report is opened.
                If Resultado = TipoLic.Caducado Then
                    Dim f As New Avisos.frmModCaducado(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa)
                    Dim Resultado2 As DialogResult = f.ShowDialog()
                Else
                    QueryHelpers.SaveRecord(_dbConnection, _lookupConnection, _clientId)

                    Dim p As New Point(Me.Left + fr_botones.Left, Me.Top + fr_cabecera.Top + fr_botones.Top - 5)
                    Dim sial As Size = fr_botones.Size
                    ' Places the wait form at the top-left of the button frame in screen
                    ' coordinates by adding the frame offsets to the form position.
                    p = New Point(Me.Left + fr_botones.Left, Me.Top + fr_cabecera.Top + fr_botones.Top)

                    sial = fr_botones.Size
                    Dim f As New frmEspera(_accessConnection, p, sial, _colorizer, _resizer, _codigoEmpresa, False)


                    ' ShowDialog blocks until the wait form closes. A form shown modally is not
                    ' disposed on close, so it is disposed here.
                    Dim resultado_espera As DialogResult = f.ShowDialog()
                    f.Dispose()

                    Dim Report As String = "Informes.InformeClienteDetallado.rdlc"
                    ' If the Informes row with Codigo 1 has a non-empty Subreport, the report with
                    ' a subreport is used. With no row, the plain report stays.
                    Dim dta As DataTableReader = _dbConnection.ConsultaBD_DataTableReader("Select Subreport From Informes where Codigo=1")

                    If dta.Read Then
                        If dta(0).ToString.Length > 0 Then
                            Report = "Informes.InformeClienteDetalladoConSubInforme.rdlc"
                        End If
                    End If
                    dta.Close()

                    Dim Informe As New frmMostrarInforme
                    Informe.ReportViewer1.LocalReport.ReportEmbeddedResource = Report
                    ' Show is non-modal, so the report stays open alongside this form.
                    Informe.Show()
                End If
            End If
        End If
    End Sub
#End Region

#Region "Ver modificación del código"

    Private Sub OnSearchClick(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim Patron As String
        Dim b As New Buscar.Clientes
        Patron = b.Buscar(_accessConnection)

        ' An empty result means nothing is done. "NoExiste" starts a new client. Any other result
        ' must have the form "field1;field2", because Split(...)(1) needs a second part.
        Select Case Patron
            Case ""

            Case "NoExiste"
                NewClientButton.PerformClick()
            Case Else
                Dim Campo1 As String = Split(Patron, ";")(0)
                Dim Campo2 As String = Split(Patron, ";")(1)
                Dim Cadena1 As String = Campo1
                Dim Cadena2 As String = Campo2

                ' With empty columns, this searches every cell for "field1 field2". The Boolean
                ' result is not checked, so MostrarCliente runs either way.
                BuscarEnGrid(Cadena1, Cadena2, "", "", grid_Clientes)

                MostrarCliente()
        End Select
    End Sub

    ''' <summary>
    ''' The button toggles on the text box's visibility. The first click opens an empty editor over
    ''' the list, and the second click asks for an employee and saves.
    ''' </summary>
    Private Sub ToggleObservations(sender As Object, e As EventArgs) Handles cmdNuevaObservacion.Click

        If txtObservaciones.Visible = False Then
            cmdNuevaObservacion.Text = "Guardar"
            ' The text box is laid exactly over the observation list, which is hidden.
            txtObservaciones.Top = lb_Observaciones.Top
            txtObservaciones.Left = lb_Observaciones.Left
            txtObservaciones.Width = lb_Observaciones.Width
            txtObservaciones.Height = lb_Observaciones.Height
            lb_Observaciones.Visible = False
            txtObservaciones.Visible = True
            cmdModificarObservacion.Visible = False
            txtObservaciones.Text = ""
            txtObservaciones.Focus()
        Else
            ' This estimates the border width as half of the difference between the outer width
            ' and the client width. For example, 817 and 800 give 8.5, which the conversion to
            ' Integer rounds to 8.
            Dim w As Integer = (Me.Width - ClientSize.Width) / 2
            Dim p As New Point(w + Me.Left + ChildPanel.Left + lb_Observaciones.Left,
                                   w + Me.Top + ChildPanel.Top + 32 + lb_Observaciones.Top)

            Dim sial As New System.Drawing.Size(lb_Observaciones.Width, lb_Observaciones.Height + cmdModificarObservacion.Height)

            Dim f As New frmEmpleados(_accessConnection, p, sial, _colorizer, _resizer, _codigoEmpresa, False)

            Dim resultado As DialogResult = f.ShowDialog()

            ' If the picker is cancelled, the editor stays open with its text, so the user can
            ' click again.
            If resultado = Windows.Forms.DialogResult.OK Then
                ' The picked value replaces _customerCode, which SaveClient also sends to the
                ' database.
                _customerCode = f.Valor
                cmdNuevaObservacion.Text = "Guardar " & txtnombre.Text
                GuardarObservacion(_customerCode, txtObservaciones.Text, _clientId, Date.Now)
                ' Reloads the list over a very wide date range so that every observation is
                ' included, including the new one.
                QueryHelpers.FillReportGrid(_accessConnection, _clientId, lb_Observaciones, _currentUser, _isAdmin, #1/1/1900#, #1/1/3999#)
                cmdModificarObservacion.Visible = True
                lb_Observaciones.Visible = True
                txtObservaciones.Visible = False
            End If
            ' The picker is disposed after either outcome.
            f.Dispose()

        End If
    End Sub

    Private Sub OnObservationsEnter(sender As Object, e As EventArgs) Handles txtObservaciones.GotFocus
        ' Highlights the box and selects all of its text, so typing replaces it.
        txtObservaciones.BackColor = _colorizer.ObtenerColor_Foco

        txtObservaciones.SelectionStart = 0

        txtObservaciones.SelectionLength = Len(txtObservaciones.Text)
    End Sub

    Private Sub OnObservationsLeave(sender As Object, e As EventArgs) Handles txtObservaciones.LostFocus
        ' Restores the normal text-box colour when focus leaves.
        txtObservaciones.BackColor = _colorizer.ObtenercolorTextBox

    End Sub
#End Region

End Class
