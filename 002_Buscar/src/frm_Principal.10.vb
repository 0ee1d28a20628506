' Builds product searches from the form's text boxes, runs them through the local connection
' object and shows the result table in grid_resultado with its helper columns hidden. Typed text
' is quoted by doubling apostrophes and wrapped in LIKE patterns, and a box still holding its
' placeholder counts as empty. Other helpers fill combo boxes from the impuesto and grupo_producto
' tables through OleDbDataAdapter over conex, each starting on a fixed row. Focus handlers switch
' text box backgrounds between the focus colour and the normal colour from objcolor.
Imports System.Data.OleDb


Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private objconexlocal As Utilidades.ConexionBD
    Private objcolor As Utilidades.Colorear
    ''' <summary>
    ''' Only an empty box stops the search and returns focus to it. A box holding just the
    ''' placeholder is cleared, and the query then runs with no where clause, listing the payment
    ''' fields of every product.
    ''' </summary>
    Private Sub buscar_x_forma_pago()
        Dim consulta As String = "select x_txt_pago,modalidad1,modalidad2,modalidad3 from producto"
        Dim GRiD As String = ""

        If txtNomFormaPago.Text.Length <> 0 Then

            If txtNomFormaPago.Text = "Nombre del pago" Or txtNomFormaPago.Text = "" Then
                txtNomFormaPago.Text = ""
            End If

            If txtNomFormaPago.Text <> "" Then
                ' Doubling each apostrophe keeps the typed text inside the SQL literal, so O'Neil
                ' is sent as O''Neil.
                GRiD = GRiD & " where x_txt_pago like '%" & txtNomFormaPago.Text.Replace("'", "''") & "%'"
            End If


            consulta = consulta & GRiD
        Else
            txtNomFormaPago.Focus()
            Return
        End If

        Ventana_msgbox("1010")
        llenargrid_resultados(consulta, My.Resources.producto)
    End Sub
    ''' <summary>
    ''' Runs the SQL in condicion, names the result table after the second argument, binds it to the
    ''' grid, then sets column visibility and widths. The bound table must hold the column named by
    ''' My.Resources.x_txt_pago.
    ''' </summary>
    Private Sub llenargrid_resultados(condicion As String, str_nom_servicio_producto As String)
        Dim dt As DataTable = objconexlocal.ConsultaBD_DataTable(condicion)
        dt.TableName = str_nom_servicio_producto
        grid_resultado.DataSource = dt
        ' This loop visits every column, including the last one.
        For i As Integer = 0 To grid_resultado.Columns.Count - 1
            grid_resultado.Columns(i).Visible = True
            ' Names are lowered before the test, so Campo, CAMPO and campo are all hidden.
            If LCase(grid_resultado.Columns(i).Name) = "campo" = True Or LCase(grid_resultado.Columns(i).Name) = "valor" = True Then
                grid_resultado.Columns(i).Visible = False
            End If

        Next
        ' Only the servicio, pack and arreglo kinds stretch the product name column. Both searches
        ' here pass producto, which leaves that column at its default width.
        If str_nom_servicio_producto = My.Resources.servicio = True Or str_nom_servicio_producto = My.Resources.pack = True Or str_nom_servicio_producto = My.Resources.arreglo = True Then
            Me.grid_resultado.Columns(My.Resources.x_txt_producto).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End If
        Me.grid_resultado.Columns(My.Resources.x_txt_pago).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub
    Private Sub buscar_x_arreglo()
        Dim consulta As String = "select * from producto where ("
        Dim consulta_arreglo As String = ""
        ' The search runs if any one of the three boxes has text. The criteria are joined with or,
        ' so a row that matches any one of them is listed.
        If txtNomArreglo.Text.Length = 0 And txtcodArreglo.Text.Length = 0 And txtPrecioArreglo.Text.Length = 0 Then
            txtNomArreglo.Focus()
            Return
        End If
        If txtNomArreglo.Text = "Nombre del arreglo" Or txtNomArreglo.Text = "" Then
            txtNomArreglo.Text = ""
        End If
        If txtNomArreglo.Text <> "" Then
            consulta_arreglo = consulta_arreglo & " x_txt_producto like '%" & txtNomArreglo.Text.Replace("'", "''") & "%'"
        End If

        If txtPrecioArreglo.Text <> "" Then
            ' Val reads the leading number and Str returns it with a leading space, so 12.5kg
            ' becomes precio_pvp =  12.5, and text with no number gives 0.
            consulta_arreglo = consulta_arreglo & " or precio_pvp = " & Str(Val(txtPrecioArreglo.Text))
        End If

        If txtcodArreglo.Text <> "" Then
            consulta_arreglo = consulta_arreglo & " or x_interno_pp like '%" & txtcodArreglo.Text.Replace("'", "''") & "%'"
        End If
        ' When the name is empty the criteria open with " or ". Dropping three characters leaves a
        ' leading space before the first field, so the where clause still reads correctly.
        If consulta_arreglo.StartsWith(" or ") Then
            consulta_arreglo = consulta_arreglo.Substring(3)
        End If
        consulta = consulta & consulta_arreglo & ")"
        Ventana_msgbox("1010")
        llenargrid_resultados(consulta, My.Resources.producto)
    End Sub

    ''' <summary>
    ''' Fills comboBox from the query in My.Resources.consulta_impuesto. Valor is both the shown
    ''' text and the value, and selecting index 1 needs at least two rows, or the assignment throws.
    ''' </summary>
    Private Sub llenar_componente(ByVal comboBox As ComboBox) 'Al momento de buscar un producto

        Dim str_Consulta As String = My.Resources.consulta_impuesto
        Dim adp_AdaptadorDatos As OleDbDataAdapter = New OleDbDataAdapter(str_Consulta, conex)
        Dim ds_Datos As DataSet = New DataSet()
        ds_Datos.Reset()

        adp_AdaptadorDatos.Fill(ds_Datos, My.Resources.producto)
        comboBox.DataSource = ds_Datos.Tables(My.Resources.producto)
        comboBox.DisplayMember = My.Resources.Valor
        comboBox.ValueMember = My.Resources.Valor
        comboBox.SelectedIndex = 1

    End Sub



    Private Sub llenar_impuesto_producto(ByVal comboBox As ComboBox)

        Dim str_Consulta As String = "select * from impuesto"
        Dim adp_AdaptadorDatos As OleDbDataAdapter = New OleDbDataAdapter(str_Consulta, conex)
        Dim ds_Datos As DataSet = New DataSet()
        ds_Datos.Reset()

        adp_AdaptadorDatos.Fill(ds_Datos, "impuesto")
        comboBox.DataSource = ds_Datos.Tables("impuesto")
        comboBox.DisplayMember = My.Resources.Valor
        comboBox.ValueMember = My.Resources.Valor
        ' Starts on the fourth tax row, so impuesto must hold at least four rows.
        comboBox.SelectedIndex = 3

    End Sub


    ''' <summary>
    ''' Loads the same impuesto rows as llenar_impuesto_producto but starts on the first row.
    ''' </summary>
    Public Sub CargarComboMarcas(ByVal comboBox As ComboBox)

        Dim str_Consulta As String = "select * from impuesto"
        Dim adp_AdaptadorDatos As OleDbDataAdapter = New OleDbDataAdapter(str_Consulta, conex)
        Dim ds_Datos As DataSet = New DataSet()
        ds_Datos.Reset()

        adp_AdaptadorDatos.Fill(ds_Datos, "impuesto")
        comboBox.DataSource = ds_Datos.Tables("impuesto")
        comboBox.DisplayMember = My.Resources.Valor
        comboBox.ValueMember = My.Resources.Valor
        comboBox.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Shows and returns the Campo column of grupo_producto and starts on the third row, so that
    ''' table needs at least three rows.
    ''' </summary>
    Private Sub llenar_combo_producto(ByVal comboBox As ComboBox)

        Dim str_Consulta As String = "select * from grupo_producto"
        Dim adp_AdaptadorDatos As OleDbDataAdapter = New OleDbDataAdapter(str_Consulta, conex)
        Dim ds_Datos As DataSet = New DataSet()
        ds_Datos.Reset()

        adp_AdaptadorDatos.Fill(ds_Datos, "grupo_producto")
        comboBox.DataSource = ds_Datos.Tables("grupo_producto")
        comboBox.DisplayMember = "Campo"
        comboBox.ValueMember = "Campo"
        comboBox.SelectedIndex = 2

    End Sub

    ''' <summary>
    ''' Restores the normal text box background when the box loses focus.
    ''' </summary>
    Private Sub txtSecProd_LostFocus(sender As Object, e As EventArgs) Handles txtSecProd.LostFocus
        txtSecProd.BackColor = objcolor.ObtenercolorTextBox
    End Sub

    Private Sub txtSecServ_LostFocus(sender As Object, e As EventArgs) Handles txtSecServ.LostFocus
        txtSecServ.BackColor = objcolor.ObtenercolorTextBox
    End Sub

    ''' <summary>
    ''' Each GotFocus and LostFocus pair keeps the highlight only while its box has focus.
    ''' </summary>
    Private Sub txtTipoImpuestoProd_GotFocus(sender As Object, e As EventArgs) Handles txtTipoImpuestoProd.GotFocus
        txtTipoImpuestoProd.BackColor = objcolor.ObtenerColor_Foco
    End Sub

    Private Sub txtTipoImpuestoProd_LostFocus(sender As Object, e As EventArgs) Handles txtTipoImpuestoProd.LostFocus
        txtTipoImpuestoProd.BackColor = objcolor.ObtenercolorTextBox
    End Sub

    Private Sub txtProvProd_GotFocus(sender As Object, e As EventArgs) Handles txtProvProd.GotFocus
        txtProvProd.BackColor = objcolor.ObtenerColor_Foco
    End Sub

    Private Sub txtProvProd_LostFocus(sender As Object, e As EventArgs) Handles txtProvProd.LostFocus
        txtProvProd.BackColor = objcolor.ObtenercolorTextBox
    End Sub

End Class
