Imports System.Data.OleDb
Imports System.Reflection
Imports Xunit

' A SINLI book catalogue made here, read and imported by frmImportarSinli into T_Libros, T_Autores and T_Editoriales.
Public Class SinliTests

    Private Shared Function Campo(texto As String, longitud As Integer) As String
        Return texto.PadRight(longitud).Substring(0, longitud)
    End Function

    ' The import windows' controls and steps are Friend/Private: read and run by name, as a user's click would.
    Private Shared Function Privado(Of T)(f As Form, nombre As String) As T
        Return CType(f.GetType().GetProperty(nombre, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), T)
    End Function

    Private Shared Sub Llamar(f As Form, metodo As String, ParamArray argumentos As Object())
        f.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, argumentos)
    End Sub

    Private Shared Function LineaLibro() As String
        Dim linea As New Text.StringBuilder(New String(" "c, 3718))
        Dim poner = Sub(inicio As Integer, longitud As Integer, texto As String)
                        linea.Remove(inicio, longitud).Insert(inicio, Campo(texto, longitud))
                    End Sub
        poner(&HB, 13, "9788467040012")
        poner(&H1C, 13, "9788467040012")
        poner(&H38, 95, "El libro de prueba")
        poner(&H106, 45, "Pérez, Ana")
        poner(&H135, 95, "Editorial Ejemplo")
        poner(&H1A2, 8, "202401")
        poner(&H1BB, 5, "320")
        poner(&H1D6, 9, "000250000")
        poner(&H1DF, 5, "40000")
        Return linea.ToString()
    End Function

    <Fact>
    Public Sub UnCatalogoSeImportaEnSusTablas()
        Dim ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "sinli_" & Guid.NewGuid().ToString("N"))
        Dim fichero As String = ruta & ".txt"
        IO.File.WriteAllLines(fichero, {"ISinli" & New String(" "c, 32) & "V7.4", Campo("690Distribuidora Ejemplo", 42), LineaLibro()}, Text.Encoding.GetEncoding("iso-8859-1"))
        Using con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & ".mdb")
            con.Open()
            Using f As New frmImportarSinli(con, New Utilidades.ConexionBD(con), "", False, New Utilidades.Redimensionar(con, "1", "1"),
                                            New Utilidades.Colorear(con, "1", "1", "Productos.frmImportarSinli"), Nothing)
                Dim txtRuta As TextBox = Privado(Of TextBox)(f, "txtRuta")
                txtRuta.Text = fichero
                Llamar(f, "LeerFicheroSinli")
                Llamar(f, "btnImportar_Click", f, EventArgs.Empty)
            End Using
            Using cmd As New OleDbCommand("SELECT l.Titulo, l.Pvp, a.Apellidos, e.Nombre FROM T_Libros AS l INNER JOIN T_Autores AS a ON a.Codigo = l.CodAutor INNER JOIN T_Editoriales AS e ON e.Codigo = l.CodEditorial WHERE l.Isbn13 = '9788467040012'", con)
                Using r = cmd.ExecuteReader()
                    Assert.True(r.Read())
                    Assert.Equal("El libro de prueba", r.GetString(0))
                    Assert.Equal(25.0, Convert.ToDouble(r(1)))
                    Assert.Equal("Pérez", r.GetString(2))
                    Assert.Equal("Editorial Ejemplo", r.GetString(3))
                End Using
            End Using
        End Using
    End Sub

    ' A SINLI shipment (ENVIO v08) read by frmImportarEnvio: a header that says SISLI and version 0003 is taken, and a
    ' shipment type that is not ER, IM or IC (here RI, the letters between ER and IM) is refused.
    <Fact>
    Public Sub UnEnvioConTipoDeEnvioNoValidoSeRechazaTrasLaCabecera()
        Dim ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "envio_" & Guid.NewGuid().ToString("N"))
        Dim fichero As String = ruta & ".txt"
        Dim linea1 As String = "CECECE--------" & Campo("", 8) & Campo("SISLI", 16) & "0003" & Campo("", 10)
        Dim linea2 As String = Campo("I", 8) & Campo("Distribuidora Ejemplo", 30) & Campo("0003", 15) & Campo("A1234", 11) &
                               "15012024" & "FV" & "RI" & "  " & Campo("", 24) & "0000000000" & "EUR" & Campo("", 63)
        IO.File.WriteAllLines(fichero, {linea1, linea2}, Text.Encoding.GetEncoding("iso-8859-1"))
        Using con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & ".mdb")
            con.Open()
            Using f As New frmImportarEnvio(con, New Utilidades.ConexionBD(con), "", False, New Utilidades.Redimensionar(con, "1", "1"),
                                            New Utilidades.Colorear(con, "1", "1", "Productos.frmImportarEnvio"), Nothing)
                Dim txtRuta As TextBox = Privado(Of TextBox)(f, "txtRuta")
                txtRuta.Text = fichero
                Llamar(f, "LeerFichero")
                Dim lblResumen As Label = Privado(Of Label)(f, "lblResumen")
                Assert.Equal("El tipo de envio debe ser ER, IM o IC", lblResumen.Text)
            End Using
        End Using
    End Sub

    ' A change-notice file (LIBMOD v01) read by frmImportarLibmod: its 57-character notice ends in the change date, and
    ' the book it names is found in the catalogue.
    <Fact>
    Public Sub UnAvisoDeCambioSeLeeConSuFechaYSuLibro()
        Dim ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "libmod_" & Guid.NewGuid().ToString("N"))
        Dim fichero As String = ruta & ".mod"
        Dim des As String = "DES" & Campo("Distribuidora Ejemplo", 70) & Campo("", 16) & "20240101" & "20240131" & Campo("", 3)
        Dim aviso As String = "9999" & Campo("9788467040012", 20) & Campo("", 25) & "20240115"
        IO.File.WriteAllLines(fichero, {Campo("HOLIB0", 26), des, aviso}, Text.Encoding.GetEncoding("iso-8859-1"))
        Using con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta & ".mdb")
            con.Open()
            Using cmd As New OleDbCommand("INSERT INTO articulos (codigo, titulo, isbn) VALUES (7, 'El libro de prueba', '9788467040012')", con)
                cmd.ExecuteNonQuery()
            End Using
            Using f As New frmImportarLibmod(con, New Utilidades.ConexionBD(con), New Utilidades.Redimensionar(con, "1", "1"),
                                             New Utilidades.Colorear(con, "1", "1", "Productos.frmImportarLibmod"), Nothing)
                Dim txtRuta As TextBox = Privado(Of TextBox)(f, "txtRuta")
                txtRuta.Text = fichero
                Llamar(f, "LeerFichero")
                Dim lblResumen As Label = Privado(Of Label)(f, "lblResumen")
                Dim dgvAvisos As DataGridView = Privado(Of DataGridView)(f, "dgvAvisos")
                Assert.Equal("1 avisos de Distribuidora Ejemplo (01/01/2024 - 31/01/2024). 1 en catálogo.", lblResumen.Text)
                Assert.Equal("15/01/2024", CStr(dgvAvisos.Rows(0).Cells(2).Value))
                Assert.Equal("7", CStr(dgvAvisos.Rows(0).Cells(3).Value))
            End Using
        End Using
    End Sub

End Class
