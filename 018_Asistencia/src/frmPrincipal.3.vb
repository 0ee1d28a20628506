' Implements part of the main form's grid handling, helper queries, file output, connection setup
' and small UI actions, with a shared property that keeps a single form instance. Selection
' helpers store a consultaSSFF object in each grid row's Tag and use its codUsuario_SF to find
' that row again after a reload. Query helpers run SQL through the shared conector and depend on
' codCentros and filtroConsulta already holding SQL fragments. lanzarPrincipal must run after
' construction: it loads data, colors, resizes and translates the form, in that order.
Imports System.Data.OleDb
Imports Utilidades
Imports System.Text
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Globalization
Imports System.IO

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Variables"
    Private conector As ConexionBD
    Private conBD As OleDbConnection
    Private conBDs As OleDbConnection
    ''' <summary>
    ''' Applies the color scheme in lanzarPrincipal and supplies the standard text color read
    ''' afterwards.
    ''' </summary>
    Private colorea As Colorear
    ''' <summary>
    ''' Appended straight after "IN" in queries, so it must already hold the full SQL list syntax.
    ''' </summary>
    Private codCentros As String
    Private filtroConsulta As String
    ''' <summary>
    ''' Hold the width and height that the next resize starts from; lanzarPrincipal sets them to the
    ''' current size after resizing.
    ''' </summary>
    Private ancho As Double
    Private alto As Double
    Private nomUsuario As String
    Private idiomaa As String
    Private redi As Redimensionar
    Dim traduce As Idiomas

    ''' <summary>
    ''' Backing field for Instance; while set, Instance returns this form and ignores its arguments.
    ''' </summary>
    Shared frPrincipal As frmPrincipal
    Dim colorBordheX As Color
    Dim colorLetraEstandar As Color
#End Region

#Region "Form"

    Private Sub dgvConsultasAzure_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvConsultasAzure.CellPainting
        ' Header cells and row headers have a negative index and keep default painting.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        If dgvConsultasAzure.Columns(e.ColumnIndex).Name <> "estado" Then Return

        ' Paints the normal background first; the box drawn on top is inset 3 pixels, so a 100x22
        ' cell gets a 94x16 box at offset (3,3).
        e.PaintBackground(e.CellBounds, True)
        Dim padding As Integer = 3
        Dim r As New Rectangle(e.CellBounds.X + padding, e.CellBounds.Y + padding, e.CellBounds.Width - padding * 2, e.CellBounds.Height - padding * 2)

        Using br As New SolidBrush(Color.White)
            e.Graphics.FillRectangle(br, r)
        End Using
        Using p As New Pen(Color.FromArgb(209, 209, 209))
            e.Graphics.DrawRectangle(p, r)
        End Using
        ' Draws the fixed word "estado" rather than the cell's value; setting Handled stops the
        ' grid from painting over it.
        TextRenderer.DrawText(e.Graphics, "estado", dgvConsultasAzure.Font, r, Color.Black, TextFormatFlags.HorizontalCenter)
        e.Handled = True
    End Sub

    Private Async Sub dgvConsultasAzure_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvConsultasAzure.CellContentClick

    End Sub

#End Region

#Region "Funciones"

    ''' <summary>
    ''' Returns 0 when nothing is selected or the row has no consultaSSFF tag, so callers treat 0 as
    ''' "no code".
    ''' </summary>
    Private Function DevuelveCodigoSeleccionado() As Long
        If dgvConsultasAzure Is Nothing OrElse dgvConsultasAzure.SelectedRows.Count = 0 Then Return 0

        Dim ctl As consultaSSFF = TryCast(dgvConsultasAzure.SelectedRows(0).Tag, consultaSSFF)
        If ctl Is Nothing Then Return 0

        Return ctl.codUsuario_SF
    End Function

    Private Sub ReseleccionaFilaAzure(ByVal pCodigo As Long)
        If dgvConsultasAzure Is Nothing OrElse dgvConsultasAzure.Rows.Count = 0 Then Return

        Dim renSel As DataGridViewRow = Nothing
        For Each ren As DataGridViewRow In dgvConsultasAzure.Rows
            Dim ctl As consultaSSFF = TryCast(ren.Tag, consultaSSFF)
            If Not ctl Is Nothing AndAlso ctl.codUsuario_SF = pCodigo Then
                renSel = ren
                Exit For
            End If
        Next

        ' With no match, including a code of 0, the first row is selected instead.
        If renSel Is Nothing Then
            renSel = dgvConsultasAzure.Rows(0)
        End If

        renSel.Selected = True

        ' Moving the current cell to Column3 of the chosen row also scrolls it into view.
        dgvConsultasAzure.CurrentCell = renSel.Cells("Column3")

        ' Calls the selection handler directly so anything tied to the selection refreshes even
        ' when the grid raises no event.
        dgvConsultasAzure_SelectionChanged(dgvConsultasAzure, EventArgs.Empty)
    End Sub

    Private Sub DevuelveFechasAzure(ByVal datTiempo As String, ByVal ctl As consultaSSFF)
        Dim dateValue As DateTime
        Dim dateLocal As DateTime

        ' Text with no offset is read as UTC and shifted to local time, so 14:30 becomes 15:30 on
        ' a UTC+1 machine; unparseable text clears both fields.
        If DateTime.TryParse(datTiempo, CultureInfo.InvariantCulture, DateTimeStyles.AssumeUniversal, dateValue) Then
            dateLocal = dateValue.ToLocalTime()
            ctl.Fecha = dateLocal.ToString("dd-MM-yyyy")
            ctl.Hora = dateLocal.ToString("HH:mm")
        Else
            ctl.Fecha = ""
            ctl.Hora = ""
        End If
    End Sub

    Public Sub CrearArchivo(ByVal cadena As String)
        ' The file name uses the text before the first "@" of the email box; text with no "@" is
        ' used whole. The log folder must already exist or File.Create throws.
        Dim path As String = Application.StartupPath & "\log\" & txtEmail.Text.Split({"@"c})(0) & "_attendance.json"

        ' Eliminar el archivo
        If File.Exists(path) Then
            File.Delete(path)
        End If

        Dim fs As FileStream = File.Create(path)
        ' GetBytes writes no byte-order mark even with this encoding option, so the file holds
        ' only the encoded text.
        Dim info As Byte() = New UTF8Encoding(True).GetBytes(cadena)
        fs.Write(info, 0, info.Length)
        fs.Close()
    End Sub
    Friend Function CalculaNumeroHoras() As Long
        Dim contador As Long = 0
        ' Only the first returned row counts; Val turns a non-numeric value into 0.
        Dim rs = conector.ConsultaBD_DataTableReader("select [cod_Total_Horas] from [TotalHorasTrabajadorDia]" &
                                           " where cod_centro IN" & codCentros & filtroConsulta & ";")

        If rs.Read Then
            contador = Val(rs.Item("cod_Total_Horas"))
        End If

        rs.Close()
        Return contador
    End Function

    Friend Function CalculaNumeroHorasFichaje() As Long
        Dim ultimoRegistro As Long = 0

        ' MAX over an empty table yields one row with NULL, which leaves the result at 0.
        Dim sql As String = "select max(cod_total_horas) as cod_total_horas from TotalHorasTrabajadorDia"
        Dim filtro As String = ""

        Dim rs = conector.ConsultaBD_DataTableReader(sql & filtro)

        If rs.Read Then
            ' IsDBNull gives a Boolean, and comparing it with 0 is true only when the value is not
            ' null.
            If IsDBNull(rs("cod_total_horas")) = 0 Then
                ultimoRegistro = rs("cod_total_horas")
            End If
        End If
        rs.Close()
        Return ultimoRegistro

    End Function

    Friend Function cargaIP() As String
        Dim miVar As New VariablesIniciales
        Dim nomProc As String = ""
        Dim IPPuesto As String = ""

        ' nomProc is appended to the SQL right after codCentros, so whatever it holds after this
        ' call becomes part of the query.
        IPPuesto = miVar.localizarProcesador(nomProc)
        Dim puerto As String = ""
        Dim sql As String = "SELECT Configuracion.ServidorCorreo from Configuracion where Configuracion.Cod_Centro IN " & codCentros & nomProc & ";"
        Dim rs As DataTableReader
        rs = conector.ConsultaBD_DataTableReader(sql)

        ' Returns the first row's ServidorCorreo text, or an empty string when there is no row or
        ' the value is null.
        If rs.Read Then
            If IsDBNull(rs.Item("ServidorCorreo")) = 0 Then
                puerto = rs.Item("ServidorCorreo")
            End If
        End If

        rs.Close()
        Return puerto
    End Function
#End Region

    Public Sub lanzarPrincipal()
        Me.CargarDatos()
        Me.colorea.ColorearFormulario(Me)
        ' Resizes from the stored dimensions to the current size, then stores the current size as
        ' the base for the next resize.
        Me.redi.ObtenerDimensiones(Me.ancho, Me.alto)
        Me.redi.CambiarTamaño(Me, Me.Width, Me.Height, Me.ancho, Me.alto)
        Me.ancho = Me.Width
        Me.alto = Me.Height
        Call TraducirFormulario()
        ' Read only after the scheme is applied, so these colors match what the form now shows.
        colorLetraEstandar = colorea.Obtenercolorletra
        colorBordheX = cmd_Salir.FlatAppearance.BorderColor
    End Sub

    Private Sub TraducirFormulario()
        ' Forms in Castilian Spanish are shown as designed; any other language is translated using
        ' conBD.
        If Me.idiomaa <> "Español_Castellano" Then
            traduce = New Idiomas
            traduce.TraducirFormulario(Me.conBD, Me)
        End If
    End Sub

    Public Sub AbroConexionInformes()
        Dim consultaBD As String
        consultaBD = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=\\srv-datos.example\Datos\AppData\BD_Centralizada\bd_centralizada.mdb;"
        ' Only builds the connection for reports; it is not opened here.
        conBDs = New OleDbConnection(consultaBD) 'inicilizo la conexion
    End Sub

    Private Sub SeleccionarBaseDatosInformes()
        Dim openDialog As New OpenFileDialog
        openDialog.Title = "Seleccionar base de datos secundaria"
        openDialog.InitialDirectory = "Y:\Datos\AppData\BD_Centralizada\"
        openDialog.Filter = "Base de datos Microsoft ACCESS (*.MDB)|*.mdb;*.accdb"
        openDialog.FilterIndex = 1
        openDialog.RestoreDirectory = True

        ' Cancelling the dialog leaves the current conBD untouched.
        If openDialog.ShowDialog() = DialogResult.OK Then

            Try
                Dim rutaCompletaBD As String = openDialog.FileName
                If rutaCompletaBD.Length > 0 Then

                    Dim cadenaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & rutaCompletaBD

                    ' Replaces the connection that TraducirFormulario later uses, so translation
                    ' switches to the chosen file.
                    Me.conBD = New OleDbConnection(cadenaConexion)
                    ' A failed Open shows the error and leaves conBD holding an unopened
                    ' connection.
                    Try
                        Me.conBD.Open()
                    Catch ex As Exception
                        'Entramos para ver si hay errores en conexion
                        MessageBox.Show("No está disponible la conexión: " & ex.Message)
                    End Try

                End If

            Catch ex As Exception
                MessageBox.Show("No está disponible la conexión: " & ex.Message)
            End Try

        Else
        End If
    End Sub

    Public Function obtenerNombreBD() As String
        Dim nombre As String = ""

        ' Keeps the file name up to its first dot, so "datos.old.mdb" gives "datos".
        nombre = Split(System.IO.Path.GetFileName(Me.cnnPrincipal.DataSource), ".")(0)

        ' For connection strings naming the central or bd_gesw_ databases, the connection's
        ' Database value is used instead of the file name.
        If LCase(Me.bd._conexion.ConnectionString).Contains("bd_gesw_") = True Or LCase(Me.bd._conexion.ConnectionString).Contains("bd_centralizada") = True Then
            nombre = Me.cnnPrincipal.Database
        End If
        Return UCase(nombre)
    End Function

    'Funcion para comprovar la conexión con Azure
    Private Function verificaAzure() As Boolean
        ' Returns True only when a network is present and the ping gets a reply.
        If My.Computer.Network.IsAvailable Then
            If My.Computer.Network.Ping("ifttt.com") Then
                Return True
            End If
        End If
        Return False
    End Function

    Private Sub txtEmail_TextChanged(sender As Object, e As EventArgs) Handles txtEmail.TextChanged
        ' Runs on every keystroke, so the warning label follows the current text as it is typed.
        lblEmailNoValido.Visible = Not IsValidEmail(txtEmail.Text)
    End Sub

    Private Sub frHijo_Paint(sender As Object, e As PaintEventArgs) Handles frHijo.Paint

    End Sub

    Private Sub Label1_Paint(sender As Object, e As PaintEventArgs) Handles Label1.Paint, Label3.Paint
        ' sender is untyped, so BackColor is set through late binding; it runs for both labels on
        ' every paint.
        sender.BackColor = Color.Transparent
    End Sub

    Public Sub EnvioMensaje(ByVal prefijo As String, ByVal telefono As String, ByVal mensaje As String)
        Dim numero As String = prefijo & telefono

        ' Strips spaces, dashes and other symbols, so "34" and "600 000 001" become "34600000001".
        numero = System.Text.RegularExpressions.Regex.Replace(numero, "[^\w\d]", String.Empty)
        ' Only spaces are encoded; other characters go into the URL unchanged.
        mensaje = mensaje.Replace(" ", "%20")

        ' Opens the WhatsApp send link with the system's default handler, then closes this form.
        Process.Start("https://api.whatsapp.com/send?phone=" & numero & "&text=" & mensaje)
        Me.Close()
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click, Label9.Click
        Dim mensaje As String = "Lorem ipsum is placeholder text commonly used in the graphic, print, and publishing industries for previewing layouts and visual mockups"
        Dim telefono As String = "600000001"
        ' The number is chosen by a marker inside nomUsuario; users with neither marker get the
        ' default number.
        If nomUsuario.Contains("@usuario1@") Then
            telefono = "600000002"
        ElseIf nomUsuario.Contains("@usuario2@") Then
            telefono = "600000003"
        End If

        EnvioMensaje("34", telefono, mensaje)

    End Sub

    Private Sub ImagenTitulo_Click(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        ' Shows the name of the running assembly, which is this form's own assembly.
        lblDll.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
        lblDll.Visible = True
    End Sub
End Class
#Region "Sobrecarga(evita creacion de mas de una instancia)"
'sobrecargo la instancia para evitar que se pueda crear mas de una instancia de un formulario
Partial Public Class frmPrincipal
    ''' <summary>
    ''' Arguments are used only on the first call; later calls bring the existing form to the front
    ''' and return it unchanged.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String) As frmPrincipal
        Get
            If frPrincipal Is Nothing Then
                frPrincipal = New frmPrincipal(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                frPrincipal.Activate()
            End If
            Return frPrincipal
        End Get
    End Property

End Class
#End Region
