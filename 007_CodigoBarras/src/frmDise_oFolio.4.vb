' Saves the label layout edited on this form into the ETIQUETAS_QUAROVIA table, either as a new
' row or as an update to an existing one, depending on _designState. The insert path numbers the
' row as MAX(Codigo)+1, loads the table into a DataTable and writes the new row through an
' OleDbDataAdapter. The modify path builds a text list of column=value pairs and passes it to
' _conexionBd.Update_BD_Local. Both paths turn toggles and check boxes into "SI"/"NO" text and
' read the size boxes with Val. Afterwards the buttons are reset, DialogResult is set to OK and
' the form closes.
Imports Newtonsoft.Json
Imports System.Data.OleDb
Imports System.Data.Odbc
Partial Public Class frmDiseñoFolio
    Inherits System.Windows.Forms.Form

    Private Sub SaveLabelDesign()
        ' The flag variables are filled only on the modify path, and condicion is built from them
        ' there; the insert path writes its flags straight into the new row.
        Dim condicion, titulo_negrita, titulo_centrado, talla_negrita, talla_centrado, color_negrita, color_centrado, pvp_negrita, pvp_centrado, codigo_negrita, codigo_centrado As String
        condicion = ""
        Dim consulta As String = "SELECT MAX(Codigo) AS id_seguimiento FROM ETIQUETAS_QUAROVIA"
        ' The next code is found by reading the current highest Codigo. It is computed before the
        ' branch, and the insert path uses it as the new row's key.
        Dim dt As DataTableReader = _conexionBd.ConsultaBD_DataTableReader(consulta)
        Dim maxid As Integer
        If dt.Read Then
            ' A table with no rows still returns one row whose MAX is DBNull, so 0 is used and the
            ' first label gets code 1. IIf evaluates both branches, but reading a DBNull into an
            ' Object does not throw.
            maxid = IIf(IsDBNull(dt("id_seguimiento")), 0, dt("id_seguimiento"))
        Else
            maxid = 0
        End If

        Dim numero_etiqueta As String
        ' The Integer sum becomes text through implicit conversion; for example, a maximum of 41
        ' gives "42".
        numero_etiqueta = maxid + 1

        ' Any value other than "insertar" or "modificar" skips both branches but still runs the
        ' closing steps at the end.
        If _designState = "insertar" Then

            Dim DataTable As DataTable
            Dim OleDbDataAdapter1 As OleDbDataAdapter
            Dim OleDbCmmandBuilder1 As OleDbCommandBuilder
            Dim NewRowT As DataRow
            Dim Actualizar As Integer
            DataTable = New DataTable()
            ' SELECT * brings every column into the DataTable, so NewRow has the full schema and
            ' the command builder can derive the INSERT from it.
            OleDbDataAdapter1 = New OleDbDataAdapter("SELECT * FROM ETIQUETAS_QUAROVIA", _conexionBd._conexion)
            OleDbCmmandBuilder1 = New OleDbCommandBuilder(OleDbDataAdapter1)
            ' Passing True makes the generated INSERT name its parameters after the columns rather
            ' than using positional markers.
            OleDbDataAdapter1.InsertCommand = OleDbCmmandBuilder1.GetInsertCommand(True)
            OleDbDataAdapter1.Fill(DataTable)
            NewRowT = DataTable.NewRow
            NewRowT("Codigo") = numero_etiqueta
            ' The name is checked only after the table has been filled. On an empty name
            ' everything is disposed and Exit Sub skips the closing steps, so the form stays open
            ' for the user to fix the name.
            If txt_nombreetiqueta.Text = "" Then
                MsgBox("NO PUEDE HABER UNA etiqueta VACIO, POR FAVOR INDIQUE UN NOMBRE", Microsoft.VisualBasic.MsgBoxStyle.OkOnly)
                DataTable.Dispose()
                OleDbCmmandBuilder1.Dispose()
                OleDbDataAdapter1.Dispose()
                Exit Sub
            Else
                NewRowT("NOMBRE") = IIf(IsDBNull(txt_nombreetiqueta.Text), "", txt_nombreetiqueta.Text)
            End If
            ' Each flag is stored as the text "SI" or "NO", never as a boolean.
            ' Each line's show and bold flags go to its _NEGRITA and _CENTRADO columns, as the modify path
            ' writes them; the centring boxes keep the REFMADRE, DESCRIPCION and TECLADO columns left over.
            If bt_on_nombre.Valor = "True" Then
                NewRowT("TITULO_NEGRITA") = "SI"
            Else
                NewRowT("TITULO_NEGRITA") = "NO"
            End If
            If check_nombre_neg.Checked = True Then
                NewRowT("TITULO_CENTRADO") = "SI"
            Else
                NewRowT("TITULO_CENTRADO") = "NO"
            End If
            If check_nombre_cen.Checked = True Then
                NewRowT("REFMADRE_CENTRADO") = "SI"
            Else
                NewRowT("REFMADRE_CENTRADO") = "NO"
            End If

            If bt_on_talla.Valor Then
                NewRowT("TALLA_NEGRITA") = "SI"
            Else
                NewRowT("TALLA_NEGRITA") = "NO"
            End If

            If check_talla_neg.Checked = True Then
                NewRowT("TALLA_CENTRADO") = "SI"
            Else
                NewRowT("TALLA_CENTRADO") = "NO"
            End If
            If check_talla_cen.Checked = True Then
                NewRowT("DESCRIPCION_NEGRITA") = "SI"
            Else
                NewRowT("DESCRIPCION_NEGRITA") = "NO"
            End If
            If bt_on_color.Valor Then
                NewRowT("COLOR_NEGRITA") = "SI"
            Else
                NewRowT("COLOR_NEGRITA") = "NO"
            End If

            If check_color_neg.Checked = True Then
                NewRowT("COLOR_CENTRADO") = "SI"
            Else
                NewRowT("COLOR_CENTRADO") = "NO"
            End If
            If check_color_cen.Checked = True Then
                NewRowT("REFMADRE_NEGRITA") = "SI"
            Else
                NewRowT("REFMADRE_NEGRITA") = "NO"
            End If


            If bt_on_pvp.Valor Then
                NewRowT("PVP_NEGRITA") = "SI"
            Else
                NewRowT("PVP_NEGRITA") = "NO"
            End If


            If check_pvp_neg.Checked = True Then
                NewRowT("PVP_CENTRADO") = "SI"
            Else
                NewRowT("PVP_CENTRADO") = "NO"
            End If
            If check_pvp_cen.Checked = True Then
                NewRowT("DESCRIPCION_CENTRADO") = "SI"
            Else
                NewRowT("DESCRIPCION_CENTRADO") = "NO"
            End If
            If bt_on_codigobarras.Valor Then
                NewRowT("CODIGOBARRAS_NEGRITA") = "SI"
            Else
                NewRowT("CODIGOBARRAS_NEGRITA") = "NO"
            End If

            If check_codigo_neg.Checked = True Then
                NewRowT("CODIGOBARRAS_CENTRADO") = "SI"
            Else
                NewRowT("CODIGOBARRAS_CENTRADO") = "NO"
            End If
            If check_codigo_cen.Checked = True Then
                NewRowT("TECLADO_BARRAS") = "SI"
            Else
                NewRowT("TECLADO_BARRAS") = "NO"
            End If
            ' Val returns a Double, so the row receives the parsed number; an empty box or text
            ' that does not start with a number gives 0. The same holds for every size and margin
            ' column below.
            NewRowT("MARGEN_SUPERIOR") = IIf(IsDBNull(Val(txt_a.Text)), "NO", Val(txt_a.Text))
            NewRowT("MARGEN_INFERIOR") = IIf(IsDBNull(Val(txt_b.Text)), "NO", Val(txt_b.Text))
            NewRowT("MARGEN_IZQUIERDA") = IIf(IsDBNull(Val(txt_c.Text)), "NO", Val(txt_c.Text))
            NewRowT("MARGEN_DERECHA") = IIf(IsDBNull(Val(txt_d.Text)), "NO", Val(txt_d.Text))
            NewRowT("MARGEN_ENTREEVENTOS") = IIf(IsDBNull(Val(txt_e.Text)), "NO", Val(txt_e.Text))
            NewRowT("MARGEN_ENTREALLER") = IIf(IsDBNull(Val(txt_f.Text)), "NO", Val(txt_f.Text))
            NewRowT("FILAS") = IIf(IsDBNull(Val(txt_etiqxfila.Text)), "SI", Val(txt_etiqxfila.Text))
            NewRowT("COLUMNAS") = IIf(IsDBNull(Val(txt_etixcol.Text)), "MATRIZ", Val(txt_etixcol.Text))
            NewRowT("ALTO_ETIQUETA") = IIf(IsDBNull(Val(txt_altoetiqueta.Text)), "BASICO", Val(txt_altoetiqueta.Text))
            NewRowT("ANCHO_ETIQUETA") = IIf(IsDBNull(Val(txt_anchoetiqueta.Text)), "SEMIAUTOMATICO", Val(txt_anchoetiqueta.Text))
            NewRowT("ALTO_PAPEL") = IIf(IsDBNull(Val(txt_altopapel.Text)), "BASICO", Val(txt_altopapel.Text))
            NewRowT("ANCHO_PAPEL") = IIf(IsDBNull(Val(txt_anchopapel.Text)), "SEMIAUTOMATICO", Val(txt_anchopapel.Text))
            ' UNIDADES holds the printer name chosen on the form, not a number.
            NewRowT("UNIDADES") = IIf(IsDBNull(_printerName), "", _printerName)

            ' The creation date is stored as text in the short date format of the current culture.
            NewRowT("FECHA_CREACION") = Today.ToShortDateString
            ' New designs start with ACTIVO set to "NO" and a fixed PESO of "200"; the modify path
            ' changes neither value.
            NewRowT("ACTIVO") = "NO"
            NewRowT("PESO") = "200"

            DataTable.Rows.Add(NewRowT)
            ' Update sends only rows in the Added state, so just the new row is inserted;
            ' Actualizar receives the count of affected rows.
            Actualizar = OleDbDataAdapter1.Update(DataTable)
            DataTable.Dispose()
            OleDbCmmandBuilder1.Dispose()
            OleDbDataAdapter1.Dispose()
            ' This call runs only after the adapter, builder and table have been disposed.
            _conexionBd.GrabacionBD("ldsjkfkjdsfsdfsdklfj")
            cmdGuardarDiseño.Visible = False
        ElseIf _designState = "modificar" Then

            ' The modify path tests the same controls as the insert path, but it stores them in
            ' the local flag variables and leaves the REFMADRE, DESCRIPCION and TECLADO columns
            ' untouched.
            If bt_on_nombre.Valor = "True" Then
                titulo_negrita = "SI"
            Else
                titulo_negrita = "NO"
            End If
            If check_nombre_neg.Checked = True Then
                titulo_centrado = "SI"
            Else
                titulo_centrado = "NO"
            End If
            If bt_on_talla.Valor Then
                talla_negrita = "SI"
            Else
                talla_negrita = "NO"
            End If

            If check_talla_neg.Checked = True Then
                talla_centrado = "SI"
            Else
                talla_centrado = "NO"
            End If
            If bt_on_color.Valor Then
                color_negrita = "SI"
            Else
                color_negrita = "NO"
            End If

            If check_color_neg.Checked = True Then
                color_centrado = "SI"
            Else
                color_centrado = "NO"
            End If
            If bt_on_pvp.Valor Then
                pvp_negrita = "SI"
            Else
                pvp_negrita = "NO"
            End If
            If check_pvp_neg.Checked = True Then
                pvp_centrado = "SI"
            Else
                pvp_centrado = "NO"
            End If


            If bt_on_codigobarras.Valor Then
                codigo_negrita = "SI"
            Else
                codigo_negrita = "NO"
            End If
            If check_codigo_neg.Checked = True Then
                codigo_centrado = "SI"
            Else
                codigo_centrado = "NO"
            End If

            ' Each box is read with Val, as the insert path does, and rounded to an Integer before
            ' any SQL is built: an empty box or non-numeric text gives 0, and "12.5" gives 12.
            Dim papel_alto As Integer = Val(txt_altopapel.Text)
            Dim papel_ancho As Integer = Val(txt_anchopapel.Text)
            Dim columnas As Integer = Val(txt_etixcol.Text)
            Dim filas As Integer = Val(txt_etiqxfila.Text)
            Dim etiq_alto As Integer = Val(txt_altoetiqueta.Text)
            Dim etiq_ancho As Integer = Val(txt_anchoetiqueta.Text)
            Dim margen_superior As Integer = Val(txt_a.Text)
            Dim margen_inferior As Integer = Val(txt_b.Text)
            Dim margen_iz As Integer = Val(txt_c.Text)
            Dim margen_de As Integer = Val(txt_d.Text)
            Dim margen_eventos As Integer = Val(txt_e.Text)
            Dim marge_allers As Integer = Val(txt_f.Text)

            ' Single quotes in the name are doubled so the text stays one SQL literal; for
            ' example, Kid's becomes 'Kid''s'. The numeric columns that follow are written
            ' unquoted as Integer text.
            condicion = "NOMBRE='" & Replace(txt_nombreetiqueta.Text, "'", "''") & "'"
            condicion = condicion & ",TITULO_NEGRITA='" & titulo_negrita & "'"
            condicion = condicion & ",TITULO_CENTRADO='" & titulo_centrado & "'"
            condicion = condicion & ",TALLA_NEGRITA='" & talla_negrita & "'"
            condicion = condicion & ",TALLA_CENTRADO='" & talla_centrado & "'"
            condicion = condicion & ",COLOR_NEGRITA='" & color_negrita & "'"
            condicion = condicion & ",COLOR_CENTRADO='" & color_centrado & "'"
            condicion = condicion & ",PVP_NEGRITA='" & pvp_negrita & "'"
            condicion = condicion & ",PVP_CENTRADO='" & pvp_centrado & "'"
            condicion = condicion & ",CODIGOBARRAS_NEGRITA='" & codigo_negrita & "'"
            condicion = condicion & ",CODIGOBARRAS_CENTRADO='" & codigo_centrado & "'"
            condicion = condicion & ",MARGEN_SUPERIOR=" & margen_superior & ""
            condicion = condicion & ",MARGEN_INFERIOR=" & margen_inferior & ""
            condicion = condicion & ",MARGEN_IZQUIERDA=" & margen_iz & ""
            condicion = condicion & ",MARGEN_DERECHA=" & margen_de & ""
            condicion = condicion & ",MARGEN_ENTREEVENTOS=" & margen_eventos & ""
            condicion = condicion & ",MARGEN_ENTREALLER=" & marge_allers & ""
            condicion = condicion & ",FILAS=" & filas & ""
            condicion = condicion & ",COLUMNAS=" & columnas & ""
            condicion = condicion & ",ALTO_ETIQUETA=" & etiq_alto & ""
            condicion = condicion & ",ANCHO_ETIQUETA=" & etiq_ancho & ""
            condicion = condicion & ",ALTO_PAPEL=" & papel_alto & ""
            condicion = condicion & ",ANCHO_PAPEL=" & papel_ancho & ""
            ' The printer name is escaped in the same way as the name, because it is also written
            ' inside quotes.
            condicion = condicion & ",UNIDADES='" & Replace(_printerName, "'", "''") & "'"
            ' The SET text goes to Update_BD_Local. The condition text ends with the number Val
            ' reads from lb_codigoetiqueta, which gives 0 if the label is empty or not numeric.
            _conexionBd.Update_BD_Local("ETIQUETAS_QUAROVIA", condicion, "", False, "BASICO='ACTIVO'" & Val(lb_codigoetiqueta.Text) & "", False, "", "", "", -1L)
        End If
        ' These lines run after either path, so after a save the modify button is offered again
        ' and the save button stays hidden.
        cmdGuardarDiseño.Visible = False
        cmd_modificar.Visible = True
        ' Clearing _defaultInstance before Close means any code that reads that field no longer
        ' reaches this closing instance.
        _defaultInstance = Nothing
        ' Setting OK lets a caller that opened the form with ShowDialog tell a completed save
        ' apart from a cancelled one.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' The name box is emptied before closing, so nothing typed here carries over if the same
        ' instance is shown again.
        txt_nombreetiqueta.Text = ""
        Me.Close()
    End Sub


End Class
