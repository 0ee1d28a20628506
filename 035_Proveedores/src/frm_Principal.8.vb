Imports System.Data.OleDb
Imports Helpers

''' <summary>
''' The members the window calls: show the current supplier, save it, the SQL of
''' its lookups and its delete, and the language flags.
''' </summary>
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>Maintenance mode: while on, the window is not translated.</summary>
    Private Mantenimiento As Boolean = False
    ''' <summary>Whether the language timer keeps running after its next tick.</summary>
    Private activar_timer_idiomas As Boolean = False

    ''' <summary>The supplier's boxes and the Terceros columns they show and save.</summary>
    Private Function CamposProveedor() As Object(,)
        Return {{txtnombre, "Nombre"}, {txtNIF, "NIF"}, {txtDireccion, "Direccion"}, {txtCP, "CP"}, {txtPoblacion, "Poblacion"},
                {txtProvincia, "Provincia"}, {txtPais, "Pais"}, {txtTlfFijo, "Telefono"}, {txtTelefono2, "Telefono2"}, {txtFax, "Fax"},
                {txtEmail, "Email"}, {txtURL, "URL"}, {txtContacto, "Contacto"}, {txtFPago, "FormaPago"}, {txtBanco, "Banco"},
                {txtCuentaBancaria, "CuentaBancaria"}, {txtTransporte, "Transporte"}, {txtObservaciones, "Observaciones"},
                {txtImpuesto, "Impuesto"}, {txtRecEquiv, "RecEquiv"}, {cbDescuento, "Descuento"}, {txtPago, "DiasPago"},
                {cb_portes, "Portes"}, {picColor, "Color"}, {picFoto, "Foto"}}
    End Function

    ''' <summary>Shows the grid's current supplier in the boxes; an empty grid clears them.</summary>
    Private Sub MostrarEmpleado()
        Dim antes As Boolean = _cambiosPermitidos
        _cambiosPermitidos = False
        ClearFields()
        If grid_Proveedores.CurrentRow IsNot Nothing AndAlso TypeOf grid_Proveedores.CurrentRow.DataBoundItem Is DataRowView Then
            Dim fila As DataRow = CType(grid_Proveedores.CurrentRow.DataBoundItem, DataRowView).Row
            txtcodigo.Text = fila("CodigoCliente").ToString
            Dim campos = CamposProveedor()
            For i As Integer = 0 To campos.GetUpperBound(0)
                Dim valor As String = fila(campos(i, 1)).ToString
                If campos(i, 0) Is picColor Then
                    If valor <> "" Then picColor.BackColor = Color.FromArgb(CInt(valor)) : lblEjemploColor.BackColor = picColor.BackColor
                    picColor.Tag = valor
                ElseIf campos(i, 0) Is picFoto Then
                    If valor <> "" AndAlso IO.File.Exists(valor) Then picFoto.Load(valor)
                    picFoto.Tag = valor
                ElseIf valor <> "" Then
                    campos(i, 0).Text = valor
                End If
            Next
        End If
        _cambiosPermitidos = antes
    End Sub

    ''' <summary>Saves the supplier in the boxes: a new code is added, a known one is updated.</summary>
    Private Function guardar_datos() As Boolean
        If Not ValidarCamposObligatorios() Then Return False
        Dim campos = CamposProveedor()
        Dim nombres As New List(Of String)
        Using cmd As New OleDbCommand()
            cmd.Connection = _accessConnection
            For i As Integer = 0 To campos.GetUpperBound(0)
                nombres.Add(campos(i, 1))
                Dim valor As Object = campos(i, 0).Text
                If campos(i, 0) Is picColor Or campos(i, 0) Is picFoto Then valor = CStr(campos(i, 0).Tag)
                cmd.Parameters.AddWithValue("@" & campos(i, 1), valor)
            Next
            cmd.Parameters.AddWithValue("@CodigoCliente", CLng(txtcodigo.Text))
            Using existe As New OleDbCommand("SELECT COUNT(*) FROM Terceros WHERE Lg_Tipotercero = 3 AND CodigoCliente = ?", _accessConnection)
                existe.Parameters.AddWithValue("@CodigoCliente", CLng(txtcodigo.Text))
                If CInt(existe.ExecuteScalar()) > 0 Then
                    cmd.CommandText = "UPDATE Terceros SET " & String.Join(" = ?, ", nombres) & " = ? WHERE Lg_Tipotercero = 3 AND CodigoCliente = ?"
                Else
                    cmd.CommandText = "INSERT INTO Terceros (" & String.Join(", ", nombres) & ", CodigoCliente, Lg_Tipotercero) VALUES (" & New String("?"c, nombres.Count + 1).Replace("?", "?, ") & "3)"
                End If
            End Using
            cmd.ExecuteNonQuery()
        End Using
        Dim codigo As String = txtcodigo.Text
        cargarGridProveedores()
        BuscarEnGrid(codigo, "", "CodigoCliente", "", grid_Proveedores)
        Return True
    End Function

    ''' <summary>The query of one column of a supplier's rows in a table.</summary>
    Private Function generador_select(tabla As String, campo As String, cod As String) As String
        Return "SELECT " & campo & " FROM " & tabla & " WHERE Cod_prov = " & CLng(Val(cod))
    End Function

    ''' <summary>The field list Update_BD_Local writes to mark a supplier's row of a table deleted.</summary>
    Private Function Generador_Delete(tabla As String, codigo As Integer, campo As String) As String
        Return "[" & campo & "]=" & codigo & ", Status=0"
    End Function

    ''' <summary>The company's language, the one the window is written in.</summary>
    Private Function ObtenerIdiomaDef(con As OleDbConnection) As String
        Using cmd As New OleDbCommand("SELECT Idioma FROM IdiomaEmpresa", con)
            Return CStr(If(cmd.ExecuteScalar(), ""))
        End Using
    End Function

End Class
