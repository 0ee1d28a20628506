Imports System.Data.OleDb
Imports Xunit

''' <summary>
''' 007's jobs on a temp data file made from the shipped schemas. Printing goes to the CUPS printer
''' named PDF (cups-pdf); the assistant window talks to the AsistenteIA stand-in on 127.0.0.1.
''' </summary>
Public Class CodigoBarrasTests

    Private Shared Function Conexion() As OleDbConnection
        Dim ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "etiq_" & Guid.NewGuid.ToString("N") & ".mdb")
        Dim con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta)
        con.Open()
        Return con
    End Function

    Private Shared Sub Ejecutar(con As OleDbConnection, ParamArray sql() As String)
        For Each s In sql
            Using cmd As New OleDbCommand(s, con)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    Private Shared Function TrabajosPDF() As Integer
        Dim p = Process.Start(New ProcessStartInfo("lpstat", "-W all -o PDF") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim salida As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return salida.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
    End Function

    ''' <summary>Presses Imprimir and waits for one more job on the PDF printer.</summary>
    Private Shared Sub ImprimeUnTrabajo(f As Form)
        Dim antes As Integer = TrabajosPDF()
        Ctl(Of Button)(f, "Button1").PerformClick()
        For i As Integer = 1 To 25
            If TrabajosPDF() > antes Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.Equal(antes + 1, TrabajosPDF())
    End Sub

    ''' <summary>The label designs stop at their hidden strings; a product's labels print from the design stored.</summary>
    <Fact>
    Public Sub Imprime_las_etiquetas_de_un_producto_en_la_impresora_PDF()
        Dim con = Conexion()
        Assert.Throws(Of TypeInitializationException)(Function() CodigoBarras.frm_principal.Instance(con, "1", "1", New Utilidades.Redimensionar(con, "1", "1"), "0"))
        Ejecutar(con, "INSERT INTO Empresa (Divisa) VALUES ('EUR')",
                 "INSERT INTO CProductos (IdProducto, Nombre, [Codigo barras], [PVP conIva]) VALUES (5, 'Camisa lino', '8412345', 25.5)",
                 "INSERT INTO Etiqueta (Codigo, Nombre, Ubicacion, [Pvp conIva], [Codigo barras], Columnas, impresora) VALUES (1, -1, '', -1, -1, 1, 'PDF')")
        Dim f As New CodigoBarras.frmImprimirProductos(con, "1", "1", New Utilidades.Redimensionar(con, "1", "1"), "0", New Point(0, 0), New Size(800, 600), 5)
        f.Show()
        Application.DoEvents()
        Dim combo = Ctl(Of ComboBox)(f, "cmbEtiquetas")
        Assert.Equal(1, combo.Items.Count)
        combo.SelectedIndex = 0
        Ctl(Of TextBox)(f, "txt_cantidadetiquetas").Text = "3"
        ImprimeUnTrabajo(f)
        f.Dispose()
    End Sub

    ''' <summary>A size/colour product prints with the template picked from the size/colour templates' list.</summary>
    <Fact>
    Public Sub Imprime_las_etiquetas_de_talla_y_color_con_la_plantilla_elegida()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO Empresa (Divisa) VALUES ('EUR')",
                 "INSERT INTO CProductos (IdProducto, Nombre, [Codigo barras], [PVP conIva]) VALUES (7, 'Camiseta', '8412346', 12)",
                 "INSERT INTO LineaComercial (Codigo, Nombre, codArticulo, TipoLinea) VALUES (21, 'M', 7, 2)",
                 "INSERT INTO Color (CodColor, Descripcion) VALUES (3, 'Azul')",
                 "INSERT INTO ArticuloColor (CodArticulo, CodColor) VALUES (7, 3)",
                 "INSERT INTO Etiqueta (Codigo, Nombre, Ubicacion, Columnas, impresora) VALUES (1, -1, '', 1, 'Mostrador')",
                 "INSERT INTO EtiquetaTallaColor (Codigo, Nombre, Ubicacion, Talla, Color, [Pvp conIva], Columnas, impresora) VALUES (1, -1, '', -1, -1, -1, 1, 'PDF')")
        Dim f As New CodigoBarras.frmImprimirProductos(con, "1", "1", New Utilidades.Redimensionar(con, "1", "1"), "0", New Point(0, 0), New Size(800, 600), 7, True)
        f.Show()
        Application.DoEvents()
        Ctl(Of ComboBox)(f, "cmbEtiquetas").SelectedIndex = 0
        Ctl(Of ComboBox)(f, "cbTallas").SelectedIndex = 0
        Ctl(Of ComboBox)(f, "cbColores").SelectedIndex = 0
        Ctl(Of TextBox)(f, "txt_cantidadetiquetas").Text = "2"
        ImprimeUnTrabajo(f)
        f.Dispose()
    End Sub

    ''' <summary>Leaving the print window and opening it again gives a window that can be shown.</summary>
    <Fact>
    Public Sub Salir_y_volver_a_abrir_la_ventana_de_imprimir()
        Dim con = Conexion()
        Dim tam As New Utilidades.Redimensionar(con, "1", "1")
        Dim f = CodigoBarras.frmImprimirProductos.Instance(con, "1", "1", tam, "0", New Point(0, 0), New Size(800, 600), 5)
        f.Show()
        ' The window slides open first; it is left once it stands still.
        Dim fin As Date = Date.Now.AddSeconds(15)
        Dim quieto As Integer = 0, alto As Integer = -1
        While Date.Now < fin AndAlso quieto < 20
            Application.DoEvents()
            Threading.Thread.Sleep(20)
            If f.Height = alto AndAlso alto > 5 Then quieto += 1 Else quieto = 0
            alto = f.Height
        End While
        Ctl(Of Button)(f, "bt_salir_imprimir").PerformClick()
        While Date.Now < fin AndAlso Not f.IsDisposed
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        Assert.True(f.IsDisposed)
        Dim g = CodigoBarras.frmImprimirProductos.Instance(con, "1", "1", tam, "0", New Point(0, 0), New Size(800, 600), 5)
        Assert.False(g.IsDisposed)
        g.Show()
        g.Dispose()
    End Sub

    <Fact>
    Public Sub El_asistente_pregunta_al_servicio_y_muestra_la_respuesta()
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AsistenteIA.exe")
        Dim servicio = Process.Start(New ProcessStartInfo("mono", """" & exe & """ 8077") With {.UseShellExecute = False})
        Try
            For i As Integer = 1 To 50
                Try
                    Using c As New Net.Sockets.TcpClient("127.0.0.1", 8077) : End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(200)
                End Try
            Next
            Dim con = Conexion()
            Dim f As New CodigoBarras.frmAsistente(con, "1", "1", New Utilidades.Redimensionar(con, "1", "1"), "es")
            f.Show()
            Ctl(Of TextBox)(f, "txtBuscar").Text = "imprimir etiquetas"
            Ctl(Of Button)(f, "cmdBuscar").PerformClick()
            Assert.Contains("IA: Sin modelo de lenguaje en este equipo. Pregunta recibida: imprimir etiquetas", Ctl(Of RichTextBox)(f, "txtRespuestaTexto").Text)
            f.Dispose()
        Finally
            servicio.Kill()
        End Try
    End Sub

End Class
