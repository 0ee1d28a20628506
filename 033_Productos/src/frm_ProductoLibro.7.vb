' Loads the current product's book rows from the database into an in-memory list, and wires form
' events to other windows. The events open regional settings, check the licence on first show,
' confirm barcode deletion from the codes grid and clear the product image. The load and the
' barcode and image handlers all depend on form state (_currentProductId, _database, _connection,
' _canModify, _allowChangeMode) being set before they run. Closing the form, whether by the user
' or by the licence check, clears _activeInstance.
Imports ConfRegional
Imports Avisos
Imports Utilidades.Redimensionar
Imports Utilidades.ConversionesBase
Imports PanelTactil
Imports Utilidades.Colorear
Imports BotonAyuda
Imports App.ResourceData

Partial Public Class frm_ProductoLibro

    Inherits System.Windows.Forms.Form

    Private Sub LoadBookRows()

        ' Clearing first means each call replaces the list rather than appending to the rows of an
        ' earlier load.
        _books.Clear()

        ' The query text is assembled from two resource strings placed around the current product
        ' id, so that id must be set before this runs.
        Dim laQuery As String = StringResourceReader.ReadString(18348) & _currentProductId & StringResourceReader.ReadString(18488)

        Dim dt As DataTableReader = _database.ConsultaBD_DataTableReader(laQuery)

        Dim lDato As BookRecord

        While dt.Read

            lDato = New BookRecord

            ' IIf evaluates both branches, so each nullable column is read twice; a DBNull becomes
            ' an empty string here.
            lDato.Description = IIf(IsDBNull(dt.Item(StringResourceReader.ReadString(18613))), "", dt.Item(StringResourceReader.ReadString(18613)))
            lDato.Code = IIf(IsDBNull(dt.Item(StringResourceReader.ReadString(18634))), "", dt.Item(StringResourceReader.ReadString(18634)))
            lDato.ProductId = _currentProductId
            lDato.Name = dt.Item(StringResourceReader.ReadString(1510))

            ' For numeric columns, a DBNull falls back to an integer read from the binary
            ' resources instead of the column value.
            lDato.Price = IIf(IsDBNull(dt.Item(StringResourceReader.ReadString(1276))), BinaryResourceReader.ReadInt32(19128), dt.Item(StringResourceReader.ReadString(1276)))
            lDato.Discount = IIf(IsDBNull(dt.Item(StringResourceReader.ReadString(18655))), BinaryResourceReader.ReadInt32(19132), dt.Item(StringResourceReader.ReadString(18655)))
            lDato.TaxRate = IIf(IsDBNull(dt.Item(StringResourceReader.ReadString(18672))), BinaryResourceReader.ReadInt32(19136), dt.Item(StringResourceReader.ReadString(18672)))
            lDato.Cost = IIf(IsDBNull(dt.Item(StringResourceReader.ReadString(8528))), BinaryResourceReader.ReadInt32(19140), dt.Item(StringResourceReader.ReadString(8528)))
            lDato.Stock = IIf(IsDBNull(dt.Item(StringResourceReader.ReadString(8541))), BinaryResourceReader.ReadInt32(19144), dt.Item(StringResourceReader.ReadString(8541)))
            lDato.Label = dt.Item(StringResourceReader.ReadString(18685))

            _books.Add(lDato)

        End While
    End Sub

    Private Sub OnControlRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles cmdBuscar.ControlRemoved

    End Sub

    Private Sub OnRegionalConfigClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bandera.Click

        ' The regional settings window is shown modeless and gets the same connection, user and
        ' auth values this form holds.
        Dim lConfRegional = New ConfRegional.frm_Principal(_connection, _userName, _authCode, _resizer, _authToken)
        lConfRegional.Show()

    End Sub

    Private Sub CheckLicenseExpired(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        ' When the check returns True, the expired-licence dialog is shown modally, then the
        ' shared instance is cleared and this form closes.
        If IsLicenseValid() = True Then

            Dim JClientesFrm As New frmModCaducado(_connection, _userName, _authCode, _resizer, _authToken)
            JClientesFrm.ShowDialog()

            _activeInstance = Nothing
            Me.Close()

        End If


    End Sub

    Private Function IsLicenseValid() As Boolean
        Dim CaducadoLic As String = _licenseHelper.ObtenerTipoLic
        ' The default result is EnumTiposCaducidad.Si converted to Boolean, where any nonzero
        ' value gives True; only a temporary licence type replaces it with the date check.
        Dim DevDatos As Boolean = CInt(EnumTiposCaducidad.Si)

        If CaducadoLic = EnumTiposCaducidad.EsTemporal Then
            DevDatos = _licenseHelper.ComprobarFechas(CInt(CaducadoLic))
        End If

        Return DevDatos

    End Function

#Region "Gestión Grid_Codigos"

    Private Sub HandleCodeCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_Codigos.CellClick


        Dim Posicion As Point
        Dim Tamano As Size
        Dim Descripcion As String

        ' The delete dialog opens only when the grid holds more rows than a threshold read from
        ' resources.
        If grid_Codigos.RowCount > BinaryResourceReader.ReadInt32(19168) Then

            ' The screen position is the sum of nested offsets; for example Left 100, frame 10 and
            ' inner frame 5 give X 115.
            Posicion.Y = Me.Top + fr_NuevoCodigo.Top + fr_NuevoCodigo_2.Top + BinaryResourceReader.ReadInt32(19172)
            Posicion.X = Me.Left + fr_NuevoCodigo.Left + fr_NuevoCodigo_2.Left
            Tamano = fr_NuevoCodigo_2.Size
            Descripcion = CStr(grid_Codigos.CurrentRow.Cells(StringResourceReader.ReadString(4413)).Value)

            Dim ventana As New frmEliminarCBarras(_connection, Posicion, Tamano, _resizer, _colorer, Descripcion)

            ' The barcode is deleted only if the dialog's result equals the value read from
            ' resources; the dialog is disposed either way.
            If CInt(ventana.ShowDialog()) = BinaryResourceReader.ReadInt32(19176) Then

                _principal.EliminarCodigoBarras(_database, _connection, grid_Codigos.CurrentRow.Cells(StringResourceReader.ReadString(4413)).Value, _currentProductId, grid_Codigos, _nomTienda, _migracion)

            End If
            ventana.Dispose()
        End If

    End Sub

#End Region

#Region "Class Lleva Lista"


    ''' <summary>
    ''' One book row, filled field by field by LoadBookRows and stored in _books.
    ''' </summary>
    Private Class BookRecord

        Public ProductId As Long
        Public Code As String
        Public Description As String
        Public Reference As String
        Public Label As String
        Public Name As String
        Public Stock As Integer
        Public Cost As Double
        Public Price As Double
        Public Discount As Double
        Public TaxRate As Double

    End Class

#End Region

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' This runs on every close, including the Close call made by the licence check.
        _activeInstance = Nothing

    End Sub

#Region "Insertar Imagen"

    Private Sub HandleImageChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmdQuitarImagen.Click

        ' The image is removed only when both edit flags are set; clearing the Tag along with it
        ' and then calling ModoCambios puts the form into its changed state.
        If _canModify = True Then

            If _allowChangeMode = True Then
                picImagen.Image = Nothing

                picImagen.Tag = ""
                ModoCambios()

            End If
        End If

    End Sub

#End Region

End Class
