' Loads a customer list into a grid by running a stored SQL query over the OleDb connection CNR,
' lets the user mark rows, and passes the marked email addresses on for copying or sending. The
' constructor stores the query and chooses which columns show, and the Load handler creates the
' DataSet and fills the grid. Each row's mark lives in its Enviar cell as Campos.si or Campos.no.
' txtEmailsSeleccionados holds a running count of marks, and its TextChanged handler shows or
' hides the copy, show-selected and send buttons. Reloading, filtering and sorting all set every
' mark back to Campos.no.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports Emails.Generated
Public Class frmListadoClientes
    Private sql As String
    Private dsClientes As DataSet

    ''' <summary>
    ''' Only stores the query here; it runs on Load. The two named columns are looked up before any
    ''' data is bound, so they must already exist in the grid.
    ''' </summary>
    Public Sub New(_sql As String, importevisible As Boolean, visitasvisible As Boolean, titulo As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ColorPalette = New Utilidades.Colorear(CNR, CN, nombrepc, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & StringConstants.GetString(4758) & Me.GetType().ToString())
        ColorPalette.ColorearFormulario(Me)
        Call res.ObtenerDimensiones(ancho, alto)
        res.CambiarTamaño(Me, Me.Width, Me.Height, ancho, alto, FULLHD)
        ' After resizing, the shared ancho and alto are overwritten with the form's resulting
        ' size.
        ancho = Me.Width
        alto = Me.Height
        Call TraducirFormulario()
        cmd_Salir_colorletra = ColorPalette.Obtenercolorletra
        cmd_Salir_colorfondo = cmd_Salir.FlatAppearance.BorderColor
        sql = _sql
        grid_Clientes.Columns(Campos.ImporteTotal_Detalle).Visible = importevisible
        grid_Clientes.Columns(Campos.NumeroDeVisitas_Detalle).Visible = visitasvisible
        lblTitulo.Text = titulo
    End Sub

    Private Sub TraducirFormulario()
        If idioma <> StringConstants.GetString(355) Then
            traductor = New Utilidades.Idiomas
            traductor.TraducirFormulario(CNR, Me)
        End If
    End Sub

    Private Sub frmListadoClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The DataSet is created only here, so cargarGridClientes and cmdSoloValidos_Click need
        ' Load to have run first.
        dsClientes = New DataSet
        cargarGridClientes()
    End Sub

    Public Sub cargarGridClientes()
        Dim da = New OleDbDataAdapter(sql, CNR)
        ' Reset drops the earlier tables and schema, so refilling replaces the rows instead of
        ' adding to them.
        dsClientes.Reset()
        da.Fill(dsClientes, Campos.Clientes_Detalle)
        grid_Clientes.DataSource = dsClientes.Tables(Campos.Clientes_Detalle)
        txtCantidad.Text = CStr(dsClientes.Tables(Campos.Clientes_Detalle).Rows.Count)
        Call ordenar_columnas()

        ' Runs after binding so every loaded row starts unmarked.
        For Each fila As DataGridViewRow In grid_Clientes.Rows
            fila.Cells(Campos.Enviar).Value = Campos.no
        Next
    End Sub

    Private Sub cmd_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub cmdSoloValidos_Click(sender As Object, e As EventArgs) Handles cmdSoloValidos.Click
        Dim NombreCampo As String = StringConstants.GetString(9714)
        ' The altered query is written back to the sql field, so later calls to cargarGridClientes
        ' also run it.
        sql = sql.Replace(StringConstants.GetString(9791), NombreCampo)
        ''quitamos los que tienen email nulo 
        Dim dad = New OleDbDataAdapter(sql, CNR)
        dsClientes.Reset()
        dad.Fill(dsClientes, Campos.Clientes_Detalle)
        grid_Clientes.DataSource = dsClientes.Tables(Campos.Clientes_Detalle)
        txtCantidad.Text = CStr(dsClientes.Tables(Campos.Clientes_Detalle).Rows.Count)
        Call ordenar_columnas()
        For Each fila As DataGridViewRow In grid_Clientes.Rows
            fila.Cells(Campos.Enviar).Value = Campos.no
        Next
        ' A count of zero makes the TextChanged handler hide the action buttons, matching the
        ' cleared marks.
        txtEmailsSeleccionados.Text = "0"
    End Sub
    ''' <summary>
    ''' An empty string counts as valid. Otherwise the result is true when the pattern matches
    ''' anywhere in the text.
    ''' </summary>
    Public Function IsValidEmail(ByVal email As String) As Boolean
        If email <> String.Empty Then
            Dim expression As New Regex(Campos.emailRegex)

            Dim match As Match = expression.Match(email)
            Return match.Captures.Count > 0
        End If
        Return True
    End Function
    ''' <summary>
    ''' Sets a fixed on-screen order from 0 to 6, whatever order the columns have in the data table.
    ''' </summary>
    Private Sub ordenar_columnas()
        grid_Clientes.Columns(Campos.CodigoCliente).DisplayIndex = 0
        grid_Clientes.Columns(Campos.Nombre).DisplayIndex = 1
        grid_Clientes.Columns(Campos.Apellidos).DisplayIndex = 2
        grid_Clientes.Columns(Campos.Email_Clientes).DisplayIndex = 3
        grid_Clientes.Columns(Campos.ImporteTotal_Detalle).DisplayIndex = 4
        grid_Clientes.Columns(Campos.NumeroDeVisitas_Detalle).DisplayIndex = 5
        grid_Clientes.Columns(Campos.Enviar).DisplayIndex = 6
    End Sub
    Private Sub cmdCopiarEmails_Click(sender As Object, e As EventArgs) Handles cmdCopiarEmails.Click
        Dim cadenaemails As String = ""
        For Each fila As DataGridViewRow In grid_Clientes.Rows
            If fila.Cells(Campos.Enviar).Value = Campos.si Then
                ' Example: with marked rows a@x and b@y the string becomes "a@x;b@y;", and the
                ' Substring below trims the last ";".
                cadenaemails = cadenaemails + fila.Cells(Campos.Email_Clientes).Value.ToString + ";"
            End If
        Next
        cadenaemails = cadenaemails.Substring(0, cadenaemails.Length - 1)
        txtSeleccionados.Text = cadenaemails
        ' The list panel is shown at ChildPanel's position and its text is selected so the user
        ' can copy it at once.
        frListaCorreos.Location = ChildPanel.Location
        frListaCorreos.Visible = True
        txtSeleccionados.SelectAll()
    End Sub
    ''' <summary>
    ''' Closes the email list panel and clears its text.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        txtSeleccionados.Text = ""
        frListaCorreos.Visible = False
    End Sub
    Private Sub cmdMostrarSeleccionados_Click(sender As Object, e As EventArgs) Handles cmdMostrarSeleccionados.Click
        For Each fila As DataGridViewRow In grid_Clientes.Rows
            If fila.Cells(Campos.Enviar).Value = Campos.si Then
                fila.Visible = True
            Else
                fila.Visible = False
            End If
        Next
        ' cmdMostrarTodos takes the same spot, so the two buttons swap in place.
        cmdMostrarTodos.Location = cmdMostrarSeleccionados.Location
        cmdMostrarSeleccionados.Visible = False
        cmdMostrarTodos.Visible = True
    End Sub

    Private Sub cmdMostrarTodos_Click(sender As Object, e As EventArgs) Handles cmdMostrarTodos.Click
        For Each fila As DataGridViewRow In grid_Clientes.Rows
            fila.Visible = True
        Next
        cmdMostrarSeleccionados.Visible = True
        cmdMostrarTodos.Visible = False
    End Sub


    Private Sub cmdEnviarEmail_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmail.Click

        ' Addresses are collected in the grid's current row order.
        Dim lstSeleccionados As New List(Of String)
        For Each fila As DataGridViewRow In grid_Clientes.Rows
            If fila.Cells(Campos.Enviar).Value = Campos.si Then
                lstSeleccionados.Add(fila.Cells(Campos.Email_Clientes).Value.ToString())
            End If

        Next
        ' This form stays hidden while frmEnvio runs as a modal dialog, and it shows again once
        ' the dialog is disposed.
        Me.Hide()
        Dim frperiodoEnvio = New frmEnvio(lstSeleccionados)
        frperiodoEnvio.ShowDialog()
        frperiodoEnvio.Dispose()
        Me.Show()
    End Sub

    Private Sub cmd_Ayuda_Click_1(sender As Object, e As EventArgs) Handles cmd_Ayuda.Click, _helpHtmlButton2.Click
        Dim ayuda As String = ""
        ' ayuda stays empty unless traduccion equals this constant.
        If traduccion = StringConstants.GetString(4511) Then
            ayuda = ayuda_ingles
        End If
        res.AbrirAyuda(ayuda, System.Windows.Forms.Application.StartupPath + ayuda_html)
    End Sub

    Private Sub chkMarcarTodos_CheckedChanged(sender As Object, e As EventArgs) Handles chkMarcarTodos.CheckedChanged
        For Each fila As DataGridViewRow In grid_Clientes.Rows
            fila.Cells(Campos.Enviar).Value = IIf(chkMarcarTodos.Checked, Campos.si, Campos.no)
        Next
        If chkMarcarTodos.Checked Then
            ' Every row is now marked, so the count becomes the row count. For example, 25 rows
            ' give "25".
            txtEmailsSeleccionados.Text = CStr(grid_Clientes.RowCount)
        Else
            txtEmailsSeleccionados.Text = CStr(0)
        End If
    End Sub

    Private Sub txtEmailsSeleccionados_TextChanged(sender As Object, e As EventArgs) Handles txtEmailsSeleccionados.TextChanged
        Dim visibleBoton As Boolean = False
        ' Example: "3" shows the three buttons, while "0" or an empty box hides them.
        If txtEmailsSeleccionados.Text.Length > 0 Then
            If CInt(txtEmailsSeleccionados.Text) > 0 Then
                visibleBoton = True
            End If
        End If
        cmdCopiarEmails.Visible = visibleBoton
        cmdMostrarSeleccionados.Visible = visibleBoton
        cmdEnviarEmail.Visible = visibleBoton
    End Sub

    Private Sub grid_Clientes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Clientes.CellClick
        ' An empty counter box is read as zero.
        Dim suma As Integer = CInt(IIf(txtEmailsSeleccionados.Text.Length = 0, 0, txtEmailsSeleccionados.Text))
        ' RowIndex of -1 is the header row, so header clicks never toggle a mark.
        If e.ColumnIndex = grid_Clientes.Columns(Campos.Enviar).Index And e.RowIndex >= 0 Then
            If grid_Clientes.Rows(e.RowIndex).Cells(Campos.Enviar).Value = Campos.si Then
                grid_Clientes.Rows(e.RowIndex).Cells(Campos.Enviar).Value = Campos.no
                ' Example: with a count of 2, clicking a marked row sets the count to 1, and
                ' clicking an unmarked one sets it to 3.
                txtEmailsSeleccionados.Text = CStr(suma - 1)
            Else
                grid_Clientes.Rows(e.RowIndex).Cells(Campos.Enviar).Value = Campos.si
                txtEmailsSeleccionados.Text = CStr(suma + 1)
            End If
        End If
    End Sub

    Private Sub grid_Clientes_Sorted(sender As Object, e As EventArgs) Handles grid_Clientes.Sorted
        ' After any sort, every mark is cleared and the count is set to zero, so the counter and
        ' the cells stay in step.
        For Each fila As DataGridViewRow In grid_Clientes.Rows
            fila.Cells(Campos.Enviar).Value = Campos.no
        Next
        txtEmailsSeleccionados.Text = "0"
    End Sub
End Class
