' Event handlers for a product form with sizes and colours: removing barcodes from the codes grid,
' recomputing the margin from cost and price, clearing the product image, live-filtering the
' section and supplier lists, and opening the label-printing dialog. The handlers share the form's
' connection, product id, resizer and colorizer objects. Edit permission is gated by the
' _canModify and _changesEnabled flags. Each dialog is shown modally and disposed right after it
' closes.
Imports System.Data.OleDb
Imports Utilidades.ConversorDeFechas
Imports Utilidades.ConvertirNumeros
Imports Utilidades
Imports Utilidades.General
Imports CodigoBarras
Imports App.ResourceData

Partial Public Class frm_ProductoTexTallaColor
    Inherits System.Windows.Forms.Form

    'Propiedades para redimensionar el formulario

    'propiedades para pintar controles

    'Conexion a Base de datos

    Private Sub DeleteCodeBarcode(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Codigos.CellClick
        Dim PosicionNueva As New Point
        ' The delete dialog opens only when the grid holds more than ten rows; otherwise a cell
        ' click does nothing.
        If grid_Codigos.RowCount > 10 Then
            ' Screen coordinates are built by adding the form's offset to the nested panel
            ' offsets, 30 pixels lower, so the dialog sits over the new-code panel.
            PosicionNueva.Y = Me.Top + fr_NuevoCodigo.Top + fr_NuevoCodigo_2.Top + 30
            PosicionNueva.X = Me.Left + fr_NuevoCodigo.Left + fr_NuevoCodigo_2.Left
            Dim TamañoPanel As Size = fr_NuevoCodigo_2.Size
            Dim FrEliminarCodigo As New frmEliminarCBarras(_dbConnection, PosicionNueva, TamañoPanel, _resizer, _colorizer, CStr(grid_Codigos.CurrentRow.Cells("copia codigo original").Value))
            ' The barcode is removed only when the dialog returns OK, using the current row's
            ' original-code copy.
            If FrEliminarCodigo.ShowDialog = Windows.Forms.DialogResult.OK Then
                _mainForm.EliminarCodigoBarras(_database, _dbConnection, CStr(grid_Codigos.CurrentRow.Cells("copia codigo original").Value), _productId, grid_Codigos, _nomTienda, _migracion)
            End If
            ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
            FrEliminarCodigo.Dispose()
        End If
    End Sub

    Private Sub CalculateMargin(sender As Object, e As System.EventArgs) Handles txtCosteTC.TextChanged 'Solo calculamos el valor del margen
        If txtCosteTC.Text <> "" And txtPrecioTC.Text <> "" Then
            ' Runs only when both boxes have text; non-numeric text makes CDbl throw. With price 8
            ' and cost 10, the result shows as (2.00).
            txtmargen.Text = FormatNumber(CDbl(txtPrecioTC.Text) - CDbl(txtCosteTC.Text), 2, TriState.True, TriState.True, TriState.True)
        End If
    End Sub

    Private Sub OnPrecioTCChanged(sender As Object, e As System.EventArgs) Handles txtPrecioTC.TextChanged
    End Sub

#Region "FORMATEO DEL FORMULARIO"
    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        _instance = My.Forms.frm_ProductoTexTallaColor
    End Sub

    Private Sub RefreshImage(sender As Object, e As EventArgs) Handles cmdQuitarImagen.Click
        'Quitar imagen
        If _canModify Then
            If _changesEnabled Then
                'añado la imagen por defecto
                picImagen.Image = My.Resources.anadir_imagen
                picImagen.Tag = ""
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub OnSectionSearchChanged(sender As Object, e As EventArgs) Handles txtBuscaNomSeccion.TextChanged
        ' Reloads the section list on every keystroke, filtered by the typed text.
        CargarSecciones(txtBuscaNomSeccion.Text)
    End Sub

#End Region

    Private Sub OnSupplierSearchChanged(sender As Object, e As EventArgs) Handles txtBuscaNombreProv.TextChanged
        CargarProveedores(txtBuscaNombreProv.Text)
    End Sub

    Private Sub OpenPrintLabels(sender As Object, e As EventArgs) Handles cmdImprimirEtiqueta.Click
        Dim objRedimensionar As New Utilidades.Redimensionar(_dbConnection, _diskId, _loginPassword)
        ' Placed 5 pixels right of the print button; height is derived from the form height minus
        ' two stored values.
        Dim pos As New Point(cmdImprimirEtiqueta.Left + cmdImprimirEtiqueta.Width + 5, Me.Height - BinaryResourceReader.ReadInt32(34100) - BinaryResourceReader.ReadInt32(34104))

        Dim Tamano As New Size(300, 50)
        Dim FrImprimirCBarras As New CodigoBarras.frmImprimirProductos(_dbConnection, _diskId, _loginPassword, objRedimensionar, _companyCode, pos, Tamano, CInt(_productId), BinaryResourceReader.ReadInt32(34116) <> 0)
        Dim ent As DialogResult = FrImprimirCBarras.ShowDialog
        FrImprimirCBarras.Dispose()

    End Sub

    ''' <summary>
    ''' Plain holder for one product row; margin is stored alongside cost and price, not computed.
    ''' </summary>
    Private Class VariantEntry
        Public Id As Long
        Public Code As String
        Public Name As String
        Public Category As String
        Public Supplier As String
        Public Description As String
        Public Quantity As Integer
        Public Cost As Double
        Public Price As Double
        Public TaxRate As Double
        Public Margin As Double
    End Class

End Class
