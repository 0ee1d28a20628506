' Event handlers for a product form. Clicking a barcode row opens a removal dialog over the
' new-barcode frame, and on OK hands the deletion to _principal. Closing the form clears the
' shared _instance. Two search boxes filter the available-ingredients grid by name or by code.
Imports Utilidades
Imports Utilidades.Colorear
Imports Utilidades.Redimensionar
Imports System.Data.OleDb
Imports Utilidades.ConexionBD

Partial Public Class frm_ProdElaborado
    Inherits System.Windows.Forms.Form


#Region "Declaraciones"

    'Variables de ayuda

#End Region

#Region "Datagrid"
    Private Sub RemoveBarcodeOnCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_Codigos.CellClick

        ' The removal dialog opens only when grid_Codigos holds at least one row; a click on an
        ' empty grid does nothing.
        If grid_Codigos.RowCount > 0 Then
            ' The dialog gets this frame's top-left corner and size, so it opens exactly over
            ' fr_NuevoCodigo_2.
            Dim Posicion As New Point
            Posicion.Y = Me.fr_NuevoCodigo_2.Top
            Posicion.X = Me.fr_NuevoCodigo_2.Left

            Dim Dimension As New Size
            Dimension = Me.fr_NuevoCodigo_2.Size

            Dim frmBorrar As New frmEliminarCBarras(_connection, Posicion, Dimension, _resizer, _colorizer, grid_Codigos.CurrentRow.Cells("CodBarras").Value)
            If frmBorrar.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                ' The CodBarras cell of the current row is read again here. _principal does the
                ' deletion and receives the product id, store name and migration flag.
                _principal.EliminarCodigoBarras(_dbConnection, _connection, grid_Codigos.CurrentRow.Cells("CodBarras").Value, _productId, grid_Codigos, _nomTienda, _migracion)

            End If
            ' Forms shown with ShowDialog are not disposed when they close, so this explicit call
            ' releases the dialog.
            frmBorrar.Dispose()

        End If
    End Sub

#End Region

#Region "Modificaciones"
    ''' <summary>
    ''' Typing in txtCantidad currently triggers nothing.
    ''' </summary>
    Private Sub OnCantidadChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged


    End Sub

    Private Sub HandleBlankEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNuevoCodigo.TextChanged


    End Sub


#End Region

#Region "Formulario"
    Private Sub ReleaseInstance(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Once the form starts closing, _instance no longer refers to it.
        _instance = Nothing
    End Sub
#End Region

#Region "Buscar"
    Private Sub FilterByNameChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscaNombre.TextChanged

        Dim NumFilas As Integer
        ' The grid is refiltered on the Articulo column at every keystroke. The returned row count
        ' lands in NumFilas.
        NumFilas = Filtrar_DataGridView(Me.txtBuscaNombre.Text, "Articulo", Me.gridIngDisponibles)

    End Sub

    Private Sub FilterByCodeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscaCod.TextChanged

        Dim NumFilas As Integer
        ' Same filtering as the name search, but on the Codigo column.
        NumFilas = Filtrar_DataGridView(Me.txtBuscaCod.Text, "Codigo", Me.gridIngDisponibles)

    End Sub
#End Region


End Class
