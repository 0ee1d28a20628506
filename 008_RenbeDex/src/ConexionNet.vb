Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.IO

''' <summary>
''' Wraps one Access database connection that is already open. Every query and write method here
''' runs on that same connection. The write helpers build SQL text from "Campo=Valor" lists, using
''' the column types they read from the table. An update can first record old and new values in the
''' Incidencias table. Any write can also append its SQL to a text file.
''' </summary>
Public Class ConexionNet
    ''' <summary>
    ''' The connection that every command, adapter and schema read of this instance uses; the
    ''' factory methods open it, and no method of this class closes it.
    ''' </summary>
    Public Property _conexion As OleDbConnection
    ''' <summary>
    ''' Decimal separator of the thread culture at the moment of construction, used when
    ''' reformatting numeric text in the "Double" branches of the value builders.
    ''' </summary>
    Dim seppunto As String
    ''' <summary>
    ''' When True, every query and write method rewrites the SQL text before running it; the
    ''' constructor decides its value.
    ''' </summary>
    Dim TranslateSQL As Boolean = False
#Region "Apertura/Creación de la conexión"
    ''' <summary>
    ''' Keeps the given connection without opening it, so callers must pass an open connection, as
    ''' AbrirConexion and AbrirConexionXTipoPrograma do.
    ''' </summary>
    Public Sub New(ByVal Conexion As OleDbConnection)
        _conexion = Conexion
        ' Read only once, so a later change of the thread culture does not affect this instance.
        seppunto = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' The test is case-insensitive over the whole connection string, so a data source such as
        ' ...\BDTPV.accdb or ...\bdcadenas.accdb switches the SQL rewriting on.
        If LCase(Conexion.ConnectionString).Contains("bdtpv") = True Or LCase(Conexion.ConnectionString).Contains("bdcadenas") = True Then TranslateSQL = True
    End Sub

    ''' <summary>
    ''' Asks the user for a database code, maps it to an .accdb file beside the executable and
    ''' returns a wrapper around the opened connection. It returns Nothing when the input is empty
    ''' or opening fails.
    ''' </summary>
    Public Shared Function AbrirConexion() As ConexionNet
        Dim fichero As String = ""
        Dim MostrarDatosConexion As Boolean = False
        ' Cancelling the input box yields an empty string, which makes fichero empty and leads to
        ' Return Nothing.
        Dim opt As String = InputBox("bd", "Cual es la base de datos", "")
        Dim strConexion As String = ""

        ' Input is trimmed before matching; any text that is not one of the listed codes is used
        ' unchanged as the file name, without extension.
        Select Case Trim(opt)
            Case "bdcad"
                fichero = "BDCadenas"
            Case "bdgcp"
                fichero = "BDGCP"
            Case "bdtpv" 'nosotros ya manejamos directamente la codificación del tipo de programa, que vendría a ser la BD
                fichero = "BDTPV"
            Case "bdextra"
                fichero = "BDExtra"
            Case "bdprl"
                fichero = "BDPRL"
            Case "bdrrhh"
                fichero = "BDRRHH"
            Case "bdscr"
                fichero = "BDScr"
            Case "bdsagc"
                fichero = "BDSAGC"
            Case "bdaux"
                fichero = "BDAux"
            Case Else
                fichero = opt
        End Select

        If fichero.Length > 0 Then
            ' With fichero "BDGCP" and the executable in C:\App, this gives Data Source
            ' =C:\App\BDGCP.accdb; the ACE 12.0 OLE DB provider must be installed for Open to
            ' succeed.
            strConexion = "Provider = Microsoft.ACE.OLEDB.12.0;Data Source =" & Application.StartupPath & "\" & fichero & ".accdb;"
            If MostrarDatosConexion Then strConexion = "Provider = Microsoft.ACE.OLEDB.12.0;Data Source =" & fichero & ".accdb;"
            Dim conexion As New OleDbConnection(strConexion)
            Try
                conexion.Open()
                Return New ConexionNet(conexion)
            Catch ex As Exception
                ' The full exception text is shown, then control falls through to Return Nothing,
                ' so every caller must test the result for Nothing.
                MsgBox(ex.ToString)
            End Try
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Abre Conexión según el tipo de programa
    ''' </summary>
    Public Shared Function AbrirConexionXTipoPrograma(ByVal tipoPrograma As String) As ConexionNet
        ' Same as AbrirConexion but takes the file name directly, with no prompt and no code
        ' mapping; an empty name returns Nothing without trying to connect.
        Dim strConexion As String = ""
        If tipoPrograma.Length > 0 Then
            strConexion = "Provider = Microsoft.ACE.OLEDB.12.0;Data Source =" & Application.StartupPath & "\" & tipoPrograma & ".accdb;"
            Dim conexion As New OleDbConnection(strConexion)
            Try
                conexion.Open()
                Return New ConexionNet(conexion)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
        Return Nothing
    End Function
#End Region

#Region "Consulta"
    ''' <summary>
    ''' Runs a query and returns an open data reader on the shared connection for the caller to read
    ''' and close. An OleDbException is swallowed without a message, any other error is shown, and
    ''' both cases return Nothing.
    ''' </summary>
    Public Function ConsultaBD(ByVal consulta As String) As OleDbDataReader
        Dim canRead As OleDbDataReader = Nothing
        ' For the bdtpv/bdcadenas databases, text ending in "DateTime='" or "Date='" (any letter
        ' case) gets Access's # date delimiter in place of the opening quote. "DateTime='" does
        ' not contain "Date='", so the second pass does not touch it again.
        If TranslateSQL Then
            consulta = consulta.Replace("Exec     ", "")
            consulta = consulta.Replace("dbo.     ", "")
            consulta = Regex.Replace(consulta, "DateTime='", "DateTime=#", RegexOptions.IgnoreCase)
            consulta = Regex.Replace(consulta, "Date='", "Date=#", RegexOptions.IgnoreCase)
        End If
        Dim cmd As New OleDbCommand
        Try
            cmd = New OleDbCommand(consulta, _conexion)
            canRead = cmd.ExecuteReader()
        Catch ex As OleDbException
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        If Not cmd Is Nothing Then cmd.Dispose()
        Return canRead
    End Function
    ''' <summary>
    ''' Devuelve un recordset con los registros resultantes.
    ''' Se utiliza con bases de datos grandes, donde el datareader devuelve un error por exceso de tamaño
    ''' </summary>
    Public Function ConsultaBD_DataTableReader(ByVal consulta As String) As DataTableReader
        ' Fills a DataTable with the whole result and returns a reader over that in-memory copy,
        ' so no live reader stays on the connection while the caller walks the rows. On error it
        ' returns Nothing. An OleDbException is shown with the query text only for the translated
        ' databases, and other errors are silent.
        Dim resultado As DataTableReader = Nothing
        If TranslateSQL Then
            consulta = consulta.Replace("Exec     ", "")
            consulta = consulta.Replace("dbo.     ", "")
            consulta = Regex.Replace(consulta, "DateTime='", "DateTime=#", RegexOptions.IgnoreCase)
            consulta = Regex.Replace(consulta, "Date='", "Date=#", RegexOptions.IgnoreCase)
        End If
        Try
            Dim dataadapter As New OleDbDataAdapter(consulta, _conexion)
            Dim Dt As New DataTable
            dataadapter.Fill(Dt)
            ' The returned reader walks the rows already in Dt, so the connection is free for
            ' other commands at once.
            resultado = Dt.CreateDataReader
        Catch ex As OleDbException
            If TranslateSQL Then
                MsgBox("Consulta: " & consulta & vbNewLine & vbNewLine & " Error Consulta BD (DataTableReader): " & ex.ToString() & vbNewLine & vbNewLine & "Error Code: " & ex.ErrorCode, MsgBoxStyle.Information, "Error Consulta BD (DataTableReader)")
            End If
        Catch ex As Exception

        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' Devuelve un recordset con los registros resultantes.
    ''' Se utiliza con bases de datos grandes, donde el datareader devuelve un error por exceso de tamaño
    ''' </summary>
    Public Function ConsultaBD_DataTable(ByVal consulta As String) As DataTable
        ' Like ConsultaBD_DataTableReader but returns the table itself. Because the table is
        ' created before Fill, a failing Fill returns that table rather than Nothing. All errors
        ' are silent.
        Dim resultado As DataTable = Nothing
        If TranslateSQL Then
            consulta = consulta.Replace("Exec     ", "")
            consulta = consulta.Replace("dbo.     ", "")
            consulta = Regex.Replace(consulta, "DateTime='", "DateTime=#", RegexOptions.IgnoreCase)
            consulta = Regex.Replace(consulta, "Date='", "Date=#", RegexOptions.IgnoreCase)
        End If
        Try
            Dim dataadapter As New OleDbDataAdapter(consulta, _conexion)
            resultado = New DataTable
            dataadapter.Fill(resultado)
        Catch ex As OleDbException
        Catch ex As Exception
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' Runs a statement that returns no rows and gives the affected row count from ExecuteNonQuery,
    ''' or 0 when it fails. OleDbException is silent and other errors are shown. Every write helper
    ''' in this class goes through here.
    ''' </summary>
    Public Function GrabacionBD(ByVal consulta As String) As Integer
        Dim numReg As Integer = 0
        If TranslateSQL Then
            consulta = consulta.Replace("Exec     ", "")
            consulta = consulta.Replace("dbo.     ", "")
            consulta = Regex.Replace(consulta, "DateTime='", "DateTime=#", RegexOptions.IgnoreCase)
            consulta = Regex.Replace(consulta, "Date='", "Date=#", RegexOptions.IgnoreCase)
        End If
        Dim cmd As New OleDbCommand
        Try
            cmd = New OleDbCommand(consulta, _conexion)
            numReg = cmd.ExecuteNonQuery()
        Catch ex As OleDbException
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        If Not cmd Is Nothing Then cmd.Dispose()
        Return numReg
    End Function
    ''' <summary>
    ''' Builds and runs an INSERT from a comma-separated "Campo=Valor" list. When tienda is not
    ''' empty, a Tienda value is added. When Migracion is True, the statement is also appended to
    ''' the sync file. The condicion parameter is not used here.
    ''' </summary>
    Public Sub Insert_BD_Local(ByVal Tabla As String, ByVal Campos_Valores As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "")
        Dim linea As String = "("
        Dim Valores_Campos() As String
        Dim Campos() As String
        Dim Valores() As String
        Dim i As Integer
        ' Splitting on commas also cuts values that contain a comma; a piece with no "=" is joined
        ' back onto the piece before it, and its own slot is emptied so the later loops skip it.
        Valores_Campos = Split(Campos_Valores, ",")
        ' Both loops stop one short of the last piece, so the list is expected to end with a
        ' comma. For example, "Codigo=1,Nombre='Ana'," splits into three pieces, and only the
        ' first two are processed.
        For i = 0 To UBound(Valores_Campos) - 1
            If InStr(Valores_Campos(i), "=") = 0 Then
                Valores_Campos(i - 1) = Valores_Campos(i - 1) & Valores_Campos(i)
                Valores_Campos(i) = ""
            End If
        Next i
        ' Campos and Valores share the indexes of Valores_Campos; skipped slots stay Nothing,
        ' which VB's = treats as equal to "", so the value builder skips them too.
        ReDim Campos(UBound(Valores_Campos))
        ReDim Valores(UBound(Valores_Campos))
        For i = 0 To UBound(Valores_Campos) - 1
            If Not Valores_Campos(i) = "" Then
                Campos(i) = (Split(Valores_Campos(i), "="))(0)
                ' Split on "=" keeps only the text between the first and second "=", so a value
                ' that itself contains "=" is cut there.
                Valores(i) = Replace((Split(Valores_Campos(i), "="))(1), ",", ".") ' necesario que un valor numerico acabe en .5 y no en ,5
                If i < UBound(Valores_Campos) - 1 Then
                    linea = linea & Campos(i) & ","
                Else
                    If tienda.Length > 0 Then
                        linea = linea & Campos(i) & ",Tienda,"
                    Else
                        linea = linea & Campos(i) & ")"
                    End If
                End If
            End If
        Next
        ' Returns the values in field order inside parentheses, each formatted by its column's
        ' type; a field name that is not a column makes this call throw.
        Dim Valores_Seleccionados As String = QueryValores_INSERT_BD_Local(Tabla, Campos, Valores)
        If Valores_Seleccionados.Length > 0 Then
            If tienda.Length > 0 Then
                ' Drops the closing parenthesis of the value list and appends the store code as a
                ' quoted last value; for example, (1,'Ana') with tienda "T01" becomes
                ' (1,'Ana','T01'); .
                Valores_Seleccionados = Mid(Valores_Seleccionados, 1, Len(Valores_Seleccionados) - 1)
                Valores_Seleccionados = Valores_Seleccionados & ",'" & tienda & "');"
            End If
            Dim queryInse As String = "INSERT INTO " & Tabla & " " & linea & " Values " & Valores_Seleccionados
            ' The row count is not checked, so the migration line below is written whether or not
            ' the insert affected a row.
            GrabacionBD(queryInse)
            If Migracion = True Then
                ControlMigracion(queryInse, tienda)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Realiza la actualización de una tabla cerrada
    ''' </summary>
    ''' <param name="Tabla">Tabla donde se insertan los datos</param>
    ''' <param name="Campos_Valores">Campos en la forma: Campo_1=Valor_1, y así sucesivamente</param>
    ''' <param name="GeneraIncidencia">Es cierto o falso</param>
    ''' <param name="CodIncidencia">Si es cierto, es el código de incidencia</param>
    ''' <param name="tienda">Es el código de tienda</param>
    ''' <param name="Migracion">Nos indica si debemos migrar el código SQL resultante</param>
    ''' <param name="condicion">No siempre existe una condición, en ese tipo se viene actualizando un registro.
    ''' Sin embargo, también existe la posibilidad de especificar una condición si no se hace se entiende que
    ''' solo va a haber un registro o que se deben de actualizar todos.</param>
    ''' <param name="DetalleModificacion">Si genera incidencia, es importante indicar en que campo del archivo se ha quedado. Es un dato necesario</param>
    ''' <param name="textolibreincidencia">Permitimos que el programador indique el texto libre que luego se rellenará en la incidencia</param>
    ''' <remarks>Actualización en BBDD Access solamente</remarks>
    Public Function Update_BD_Local(ByVal Tabla As String, ByVal Campos_Valores As String, ByVal tienda As String,
                                ByVal Migracion As Boolean, Optional ByVal condicion As String = "",
                                Optional GeneraIncidencia As Boolean = False, Optional ByVal CodIncidencia As String = "",
                                Optional DetalleModificacion As String = "",
                                Optional textolibreincidencia As String = "", Optional ByVal codEmpleado_autor As Long = -1) As Integer
        ' Builds and runs an UPDATE from a "Campo=Valor" list and returns the affected row count.
        ' When GeneraIncidencia is True, the audit row is written before the update runs, so
        ' ConsultaExisteCampo still reads the old stored values to compare with the new ones.
        Dim linea As String = "("
        Dim Valores_Campos() As String
        Dim Campos() As String
        Dim Valores() As String
        Dim i As Integer
        ' Same splitting, rejoining and trailing-comma convention as Insert_BD_Local.
        Valores_Campos = Split(Campos_Valores, ",")
        For i = 0 To UBound(Valores_Campos) - 1
            If InStr(Valores_Campos(i), "=") = 0 Then
                Valores_Campos(i - 1) = Valores_Campos(i - 1) & Valores_Campos(i)
                Valores_Campos(i) = ""
            End If
        Next i
        ReDim Campos(UBound(Valores_Campos))
        ReDim Valores(UBound(Valores_Campos))
        For i = 0 To UBound(Valores_Campos) - 1
            If Not Valores_Campos(i) = "" Then
                Campos(i) = (Split(Valores_Campos(i), "="))(0)
                Valores(i) = Replace((Split(Valores_Campos(i), "="))(1), ",", ".") ' necesario que un valor numerico acabe en .5 y no en ,5
                If i < UBound(Valores_Campos) - 1 Then
                    linea = linea & Campos(i) & ","
                Else
                    linea = linea & Campos(i) & " Set "
                End If
            End If
        Next
        Dim valoresquecambian As String
        Dim query As String
        ' Translated databases get pairs from QueryValores_INSERTInc and a bare table name. The
        ' others get pairs from QueryValores_UPDATEInc and a table name in square brackets, which
        ' lets Access accept names with spaces or reserved words.
        If TranslateSQL Then
            valoresquecambian = QueryValores_INSERTInc(Tabla, Campos, Valores)
            ' A non-empty tienda adds its own Where clause to the pair text before any condicion
            ' is appended.
            If tienda.Length > 0 Then valoresquecambian = valoresquecambian & " Where Tienda='" & tienda & "'"
            ' With no condicion and no tienda, the statement updates every row of the table.
            If condicion = "" Then
                query = "Update " & Tabla & " Set " & valoresquecambian
            Else
                condicion = Trim(condicion)
                query = "Update " & Tabla & " Set " & valoresquecambian & " Where " & condicion
            End If
        Else
            valoresquecambian = QueryValores_UPDATEInc(Tabla, Campos, Valores)
            If tienda.Length > 0 Then valoresquecambian = valoresquecambian & " Where Tienda='" & tienda & "'"
            If condicion = "" Then
                Dim tablaO As String = "[" & Tabla & "]"
                query = "Update " & tablaO & " Set " & valoresquecambian
            Else
                condicion = Trim(condicion)
                Dim tablaO As String = "[" & Tabla & "]"
                query = "Update " & tablaO & " Set " & valoresquecambian
                If LCase(condicion).Contains(" and ") Then
                    Dim words As String() = {" and "}
                    Dim stringArray As String() = condicion.Split(words, StringSplitOptions.None)
                    Dim condicionNuevatemp As String = ""
                    For i = 0 To stringArray.Count - 1
                        If i = stringArray.Count - 1 Then
                            condicionNuevatemp = condicionNuevatemp & " And " & stringArray(i).ToString
                        Else
                            condicionNuevatemp = condicionNuevatemp & " And " & stringArray(i).ToString & " and "
                        End If
                    Next
                    query = query & " Where " & condicionNuevatemp
                Else
                    query = query & " Where " & condicion
                End If
            End If
        End If
        If GeneraIncidencia Then
            ' The pair text, including any Tienda clause, goes in as cadenaValores;
            ' QueryCampoValor later looks up each audited field's new value in it.
            GenerarIncidencia(Tabla, condicion, valoresquecambian, DetalleModificacion, CodIncidencia, codEmpleado_autor, textolibreincidencia)
        End If
        Dim Numreg As Integer = GrabacionBD(query) 'devuelve el numero de registros que afecta la consulta
        If Migracion = True Then
            ControlMigracion(query, tienda)
        End If
        ' Numreg is 0 when GrabacionBD caught an error, and the migration line has been written
        ' regardless.
        Return Numreg
    End Function
    ''' <summary>
    ''' Builds and runs a DELETE; an empty condicion deletes every row of the table, and tienda only
    ''' chooses the migration file, never filters rows.
    ''' </summary>
    Public Sub Delete_BD_Local(ByVal Tabla As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "")
        Dim linea As String
        If condicion = "" Then
            linea = "DELETE FROM " & Tabla
        Else
            linea = "DELETE FROM " & Tabla & " Where " & condicion
        End If
        GrabacionBD(linea)
        If Migracion = True Then
            ControlMigracion(linea, tienda)
        End If
    End Sub
    ''' <summary>
    ''' Builds the VALUES list for Insert_BD_Local. It reads one row with SELECT TOP 1 * only to
    ''' learn the table's column types. It then leaves each value bare or quotes it according to its
    ''' column's .NET type.
    ''' </summary>
    Private Function QueryValores_INSERT_BD_Local(ByVal tabla As String, ByVal campos() As String, ByVal valores() As String) As String
        Dim I As Integer
        Dim Consulta As String = ""
        Dim linea As String = ""
        Dim ds As DataSet = New DataSet
        Dim dt As OleDbDataAdapter = New OleDbDataAdapter("SELECT TOP 1 * FROM " & tabla, _conexion)
        ds.Reset()
        ' Fill also loads the column schema, so the types are known even when the table has no
        ' rows.
        dt.Fill(ds, "Tabla")
        For I = 0 To UBound(campos) - 1
            If Not campos(I) = "" Then
                If Not valores(I) Is Nothing Then
                    ' Dots become commas before formatting, so "3.5" is passed on as "3,5".
                    If valores(I).Contains(".") Then
                        valores(I) = valores(I).Replace(".", ",")
                    End If
                End If
                ' Each field name must be a column of the table: for an unknown name, Columns()
                ' returns Nothing and reading DataType throws, and with no Try here the error
                ' reaches the caller.
                Dim tipo As String = ds.Tables("Tabla").Columns(campos(I)).DataType.ToString()
                Select Case tipo
                    ' Integer and Boolean values are written bare, so their text must already be a
                    ' valid SQL literal such as 12 or True.
                    Case "System.Int16", "System.Int32", "System.Int64", "System.Boolean"
                        linea = linea & valores(I) & ","
                    Case "Double"
                        Dim valor As String = valores(I)
                        ' Rewrites the number as dot-decimal text by removing one separator and
                        ' turning the other into a dot, depending on the culture's separator
                        ' captured in the constructor.
                        If seppunto = "," Then
                            valor = valor.Replace(".", "")
                            valor = valor.Replace(",", ".")
                        Else
                            valor = valor.Replace(",", "")
                        End If
                        linea = linea & valor & ","
                    Case "System.Decimal"
                        ' An empty Decimal value is written as 0; otherwise the text is written
                        ' bare.
                        linea = linea & IIf(valores(I).Length = 0, 0, valores(I)) & ","
                    ' Date, text and every other type are wrapped in single quotes.
                    Case "System.DateTime", "System.Currency", "System.String"
                        linea = linea & "'" & valores(I) & "',"
                    Case Else
                        linea = linea & "'" & valores(I) & "',"
                End Select
            End If
        Next
        ' Removes the last two characters of the list before it is wrapped in parentheses.
        linea = Mid(linea, 1, Len(linea) - 2)
        linea = "(" & linea & ")"
        Consulta = linea
        Return Consulta
    End Function
    ''' <summary>
    ''' Same type-driven formatting as QueryValores_INSERT_BD_Local, but it produces "Campo=valor"
    ''' pairs for the Set clause used on the translated databases, with no parentheses. For example,
    ''' an Int32 field Codigo with value 7 gives Codigo=7.
    ''' </summary>
    Private Function QueryValores_INSERTInc(ByVal tabla As String, ByVal campos() As String, ByVal valores() As String) As String
        Dim i As Integer
        Dim Consulta As String = ""
        Dim linea As String = ""
        Dim ds As DataSet = New DataSet
        Dim dt As OleDbDataAdapter = New OleDbDataAdapter("SELECT TOP 1 * FROM " & tabla, _conexion)
        ds.Reset()
        dt.Fill(ds, "Tabla")
        For i = 0 To UBound(campos) - 1
            If Not campos(i) = "" Then
                If Not valores(i) Is Nothing Then
                    If valores(i).Contains(".") Then
                        valores(i) = valores(i).Replace(".", ",")
                    End If
                End If
                Dim tipo As String = ds.Tables("Tabla").Columns(campos(i)).DataType.ToString()
                Select Case tipo
                    Case "System.Int16", "System.Int32", "System.Int64", "System.Boolean"
                        linea = linea & campos(i) & "=" & valores(i) & ","
                    Case "Double"
                        Dim valor As String = valores(i)
                        If seppunto = "," Then
                            valor = valor.Replace(".", "")
                            valor = valor.Replace(",", ".")
                        Else
                            valor = valor.Replace(",", "")
                        End If
                        linea = linea & campos(i) & "=" & valor & ","
                    Case "System.Decimal"
                        linea = linea & campos(i) & "=" & IIf(valores(i).Length = 0, 0, valores(i)) & ","
                    Case "System.DateTime", "System.Currency", "System.String"
                        linea = linea & campos(i) & "='" & valores(i) & "',"
                    Case Else
                        linea = linea & campos(i) & "='" & valores(i) & "',"
                End Select
            End If
        Next
        linea = Mid(linea, 1, Len(linea) - 2)
        Consulta = linea
        Return Consulta
    End Function
    ''' <summary>
    ''' Set-clause builder for the non-translated databases. Field names are trimmed before the
    ''' column lookup, so " Nombre" still finds Nombre. Names and values are trimmed again in the
    ''' output.
    ''' </summary>
    Private Function QueryValores_UPDATEInc(ByVal tabla As String, ByVal campos() As String, ByVal valores() As String) As String
        Dim i As Integer
        Dim Consulta As String = ""
        Dim campos_rellenos As String = ""
        Dim linea As String = ""
        Dim ds As DataSet = New DataSet
        Dim dt As OleDbDataAdapter = New OleDbDataAdapter("SELECT TOP 1 * FROM " & tabla, _conexion)
        ds.Reset()
        dt.Fill(ds, "Tabla")
        For i = 0 To UBound(campos) - 1
            If Not campos(i) = "" Then
                If Not valores(i) Is Nothing Then
                    If valores(i).Contains(".") Then
                        valores(i) = valores(i).Replace(".", ",")
                    End If
                End If
                Dim tipo As String = ds.Tables("Tabla").Columns(Trim(campos(i))).DataType.ToString()
                Select Case tipo
                    Case "System.Int16", "System.Int32", "System.Int64", "System.Boolean"
                        campos_rellenos = campos_rellenos & linea & "." & Trim(campos(i)) & "=" & Trim(valores(i)) & ","
                    Case "Double"
                        Dim valor As String = Trim(valores(i))
                        If seppunto = "," Then
                            valor = valor.Replace(".", "")
                            valor = valor.Replace(",", ".")
                        Else
                            valor = valor.Replace(",", "")
                        End If
                        campos_rellenos = campos_rellenos & linea & "." & Trim(campos(i)) & "=" & valor & ","
                    Case "System.Decimal"
                        campos_rellenos = campos_rellenos & linea & "." & Trim(campos(i)) & "=" & IIf(valores(i).Length = 0, 0, Trim(valores(i))) & ","
                    Case "System.DateTime", "System.Currency", "System.String"
                        campos_rellenos = campos_rellenos & linea & "." & Trim(campos(i)) & "='" & Trim(valores(i)) & "',"
                    Case Else
                        campos_rellenos = campos_rellenos & linea & "." & Trim(campos(i)) & "='" & Trim(valores(i)) & "',"
                End Select
            End If
        Next
        campos_rellenos = Mid(campos_rellenos, 1, Len(campos_rellenos) - 2)
        Consulta = campos_rellenos
        Return Consulta
    End Function
#End Region

#Region "Generar Incidencia"
    ''' <summary>
    ''' Writes one row to the Incidencias table describing a change. Without DetalleModificacion it
    ''' stores date, time, code, table, condition, free text and author. Otherwise it writes a row
    ''' only when one of the three named fields differs from its new value.
    ''' </summary>
    Public Sub GenerarIncidencia(ByVal Tabla As String, ByVal condicion As String, ByVal cadenaValores As String, ByVal DetalleModificacion As String,
                                 ByVal codigoIncidencia As String, ByVal codEmpleado_Autor As Long, Optional ByVal textolibreincidencia As String = "")
        Dim Query_graba_inc As String = ""
        Dim autor As String = ""
        Dim numRecordsModif As String = ""
        Dim CampoValorAntes As String = ""
        Dim NumRecordsModifDetalle As String = ""
        Dim numCampo As String = ""
        Dim numCampoNuevo As String = ""
        Dim Campo As String = ""
        Dim Valor_total As String = ""
        Dim numRecordsModifDetalleTotal As String = ""
        Query_graba_inc = ""

        If DetalleModificacion = "" Then
            'si no nos indican un campo de la tabla es que ha modificado toda la tabla
            Query_graba_inc = "Insert into Incidencias Values('" & Date.Now.ToShortDateString & "','" & Date.Now.ToShortTimeString & "','" & codigoIncidencia & "','" & Tabla & "','" & Replace(condicion, "'", "''") & "','" & textolibreincidencia & "','" & codEmpleado_Autor & "');"
            Dim si As Integer = GrabacionBD(Query_graba_inc)
        Else
            ' DetalleModificacion must have at least three comma-separated parts, or indexing the
            ' Split result throws. Empty parts are allowed: "Precio,," audits only Precio.
            Campo = Split(DetalleModificacion, ",")(0)
            Valor_total = Split(DetalleModificacion, ",")(1)
            numRecordsModifDetalleTotal = Split(DetalleModificacion, ",")(2)
            ' The ByRef arguments come back holding the old and new values of each changed field,
            ' with the old values' quotes already doubled.
            If ConsultaExisteCampo(Tabla, condicion, cadenaValores, Campo, autor, numRecordsModif, Valor_total, CampoValorAntes, NumRecordsModifDetalle, numRecordsModifDetalleTotal, numCampo, numCampoNuevo) = True Then
                Query_graba_inc = "Insert into Incidencias Values('" & Date.Now.ToShortDateString & "','" & Date.Now.ToShortTimeString & "','" & codigoIncidencia & "','" & Tabla & "','" & Replace(condicion, "'", "''") & "','" & Campo & "','" & autor & "','" & numRecordsModif & "','" & Valor_total & "','" & CampoValorAntes & "','" & NumRecordsModifDetalle & "','" & numRecordsModifDetalleTotal & "','" & numCampo & "','" & numCampoNuevo & "','" & textolibreincidencia & "','" & codEmpleado_Autor & "');"
                Dim si As Integer = GrabacionBD(Query_graba_inc)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads up to three fields from the first row matching condicion and compares each with the
    ''' new value found in consultaCamposValores. For each field that differs, it fills the matching
    ''' ByRef old/new pair and returns True. With no matching row it returns False.
    ''' </summary>
    Private Function ConsultaExisteCampo(ByVal tabla As String, ByVal condicion As String, ByVal consultaCamposValores As String, ByVal Campo As String,
                                         ByRef Autor As String, ByRef NumRecordsModif As String, ByVal Valor_Total As String, ByRef CampoValorAntes As String,
                                         ByRef NumRecordsModifDetalle As String, ByVal numRecordsModifDetalleTotal As String, ByRef numCampo As String, ByRef numCampoNuevo As String) As Boolean
        Dim exito As Boolean = False
        ' For example, Campo "Precio", Valor_Total "Stock", an empty third name, tabla "Articulos"
        ' and condicion "Codigo=7" give SELECT TOP 1 Precio,Stock From Articulos Where Codigo=7.
        Dim consulta As String = "SELECT TOP 1 " & Campo
        If Valor_Total <> "" Then
            consulta = consulta & "," & Valor_Total
        End If
        If numRecordsModifDetalleTotal <> "" Then
            consulta = consulta & "," & numRecordsModifDetalleTotal
        End If
        consulta = consulta & " From " & tabla & " Where " & condicion
        Dim campVal As String
        Dim rtdSELECT As DataTableReader = ConsultaBD_DataTableReader(consulta)
        ' The reader is Nothing when the SELECT fails, so the three field names and the condition
        ' must form a valid query.
        If rtdSELECT.Read() Then
            campVal = QueryCampoValor(consultaCamposValores, Campo)
            On Error Resume Next ' en caso de error siga, puesto que los campos numericos las comparaciones entre 0 (equivalente al Nulo SQL) siempre son distintas.
            Err.Clear()
            ' Str gives a positive number a leading space, so Str(5) is " 5"; Trim removes it, and
            ' the stored side is upper-cased to match the upper-cased result of QueryCampoValor.
            If Trim(UCase(Str(rtdSELECT(0)))) = Trim(campVal) Then
                ' no es necesario incluirlo
            Else
                Autor = UCase(Str(rtdSELECT(0)))
                NumRecordsModif = campVal
                exito = True
            End If
            ' When Str raised an error for a value it cannot convert, the comparison is repeated
            ' on the plain trimmed value.
            If Err.Number <> 0 Then
                If Trim(Strings.Trim(rtdSELECT(0))) = Trim(campVal) Then

                Else
                    Autor = Strings.Trim(rtdSELECT(0))
                    NumRecordsModif = campVal
                    exito = True
                End If
            End If
            On Error GoTo 0
            ' The second field is read from column index 1 of the row.
            If Valor_Total <> "" Then
                campVal = QueryCampoValor(consultaCamposValores, Valor_Total)
                On Error Resume Next ' en caso de error siga, puesto que los campos numericos las comparaciones entre 0 (equivalente al Nulo SQL) siempre son distintas.
                Err.Clear()
                If Trim(UCase(Str(rtdSELECT(1)))) = Trim(campVal) Then
                    ' no es necesario incluirlo
                Else
                    CampoValorAntes = UCase(Str(rtdSELECT(1)))
                    NumRecordsModifDetalle = campVal
                    exito = True
                End If
                If Err.Number <> 0 Then
                    If Trim(Strings.Trim(rtdSELECT(1))) = Trim(campVal) Then

                    Else
                        CampoValorAntes = Strings.Trim(rtdSELECT(1))
                        NumRecordsModifDetalle = campVal
                        exito = True
                    End If
                End If
                On Error GoTo 0
            End If

            ' The third field is read from column index 2 of the row.
            If numRecordsModifDetalleTotal <> "" Then
                campVal = QueryCampoValor(consultaCamposValores, numRecordsModifDetalleTotal)
                On Error Resume Next ' en caso de error siga, puesto que los campos numericos las comparaciones entre 0 (equivalente al Nulo SQL) siempre son distintas.
                Err.Clear()
                If Trim(UCase(Str(rtdSELECT(2)))) = Trim(campVal) Then
                    ' no es necesario incluirlo
                Else
                    numCampo = UCase(Str(rtdSELECT(2)))
                    numCampoNuevo = campVal
                    exito = True
                End If
                If Err.Number <> 0 Then
                    If Trim(Strings.Trim(rtdSELECT(2))) = Trim(QueryCampoValor(consultaCamposValores, numRecordsModifDetalleTotal)) Then

                    Else
                        numCampo = Strings.Trim(rtdSELECT(2))
                        numCampoNuevo = campVal
                        exito = True
                    End If
                End If
                On Error GoTo 0
            End If
        End If
        ' Quotes are doubled here so GenerarIncidencia can embed the old values directly in its
        ' quoted INSERT text; the new values are left as they are.
        Autor = Replace(Autor, "'", "''")
        CampoValorAntes = Replace(CampoValorAntes, "'", "''")
        numCampo = Replace(numCampo, "'", "''")
        Return exito
    End Function
    ''' <summary>
    ''' Returns the value given to campoOriginal in a "Campo=Valor" list: upper-cased, trimmed and
    ''' stripped of one leading and one trailing quote, or "" when absent. For example,
    ''' "Nombre='ana',Edad=30," gives 30 for "edad" and ANA for "nombre".
    ''' </summary>
    Private Function QueryCampoValor(ByVal consultaCamposValores As String, ByVal campoOriginal As String) As String
        Dim camposValores() As String = Split(consultaCamposValores, ",")
        Dim existeCampo As Boolean = False
        Dim valor As String = ""
        Dim i As Integer = 0
        If UBound(camposValores) > 0 Then
            ' The scan stops before the last piece, which fits the trailing-comma convention; a
            ' list with no comma is handled by the Else branch.
            While (i < UBound(camposValores)) And Not (existeCampo)
                ' The listed name is trimmed and upper-cased, but campoOriginal is only
                ' upper-cased, so it must be passed without surrounding spaces.
                If Trim(UCase(Split(camposValores(i), "=")(0))) = UCase(campoOriginal) Then
                    valor = UCase(Split(camposValores(i), "=")(1))
                    valor = Trim(valor)
                    If Left(valor, 1) = "'" Then
                        valor = Mid(valor, 2)
                    End If
                    If Right(valor, 1) = "'" Then
                        valor = Mid(valor, 1, Len(valor) - 1)
                    End If
                    existeCampo = True
                Else
                    i = i + 1
                End If
            End While
        Else
            If Trim(UCase(Split(camposValores(i), "=")(0))) = UCase(campoOriginal) Then
                valor = UCase(Split(camposValores(i), "=")(1))
                valor = Trim(valor)
                If Left(valor, 1) = "'" Then
                    valor = Mid(valor, 2)
                End If
                If Right(valor, 1) = "'" Then
                    valor = Mid(valor, 1, Len(valor) - 1)
                End If
            End If
        End If
        Return valor
    End Function
#End Region

#Region "Transmision Cambios"
    ''' <summary>
    ''' Grabamos en el archivo MicCamSQL.txt
    ''' </summary>
    Private Sub ControlMigracion(ByVal strQuery As String, ByVal Tienda As String)
        ' Appends the statement as one line of MicCamSQL.txt. When Tienda is exactly "Carga", the
        ' file in the Carga subfolder is used; otherwise the file in the sync directory itself.
        strQuery = Replace(strQuery, "Exec     ", "")
        Dim rutaW As String = DirectorioSyncLocal()
        rutaW = rutaW
        Dim nArchivoSalida As Integer = FreeFile()
        Dim archivoCarga As String
        If Tienda = "Carga" Then
            ' Dir returns only the file name when the file exists, and "" when it does not.
            archivoCarga = Dir(rutaW & "\Carga\MicCamSQL.txt", FileAttribute.Normal)
        Else
            archivoCarga = Dir(rutaW & "\MicCamSQL.txt", FileAttribute.Normal)
        End If
        ' Append mode keeps the earlier statements, and the writer is closed straight after the
        ' single line is written.
        Dim sw As StreamWriter = New StreamWriter(archivoCarga, True)
        sw.WriteLine(strQuery)
        sw.Close()
    End Sub
#End Region

#Region "Cosas varias"
    ''' <summary>
    ''' Returns the database file name up to its first dot in upper case; for example, a Data Source
    ''' of C:\App\BDTPV.accdb gives BDTPV.
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim nombre As String = ""
        nombre = Split(Path.GetFileName(_conexion.DataSource), ".")(0)
        Return UCase(nombre)
    End Function

    ''' <summary>
    ''' Returns the folder of the assembly that called this method, with a trailing backslash only
    ''' when SoloDirectorio is True; ControlMigracion calls it without the flag and adds the
    ''' backslash itself.
    ''' </summary>
    Private Function DirectorioSyncLocal(Optional ByVal SoloDirectorio As Boolean = False) As String
        Dim Dir_Aplicación As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetCallingAssembly().Location)
        If SoloDirectorio Then
            Dir_Aplicación = Dir_Aplicación & "\"
        End If
        Return Dir_Aplicación
    End Function
#End Region
End Class
