' Windows form that reads a Sinli book file, classifies each book against the T_Libros table and
' lists the result in a grid. Choosing a file or pressing read runs LeerFicheroSinli. It builds a
' lookup from every stored ISBN/EAN variant to a book code, normalizes each imported book's codes
' the same way and records a status text and matched code per book. Those two lists stay aligned
' by index with the grid rows. Further helpers find or create authors and editorials by name,
' allocate new codes as MAX+1 and format dates, prices and text lengths.
Imports System.Data.OleDb
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Productos.Sinli

Public Class frmImportarSinli

    Private ReadOnly _conexionBD As OleDbConnection
    Private ReadOnly _baseDatos As Utilidades.ConexionBD
    Private ReadOnly _tienda As String
    Private ReadOnly _migracion As Boolean
    Private ReadOnly _redimensionar As Utilidades.Redimensionar
    Private ReadOnly _colorear As Utilidades.Colorear

    ''' <summary>
    ''' Books read from the current file; replaced with an empty list when reading fails.
    ''' </summary>
    Private _libros As List(Of LibroSinli)
    ''' <summary>
    ''' Despite its name, this holds the status text of each book, in the same order as _libros and
    ''' the grid rows.
    ''' </summary>
    Private _isbnNormalizados As New List(Of String)
    ''' <summary>
    ''' Matched book code per row: 0 for no match, a positive T_Libros code to update, or -1/-2 when
    ''' the match is ambiguous.
    ''' </summary>
    Private _eanFinales As New List(Of Long)

    Public Sub New(conexionActual As OleDbConnection, baseDatosActual As Utilidades.ConexionBD,
                   tienda As String, migracion As Boolean, redimensionarActual As Utilidades.Redimensionar,
                   colorearActual As Utilidades.Colorear, imagenTituloActual As Image)

        Me.InitializeComponent()

        _conexionBD = conexionActual
        _baseDatos = baseDatosActual
        _tienda = tienda
        _migracion = migracion
        _redimensionar = redimensionarActual
        _colorear = colorearActual

        btnMarca.Image = imagenTituloActual

        _colorear.ColorearFormulario(Me)

        ' Design-time size of the form, handed to the resize helper so controls scale from these
        ' reference dimensions.
        Dim anchoOriginal As Double = 875
        Dim altoOriginal As Double = 578
        _redimensionar.ObtenerDimensiones(anchoOriginal, altoOriginal)
        _redimensionar.CambiarTamaño(Me, Me.Width, Me.Height, anchoOriginal, altoOriginal, True)

        ' After resizing, each label is placed 210 pixels to the left of its control and centred
        ' vertically on it.
        lblRuta.Left = txtRuta.Left - lblRuta.Width - 210
        lblRuta.Top = txtRuta.Top + (txtRuta.Height - lblRuta.Height) \ 2

        lblProveedor.Left = cboProveedor.Left - lblProveedor.Width - 210
        lblProveedor.Top = cboProveedor.Top + (cboProveedor.Height - lblProveedor.Height) \ 2

        lblSeccion.Left = cboSeccion.Left - lblSeccion.Width - 210
        lblSeccion.Top = cboSeccion.Top + (cboSeccion.Height - lblSeccion.Height) \ 2

        ' The import button's click is connected here rather than through a Handles clause.
        AddHandler btnImportar.Click, AddressOf btnImportar_Click
    End Sub

    Private Sub frmImportarSinli_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load
        CargarComboBox(cboProveedor, "SELECT Cod_Proveedor AS Codigo, Nombre FROM T_Proveedores ORDER BY Nombre")
        CargarComboBox(cboSeccion, "SELECT Codigo, Nombre FROM Tpv_Secciones ORDER BY Nombre")
    End Sub

    ''' <summary>
    ''' Binds the query's Codigo/Nombre columns to the combo; the query must return at least one
    ''' row, because selecting index 0 on an empty list raises an exception.
    ''' </summary>
    Private Sub CargarComboBox(cbo As ComboBox, sql As String)
        Dim tabla As New DataTable
        Using adapter As New OleDbDataAdapter(sql, _conexionBD)
            adapter.Fill(tabla)
        End Using
        cbo.DataSource = tabla
        cbo.DisplayMember = "Nombre"
        cbo.ValueMember = "Codigo"
        cbo.SelectedIndex = 0
    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) _
        Handles btnSeleccionar.Click
        Using dialogo As New OpenFileDialog
            dialogo.Title = "Seleccionar fichero de exportación de Sinli"
            dialogo.Filter = "Ficheros Sinli|*.txt|Todos los ficheros|*.*"
            If dialogo.ShowDialog(Me) = DialogResult.OK Then
                Me.txtRuta.Text = dialogo.FileName
                ' The file is read as soon as one is chosen, so the grid always reflects the
                ' selected path.
                LeerFicheroSinli()
            End If
        End Using
    End Sub

    Private Sub btnLeer_Click(sender As Object, e As EventArgs) _
        Handles btnLeer.Click
        ' Re-reads whatever path is currently in the text box, including one typed by hand.
        LeerFicheroSinli()
    End Sub

    Private Sub LeerFicheroSinli()
        Try
            Dim textoValidacion As String = ""
            _libros = LectorLibrosV10.Leer(txtRuta.Text, textoValidacion)

            ' The status list, code list and grid are rebuilt together so index i means the same
            ' book in all three.
            _isbnNormalizados.Clear()
            _eanFinales.Clear()
            dgvLibros.Rows.Clear()

            ' Records every code seen so far in this file; the first book carrying a code is
            ' processed and later books sharing any of its codes are marked repeated.
            Dim isbnsYaEnImportacion As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
            Dim isbnsEnBaseDeDatos As Dictionary(Of String, Long) = ObtenerDiccionarioIsbns()

            Dim contadorNuevos As Integer = 0
            Dim contadorActualizables As Integer = 0

            For Each libro As LibroSinli In _libros

                Dim isbnsNormalizados As List(Of String) = ObtenerIsbnsNormalizados(libro)
                Dim estado As String = ""
                Dim EanFinal As Long = 0

                If isbnsNormalizados.Count = 0 Then
                    estado = "Libro sin código para procesar"
                ElseIf ComprobarIsbnsRepetidosEnLaPrimeraImportacion(isbnsNormalizados, isbnsYaEnImportacion) Then
                    estado = "Libro repetido en la primera importación"
                Else
                    EanFinal = BuscarIsbnsEnBaseDeDatos(isbnsNormalizados, isbnsEnBaseDeDatos)
                    If EanFinal = 0 Then
                        estado = "Libro nuevo"
                        contadorNuevos += 1
                    ElseIf EanFinal > 0 Then
                        estado = "Libro a modificar"
                        contadorActualizables += 1
                    End If
                End If

                ' Codes are marked as seen even for repeated or codeless books, so a third copy is
                ' also flagged.
                For Each isbnNormalizado As String In isbnsNormalizados
                    isbnsYaEnImportacion(isbnNormalizado) = True
                Next

                _isbnNormalizados.Add(estado)
                _eanFinales.Add(EanFinal)

                dgvLibros.Rows.Add(
                    estado,
                    libro.Isbn,
                    libro.Ean,
                    libro.Titulo,
                    libro.Autores,
                    libro.Editorial,
                    LimpiarPvp(libro.PvpConIva),
                    LimpiarPvp(libro.PorcentajeIva)
                    )
            Next

            lblResumen.Text = _libros.Count.ToString() & " libros en el fichero. " &
                              contadorNuevos.ToString() & " libros nuevos. " &
                              contadorActualizables.ToString() & " a modificar."

            ' Import is only possible when at least one book is new or updatable.
            btnImportar.Enabled = contadorNuevos + contadorActualizables > 0

        Catch ex As Exception
            _libros = New List(Of LibroSinli)
            _isbnNormalizados.Clear()
            dgvLibros.Rows.Clear()
            btnImportar.Enabled = False
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Maps each normalized code from the Isbn, Isbn10 and Isbn13 columns to the owning Codigo; a
    ''' code shared by two different books maps to 0.
    ''' </summary>
    Private Function ObtenerDiccionarioIsbns() As Dictionary(Of String, Long)

        Dim resultado As New Dictionary(Of String, Long)(StringComparer.OrdinalIgnoreCase)
        Dim sql As String = "SELECT Codigo, Isbn, Isbn10, Isbn13 FROM T_Libros"

        Using lector As DataTableReader =
          _baseDatos.ConsultaBD_DataTableReader(sql)
            While lector.Read
                Dim codigo As Long = CLng(lector("Codigo"))
                AnadirAlDiccionario(resultado,
                                          If(IsDBNull(lector("Isbn")), "",
                                          lector("Isbn").ToString),
                                          codigo)
                AnadirAlDiccionario(resultado,
                                          If(IsDBNull(lector("Isbn10")), "",
                                          lector("Isbn10").ToString),
                                          codigo)
                AnadirAlDiccionario(resultado,
                                           If(IsDBNull(lector("Isbn13")), "",
                                           lector("Isbn13").ToString),
                                           codigo)
            End While
            lector.Close()

        End Using

        Return resultado

    End Function

    ''' <summary>
    ''' Only codes that normalize to 12 or 13 characters are stored. A 10-character ISBN such as
    ''' 84-376-0494-X becomes 9788437604947, and the 13-character form also adds its last ten
    ''' digits, 8437604947, matching what ObtenerIsbn10 derives on the import side.
    ''' </summary>
    Private Sub AnadirAlDiccionario(diccionario As Dictionary(Of String, Long), cadena As String,
                                    codigo As Long)
        Dim isbn10 As String = NormalizarIsbn(cadena)
        ' No añadimos falsos ISBNs
        If (isbn10.Length = 10 OrElse isbn10.Length = 13) OrElse isbn10.Length = 12 Then

            AnadirAlDiccionarioSiNoEstaEnUso(diccionario, isbn10, codigo)

            ' Creamos las dos versiones (ISBN-10 e ISBN-13) y las añadimos al diccionario si no existen ya

            ' ISBN-13
            If isbn10.Length = 10 Then
                Dim isbn13 As String = NormalizarIsbn(isbn10)
                AnadirAlDiccionarioSiNoEstaEnUso(diccionario, isbn13, codigo)
            ElseIf isbn10.Length = 13 Then
                Dim isbn10Calculado As String = isbn10.Substring(3, 10)
                AnadirAlDiccionarioSiNoEstaEnUso(diccionario, isbn10Calculado, codigo)
            End If
        End If
    End Sub

    Private Sub AnadirAlDiccionarioSiNoEstaEnUso(diccionario As Dictionary(Of String, Long), cadena As String,
                                                 codigo As Long)
        ' The first book to claim a code owns it; a second, different book turns the entry into 0,
        ' and it stays 0 for any further claimant.
        If Not diccionario.ContainsKey(cadena) Then
            diccionario.Add(cadena, codigo)
        ElseIf diccionario(cadena) <> codigo Then
            diccionario(cadena) = 0
        End If
    End Sub

    ''' <summary>
    ''' Codes absent from the lookup are ignored. All hits on one code give that code, no hits give
    ''' 0, and an ambiguous entry returns -1 at once. Two hits on different books return -2, so the
    ''' result depends on which conflict is met first in list order.
    ''' </summary>
    Private Function BuscarIsbnsEnBaseDeDatos(isbnsAImportar As List(Of String), isbnsEnBaseDeDatos As Dictionary(Of String, Long)) As Long
        Dim EanFinal As Long = 0
        For Each isbnAImportar As String In isbnsAImportar
            If isbnsEnBaseDeDatos.ContainsKey(isbnAImportar) Then
                Dim EanCoincidente As Long = isbnsEnBaseDeDatos(isbnAImportar)
                If EanCoincidente = 0 Then
                    ' Caso de que exista uno o más isbns que están repetidos en más de un libro de la base de datos.
                    Return -1
                ElseIf EanFinal > 0 AndAlso EanCoincidente <> EanFinal Then
                    ' Caso de que se encuentre uno o más isbns en algunos de los libros de la base de datos,
                    ' pero que pertenecen a varios libros distintos.
                    Return -2
                Else
                    ' Caso de que se encuentre el o los isbns en un solo libro de la base de datos. Actualizaremos ese libro.
                    EanFinal = EanCoincidente
                End If
            End If
        Next
        Return EanFinal
    End Function


    ''' <summary>
    ''' True as soon as any of the book's codes was already registered by an earlier book in the
    ''' file.
    ''' </summary>
    Private Function ComprobarIsbnsRepetidosEnLaPrimeraImportacion(isbnsAComprobar As List(Of String),
                                                                  isbnsDeLibrosYaEnImportacion As Dictionary(Of String, Boolean)) As Boolean
        For Each isbnAComprobar As String In isbnsAComprobar
            If isbnsDeLibrosYaEnImportacion.ContainsKey(isbnAComprobar) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Calcula el nuevo código principal para los libros en la base de datos
    ''' a partir del último código principal de la tabla
    ''' </summary>
    Private Function CalcularNuevoCodigo() As Long
        Return CalcularNuevoCodigo("T_Libros")
    End Function

    ''' <summary>
    ''' Calcula el nuevo código principal
    ''' a partir del último código principal de la tabla indicada
    ''' </summary>
    Private Function CalcularNuevoCodigo(tabla As String) As Long
        ' The table name is concatenated directly into the SQL, so only fixed table names are
        ' passed in.
        Dim sql As String = "SELECT MAX(Codigo) AS Ultimo FROM " & tabla
        Using dtr As DataTableReader = _baseDatos.ConsultaBD_DataTableReader(sql)
            Dim codigo As Long = 1
            ' An empty table yields NULL from MAX, and numbering starts at 1.
            If dtr.Read AndAlso Not (IsDBNull(dtr("Ultimo"))) Then
                codigo = CLng(dtr("Ultimo")) + 1
            End If
            dtr.Close()
            Return codigo
        End Using
    End Function

    ''' <summary>
    ''' Obtiene el código del primer autor indicado ("Apellidos, Nombre"). Si no existe, lo crea.
    ''' </summary>
    Private Function ObtenerCodigoAutor(autores As String) As Long
        ' Only the first author before any "/" is used, and it must be "surname, name":
        ' "Apellidos1, Nombre1 / Apellidos2, Nombre2" gives surname Apellidos1 and name Nombre1.
        ' Text after a second comma is ignored.
        Dim texto As String = If(autores, "")
        Dim primerAutor As String = texto.Split("/"c)(0).Trim()
        Dim partes() As String = primerAutor.Split(","c)
        ' Without a comma there is no name part and 0 is returned, meaning no author.
        If partes.Length < 2 Then
            Return 0
        Else
            Dim apellidos As String = LimpiarCodigoDeConsulta(partes(0).Trim())
            Dim nombre As String = LimpiarCodigoDeConsulta(partes(1).Trim())
            If nombre.Length = 0 OrElse apellidos.Length = 0 Then
                Return 0
            Else
                ' Single quotes are doubled so names like O'Brien stay inside the SQL string
                ' literal.
                Dim apellidosSql As String = apellidos.Replace("'", "''")
                Dim nombreSql As String = nombre.Replace("'", "''")
                Dim sql As String = "SELECT Codigo FROM T_Autores WHERE Nombre = '" & nombreSql & "' AND Apellidos = '" & apellidosSql & "'"
                Dim lector As DataTableReader = _baseDatos.ConsultaBD_DataTableReader(sql)
                Dim codigoNuevo As Long
                Dim sqlInsert As String
                Dim comprobacion As DataTableReader
                Dim encontrado As Boolean
                If lector.Read() Then
                    Dim codigoExistente As Long = CLng(lector("Codigo"))
                    lector.Close()
                    Return codigoExistente
                Else
                    lector.Close()
                    ' The new author takes MAX(Codigo)+1 from T_Autores.
                    codigoNuevo = CalcularNuevoCodigo("T_Autores")
                    sqlInsert = "INSERT INTO T_Autores (Codigo, Nombre, Apellidos) VALUES (" &
                                codigoNuevo.ToString(CultureInfo.InvariantCulture) & ", '" &
                                nombreSql & "', '" & apellidosSql & "')"
                    _baseDatos.GrabacionBD(sqlInsert)
                    'Ahora se recupera para confirmar que se ha añadido en la BBDD
                    comprobacion = _baseDatos.ConsultaBD_DataTableReader("SELECT Codigo FROM T_Autores WHERE Codigo = " &
                                                                          codigoNuevo.ToString(CultureInfo.InvariantCulture))
                    ' Returns -1 when the inserted row cannot be read back, distinguishing a
                    ' failed insert from 0 (no author).
                    encontrado = comprobacion.Read()
                    comprobacion.Close()
                    If encontrado = False Then
                        Return -1
                    Else
                        Return codigoNuevo
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Obtiene el código de la editorial indicada. Si no existe, la crea.
    ''' </summary>
    Private Function ObtenerCodigoEditorial(editorial As String) As Long
        ' The name is cleaned of dash variants and trimmed first, so lookups and inserts use the
        ' same text.
        Dim nombre As String = LimpiarCodigoDeConsulta(editorial)
        If nombre.Length = 0 Then
            Return 0
        Else
            Dim nombreSql As String = nombre.Replace("'", "''")
            Dim sql As String = "SELECT Codigo FROM T_Editoriales WHERE Nombre = '" & nombreSql & "'"
            Dim lector As DataTableReader = _baseDatos.ConsultaBD_DataTableReader(sql)
            Dim codigoNuevo As Long
            Dim sqlInsert As String
            Dim comprobacion As DataTableReader
            Dim encontrado As Boolean
            If lector.Read() Then
                Dim codigoExistente As Long = CLng(lector("Codigo"))
                lector.Close()
                Return codigoExistente
            Else
                lector.Close()
                ' New editorials take MAX(Codigo)+1 from T_Editoriales.
                codigoNuevo = CalcularNuevoCodigo("T_Editoriales")
                sqlInsert = "INSERT INTO T_Editoriales (Codigo, Nombre) VALUES (" &
                            codigoNuevo.ToString(CultureInfo.InvariantCulture) & ", '" &
                            nombreSql & "')"
                _baseDatos.GrabacionBD(sqlInsert)
                'Ahora se recupera para confirmar que se ha añadido en la BBDD
                comprobacion = _baseDatos.ConsultaBD_DataTableReader("SELECT Codigo FROM T_Editoriales WHERE Codigo = " &
                                                                      codigoNuevo.ToString(CultureInfo.InvariantCulture))
                encontrado = comprobacion.Read()
                comprobacion.Close()
                If encontrado = False Then
                    ' -1 signals that the insert could not be confirmed, while 0 means an empty
                    ' name.
                    Return -1
                Else
                    Return codigoNuevo
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Obtiene los isbns, en las versiones ISBN-13 e ISBN-10, para los libros a importar
    ''' </summary>
    ''' <param name="libroOrigen">El libro del fichero a importar</param>
    ''' <returns>Lista con los isbns normalizados</returns>
    Private Function ObtenerIsbnsNormalizados(libroOrigen As LibroSinli) As List(Of String)
        Dim isbnNormalizados As New List(Of String)
        ' A 10-character ISBN is converted to its 978 EAN-13 form here, so the ISBN field
        ' contributes a 12 or 13 character code or nothing.
        Dim isbn13 As String = NormalizarIsbn(libroOrigen.Isbn)
        If isbn13.Length = 13 OrElse isbn13.Length = 12 Then
            isbnNormalizados.Add(isbn13)
        End If
        Dim ean As String = NormalizarEan(libroOrigen.Ean)
        ' The ten-digit derivative is added only when an EAN is present; a 12-character EAN passes
        ' through ObtenerIsbn10 unchanged and the Contains check avoids adding it twice.
        If ean.Length = 13 OrElse ean.Length = 12 Then
            If isbnNormalizados.Contains(ean) = False Then
                isbnNormalizados.Add(ean)
            End If
            Dim isbn10 As String = ObtenerIsbn10(ean)
            If isbnNormalizados.Contains(isbn10) = False Then
                isbnNormalizados.Add(isbn10)
            End If
        End If

        Return isbnNormalizados
    End Function

    ''' <summary>
    ''' Non-10-character input is returned as its extracted digits; a 10-character ISBN drops its
    ''' own check character and gets a new EAN-13 check digit.
    ''' </summary>
    Private Function NormalizarIsbn(isbn As String) As String
        Dim isbnNormalizado As String = ExtraerDigitosIsbn(isbn)
        If (isbnNormalizado.Length = 10) = False Then
            Return isbnNormalizado
        Else
            Dim ean As String = "978" & isbnNormalizado.Substring(0, 9)
            Dim suma As Integer = 0
            Dim digitoControl As Integer
            For posicion As Integer = 0 To ean.Length - 1
                Dim digito As Integer = Integer.Parse(ean.Substring(posicion, 1), CultureInfo.InvariantCulture)
                ' EAN-13 weighting: even positions count once and odd positions three times. For
                ' 978843760494 the sum is 133, so the check digit is (10 - 3) Mod 10 = 7.
                suma = suma + digito * If(posicion Mod 2 <> 0, 3, 1)
            Next
            digitoControl = (10 - suma Mod 10) Mod 10
            Return ean & digitoControl.ToString(CultureInfo.InvariantCulture)
        End If
    End Function

    Private Function ExtraerDigitosIsbn(cadena As String) As String
        Dim resultado As New StringBuilder
        Dim texto As String = If(cadena, "")
        For Each caracter As Char In texto
            ' Keeps digits and the letter X (upper-cased) so ISBN-10 check characters survive;
            ' hyphens, spaces and other letters are dropped, and Nothing becomes "".
            If Char.IsDigit(caracter) OrElse Char.ToUpperInvariant(caracter) = "X"c Then
                resultado.Append(Char.ToUpperInvariant(caracter))
            End If
        Next
        Return resultado.ToString()
    End Function

    Private Function ObtenerIsbn10(ean As String) As String
        Dim isbnNormalizado As String = ExtraerDigitosIsbn(ean)
        ' Only codes longer than 12 characters are shortened, to the ten characters after the
        ' first three; shorter input is returned as extracted.
        If isbnNormalizado.Length > 12 Then
            isbnNormalizado = isbnNormalizado.Substring(3, 10)
        End If
        Return isbnNormalizado
    End Function

    Private Function NormalizarEan(ean As String) As String
        Dim eanNormalizado As String = ExtraerDigitosIsbn(ean)
        ' Extra digits beyond 13 are cut off, so "9788437604947-01" becomes "9788437604947".
        If eanNormalizado.Length > 13 Then
            eanNormalizado = eanNormalizado.Substring(0, 13)
        End If
        Return eanNormalizado
    End Function

    Private Function LimpiarCodigoDeConsulta(cadena As String) As String
        Dim resultado As String = If(cadena Is Nothing, "", cadena)
        'Quitamos los espacios al principio y final de la cadena
        'Variamos los guiones habituales del teclado por el guión corto (8211)
        'Si queda alguno más, se sustituye por espacio.
        Return resultado.Replace("-", ChrW(8211)).Replace(ChrW(8212), ChrW(8211)).Replace(ChrW(12316),
                                                                                  " ").Trim
    End Function

    Private Function FormatearFechaEdicion(texto As String) As String
        If String.IsNullOrWhiteSpace(texto) Then
            Return ""
        Else
            Dim fecha As DateTime
            ' Accepts exactly six digits, year then month; anything else raises
            ' InvalidDataException instead of returning an empty value.
            If DateTime.TryParseExact(texto.Trim(), "yyyyMM", CultureInfo.InvariantCulture, DateTimeStyles.None, fecha) = False Then
                Throw New InvalidDataException("Fecha de edición no válida")
            End If
            ' The day is always set to 1 and the date is shown in the current culture's short
            ' format.
            Return New DateTime(fecha.Year, fecha.Month, 1).ToShortDateString()
        End If
    End Function

    Private Function Truncar(texto As String, longitudMaxima As Integer) As String
        ' Nothing gives "", text within the limit is returned unchanged, and longer text is cut:
        ' ("ABCDEF", 4) gives "ABCD".
        If texto Is Nothing OrElse (texto.Length > longitudMaxima) = False Then
            Return If(texto, "")
        Else
            Return texto.Substring(0, longitudMaxima)
        End If
    End Function

    Private Function NormalizarEntero(texto As String) As String
        Dim valor As Integer
        ' Parsing uses the current culture, so " 007" becomes "7"; any unparsable or out-of-range
        ' text becomes "0".
        If Integer.TryParse(texto, valor) Then
            Return valor.ToString(CultureInfo.InvariantCulture)
        Else
            Return "0"
        End If
    End Function

    Private Function LimpiarPvp(texto As Nullable(Of Decimal)) As String
        If Not texto.HasValue Then
            Return ""
        Else
            Dim valor As Decimal = texto.Value
            ' Always formatted in Spanish style with two decimals, so 1234.5 shows as "1.234,50";
            ' it is also used for the VAT percentage, where 4 shows as "4,00".
            Return valor.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("es-ES").NumberFormat)
        End If
    End Function

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) _
        Handles btnCerrar.Click
        Me.Close()
    End Sub

End Class
