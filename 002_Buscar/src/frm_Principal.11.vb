' Code for the search form, which focuses an input box chosen by the current table name, recolours
' text boxes and the brand combo box as they gain or lose focus, filters price keystrokes, and can
' close the form to report a chosen table back to its caller. The form also opens an Access
' database through a file dialog and keeps that connection in conectarDoble. CargarIdioma reads
' the interface language through this connection, so the connection must be set before it is
' called. obtenerNombreBD derives an upper-case database name from any connection passed to it.
Imports Utilidades

Partial Public Class frm_Principal
    Inherits Form

    ''' <summary>
    ''' Holds the text box that most recently got focus; the GotFocus handlers set it and colour it
    ''' through this field.
    ''' </summary>
    Dim objetoActivo As TextBox
    Private nombre_BD As String
    Private nombreBDBuscar As String
    Private conectarDoble As OleDb.OleDbConnection
    Private _c As Colorear
    Private lengua As String
    Private mid As Idiomas

    Private Sub frm_Principal_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Picks the initial input box from the table being searched; a name not listed here leaves
        ' focus where it is.
        Select Case nombreBDBuscar
            Case "Empleados"
                txtNombre.Focus()
            Case "Empresas"
                txtNomEmp.Focus()
            Case "Proveedores"
                txtNomProv.Focus()
            Case "Productos"
                txtNomProd.Focus()
            Case "Servicios"
                txtNomServ.Focus()
            Case "PackServicios"
                txtNomPackS.Focus()
            Case "SolicitudProductoAgencia"
                txtNomSPA.Focus()
            Case "Marcas"
                txtNomProv.Focus()
            Case "Tallas"
                txtNomMarca.Focus()
            Case "Composiciones"
                txtNomArreglo.Focus()
            Case "Precios"
                txtNombreTalla.Focus()
            Case "PreciosTextiles"
                txtColoresTextil.Focus()
            Case "Colecciones"
                txtNomProd.Focus()
            Case "PreciosSet"
                txtNomProd.Focus()
            Case "Opciones"
                txtNomProd.Focus()
            Case "PLantillas_Movimientos"
                txtNomSeccion.Focus()
            Case "FormasPago"
                txtNomFormaPago.Focus()
            Case "Temporadas"
                txtNomTemporada.Focus()
            Case "Autores"
                txtNomAutor.Focus()
            Case "Editoriales"
                txtNomEditorial.Focus()
            Case "Generos"
                txtNomGenero.Focus()
            Case "Lenguas"
                txtNomLengua.Focus()
            Case "Razas_Animales"
                txtNomRaza.Focus()
        End Select
    End Sub

    Private Sub txtGotFocus1(sender As Object, e As EventArgs)
        ' The sender must be a TextBox, because assigning it to objetoActivo converts it to that
        ' type.
        objetoActivo = sender
        objetoActivo.BackColor = _c.ObtenerColor_Foco()
    End Sub

    Private Sub txtLostFocus1(sender As Object, e As EventArgs)
        ' Only the background colour is restored; objetoActivo keeps pointing at this box until
        ' another box gets focus.
        Dim txt As TextBox = sender
        txt.BackColor = _c.ObtenercolorTextBox()
    End Sub

    Private Sub txtGotFocus2(sender As Object, e As EventArgs)
        objetoActivo = sender
        objetoActivo.BackColor = _c.ObtenerColor_Foco()
    End Sub

    Private Sub txtLostFocus2(sender As Object, e As EventArgs)
        Dim txt As TextBox = sender
        txt.BackColor = _c.ObtenercolorTextBox()
    End Sub

    Private Sub txtGotFocus3(sender As Object, e As EventArgs)
        objetoActivo = sender
        objetoActivo.BackColor = _c.ObtenerColor_Foco()
    End Sub

    Private Sub txtLostFocus3(sender As Object, e As EventArgs)
        Dim txt As TextBox = sender
        txt.BackColor = _c.ObtenercolorTextBox()
    End Sub

    Private Sub txtGotFocus4(sender As Object, e As EventArgs)
        objetoActivo = sender
        objetoActivo.BackColor = _c.ObtenerColor_Foco()
    End Sub

    Private Sub txtLostFocus4(sender As Object, e As EventArgs)
        Dim txt As TextBox = sender
        txt.BackColor = _c.ObtenercolorTextBox()
    End Sub

    Private Sub EventoVacio(sender As Object, e As EventArgs)

    End Sub

    Private Sub grid_resultado_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_resultado.CellContentClick

    End Sub

    Private Sub txtLibros_GotFocus(sender As Object, e As EventArgs) Handles _
            txtApeAutor.GotFocus, txtNomAutor.GotFocus, txtNomLengua.GotFocus,
            txtNomGenero.GotFocus, txtNomEditorial.GotFocus, txtIsbn.GotFocus

        ' These handlers serve the book-related boxes and follow the same focus colouring as the
        ' numbered handlers above.
        objetoActivo = sender
        objetoActivo.BackColor = _c.ObtenerColor_Foco()
    End Sub

    Private Sub txtLibros_LostFocus(sender As Object, e As EventArgs) Handles _
            txtApeAutor.LostFocus, txtNomAutor.LostFocus, txtNomLengua.LostFocus,
            txtNomGenero.LostFocus, txtNomEditorial.LostFocus, txtIsbn.LostFocus

        Dim txt As TextBox = sender
        txt.BackColor = _c.ObtenercolorTextBox()
    End Sub

    Private Sub cmdNuevoCliente_Click(sender As Object, e As EventArgs) Handles cmdNuevoCliente.Click

        ' Setting nombre_BD before DialogResult lets the caller treat the OK result as a request
        ' for the Solicitudes table.
        nombre_BD = "Solicitudes"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtPrecioProd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecioProd.KeyPress
        Dim com As New Comprobaciones
        ' The typed character is replaced by whatever textoNumerico returns, so the Comprobaciones
        ' rules decide which keys reach the price box.
        e.KeyChar = com.textoNumerico(e.KeyChar, sender, 2)
    End Sub

    Private Sub cbMarca_LostFocus(sender As Object, e As EventArgs) Handles cbMarca.LostFocus
        cbMarca.BackColor = _c.ObtenercolorTextBox()
    End Sub

    Private Sub cbMarca_GotFocus(sender As Object, e As EventArgs) Handles cbMarca.GotFocus
        cbMarca.BackColor = _c.ObtenerColor_Foco()
    End Sub

    Private Sub CargarIdioma()
        ' Uses conectarDoble, so a database must already be open, for example through AbrirBd.
        Dim cbd As New ConexionBD(Me.conectarDoble)
        lengua = "Español"
        ' Looks up the row whose Spanish or Catalan name equals lengua and reads its English
        ' column; with no row or a null value, lengua stays "Español".
        Dim consTrad As String = "SELECT English FROM Lenguas WHERE Espanol = '" & lengua & "' OR Catala = '" & lengua & "'"
        Dim reader As DataTableReader = cbd.ConsultaBD_DataTableReader(consTrad)
        If reader.Read Then
            lengua = IIf(IsDBNull(reader.Item("English")), "Español", reader.Item("English"))
        End If
        ' Translation runs for any value other than the exact text "Español", including every
        ' non-null value found in the English column.
        If lengua <> "Español" Then
            mid = New Idiomas
            mid.TraducirFormulario(conectarDoble, Me)
        End If

    End Sub

    Private Sub AbrirBd()

        Dim Fichero As New OpenFileDialog
        Fichero.Title = "ABRIR BASE DE DATOS"
        Fichero.InitialDirectory = Application.StartupPath
        ' Only Access files are offered, matching the ACE OLEDB provider used in the connection
        ' string below.
        Fichero.Filter = "Formatos: (*.mdb; *.accdb)|*.mdb;*.accdb"
        Fichero.FilterIndex = 1
        Fichero.RestoreDirectory = True

        If Fichero.ShowDialog = DialogResult.OK Then

            Try
                Dim Archivo As String = Fichero.FileName
                If Archivo.Length > 1 Then
                    Dim cadena As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Archivo
                    conectarDoble = New OleDb.OleDbConnection(cadena)
                    ' The inner Catch is empty, so a failed Open shows no message and leaves
                    ' conectarDoble assigned but closed; the outer Catch reports only errors
                    ' raised outside Open.
                    Try
                        conectarDoble.Open()
                    Catch ex As Exception

                    End Try


                End If
            Catch ex As Exception
                MessageBox.Show("Se ha producido el siguiente error :" & ex.Message)
            End Try
        Else
            Exit Sub
        End If

    End Sub

    Public Function obtenerNombreBD(con As OleDb.OleDbConnection) As String
        Dim splitDataSource As String = ""

        ' Keeps the file name up to its first dot, for example "C:\datos\Tienda.v2.accdb" gives
        ' "Tienda", returned as "TIENDA".
        splitDataSource = Split(System.IO.Path.GetFileName(con.DataSource), ".")(0)

        ' Both tests are case-insensitive because the connection string is lower-cased first; when
        ' either text appears, the connection's Database property replaces the file-based name.
        If LCase(con.ConnectionString).Contains("filemaker") Or LCase(con.ConnectionString).Contains("caminas") Then

            splitDataSource = con.Database

        End If

        Return UCase(splitDataSource)

    End Function

End Class
