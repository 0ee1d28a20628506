' Builds a return from an existing sale. The left grid, grid_Detalles, holds the sale's lines and
' the right grid, grid_Detalles_abono, holds the lines being returned. Clicking a row moves units
' between the two grids through MoverLineas, which splits or merges rows and rescales their amount
' columns. Weighed products, which EsPoductoConPeso detects by querying TbProductos, move as whole
' rows instead. On accept, the returned lines are loaded into a new sale opened with mi_idVenta
' and the stored client's data, and Option Compare Text makes the string comparisons below
' case-insensitive.
Option Compare Text

Imports System.Drawing.Printing
Imports System.Math
Imports Utilidades
Imports Ticket
Imports ServicioCorreos
Imports Caja_TPV.ModuloControlStock

Partial Public Class frmAbonoVenta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Client whose employee, code and idBBDD are passed to AbrirNuevaVenta in cmdAceptar_Click.
    ''' </summary>
    Private mi_Cliente As DatosCliente
    ''' <summary>
    ''' Sale id handed to obj_Venta.AbrirNuevaVenta when the return is accepted.
    ''' </summary>
    Dim mi_idVenta As Long
    ''' <summary>
    ''' Index of the left-grid row that is waiting for a unit count in the frUnidadesDevolucion
    ''' panel.
    ''' </summary>
    Dim mi_contador As Integer

    Private Sub grid_Detalles_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Detalles.CellClick
        'Si la linea es valida
        If e.RowIndex > -1 Then
            Dim indiceLinea As Integer
            indiceLinea = e.RowIndex
            Dim IxCantidad As Integer = grid_Detalles.Columns("Unidades_dev").Index
            ' Despite its name, this holds the Unidades_dev count of the clicked row; below 2 the
            ' row moves one unit at once, otherwise the units panel is shown so the user can enter
            ' how many.
            Dim PrecioUNidades As Double = grid_Detalles.Rows(indiceLinea).Cells(IxCantidad).Value
            If PrecioUNidades < 2 Then
                MoverLineas(grid_Detalles, grid_Detalles_abono, indiceLinea, False, 1)
            Else
                'cosas para abono
                mi_contador = indiceLinea
                Me.frUnidadesDevolucion.Visible = True
                Me.txtUnidades.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the first destination row whose barcode, product code and Importe all
    ''' equal the given values, or -1 if there is none. The column indices come from grid_Detalles,
    ''' so the destination must share its layout, and the Cantidad argument is compared against the
    ''' Importe column.
    ''' </summary>
    Private Function ExisteProd_O_Cesta_en_Abono(ByVal idLinea_tabla_producto As Integer, ByVal Tabla_Destino As DataGridView, ByVal CodProducto As String, ByVal Codbarras As String, ByVal Cantidad As Double) As Integer
        ' Función que comprueba que un producto existe en la tabla derecha
        Dim res As Integer = -1
        '------
        Dim iN_Importe As Integer
        Dim iN_codBarras As Integer
        Dim iN_CodProducto As Integer
        '------
        iN_Importe = grid_Detalles.Columns("Importe").Index
        iN_codBarras = grid_Detalles.Columns("cod_Barras").Index
        iN_CodProducto = grid_Detalles.Columns("Cod_Prod").Index
        '-----
        Dim mi_NumFilas As Integer = Tabla_Destino.Rows.Count - 1
        ' An empty destination gives mi_NumFilas = -1, so the loop does not run and -1 is
        ' returned.
        For n As Integer = 0 To mi_NumFilas
            If (Tabla_Destino.Rows(n).Cells(iN_codBarras).Value = Codbarras And Tabla_Destino.Rows(n).Cells(iN_CodProducto).Value = CodProducto) And
                    Tabla_Destino.Rows(n).Cells(iN_Importe).Value = Cantidad Then
                res = n
                Exit For
            End If
        Next
        Return res
    End Function

    ''' <summary>
    ''' Moves Unidades_a_pasar_abono units of row indiceLinea from Gridorigen to Griddestino,
    ''' reading both grids through grid_Detalles' column indices. esProdConPeso is passed to
    ''' EsPoductoConPeso as its column selector and is True when moving back from the return grid.
    ''' </summary>
    Private Sub MoverLineas(ByVal Gridorigen As DataGridView, ByVal Griddestino As DataGridView, ByVal indiceLinea As Integer,
                            Optional ByVal esProdConPeso As Boolean = False, Optional ByVal Unidades_a_pasar_abono As Double = 1)
        '---------------------------
        '1 Descontar de la tabla de la izquierda
        Dim idprod As Integer = grid_Detalles.Columns("Cod_Prod").Index
        Dim iImporte_lin As Integer = grid_Detalles.Columns("Importe").Index
        Dim ibarcode As Integer = grid_Detalles.Columns("cod_Barras").Index
        Dim icantidad As Integer = grid_Detalles.Columns("Unidades_dev").Index
        Dim itotal_linea As Integer = grid_Detalles.Columns("Total_linea").Index
        Dim iDto_lin As Integer = grid_Detalles.Columns("Dto_Lin").Index
        Dim iBase_lin As Integer = grid_Detalles.Columns("Base_Imponible").Index
        Dim iIva_lin As Integer = grid_Detalles.Columns("Importe_IVA").Index
        Dim iImpDto_lin As Integer = grid_Detalles.Columns("Importe_Dto").Index

        ' Values are read before any cell changes; r_vcantidad keeps the original unit count that
        ' is later used to rescale the amount columns.
        Dim fila As DataGridViewRow = Gridorigen.Rows(indiceLinea)
        With fila
            Dim r_vcantidad As Double = .Cells(icantidad).Value
            Dim r_vbarcode As String = .Cells(ibarcode).Value
            Dim r_vtotal_linea As Double = .Cells(itotal_linea).Value
            Dim r_vImporte_lin As Double = .Cells(iImporte_lin).Value
            Dim r_vidprod As String = .Cells(idprod).Value

            Dim precio_x_unidades As Double = CalculaImporteTotalLinea(fila)
            'Si es positivo
            If precio_x_unidades > 0 Then
                ' The requested units are capped at the value returned by
                ' CalculaImporteTotalLinea.
                If Unidades_a_pasar_abono > precio_x_unidades Then
                    Unidades_a_pasar_abono = precio_x_unidades
                End If

                'Obtener si existe el producto en la tabla derecha
                Dim idx_existe_producto_en_destino As Integer = -1
                ' A matching destination row is only looked up in offline mode, so units of the
                ' same product and Importe merge into one row; online mode adds one row per unit.
                If BD_ModoOffline Then
                    idx_existe_producto_en_destino = ExisteProd_O_Cesta_en_Abono(idLinea_tabla_producto:=indiceLinea,
                                                                                 Tabla_Destino:=Griddestino, CodProducto:=r_vidprod, Codbarras:=r_vbarcode, Cantidad:=r_vImporte_lin)
                End If

                ' A weighed product moves as the same row object, which is removed from the origin
                ' first because a row cannot belong to two grids.
                If EsPoductoConPeso(fila, esProdConPeso) Then
                    'El producto con peso se mueve entero
                    Gridorigen.Rows.Remove(fila)
                    Griddestino.Rows.Add(fila)
                Else
                    If BD_ModoOffline = False Then
                        'Una linea en la tabla derecha por cada unidad
                        For x As Double = 0 To Unidades_a_pasar_abono - 1
                            Griddestino.Rows.Add()
                            For i As Integer = 0 To .Cells.Count - 1
                                If icantidad = i Then
                                    Griddestino.Rows(Griddestino.Rows.Count - 1).Cells(i).Value = 1
                                ElseIf itotal_linea = i Or iDto_lin = i Or iBase_lin = i Or iIva_lin = i Or iImpDto_lin = i Then
                                    'Poner cantidad en destino
                                    Griddestino.Rows(Griddestino.Rows.Count - 1).Cells(i).Value = .Cells(i).Value / .Cells(icantidad).Value
                                    'Y Restar(descontar) cantidad en origen
                                    .Cells(i).Value = .Cells(i).Value - (.Cells(i).Value / .Cells(icantidad).Value)
                                Else
                                    Griddestino.Rows(Griddestino.Rows.Count - 1).Cells(i).Value = .Cells(i).Value
                                End If
                            Next
                            ' The quantity is decremented only after every cell is split, because
                            ' each per-unit division above uses the current quantity.
                            .Cells(icantidad).Value = .Cells(icantidad).Value - 1

                            'ya no quedan unidades a la izquierda
                            If .Cells(icantidad).Value <= 0 Then Gridorigen.Rows.Remove(fila)
                        Next
                    Else
                        Dim idx_existe_linea_a_sumar_en_destino As Integer
                        ' -1 means there is no row to merge into, so a new empty row is added and
                        ' its index is used.
                        If idx_existe_producto_en_destino = -1 Then
                            'sumar una linea nueva a la derecha
                            idx_existe_linea_a_sumar_en_destino = Griddestino.Rows.Add()
                        Else
                            idx_existe_linea_a_sumar_en_destino = idx_existe_producto_en_destino
                        End If

                        'sumar cantidad en tabla destino
                        For i As Integer = 0 To .Cells.Count - 1
                            If icantidad = i Then
                                Griddestino.Rows(idx_existe_linea_a_sumar_en_destino).Cells(i).Value += Unidades_a_pasar_abono
                            ElseIf itotal_linea = i Or iDto_lin = i Or iBase_lin = i Or iIva_lin = i Or iImpDto_lin = i Then
                                'Poner suma cantidad en destino
                                Griddestino.Rows(idx_existe_linea_a_sumar_en_destino).Cells(i).Value += (.Cells(i).Value / .Cells(icantidad).Value) * Unidades_a_pasar_abono
                            Else
                                Griddestino.Rows(idx_existe_linea_a_sumar_en_destino).Cells(i).Value = .Cells(i).Value
                            End If
                        Next

                        'Restar cantidad de origen
                        .Cells(icantidad).Value -= Unidades_a_pasar_abono

                        'Si hay unidades en tabla izquierda, debemos recalcular sus importes
                        If .Cells(icantidad).Value > 0 Then
                            ' The remaining amounts are scaled by remaining over original units:
                            ' quantity 4 with Total_linea 40 and one unit moved leaves 3*40/4 =
                            ' 30.
                            For i As Integer = 0 To .Cells.Count - 1
                                If itotal_linea = i Or iDto_lin = i Or iBase_lin = i Or iIva_lin = i Or iImpDto_lin = i Then
                                    .Cells(i).Value = (.Cells(icantidad).Value * .Cells(i).Value) / r_vcantidad
                                End If
                            Next
                        Else
                            ' No units are left, so the origin row is dropped.
                            Gridorigen.Rows.Remove(fila)
                        End If
                    End If
                End If

            Else
                ' Rows whose CalculaImporteTotalLinea value is zero or negative are not moved;
                ' only a warning is shown.
                MsgBox("NO se puede mover la linea/cantidad " & precio_x_unidades & " producto negativo/o en 0", MsgBoxStyle.Exclamation, "Abono")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when the product exists in TbProductos and its Es_Peso field is non-null
    ''' and true; a missing product or a null field gives False. esAbono selects which grid column
    ''' holds the product code, Cte.TDD_CAprod or Cte.TD_CAprod.
    ''' </summary>
    Public Function EsPoductoConPeso(fila As DataGridViewRow, Optional esAbono As Boolean = False) As Boolean
        Dim esConPeso As Boolean = False
        Dim Cod_Prod As Long
        If esAbono Then
            Cod_Prod = fila.Cells(Cte.TDD_CAprod).Value
        Else
            Cod_Prod = fila.Cells(Cte.TD_CAprod).Value
        End If
        Dim sql As String = "SELECT * FROM TbProductos WHERE NPROD = " & Cod_Prod
        Dim dtrProducto As DataTableReader = BD.ConsultaBD_DataTableReader(sql)
        If dtrProducto.Read Then
            If IsDBNull(dtrProducto(Cte.TB_Es_Peso)) = False Then
                If dtrProducto(Cte.TB_Es_Peso) = True Then
                    esConPeso = True
                End If
            End If
        End If
        dtrProducto.Close()

        Return esConPeso
    End Function

    Private Sub Grid_Detalles_abono_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Detalles_abono.CellClick
        'Si la linea es valida
        If e.RowIndex > -1 Then
            Dim indiceLinea As Integer
            indiceLinea = e.RowIndex
            ' Clicking a return line moves a single unit back to the sale grid, with the flag set
            ' so the product code is read from the return grid's column.
            MoverLineas(grid_Detalles_abono, grid_Detalles, indiceLinea, True, 1)
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' When no line has been moved to the return grid, nothing happens and the form stays open.
        If grid_Detalles_abono.Rows.Count > 0 Then

            'Si existen detalles en la tabla, se procede a generarlos en la venta
            obj_Venta.AbrirNuevaVenta(BD, mi_idVenta, mi_Cliente.Empleado & "  CLI: " & mi_Cliente.Codigo, mi_Cliente.idBBDD)

            'Rellenar la tabla de Detalles y pasar los obj Productos
            For i As Integer = 0 To grid_Detalles_abono.Rows.Count - 1
                ' Rows are loaded only after AbrirNuevaVenta has run, in the return grid's order.
                Call CargarLineaTablaDetallesVenta(grid_Detalles_abono.Rows(i), True)
            Next
            ' DialogResult OK tells the caller that the return sale was generated.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
