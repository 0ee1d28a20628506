Imports System.Data.OleDb
Public Class frmProveedoresProducto
    ''' <summary>
    ''' Wraps the connection given to the constructor; the adapters use its _conexion directly,
    ''' while the link-table reads and writes go through its helper methods.
    ''' </summary>
    Private ReadOnly cnx As Utilidades.ConexionBD

    Private ReadOnly codigoProducto As Long
    Private ReadOnly codigoPrincipal As Long
    Private ReadOnly nombreProducto As String
    Private ReadOnly nombrePrincipal As String

    ''' <summary>
    ''' The product code, main supplier code and both names are fixed here and used by every query
    ''' and label the form builds afterwards.
    ''' </summary>
    Public Sub New(con As OleDb.OleDbConnection, codigo As Long, principal As Long, producto As String, proveedor As String)
        InitializeComponent()

        Me.cnx = New Utilidades.ConexionBD(con)

        Me.codigoProducto = codigo
        Me.codigoPrincipal = principal
        Me.nombreProducto = producto
        Me.nombrePrincipal = proveedor
    End Sub

    ''' <summary>
    ''' The combo of all suppliers is filled first, then the list of suppliers already linked to the
    ''' product.
    ''' </summary>
    Private Sub frmProveedoresProducto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblProducto.Text = Me.nombreProducto
        Me.lblPrincipal.Text = "Proveedor Principal: " & Me.nombrePrincipal

        Me.ConsultaProveedoresDisponibles()
        Me.ConsultaProveedoresComprados()
    End Sub

    ''' <summary>
    ''' Lists every supplier by name and clears the selection, so btnAnadir does nothing until the
    ''' user explicitly picks one.
    ''' </summary>
    Private Sub ConsultaProveedoresDisponibles()
        Dim dtb As New DataTable
        Dim dad As New OleDbDataAdapter("SELECT codigo, nombre FROM proveedores ORDER BY nombre", Me.cnx._conexion)

        Dim n As Integer = dad.Fill(dtb)

        Me.cboProveedorAdicional.DataSource = dtb
        Me.cboProveedorAdicional.DisplayMember = "nombre"
        Me.cboProveedorAdicional.ValueMember = "codigo"
        Me.cboProveedorAdicional.SelectedIndex = -1

        dad.Dispose()
    End Sub

    Private Sub ConsultaProveedoresComprados()
        ' Joins the product's link rows with a row for the main supplier given order 0, so ORDER
        ' BY orden puts it first. UNION also drops identical rows, and the LEFT JOIN keeps link
        ' rows whose supplier is missing, with an empty name.
        Dim sql As String = "SELECT proveedores_producto.orden, proveedores_codigo as codigo, proveedores.nombre " &
                            "FROM proveedores_producto LEFT JOIN proveedores ON proveedores_producto.proveedores_codigo = proveedores.codigo " &
                            "WHERE productos_codigo = " & Me.codigoProducto & " " &
                            "UNION " &
                            "SELECT 0, codigo, nombre FROM proveedores WHERE codigo = " & Me.codigoPrincipal & " " &
                            "ORDER BY orden"

        Dim dtb As New DataTable
        Dim dad As New OleDbDataAdapter(sql, Me.cnx._conexion)

        Dim n As Integer = dad.Fill(dtb)
        ' Builds the text the list shows from the order and name, e.g. orden 2 and nombre "ACME"
        ' give "2      ACME". The column is filled before the table is bound.
        Dim col As DataColumn = dtb.Columns.Add("etiqueta", GetType(String))
        For Each r As DataRow In dtb.Rows
            r("etiqueta") = r("orden").ToString & "      " & r("nombre").ToString
        Next

        Me.lstProveedores.DataSource = dtb
        Me.lstProveedores.DisplayMember = "etiqueta"
        Me.lstProveedores.ValueMember = "codigo"
        Me.lstProveedores.SelectedIndex = -1

        dad.Dispose()
    End Sub

    Private Sub btnAnadir_Click(sender As Object, e As EventArgs) Handles btnAnadir.Click
        ' No supplier chosen in the combo means there is nothing to add.
        If Me.cboProveedorAdicional.SelectedIndex < 0 Then Exit Sub

        Dim codigoAdicional As Long = CLng(Me.cboProveedorAdicional.SelectedValue)

        ' The main supplier only appears as the synthetic order-0 row, so it is refused here
        ' rather than stored as a link row.
        If codigoAdicional = Me.codigoPrincipal Then
            Dim r As DialogResult = MessageBox.Show("el proveedor seleccionado ya es el principal de este producto")
            Exit Sub
        Else
            Dim dtr As DataTableReader = Me.cnx.ConsultaBD_DataTableReader("SELECT COUNT(*) AS cantidad FROM proveedores_producto WHERE productos_codigo = " & Me.codigoProducto & " AND proveedores_codigo = " & codigoAdicional)

            ' If no row is read, the pair counts as not yet linked.
            Dim existe As Boolean = If(dtr.Read, CLng(dtr.Item("cantidad")) > 0, False)

            dtr.Close()

            If existe Then
                Dim r As DialogResult = MessageBox.Show("el proveedor seleccionado ya es un pdroveedor adicional del producto")
                Exit Sub
            Else
                dtr = Me.cnx.ConsultaBD_DataTableReader("SELECT MAX(orden) AS maximo FROM proveedores_producto WHERE productos_codigo = " & Me.codigoProducto)
                Dim orden As Long = 1
                ' MAX gives NULL when the product has no link rows, so the first one gets order 1.
                ' Otherwise a stored maximum of 3 gives 4.
                If dtr.Read AndAlso Not IsDBNull(dtr.Item("maximo")) Then orden = CLng(dtr.Item("maximo")) + 1
                dtr.Close()

                Dim sql As String = "INSERT INTO proveedores_producto (productos_codigo, proveedores_codigo, orden, preferido) VALUES ( " & Me.codigoProducto & ",  " & codigoAdicional & ",  " & orden & ", false)"

                ' A result of zero is treated as a failed insert. On success, the list is reloaded
                ' and the combo is cleared for the next choice.
                If Me.cnx.GrabacionBD(sql) = 0 Then
                    Dim r As DialogResult = MessageBox.Show("no se ha podido anaidir el proveedor")
                    Exit Sub
                Else
                    Me.ConsultaProveedoresComprados()
                    Me.cboProveedorAdicional.SelectedIndex = -1
                End If
            End If
        End If
    End Sub

    Private Sub btnQuitar_Click(sender As Object, e As EventArgs) Handles btnQuitar.Click
        ' Only a selected list row can be removed; its value is the supplier code.
        If Me.lstProveedores.SelectedIndex < 0 Then Exit Sub

        Dim codigoSeleccionado As Long = CLng(Me.lstProveedores.SelectedValue)

        ' The main supplier's row matches a link row only if one was stored for it, so removing it
        ' normally affects no rows and shows the message.
        If Me.cnx.GrabacionBD("DELETE FROM proveedores_producto WHERE productos_codigo = " & Me.codigoProducto & " AND proveedores_codigo = " & codigoSeleccionado) < 1 Then
            Dim r As DialogResult = MessageBox.Show("no se ha podio borrar el proveedor de la lista de asociados al producto")
            Exit Sub
        Else
            ' Closes the gap left by the deletion before reloading, e.g. orders 1, 2, 3 with 2
            ' removed become 1, 2.
            Me.RecolocaProveedoresProducto()

            Me.ConsultaProveedoresComprados()
        End If
    End Sub

    ''' <summary>
    ''' Reads the product's link rows in their current order and rewrites their orders as 1 to n.
    ''' The results of the individual updates are not checked.
    ''' </summary>
    Private Sub RecolocaProveedoresProducto()
        Dim dtr As DataTableReader = Me.cnx.ConsultaBD_DataTableReader("SELECT proveedores_codigo FROM proveedores_producto WHERE productos_codigo = " & Me.codigoProducto & " ORDER BY orden")

        Dim lista As New Generic.List(Of Long)

        While dtr.Read
            lista.Add(CLng(dtr.Item("proveedores_codigo")))
        End While
        dtr.Close()

        For i As Integer = 0 To lista.Count - 1 Step 1
            Me.cnx.GrabacionBD("UPDATE proveedores_producto SET orden = " & i + 1 & " WHERE productos_codigo = " & Me.codigoProducto & " AND proveedores_codigo = " & lista(i))
        Next
    End Sub

    Private Sub btnSubir_Click(sender As Object, e As EventArgs) Handles btnSubir.Click
        ' Minus one moves the selected supplier towards the top of the list.
        Me.CambiaOrdenProveedoresProducto(-1)
    End Sub

    Private Sub btnBajar_Click(sender As Object, e As EventArgs) Handles btnBajar.Click
        ' Plus one moves the selected supplier towards the bottom of the list.
        Me.CambiaOrdenProveedoresProducto(1)
    End Sub

    ''' <summary>
    ''' Swaps the stored orders of the selected row and its neighbour at the given offset, then
    ''' reloads the list and keeps the moved supplier selected.
    ''' </summary>
    Private Sub CambiaOrdenProveedoresProducto(índice As Integer)
        Dim d1 As Integer = Me.lstProveedores.SelectedIndex
        Dim d2 As Integer = d1 + índice
        ' Stops when nothing is selected or the neighbour would fall outside the list, e.g. moving
        ' the first item up.
        If d1 < 0 OrElse Not d2 >= 0 OrElse Not d2 < Me.lstProveedores.Items.Count Then Exit Sub

        Dim d As DataRowView = Me.lstProveedores.Items(d1)
        Dim e As DataRowView = Me.lstProveedores.Items(d2)

        ' The orders and codes come from the bound rows, so they reflect the last reload of the
        ' list.
        Dim o1 As Long = CLng(d.Item("orden"))
        Dim o2 As Long = CLng(e.Item("orden"))

        Dim k1 As Long = CLng(d.Item("codigo"))
        Dim k2 As Long = CLng(e.Item("codigo"))

        ' If this first update fails, nothing has changed yet, so only the message is needed.
        If Me.cnx.GrabacionBD("UPDATE proveedores_producto SET orden = " & o2 & " WHERE productos_codigo = " & Me.codigoProducto & " AND proveedores_codigo = " & k1) < 1 Then
            Dim r As DialogResult = MessageBox.Show("no se ha podido modificar el orden del proveedor seleccionado")
            Exit Sub
        ElseIf Me.cnx.GrabacionBD("UPDATE proveedores_producto SET orden = " & o1 & " WHERE productos_codigo = " & Me.codigoProducto & " AND proveedores_codigo = " & k2) < 1 Then
            ' The other row has no link row (the main supplier): the selected one gets its order back.
            Using cmd As New OleDbCommand("UPDATE proveedores_producto SET orden = ? WHERE productos_codigo = ? AND proveedores_codigo = ?", Me.cnx._conexion)
                ' OleDb binds parameters by position, so they are added in the order of the
                ' question marks. For example, moving order 1 up onto the main supplier (order 0)
                ' first sets it to 0; the second update then fails, and this puts back 1.
                cmd.Parameters.AddWithValue("?", o1)
                cmd.Parameters.AddWithValue("?", Me.codigoProducto)
                cmd.Parameters.AddWithValue("?", k1)
                cmd.ExecuteNonQuery()
            End Using
            Dim r As DialogResult = MessageBox.Show("no se ha podido modificar el orden del proveedor seleccionado")
            Exit Sub
        Else
            ' Reselecting d2 keeps the moved supplier selected, so repeated clicks keep moving the
            ' same item.
            Me.ConsultaProveedoresComprados()
            Me.lstProveedores.SelectedIndex = d2
        End If
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
