Imports System.Data.OleDb
Imports System.Threading

Partial Public Class frm_Precios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Busca los impuestos que hay en la base de datos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadTaxGrid()

        'Borramos el contenido de la tabla impuestos
        gridImpuestos.Rows.Clear()

        'Buscamos todos los impuestos de la base de datos
        Dim strSQL As String = "SELECT contador_impuesto, impuesto_articulo, porcen_impuesto FROM articulos_impuestos"


        Dim rs As DataTableReader = _database.ConsultaBD_DataTableReader(strSQL)

        'Insertamos todos los impuestos disponibles
        While rs.Read

            gridImpuestos.Rows.Add(New Object() {rs("porcen_impuesto"), rs("impuesto_articulo")})

        End While


        'Buscamos todos los impuestos que se usan en los artículos
        If _databaseName.Contains("MYSQL") Or _
        _databaseName.Contains("SQLOLEDB") Or _
        _databaseName.Contains("ORACLE") Or _
        _databaseName.Contains("ODBC") Then

            strSQL = "SELECT IdImpuesto AS impuesto_articulo ,Iva AS Delegado ,Recargo ,Retencion FROM Articulos WHERE IdImpuesto IS NOT NULL"
            rs = _database.ConsultaBD_DataTableReader(strSQL)

            Dim grabadoIva As Boolean = False

            'Colocamos los datos
            While rs.Read

                'Insertamos los articulos  grabados  según la descripción
                grabadoIva = False
                For Each row As DataGridViewRow In gridImpuestos.Rows
                    'Buscamos los articulos con este impuesto
                    If row.Cells("Delegado").Value = rs("Delegado") Then

                        row.Cells("impuesto_articulo").Value += rs("impuesto_articulo")
                        grabadoIva = True

                    End If

                Next

                'Si no existe el impuesto , lo añadimos
                If grabadoIva = False Then
                    gridImpuestos.Rows.Add(New Object() {rs("Delegado"), rs("impuesto_articulo")})
                End If

            End While

            strSQL = "SELECT IdImpuesto AS impuesto_articulo ,Recargo AS Delegado FROM Articulos WHERE Recargo IS NOT NULL"
            rs = _database.ConsultaBD_DataTableReader(strSQL)

            'Recargo
            While rs.Read

                'Insertamos los articulos  grabados  según la descripción
                grabadoIva = False
                For Each row As DataGridViewRow In gridImpuestos.Rows
                    'Buscamos los articulos con este impuesto
                    If row.Cells("Delegado").Value = rs("Delegado") Then

                        row.Cells("impuesto_articulo").Value += rs("impuesto_articulo")
                        grabadoIva = True

                    End If


                Next

                'Si no existe el impuesto , lo añadimos
                If grabadoIva = False Then
                    gridImpuestos.Rows.Add(New Object() {rs("Delegado"), rs("impuesto_articulo")})
                End If

            End While

        ElseIf _databaseName.Contains("ACE") Or _databaseName.Contains("Jet") Then

            strSQL = "SELECT IdImpuesto AS impuesto_articulo , Iva AS Delegado ,Recargo ,Retencion FROM Articulos WHERE IdImpuesto IS NOT NULL"
            rs = _database.ConsultaBD_DataTableReader(strSQL)

            Dim grabadoIva As Boolean = False

            'Colocamos los datos
            While rs.Read

                'Insertamos los articulos  grabados  según la descripción
                grabadoIva = False
                For Each row As DataGridViewRow In gridImpuestos.Rows
                    'Buscamos los articulos con este impuesto
                    If row.Cells("Delegado").Value = rs("Delegado") Then

                        row.Cells("impuesto_articulo").Value += rs("impuesto_articulo")
                        grabadoIva = True

                    End If


                Next

                'Si no existe el impuesto , lo añadimos
                If grabadoIva = False Then
                    gridImpuestos.Rows.Add(New Object() {rs("Delegado"), rs("impuesto_articulo")})
                End If

            End While


            'Recargo
            strSQL = "SELECT IdImpuesto AS impuesto_articulo ,Recargo AS Delegado FROM Articulos WHERE Recargo IS NOT NULL"
            rs = _database.ConsultaBD_DataTableReader(strSQL)

            grabadoIva = False

            'Colocamos los datos
            While rs.Read

                'Insertamos los articulos  grabados  según la descripción
                grabadoIva = False
                For Each row As DataGridViewRow In gridImpuestos.Rows
                    'Buscamos los articulos con este impuesto
                    If row.Cells("Delegado").Value = rs("Delegado") Then

                        row.Cells("impuesto_articulo").Value += rs("impuesto_articulo")
                        grabadoIva = True

                    End If


                Next

                'Si no existe el impuesto , lo añadimos
                If grabadoIva = False Then
                    gridImpuestos.Rows.Add(New Object() {rs("Delegado"), rs("impuesto_articulo")})
                End If

            End While

        Else

            gridImpuestos.Columns("impuesto_articulo").HeaderText = "Iva"

        End If

    End Sub


    ''' <summary>
    ''' Cambia los valores
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OnConfirmClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim objUtilidades As New Utilidades.Utilidades1(_database, _diskName, _licenseHash, _databaseName, Application.StartupPath)

        If objUtilidades.ObtenerTipoLic() = 0 Then

            'Mostramos el aviso de demo caducado
            Dim frmModCaducado As New Avisos.frmModCaducado(_dbConnection, _diskName, _licenseHash, _resizer, _dataSourcePath)

            'Mostramos la ventana de aviso en modo demo
            Dim Result As DialogResult = frmModCaducado.ShowDialog

            _instance = Nothing
            Me.Close()


        Else

            'Comprobamos que el valor nuevo sea menor a 50
            If IsNumeric(txtNuevo.Text) AndAlso CDbl(txtNuevo.Text) < 50 Then
                Dim answer As MsgBoxResult = MsgBox("El valor es muy grande  , parece que existe un error , ¿Desea continuar?", MsgBoxStyle.Exclamation + MsgBoxStyle.Exclamation, "Aviso precio")

                If answer = MsgBoxResult.Ok Then
                    frProgreso.Visible = True
                    frCambio.Visible = True
                    CambiaImpuestos(Me.txtOrigen.Text, Me.txtNuevo.Text)
                Else
                    frCambio.Visible = True
                End If


            Else
                MsgBox("EL valor debe ser inferior a 50 , es posible que le haya dado un valor erroneo al impuesto.", MsgBoxStyle.Exclamation, Nothing)
                Me.txtNuevo.Focus()

            End If

        End If

    End Sub

    Public Sub CambiaImpuestos(ByVal valorAnt As String, ByVal valorNuevo As String)

        'Función para eliminar el separador tipo miles , dejando todo el valor numerico
        If System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "." Then
            valorAnt = valorAnt.Replace(",", "")
        Else
            valorAnt = valorAnt.Replace(".", "")
        End If

        'Actualizamos todos los impuestos
        Dim contador As Integer

        contador = _database.GrabacionBD("UPDATE articulos_impuestos SET porcen_impuesto = " & valorNuevo & " WHERE porcen_impuesto = " & valorAnt)
        BarraCambio.Value = 1

        'Actualizamos la tabla articulos
        If _databaseName = "MYSQL" Or _databaseName.Contains("SQLOLEDB") Or _
          _databaseName = "ORACLE" Or _databaseName = "" Or _databaseName = "ODBC" Then

            'Campo Iva
            contador += _database.GrabacionBD("UPDATE Articulos SET Iva = " & valorNuevo & " WHERE porcen_impuesto = " & valorAnt)
            BarraCambio.Value = 2

            'Campo Recargo
            contador += _database.GrabacionBD("UPDATE Articulos SET Recargo = " & valorNuevo & " WHERE porcen_impuesto = " & valorAnt)
            contador += _database.GrabacionBD("UPDATE articulos_impuestos SET porcen_impuesto = " & valorNuevo & " WHERE porcen_impuesto = " & valorAnt)
            BarraCambio.Value = 3

        ElseIf _databaseName.Contains("ACE") Or _databaseName.Contains("Jet") Then

            'Campo Iva
            contador += _database.GrabacionBD("UPDATE [Articulos] SET [Iva] = " & valorNuevo & " WHERE [Iva] = " & valorAnt)
            BarraCambio.Value = 2

            'Campo Recargo
            contador += _database.GrabacionBD("UPDATE [Articulos] SET [Recargo] = " & valorNuevo & " WHERE [Iva] = " & valorAnt)
            BarraCambio.Value = 3
        Else

            'No hacemos nada , ya cogera el campo impuesto_articulo

        End If

        'Refrescamos los datos
        MsgBox("Se han actualizado los registros.", MsgBoxStyle.Information, Nothing)
        LoadTaxGrid()
        frProgreso.Visible = False


    End Sub

    ''' <summary>
    ''' Click en el grid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnTaxGridCellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridImpuestos.CellClick
        If e.RowIndex >= 0 Then

            Me.txtOrigen.Text = gridImpuestos.Rows(e.RowIndex).Cells("Delegado").Value.ToString
            Me.txtNuevo.Text = ""
            Me.frCambio.Visible = True
            Me.txtNuevo.Focus()

        End If
    End Sub

End Class
