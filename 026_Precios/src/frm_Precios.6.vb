' Raises product prices after the accept button is clicked, unless the license is expired. If
' ObtenerTipoLic returns lic_cad, a modal warning is shown and the form closes. Otherwise the user
' must answer Yes to two prompts before Ejecutar_aumento runs. Ejecutar_aumento reads products,
' raises each cost and price by a percentage, and writes each row back through Update_BD_Local.
' _labelText is shared state: it picks the prompt wording, whether the supplier filter can apply,
' and whether PV2 is written.
Imports System.Data.OleDb
Imports Utilidades
Imports Avisos
Imports Helpers

Partial Public Class frm_Precios
    Inherits System.Windows.Forms.Form

#Region " Variables "
#End Region

#Region " Funciones del formulario "

    Private Sub CheckLicenseOnLoad(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim Utilidades As New Utilidades1(_database, _diskName, _licenseHash, _databaseName, Application.StartupPath)

        'Rescatamos la licencia
        Dim T_lic As Integer = Utilidades.ObtenerTipoLic()

        'Comprobar licencia
        If (T_lic = lic_cad) Then
            'Avisar mod. caducado
            Dim modCaducado As New frmModCaducado(_dbConnection, _diskName, _licenseHash, _resizer, _dataSourcePath)
            modCaducado.ShowDialog()

            ' Storing FormHolder.Value in _instance before closing is the same exit step that ends
            ' Ejecutar_aumento.
            _instance = FormHolder.Value
            Me.Close()
        Else
            ' The "= True" and "= False" checks only test whether _labelText differs from "SIN
            ' IVA". The ElseIf covers every remaining case, so one of the two prompt pairs always
            ' runs.
            If ((_labelText <> "SIN IVA") = True) Then
                If (MsgBox("¿DESEA AUMENTAR EN " & txtMargen.Text & " EL PRECIO DE COMPRA DEL PRODUCTO " & _labelText & "?", MsgBoxStyle.YesNo, "AVISO") = vbYes) Then
                    If (MsgBox("¿ESTA SEGURO DEL AUMENTO DE PRECIOS?", MsgBoxStyle.YesNo, "AVISO") = vbYes) Then
                        Ejecutar_aumento()
                    End If
                End If
            ElseIf ((_labelText <> "SIN IVA") = False) Then
                If (MsgBox("¿DESEA AUMENTAR EN " & txtMargen.Text & " EL PRECIO DE COMPRA DE TODOS LOS PRODUCTOS?", MsgBoxStyle.YesNo, "AVISO") = vbYes) Then
                    If (MsgBox("¿ESTA SEGURO DEL AUMENTO DE PRECIOS?", MsgBoxStyle.YesNo, "AVISO") = vbYes) Then
                        Ejecutar_aumento()
                    End If
                End If
            End If
        End If
    End Sub

    Sub Ejecutar_aumento()
        Dim strItem As String

        Dim coste_life As String = ""
        ' An empty box becomes "0". IIf returns Object, which is converted to Double using the
        ' current culture, so text that is not a number throws here before any row is updated.
        Dim coste As Double = IIf(txtCoste.Text = "", "0", txtCoste.Text)
        Dim margen_coste As Double = coste / 100
        Dim pvp As Double = IIf(txtPrecio.Text = "", "0", txtPrecio.Text)
        ' margen_precio is the txtPrecio percentage as a fraction and applies to PRECIO and PV2.
        ' margen, from txtMargen, applies only to the cost column. For example, 5 in txtPrecio
        ' turns a PRECIO of 40 into 42.
        Dim margen_precio As Double = pvp / 100
        Dim mg As Double = IIf(txtMargen.Text = "", "0", txtMargen.Text)
        Dim margen As Double = mg / 100

        ' The same column name is used both to read the cost and to build the update list. Values
        ' of Sistema not listed here leave coste_life empty.
        Select Case Sistema
            Case sistemas.life10, sistemas.life11
                coste_life = "COSTE"
            Case sistemas.winewin
                coste_life = "COMPRA"
        End Select
        strItem = ("SELECT REFERENCIA, " & coste_life & ", PRECIO FROM PRODUCTOS")
        If _labelText <> "SIN IVA" Then
            If optXProv.Checked Then
                ' The supplier code comes from lblProv.Tag, with single quotes doubled so the
                ' value stays inside the SQL literal.
                strItem = strItem & (" WHERE CODPROV='" & Replace(Convert.ToString(lblProv.Tag), "'", "''") & "'")
            End If
        End If

        Dim dr As DataTableReader = _database.ConsultaBD_DataTableReader(strItem)

        ' Each row read makes its own Update_BD_Local call. The fifth argument is a string ending
        ' with that row's REFERENCIA.
        While dr.Read
            If optSinRedondeo.Checked Then
                ' Example: a cost of 20 with 10 in txtMargen gives 22, kept unrounded.
                Dim xCoste As Double = dr(coste_life) + (dr(coste_life) * margen)
                Dim xPrecio As Double = dr("PRECIO") + (dr("PRECIO") * margen_precio)

                Dim sql As String = ""
                ' The list is "campo=valor, " as App's Update_BD_Local reads it, for the PRODUCTOS table; the numbers go
                ' in the current culture's format, which App turns into SQL numbers.
                sql = (coste_life & "=" & xCoste & ", PRECIO=" & xPrecio & ", ")

                If _labelText <> "SIN IVA" Then
                    'El P.V. si tiene IVA incluido no cambia al modificar el aumento de precio de coste (NO FUNCIONA CON IVA)
                    Dim PVP2 As Double = dr("PRECIO") + (dr("PRECIO") * margen_precio)
                    sql = sql & ("PV2=" & PVP2 & ", ")
                End If
                _database.Update_BD_Local("PRODUCTOS", sql, _pendingMessage, _flagEnabled, StringResourceReader.ReadString(4396) & dr("REFERENCIA"), EmbeddedDataReader.ReadInt32(1076) <> 0, "", "", "", CLng(EmbeddedDataReader.ReadInt32(1080)))
            Else
                ' Math.Round to 2 decimals uses round-half-to-even by default, so 22.125 becomes
                ' 22.12.
                Dim xCoste As Double = Math.Round(dr(coste_life) + (dr(coste_life) * margen), 2)
                Dim xPrecio As Double = Math.Round(dr("PRECIO") + (dr("PRECIO") * margen_precio), 2)

                Dim sql As String = ""
                sql = (coste_life & "=" & xCoste & ", PRECIO=" & xPrecio & ", ")

                If _labelText <> "SIN IVA" Then
                    'El P.V. si tiene IVA incluido no cambia al modificar el aumento de precio de coste (NO FUNCIONA CON IVA)
                    Dim PVP2 As Double = Math.Round(dr("PRECIO") + (dr("PRECIO") * margen_precio), 2)
                    ' PV2 gets the same figure as PRECIO. It is added only when _labelText is not
                    ' "SIN IVA".
                    sql = sql & ("PV2=" & PVP2 & ", ")
                End If
                _database.Update_BD_Local("PRODUCTOS", sql, _pendingMessage, _flagEnabled, StringResourceReader.ReadString(4396) & dr("REFERENCIA"), EmbeddedDataReader.ReadInt32(1076) <> 0, "", "", "", CLng(EmbeddedDataReader.ReadInt32(1080)))
            End If
        End While

        ' The form closes only after every selected row has been processed.
        _instance = FormHolder.Value
        Me.Close()
    End Sub

#End Region

End Class
