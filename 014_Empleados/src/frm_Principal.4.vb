Option Compare Text

Imports Utilidades
Imports System.Math
Imports System.Data.SqlClient
Imports Buscar
Imports Recuperar
Imports Avisos
Imports Comisiones


Partial Public Class frm_Principal
    Inherits Form

    ''' <summary>
    ''' Finds the first row whose text starts with TextoABuscar and makes it the selected or current
    ''' row. It returns False for an empty search text or an empty grid. With no Columna, every cell
    ''' of every row is checked. With Columna, only that named column is checked, and if Columna2 is
    ''' also given, that column must also start with TextoABuscar2. StartsWith is not affected by
    ''' Option Compare Text.
    ''' </summary>
    Function BuscarEnGrid(TextoABuscar As String, TextoABuscar2 As String, Columna As String, Columna2 As String, ByRef grid As DataGridView) As Boolean

        ' Used as the value written to Selected, so a match always becomes selected.
        Dim centrarEnFila = True

        If TextoABuscar = String.Empty Then Return False

        If grid.RowCount = 0 Then Return False
        ' Clears the old selection first, so a failed search leaves no row highlighted.
        grid.ClearSelection()
        If Columna = String.Empty Then
            ' A row shows up once for each matching cell, so it can appear more than once; only
            ' the first result is used.
            Dim v = From fila As DataGridViewRow In grid.Rows.Cast(Of DataGridViewRow)()
                    From celda As DataGridViewCell In fila.Cells
                    Where celda.Value IsNot Nothing AndAlso celda.Value.ToString().StartsWith(TextoABuscar)
                    Select fila

            If v.Any Then
                ' This branch selects the matching row but leaves the current cell where it was.
                grid.Rows(v.FirstOrDefault.Index).Selected = centrarEnFila
                Return True
            Else
                Return False
            End If
        Else

            Dim h As IEnumerable(Of DataGridViewRow)

            If Columna2 = String.Empty Then

                ' Cells(Columna) looks up the column by name, so a name missing from the grid
                ' throws ArgumentException.
                h = From fila As DataGridViewRow In grid.Rows.Cast(Of DataGridViewRow)()
                    Where fila.Cells(Columna).Value IsNot Nothing AndAlso fila.Cells(Columna).Value.ToString().StartsWith(TextoABuscar)
                    Select fila

            Else

                ' An empty TextoABuscar2 matches any non-null value, because StartsWith("") is
                ' True. For example, code "12" with surname "" matches the first row whose code
                ' begins with "12".
                h = From fila As DataGridViewRow In grid.Rows.Cast(Of DataGridViewRow)()
                        Where fila.Cells(Columna).Value IsNot Nothing AndAlso fila.Cells(Columna).Value.ToString().StartsWith(TextoABuscar) AndAlso
                              fila.Cells(Columna2).Value IsNot Nothing AndAlso fila.Cells(Columna2).Value.ToString().StartsWith(TextoABuscar2)
                        Select fila

            End If


            ' h is a lazy query, so Any and FirstOrDefault each walk the rows again.
            If h.Any Then
                grid.ClearSelection()
                ' Setting CurrentCell moves the selection to that row and scrolls it into view,
                ' which the Selected-only branch above does not do.
                grid.CurrentCell = grid_Empleados.Rows(h.FirstOrDefault.Index).Cells(COD_GRD_EMP)
                grid.Refresh()

                Return True
            Else
                Return False
            End If

        End If

    End Function

    Private Sub picFoto_Click(sender As Object, e As EventArgs) Handles picFoto.Click
        CargarImagen()
    End Sub

    ''' <summary>
    ''' Lets the user pick an image file, shows it in picFoto and keeps its path in picFoto.Tag.
    ''' </summary>
    Private Sub CargarImagen()
        Dim OFD As New OpenFileDialog
        OFD.Title = ""
        OFD.InitialDirectory = Application.StartupPath
        OFD.Filter = ""
        OFD.FilterIndex = 1
        OFD.RestoreDirectory = True

        If OFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim sFichero As String = OFD.FileName

            If sFichero.Length > 0 Then
                picFoto.Tag = sFichero
                picFoto.Load(sFichero)

                ' A new photo moves the form into edit mode only when it is in view mode with
                ' nothing pending; otherwise the mode stays as it is.
                If ModoConsulta Then
                    If SinCambiosPendientes Then
                        ModoCambios()
                    End If
                End If
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Writes the value 1 for the current employee to the local database, then reloads the grid
    ''' before MostrarEmpleado so the display shows the updated row.
    ''' </summary>
    Private Sub ActualizarEstadoEmpleado()
        Dim valores As String = "" & CStr(1) & SEPARADOR_LISTA
        conexionInformes.Update_BD_Local("", valores, BDLocal, ServidorLocal, "" & CStr(CodEmpleadoActual), True, CStr(0), "", "", EquipoLocal)
        cargarGridEmpleados()
        MostrarEmpleado()
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim resultado As String
        Dim ventana As New Buscar.Empleados
        resultado = ventana.Buscar(Usuario)

        ' An empty result means the search window returned nothing, so the current employee stays
        ' shown.
        If resultado <> "" Then

            ' The result is a list joined by SEPARADOR_LISTA; fields are read by grid column
            ' index, and a result with too few fields throws IndexOutOfRangeException.
            Dim TextoABuscar = Split(resultado, SEPARADOR_LISTA)(COD_GRD_EMP)
            Dim TextoABuscar2 = Split(resultado, SEPARADOR_LISTA)(APELLIDO_GRD_EMP)

            'REALIZAR BÚSQUEDA
            BuscarEnGrid(TextoABuscar, TextoABuscar2, CAMPO_CODIGO, CAMPO_NOMBRE, grid_Empleados)

            ' Runs whether or not BuscarEnGrid found a row, because its return value is ignored.
            MostrarEmpleado()

        End If
    End Sub

    ''' <summary>
    ''' Maps zoom levels 1 to 4 to the background color of the matching frame; any other value
    ''' returns the default Color.Empty.
    ''' </summary>
    Private Function ObtenerColorZoom(zoom As Object) As Color
        Dim colorFondo As Color

        Select Case zoom
            Case 4
                colorFondo = fr_Zoom4.BackColor
            Case 3
                colorFondo = fr_Zoom3.BackColor
            Case 2
                colorFondo = fr_Zoom2.BackColor
            Case 1
                colorFondo = fr_Zoom1.BackColor
        End Select

        Return colorFondo
    End Function


    ''' <summary>
    ''' Returns the next note number for a company: the stored maximum plus one, or 1 when the
    ''' maximum is NULL. For example, a maximum of 7 gives 8.
    ''' </summary>
    Function ObtenerNumObservacion(cod As String) As Long
        ' False converts to 0, so the function returns 0 when the query yields no row.
        Dim observación As Long = False

        Dim sql = "SELECT MAX(SIGUIENTE_OBSERVACIONES) AS NOTA FROM contadores where CONTADOR_NEMPRESA = " & cod
        Dim valor
        Dim dtr = conexionInformes.ConsultaBD_DataTableReader(sql)
        If dtr.Read Then

            valor = dtr!NOTA

            If IsDBNull(valor) Then
                observación = 1
            Else
                observación = valor + 1
            End If

        End If

        Return observación
    End Function

    Private Sub cmdRecuperar_Click(sender As Object, e As EventArgs) Handles cmdRecuperar.Click
        Dim tipoLicencia As String = CStr(ObtenerTipoLic())


        ' Only the VERSION_PROFESIONAL_Y_RED licence may recover employees; any other type only
        ' sees the notice form.
        If (tipoLicencia <> VERSION_PROFESIONAL_Y_RED) Then
            Dim f As New Avisos.frmModCaducado(Usuario, Apellido, NOMBRE_APLICACION, NUM_SERIE_LICENCIA, FECHA_REGISTRO)
            f.ShowDialog()
        Else

            Dim resultado As String
            Dim ventana As New Recuperar.Empleados
            resultado = ventana.Recuperar(Usuario)

            If resultado <> "" Then
                ' The grid is reloaded before the search so the recovered employee is in it.
                cargarGridEmpleados()
                Dim TextoABuscar = Split(resultado, SEPARADOR_LISTA)(COD_GRD_EMP)
                Dim TextoABuscar2 = Split(resultado, SEPARADOR_LISTA)(APELLIDO_GRD_EMP)

                BuscarEnGrid(TextoABuscar, TextoABuscar2, CAMPO_CODIGO, CAMPO_NOMBRE, grid_Empleados)
                MostrarEmpleado()
            End If


        End If

    End Sub

    Private Sub txtTlfMovil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTlfMovil.KeyPress
        Dim comprobacion As New Utilidades.Comprobaciones
        ' Each typed character is replaced by whatever textoSoloNumeros returns for it; the same
        ' filter is used by the fixed-line phone and postcode boxes.
        e.KeyChar = comprobacion.textoSoloNumeros(e.KeyChar)
    End Sub

    Private Sub txtTlfFijo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTlfFijo.KeyPress
        Dim comprobacion As New Utilidades.Comprobaciones
        e.KeyChar = comprobacion.textoSoloNumeros(e.KeyChar)
    End Sub

    Private Sub txtCP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCP.KeyPress
        Dim comprobacion As New Utilidades.Comprobaciones
        e.KeyChar = comprobacion.textoSoloNumeros(e.KeyChar)
    End Sub
    '****************************************************************************
    'NOMBRE:        BD_validarEmpleadoFM
    '
    'DESCRIPCION:   Esta función está para validar los datos de los empleados
    '               antes de pasarlo a la FM
    '****************************************************************************
    Private Function BD_validarEmpleadoFM() As Boolean

        ' Fields are checked in the order code, first name, surname, and only the first empty one
        ' is reported and focused. Text made only of spaces counts as empty after Trim.
        If Trim(txtcodigo.Text).Length > 0 Then
            If Trim(txtnombre.Text).Length > 0 Then
                If Trim(txtapellidos.Text).Length > 0 Then
                    Return True
                Else
                    MsgBox(ERR_APELLIDOS, MsgBoxStyle.Critical, MENSAJES)
                    txtapellidos.Focus()
                    Return False
                End If
            Else
                MsgBox(ERR_NOMBRE, MsgBoxStyle.Critical, MENSAJES)
                txtnombre.Focus()
                Return False
            End If
        Else
            MsgBox(COD_VACIO, MsgBoxStyle.Critical, MENSAJES)
            txtcodigo.Focus()
            Return False
        End If

    End Function

    Private Function ObtenerEmailEmpleado(codEmpleado As String) As String
        Dim emailEmp As String = ""
        ' The employee code is appended straight onto SELECT_EMAIL_EMPLEADO, and only the first
        ' row is read.
        Dim dtr2 = conexionInformes.ConsultaBD_DataTableReader(SELECT_EMAIL_EMPLEADO & codEmpleado)
        If dtr2.Read Then
            ' A NULL email or no row at all leaves the result as "".
            If Not IsDBNull(dtr2!email_empleado) Then emailEmp = CStr(dtr2!email_empleado)
        End If

        Return emailEmp
    End Function

    Private Sub lblEjemploColor_Click(sender As Object, e As EventArgs) Handles lblEjemploColor.Click, picColor.Click
        CambiarColorTintados()
        ' Marks user changes even if the color dialog was cancelled.
        CambiosUsuario = True
    End Sub


    Private Sub CambiarColorTintados()
        Dim CD As New ColorDialog

        Dim resultado As DialogResult

        resultado = CD.ShowDialog

        If resultado = Windows.Forms.DialogResult.OK Then
            Dim sColor As String
            ' The ARGB integer is kept as text; for example, opaque red gives -65536, stored as
            ' "-65536" in picColor.Tag.
            sColor = CD.Color.ToArgb

            If sColor.Length > 0 Then

                picColor.Tag = sColor
                picColor.BackColor = CD.Color

                lblEjemploColor.BackColor = CD.Color

                If ModoConsulta Then
                    If SinCambiosPendientes Then
                        ModoCambios()
                    End If
                End If
            End If
        Else
        End If
    End Sub

    Private Sub bt_botonSig_Click(sender As Object, e As EventArgs) Handles bt_botonSig.Click
        ' Val turns text that is not a number into 0, so such a label becomes "1"; the back button
        ' is shown once the position moves forward.
        lblPos.Text = Val(lblPos.Text) + 1
        bt_botonAnt.Visible = True
    End Sub


End Class
