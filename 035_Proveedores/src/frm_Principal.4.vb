' Helper routines for the supplier form: finding and selecting a supplier row in a grid, deleting
' the current supplier, picking a photo or colour, filtering keystrokes, checking required fields,
' and small database lookups. The search and recovery dialogs return a code and a name in one
' string. That string is split and passed to BuscarEnGrid, and MostrarEmpleado then refreshes the
' shown record. The photo and colour pickers store their result in the control's Tag. They switch
' the form into change mode only when both _canModify and _cambiosPermitidos are set.
Imports Utilidades.General
Imports Utilidades
Imports Buscar
Imports System.Data.OleDb

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

#Region "Varios"
#Region "BuscarEnGrid"
    ''' <summary>
    ''' Selects the first matching row and returns True, or returns False if nothing matches. When
    ''' Columna is given, only TextoABuscar and that column are used. Otherwise the search uses a
    ''' fixed cell position: index 9 with TextoABuscar2 when Columna2 is given, or index 8 with
    ''' TextoABuscar.
    ''' </summary>
    Public Function BuscarEnGrid(ByVal TextoABuscar As String, _
                             ByVal TextoABuscar2 As String, _
                             ByVal Columna As String, _
                             ByVal Columna2 As String, _
                             ByRef grid As DataGridView) _
                             As Boolean
        Dim resultado As Boolean
        resultado = False

        ' An empty TextoABuscar ends the search at once, even when TextoABuscar2 holds a value.
        If TextoABuscar = String.Empty Then Return False
        If grid.RowCount = 0 Then Return False

        ' Clearing the selection first means that a failed search leaves no row highlighted.
        grid.ClearSelection()

        If Columna <> String.Empty Then
            ' Matching is a case-insensitive substring test on the named column, so "ab" matches
            ' "CABO". A row whose cell equals the text is preferred; otherwise the first match is used.
            Dim liFoundRows = From oRow As DataGridViewRow In grid.Rows
                              From oCell As DataGridViewCell In oRow.Cells
                              Where oCell.OwningColumn.Name = Columna _
                                AndAlso (oCell.Value.ToString.ToUpper).Contains(TextoABuscar.ToUpper)
                              Select oRow
            ' The query is deferred, so Any and each FirstOrDefault run the scan over the rows
            ' again.
            If liFoundRows.Any Then
                ' Searching "12" over rows "112" and "12" picks the "12" row, because an exact
                ' case-insensitive match wins over the earlier partial match.
                Dim oFila As DataGridViewRow = If(liFoundRows.FirstOrDefault(Function(r) r.Cells(Columna).Value.ToString.ToUpper = TextoABuscar.ToUpper), liFoundRows.FirstOrDefault)
                ' Setting CurrentCell moves the grid's current position to that row and scrolls it
                ' into view, before the row is also marked selected.
                grid.CurrentCell = oFila.Cells(0)
                oFila.Selected = True
                resultado = True
            End If
        Else
            Dim liFoundRows As IEnumerable(Of DataGridViewRow)

            If Columna2 <> String.Empty Then
                liFoundRows = From oRow As DataGridViewRow In grid.Rows
                                    Where oRow.Cells(9).Value.ToString.ToUpper.Contains(TextoABuscar2.ToUpper)
                                    Select oRow
            Else
                liFoundRows = From oRow As DataGridViewRow In grid.Rows
                                    Where oRow.Cells(8).Value.ToString.ToUpper.Contains(TextoABuscar.ToUpper)
                                    Select oRow
            End If


            If liFoundRows.Any Then
                grid.ClearSelection()
                grid.CurrentCell = grid_Proveedores.Rows(liFoundRows.FirstOrDefault.Index).Cells(0)
                grid.Refresh()
                resultado = True
            End If
        End If
        Return resultado
    End Function

#End Region
#End Region

#Region "Añadir Foto"
    Private Sub OnFotoClick(sender As Object, e As EventArgs) Handles picFoto.Click
        SeleccionarFoto()
    End Sub

    Private Sub SeleccionarFoto()
        Dim openDialog1 As New OpenFileDialog()
        With openDialog1
            .Title = "Seleccione fichero de Excel"
            .InitialDirectory = Application.StartupPath
            .Filter = "Fichero de Excel (*.JPG)|*.jpg|Archivos jpeg (*.jpeg)|*.jpeg|Archivos PNG (*.png)|*.png"
            .FilterIndex = 1
            .RestoreDirectory = True
        End With


        If openDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim ruta As String
            ' Mostrar la ruta del archivo seleccionado 
            ruta = openDialog1.FileName
            If ruta.Length > 0 Then
                ' The path is kept in Tag next to the loaded image, because the PictureBox itself
                ' only holds the picture.
                picFoto.Tag = ruta
                picFoto.Load(ruta)
                If _canModify Then
                    If _cambiosPermitidos Then
                        'MODO CAMBIO
                        ModoCambios()
                    End If
                End If
            End If
        Else

        End If

    End Sub
#End Region

#Region "Borrar"
    ''' <summary>
    ''' Integer.Parse throws if txtcodigo holds text that is not a whole number. The delete is
    ''' recorded through Update_BD_Local, keyed by the local id in _idProveedor.
    ''' </summary>
    Private Sub EliminarProveedor()
        Dim genero As String = Generador_Delete("Ficha_Proveedores", Integer.Parse(txtcodigo.Text), "Código Proveedor")
        _conexionBd.Update_BD_Local("Cod_Prov", genero, _nomTienda, _migracion, "Cod.Local=" & _idProveedor, True, 0, "", "", _empleadoQueAbrioPrograma)

        'Refrescar grid
        cargarGridProveedores()
        MostrarEmpleado()
    End Sub
#End Region

#Region "Buscar"

    Private Sub OnBuscarClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBuscar.Click

        Dim cadena As String
        Dim frm_P As New Buscar.Proveedores
        ' The dialog returns "CANCEL" or a "code||name" string. Index 0 is the code and index 1 is
        ' the name.
        cadena = frm_P.Buscar(_accessConnection)
        If cadena <> "CANCEL" AndAlso cadena.Length > 0 Then
            Dim cod As String = Split(cadena, "||")(0)
            Dim nom As String = Split(cadena, "||")(1)

            ' Because "Codigo" is passed as the column, only the code drives the match and the
            ' name is ignored.
            BuscarEnGrid(cod, nom, "Codigo", "Empresa", grid_Proveedores)
            MostrarEmpleado()

        End If

    End Sub

#End Region

#Region "Color"

    Private Function ObtenerColorZoom(ByVal numColor As Object) As Color

        ' Values 1 to 4 map to the zoom frames in reverse order, so 1 gives fr_Zoom4. Any other
        ' value falls through, and the function returns the default Color value.
        Select Case numColor
            Case 1
                Return fr_Zoom4.BackColor
            Case 2
                Return fr_Zoom3.BackColor
            Case 3
                Return fr_Zoom2.BackColor
            Case 4
                Return fr_Zoom1.BackColor
            Case Else
        End Select

    End Function

#End Region

#Region "Funciones Cr"
    Public Function ObtenerNumObservacion(ByVal cod As String) As Long
        Dim resultado As Long = 0
        Dim dr As DataTableReader
        dr = _conexionBd.ConsultaBD_DataTableReader(generador_select("ObservacionesProveedor", "Count(Cod_prov)", cod))

        If dr.Read Then
            If IsDBNull(dr("Num_Observaciones")) = False Then
                ' The stored count plus one gives the next number. For example, 3 existing
                ' observations yield 4. A missing row or a null value yields 0.
                resultado = dr("Num_Observaciones") + 1
            End If
        End If
        Return resultado
    End Function
#End Region

#Region "Buscar sin Datos Código interno"
    Private Sub VerificarLicencia(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRecuperar.Click
        'MODO CAMBIO

        Dim tipoLic As String = _licencia.ObtenerTipoLic()
        ' Only licence type "2" may recover suppliers. Any other type shows the expired-module
        ' notice and stops.
        If tipoLic <> "2" Then
            Dim frmAviso As New Avisos.frmModCaducado(_accessConnection, _claveLicencia, _licenseCode, _resizer, _translationLanguage)
            frmAviso.ShowDialog()
            Exit Sub
        End If

        Dim cadena As String
        Dim frm_P As New Recuperar.Proveedores
        ' Unlike the search dialog, this one separates code and name with " - ".
        cadena = frm_P.Recuperar(_accessConnection)
        If cadena <> "CANCEL" AndAlso cadena.Length > 0 Then
            ' The grid is reloaded before searching, so the recovered supplier is present when
            ' BuscarEnGrid scans the rows.
            cargarGridProveedores()
            Dim cod As String = Split(cadena, " - ")(0)
            Dim nom As String = Split(cadena, " - ")(1)
            BuscarEnGrid(cod, nom, "Codigo", "Empresa", grid_Proveedores)
            MostrarEmpleado()
        End If
    End Sub
#End Region

#Region "Validaciones"
    Private Sub OnNumericKeyPress2(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFax.KeyPress
        Dim c As New Comprobaciones()
        ' The typed character is replaced by whatever textoSoloNumeros returns, which lets
        ' Comprobaciones decide which keys reach the box.
        e.KeyChar = c.textoSoloNumeros(e.KeyChar)
    End Sub
    Private Sub OnNumericKeyPressAlt(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTlfFijo.KeyPress
        Dim c As New Comprobaciones()
        e.KeyChar = c.textoSoloNumeros(e.KeyChar)
    End Sub
    Private Sub OnNumericKeyPressThird(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
            txtCP.KeyPress, txtCuenta4.KeyPress, txtCuenta3.KeyPress, txtCuenta2.KeyPress, txtCuenta1.KeyPress, _
            txtVencimiento3.KeyPress, txtVencimiento2.KeyPress, txtVencimiento1.KeyPress, txtPago.KeyPress
        Dim c As New Comprobaciones()
        e.KeyChar = c.textoSoloNumeros(e.KeyChar)

    End Sub

    'Validar que los campos requeridos tengan información
    Private Function ValidarCamposObligatorios() As Boolean
        Dim Resultado As Boolean = False

        'Validar Código
        'Validar Razón Social

        If Trim(txtcodigo.Text).Length > 0 Then
            If Trim(txtnombre.Text).Length > 0 Then
                'Se han introducido todos los datos
                Resultado = True
            Else
                MsgBox("Debe introducir un valor para 'Razón Social'.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "ERROR")
                txtnombre.Focus()
            End If
        Else
            MsgBox("Debe introducir un valor para 'Código'.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "ERROR")
            txtcodigo.Focus()
        End If
        Return Resultado
    End Function
#End Region

#Region "Traducción Tipo Documento"
    Private Function ObtenerDatoProveedor(ByVal codigo As String) As String
        Dim resultado As String = ""
        Dim dr As DataTableReader = _conexionBd.ConsultaBD_DataTableReader(generador_select("Tipos_Documento", "Des_Documento", codigo))
        If dr.Read Then
            ' Returns the description for the given document type code, or an empty string when no
            ' row is found.
            resultado = dr("Des_Documento")
        End If
        Return resultado
    End Function
#End Region

#Region "Añadir Color"
    Private Sub OnColorClick(sender As Object, e As EventArgs) Handles lblEjemploColor.Click, picColor.Click
        SeleccionarColor()
        Me._colorSeleccionado = True
    End Sub

    Private Sub SeleccionarColor()
        Dim openDialog1 As New ColorDialog()
        If openDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim rgb As String
            ' Tag stores the ARGB integer as text. For example, opaque red gives "-65536".
            rgb = openDialog1.Color.ToArgb()
            If rgb.Length > 0 Then
                picColor.Tag = rgb
                picColor.BackColor = openDialog1.Color
                lblEjemploColor.BackColor = openDialog1.Color
                If _canModify Then
                    If _cambiosPermitidos Then
                        'MODO CAMBIO
                        ModoCambios()
                    End If
                End If
            End If
        Else

        End If
    End Sub

#End Region

#Region "Roller"
    Private Sub OnAvanzarPosicion(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_botonSig.Click
        ' Val reads the leading number of the label: "3" becomes 4, and non-numeric text counts as
        ' 0, giving 1. Showing the back button follows from no longer being at the first position.
        lblPos.Text = Val(lblPos.Text) + 1
        bt_botonAnt.Visible = True
    End Sub
#End Region


End Class
