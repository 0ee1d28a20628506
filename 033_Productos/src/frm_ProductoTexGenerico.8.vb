' Event handlers and helpers for a product form: a license check, barcode removal from the codes
' grid, image clearing and label printing. Barcode deletion and label printing each open a modal
' dialog placed relative to the form's controls and dispose of it afterwards. Deletion goes
' through PrincipalLogic only when the dialog returns OK. Image clearing acts only while the form
' allows changes and is in edit mode.
Option Explicit On
Imports System.Data.OleDb
Imports Utilidades.Utilidades
Imports Utilidades.ConversorImptos
Imports Buscar
Imports Utilidades
Imports System.Drawing.Imaging

Partial Public Class frm_ProductoTexGenerico
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region

    ''' <summary>
    ''' License type 1 counts as valid with no further check; any other type is passed as an integer
    ''' to the date check, whose result decides validity.
    ''' </summary>
    Private Function CheckLicense() As Boolean
        Dim Int_Tipo As String = CStr(_licenseUtils.ObtenerTipoLic())
        Dim Valido As Boolean = True
        If Int_Tipo <> 1 Then
            Valido = _licenseUtils.ComprobarFechas(CInt(Int_Tipo))
        End If
        Return Valido
    End Function


    Private Class ProductItem
        Public Codigo_Barras As Long
        Public Cod_Fabr As String
        Public Des_Reducida As String
        Public Des_Completa As String
        Public Cod_Familia As String
        Public Cod_Proveedor As String
        Public Stock As Integer
        Public Stock_Minimo As Double
        Public Pre_Base As Double
        Public Pre_Venta As Double
        Public P_Iva As Double
    End Class

#Region "Eliminar Codigo Barras"
    ''' <summary>
    ''' Fires on a click in any cell; the barcode used is the current row's value, read again after
    ''' the dialog closes.
    ''' </summary>
    Private Sub DeleteBarcodeOnCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Codigos.CellClick

        Dim n_Filas As Integer = grid_Codigos.RowCount()
        If n_Filas > 0 Then
            Dim Punto As Point
            ' Vertical position adds the form's top, both frames' tops and 170; for example, form
            ' Top 100 with frame tops 20 and 30 gives Y = 320.
            Punto.Y = Me.Top + (fr_NuevoCodigo.Top) + (fr_NuevoCodigo_2.Top) + 170
            Punto.X = Me.Left + (fr_NuevoCodigo.Left) + (fr_NuevoCodigo_2.Left)

            Dim Eliminar_Cbarras As New frmEliminarCBarras(_connection, Punto, fr_NuevoCodigo_2.Size, _resizer, _colorer, CStr(grid_Codigos.CurrentRow.Cells("Codigo_Barras").Value))
            ' Any way of closing the dialog but OK leaves the
            ' barcode in place.
            If Eliminar_Cbarras.ShowDialog() = DialogResult.OK Then
                PrincipalLogic.EliminarCodigoBarras(_conexionBD, _connection, CStr(grid_Codigos.CurrentRow.Cells("Codigo_Barras").Value), _lastInsertId, grid_Codigos, _nomTienda, _migracion)
            End If
            Eliminar_Cbarras.Dispose()

        End If
    End Sub
#End Region

    Private Sub OnNoOpEvent(sender As Object, e As EventArgs) Handles lblMargen.Click

    End Sub

    Private Overloads Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        _closingResult = Nothing
    End Sub

    Private Sub ResetImageField(sender As Object, e As EventArgs) Handles cmdQuitarImagen.Click
        If _canModify AndAlso _isEditing Then
            picImagen.Image = Nothing
            ' The Tag is cleared together with the picture.
            picImagen.Tag = ""
            ModoCambios()
        End If
    End Sub

    Private Sub OpenPrintDialog(sender As Object, e As EventArgs) Handles cmdImprimirEtiqueta.Click
        Dim Redi As New Utilidades.Redimensionar(_connection, Disk, Processor)
        ' The dialog sits 10 px right of the print button and 60 px above the form's bottom edge,
        ' at a fixed 400 by 430 size.
        Dim Punto As New Point(cmdImprimirEtiqueta.Left + cmdImprimirEtiqueta.Width + 10, Me.Height - 35 - 25)
        Dim Size As New Size(400, 430)
        Dim Imprimir As New CodigoBarras.frmImprimirProductos(_connection, Disk, Processor, Redi, SelectedLanguage, Punto, Size, CInt(_lastInsertId))
        Imprimir.ShowDialog()
        Imprimir.Dispose()
    End Sub
End Class
