Imports System.Text.RegularExpressions
Namespace Utilidades
Partial Public Class ConexionBD
    ''' <summary>
    ''' Open OleDb connection that every query and write method in the class runs against. It is
    ''' assigned in the constructor before anything reads it.
    ''' </summary>
    Public Property _conexion() As OleDb.OleDbConnection
    ''' <summary>
    ''' Decimal separator of the current thread culture, captured once at construction. The
    ''' System.Double branches of the optimizacion_* builders use it to turn a culture-formatted
    ''' number into a dot-decimal SQL literal.
    ''' </summary>
    Dim decimalSep As String
    ''' <summary>
    ''' Starts from FuncionesPrograma.ImportacionesDatos.Modulo_Migraciones_Instalada and is forced
    ''' False for Access-style connections. When True, every query/write method rewrites the SQL
    ''' text first, and Update_BD_Local uses optimizacion_SQL2 instead of the bracketed variant.
    ''' </summary>
    Dim migracion_pendiente As Boolean
    ''' <summary>
    ''' Upper-case database name computed once by obtenerNombreBD when the object is built.
    ''' </summary>
    Dim _nombre_BD As String
    ''' <summary>
    ''' Wraps an already opened connection. _conexion must be assigned before obtenerNombreBD runs,
    ''' because that method reads _conexion.DataSource and ConnectionString.
    ''' </summary>
    Sub New(ByVal Conexion As OleDb.OleDbConnection)
        migracion_pendiente = FuncionesPrograma.ImportacionesDatos.Modulo_Migraciones_Instalada
        _conexion = Conexion
        ' Read from the thread culture at this moment, so a later culture change does not affect
        ' how this instance formats doubles.
        decimalSep = Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator 'Obtener el separador de número decimal 
        ' The check is case-insensitive and matches "access" or "mdb" anywhere in the connection
        ' string. A match switches the SQL rewriting off whatever the module flag said.
        If LCase(Conexion.ConnectionString).Contains("access") Or LCase(Conexion.ConnectionString).Contains("mdb") Then migracion_pendiente = False
        _nombre_BD = obtenerNombreBD()
    End Sub

    ''' <summary>
    ''' Asks the user for a data block code and maps the known codes to a user id. It builds a
    ''' connection string, opens it and wraps it. It returns Nothing when the input is empty or
    ''' cancelled (InputBox gives ""), or when Open fails.
    ''' </summary>
    Public Shared Function AbrirConexion() As ConexionBD

        ' Set True for exactly one code. It switches the connection from the SQL Server provider
        ' to the ACE provider, with the mapped value used as the Data Source instead of a Uid.
        Dim pedir_tienda As Boolean = False
        Dim Servidor As String = ""
        Dim Tienda As String = InputBox("Introduzca Bloque de Datos", "Identificador tienda", "")
        Dim cnString As String = ""
        Dim puerto As Long = 1435
        ' Only the matching is done on the trimmed text. The Case Else branch passes the raw,
        ' untrimmed input through unchanged as the user id.
        Select Case Trim(Tienda)
            Case "AUT00006" : Servidor = "USR_TIENDA_A" : pedir_tienda = True
            Case "AUT00000" : Servidor = "USR_TIENDA_B"
            Case "AUT00001" : Servidor = "USR_TIENDA_C"
            Case "AUT00002" : Servidor = "USR_TIENDA_A"
            Case "AUT00004" : Servidor = "USR_TIENDA_D"
            Case "AUT00005" : Servidor = "USR_TIENDA_E"
            Case "AUT00007" : Servidor = "USR_TIENDA_F"
            Case "AUT00008" : Servidor = "USR_TIENDA_G"
            Case "AUT00009" : Servidor = "USR_TIENDA_H"
            Case "AUT00010" : Servidor = "USR_TIENDA_I"
            Case "AUT00011" : Servidor = "USR_TIENDA_J"
            Case "AUT00012" : Servidor = "USR_TIENDA_K"
            Case "AUT00013" : Servidor = "USR_TIENDA_L"
            Case "AUT00014" : Servidor = "USR_TIENDA_M"
            Case "AUT00015" : Servidor = "USR_TIENDA_N"
            Case Else
                Servidor = Tienda
        End Select
        'Abrir la conexión
        If Servidor.Length > 0 Then
            ' Default connection: the mapped value becomes the Uid of the SQL Server provider
            ' string.
            cnString = "PROVIDER=SQLNCLI11;DATA SOURCE=sqlserver02.example;Uid=" + Servidor + ";"
            ' Overrides the string built on the previous line, so for the pedir_tienda code the
            ' mapped value is treated as a database path for the ACE provider.
            If pedir_tienda Then cnString = "Provider=Microsoft.ACE.OLEDB.12.0;OLE DB Services=-1;" + "Data Source=" + Servidor + ";Persist Security Info=False"
            Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cnString)
            ' Any failure to open is swallowed. The caller only sees Nothing and gets no exception
            ' details.
            Try
                cn.Open()
                Return New ConexionBD(cn) 'Devolver Valor
            Catch ex As Exception
                Return Nothing
            End Try
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Opens an ACE database file located in the application startup folder. For example,
    ''' tipoPrograma "datos.accdb" becomes Data Source=&lt;StartupPath&gt;\datos.accdb. An empty
    ''' name or a failed Open returns Nothing, while a Nothing argument throws on .Length.
    ''' </summary>
    Public Shared Function AbrirConexionXTipoPrograma(ByVal tipoPrograma As String) As ConexionBD
        Dim cnString As String = ""
        Dim DatasourceDescuadre As Long = 1435
        If tipoPrograma.Length > 0 Then 'Si hay nombre del punto de venta
            cnString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + System.Windows.Forms.Application.StartupPath + "\" + tipoPrograma + ";"
            Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cnString)
            Try
                cn.Open()
                Return New ConexionBD(cn) 'Devolver Valor
            Catch ex As Exception
                Return Nothing
            End Try
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs a SELECT and returns a live OleDbDataReader bound to _conexion. Every exception is
    ''' swallowed, so Nothing means the query failed. The caller owns the returned reader and is
    ''' responsible for closing it.
    ''' </summary>
    Public Function ConsultaBD(ByVal consulta As String) As OleDb.OleDbDataReader
        Dim lector As OleDb.OleDbDataReader = Nothing
        If migracion_pendiente Then
            ' Turns every double quote into a single quote, so string literals written with double
            ' quotes reach the provider in standard single-quote form.
            consulta = consulta.Replace("""", "'")
            consulta = consulta.Replace(" Like """" ", " like 'ZZZZ' ")
            ' Case-sensitive match of " Like '", then up to three quote or ampersand characters,
            ' then exactly 15 digits, then "%' ". The trailing % is dropped. Example: " Like
            ' '123456789012345%' " becomes " Like '123456789012345' ". A 14- or 16-digit value, or
            ' lower-case "like", is left untouched.
            consulta = Regex.Replace(consulta, " Like '(['&]{0,3}[0-9]{15})%' ", " Like '$1' ", RegexOptions.None) 'QUITAR PORCENTAJE '%' FINAL, PORQUE no ES COMODIN EN ESTE TIPO DE CAMPOS NÚMERICOS LARGOS
            ' Normalises any casing of " LIKE " to lower case. It runs after the case-sensitive
            ' regex above, which still needs the original "Like" spelling to match.
            consulta = Regex.Replace(consulta, " like ", " like ", RegexOptions.IgnoreCase)
        End If
        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Try
            'Lanzar la Consulta
            Comando = New OleDb.OleDbCommand(consulta, _conexion)
            lector = Comando.ExecuteReader()
        Catch ex As OleDb.OleDbException
        Catch ex As Exception
        End Try
        If Comando Is Nothing Then Comando.Dispose()
        'Devolver el LectorDatos
        Return lector
    End Function
    ''' <summary>
    ''' Fills a DataTable completely and returns a DataTableReader over it. The caller therefore
    ''' gets disconnected rows and the connection is not held by a reader. Nothing is returned on
    ''' any error.
    ''' </summary>
    Public Function ConsultaBD_DataTableReader(ByVal consulta As String) As DataTableReader
        Dim lector As DataTableReader = Nothing
        If migracion_pendiente Then
            consulta = consulta.Replace("""", "'")
            consulta = consulta.Replace(" Like """" ", " like 'ZZZZ' ")
            consulta = Regex.Replace(consulta, " Like '(['&]{0,3}[0-9]{15})%' ", " Like '$1' ", RegexOptions.None) 'QUITAR PORCENTAJE '%' FINAL, PORQUE no ES COMODIN EN ESTE TIPO DE CAMPOS NÚMERICOS LARGOS
            consulta = Regex.Replace(consulta, " like ", " like ", RegexOptions.IgnoreCase)
        End If

        Try
            ' The reader is created inside both Using blocks, before the adapter and table are
            ' disposed at End Using.
            Using da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(consulta, _conexion)
                Using dt As DataTable = New DataTable()
                    Dim Num_reg As Integer = da.Fill(dt)
                    lector = dt.CreateDataReader
                End Using
            End Using
        Catch ex As OleDb.OleDbException
            ' The error dialog, which shows the SQL text and the provider error code, only appears
            ' while the migration flag is on. Otherwise the failure is silent and the method
            ' returns Nothing.
            If migracion_pendiente Then MsgBox("Error en Consulta a BD" + ControlChars.NewLine + consulta + ControlChars.NewLine + ex.ToString + ControlChars.NewLine + CStr(ex.ErrorCode), MsgBoxStyle.Critical, "Error BD")
        Catch ex As Exception
        End Try
        'Devolver el LectorDatos
        Return lector
    End Function

    ''' <summary>
    ''' Returns a filled DataTable. If Fill fails, the already created empty table is returned
    ''' rather than Nothing, so callers cannot tell a failed query from one with no rows.
    ''' </summary>
    Public Function ConsultaBD_DataTable(ByVal consulta As String) As DataTable
        Dim dt As DataTable = Nothing
        If migracion_pendiente Then
            consulta = consulta.Replace("""", "'")
            consulta = consulta.Replace(" Like """" ", " like 'ZZZZ' ")
            consulta = Regex.Replace(consulta, " Like '(['&]{0,3}[0-9]{15})%' ", " Like '$1' ", RegexOptions.None) 'QUITAR PORCENTAJE '%' FINAL, PORQUE no ES COMODIN EN ESTE TIPO DE CAMPOS NÚMERICOS LARGOS
            consulta = Regex.Replace(consulta, " like ", " like ", RegexOptions.IgnoreCase)
        End If

        Try
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(consulta, _conexion)
            dt = New DataTable
            da.Fill(dt)
        Catch ex As OleDb.OleDbException
        Catch ex As Exception
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Executes a non-query statement and returns ExecuteNonQuery's row count, or -1 after any
    ''' exception. Insert_BD_Local, Update_BD_Local and Delete_BD_Local test "&gt;= 0" on this value
    ''' to decide whether to log the statement with GrabacionPendiente.
    ''' </summary>
    Public Function GrabacionBD(ByVal consulta As String) As Integer
        Dim Num_Filas_Afectadas As Integer = 0

        If migracion_pendiente Then
            consulta = consulta.Replace("""", "'")
            consulta = consulta.Replace(" Like """" ", " like 'ZZZZ' ")
            consulta = Regex.Replace(consulta, " Like '(['&]{0,3}[0-9]{15})%' ", " Like '$1' ", RegexOptions.None) 'QUITAR PORCENTAJE '%' FINAL, PORQUE no ES COMODIN EN ESTE TIPO DE CAMPOS NÚMERICOS LARGOS
            consulta = Regex.Replace(consulta, " like ", " like ", RegexOptions.IgnoreCase)
        End If

        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Try
            'Lanzar la Consulta
            Comando = New OleDb.OleDbCommand(consulta, _conexion)
            Num_Filas_Afectadas = Comando.ExecuteNonQuery
        Catch ex As OleDb.OleDbException
            Num_Filas_Afectadas = -1
        Catch ex As Exception
            Num_Filas_Afectadas = -1
        End Try
        If Comando Is Nothing Then Comando.Dispose()
        Return Num_Filas_Afectadas
    End Function

    ''' <summary>
    ''' Builds and runs an INSERT from a "campo=valor, campo2=valor2" string. Column types are read
    ''' from the table itself by optimizacion_SQL1 to quote each value. An optional bd_tienda column
    ''' is added, and the statement is appended to the pending file when Migracion is set and the
    ''' insert succeeded.
    ''' </summary>
    Public Sub Insert_BD_Local(ByVal Tabla As String, ByVal Campos_Valores As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "")
        Dim consulta As String = "("
        Dim txt_pares() As String = Split(Campos_Valores, ", ")
        For k As Integer = 0 To UBound(txt_pares) - 1
            ' A fragment without "=" belongs to the previous value and is glued onto it, and its
            ' own slot is emptied. Example: "nombre=Perez, Juan, edad=3" splits into
            ' "nombre=Perez", "Juan", "edad=3". "Juan" is appended to give "nombre=PerezJuan", and
            ' the ", " between the two parts is lost.
            If InStr(txt_pares(k), "=") <= 0 Then
                txt_pares(k - 1) = txt_pares(k - 1) + txt_pares(k)
                txt_pares(k) = ""
            End If
        Next
        ' Finds the last non-empty pair so the closing parenthesis of the column list goes after
        ' that field. Without it, emptied slots at the end would leave a trailing comma.
        Dim ultimo As Integer = UBound(txt_pares) - 1
        While ultimo > 0 AndAlso txt_pares(ultimo) = ""
            ultimo = ultimo - 1
        End While
        Dim campos, valores As String()
        ' Slots that are never filled stay Nothing. optimizacion_SQL1 skips them because VB
        ' compares Nothing equal to "".
        ReDim campos(UBound(txt_pares) + 1)
        ReDim valores(UBound(txt_pares) + 1)

        For k As Integer = 0 To UBound(txt_pares) - 1
            If txt_pares(k) <> "" Then
                campos(k) = Split(txt_pares(k), "=")(0)
                ' Only the text between the first and second "=" is kept as the value. For
                ' example, "nota=a=b" yields "a".
                valores(k) = Replace(Split(txt_pares(k), "=")(1), ", ", " ")
                If k < ultimo Then
                    consulta = consulta + campos(k) + ", "
                Else
                    ' With a tienda code, bd_tienda is added as the last column. The matching
                    ' value is appended to the VALUES list further down.
                    If tienda.Length > 0 Then
                        consulta = consulta + campos(k) + ", bd_tienda)"
                    Else
                        consulta = consulta + campos(k) + ")"
                    End If
                End If
            End If
        Next
        ' Returns the typed value list in parentheses, for example "(1, 'x')", in the same order
        ' as the columns collected above.
        Dim consulta2 As String = optimizacion_SQL1(Tabla, campos, valores)
        If consulta2.Length > 0 Then
            If tienda.Length > 0 Then
                ' Drops the closing parenthesis and appends the tienda value with its quotes
                ' doubled. For example, "(1, 'x')" with tienda "T1" becomes "(1, 'x', 'T1')".
                consulta2 = Mid(consulta2, 1, Len(consulta2) - 1)
                consulta2 = consulta2 + ", '" + Replace(tienda, "'", "''") + "')"
            End If
            ' For example: INSERT INTO T (a, b, bd_tienda) VALUES (1, 'x', 'T1').
            Dim sql As String = "INSERT INTO " + Tabla + " " + consulta + " VALUES " + consulta2

            Dim filasAfectadas = GrabacionBD(sql)
            ' The statement is only logged when GrabacionBD did not report -1.
            If Migracion And filasAfectadas >= 0 Then GrabacionPendiente(sql, tienda)
        End If
    End Sub
    ''' <summary>
    ''' Builds an UPDATE from the same "campo=valor" format. With the migration flag on, the SET
    ''' list is plain "campo = valor". Otherwise the table name is bracketed and every field is
    ''' prefixed with "[Tabla].". Optionally an incidence row is written, then the statement runs
    ''' and is logged like the insert.
    ''' </summary>
    Public Sub Update_BD_Local(ByVal Tabla As String, ByVal Campos_Valores As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "",
                               Optional ByVal GeneraIncidencia As Boolean = False, Optional CodIncidencia As String = "", Optional DetalleModificacion As String = "", Optional textolibreincidencia As String = "", Optional codEmpleado_autor As Long = -1)
        Dim k As Integer
        Dim Consulta As String = "("
        Dim txt_pares() As String = Split(Campos_Valores, ", ")

        For k = 0 To UBound(txt_pares) - 1
            ' Same fragment-joining rule as Insert_BD_Local: a piece with no "=" is appended to
            ' the previous pair and its own slot is emptied.
            If InStr(txt_pares(k), "=") <= 0 Then
                txt_pares(k - 1) = txt_pares(k - 1) + txt_pares(k)
                txt_pares(k) = ""
            End If
        Next
        Dim campos(UBound(txt_pares) + 2) As String
        Dim valores(UBound(txt_pares) + 2) As String
        For k = 0 To UBound(txt_pares) - 1
            If txt_pares(k) <> "" Then
                campos(k) = Split(txt_pares(k), "=")(0)
                valores(k) = Replace(Split(txt_pares(k), "=")(1), ", ", " ")
                If k < UBound(txt_pares) - 1 Then
                    Consulta = Consulta + campos(k) + ", "
                Else
                    Consulta = Consulta + campos(k) + ")"
                End If
            End If
        Next
        Dim consulta2 As String
        Dim sql As String
        If migracion_pendiente Then
            ' The migration branch passes field names untrimmed. The other branch trims names and
            ' values.
            consulta2 = optimizacion_SQL2(Tabla, campos, valores)
            If tienda.Length > 0 Then consulta2 = consulta2 + ", bd_tienda='" + Replace(tienda, "'", "''") + "'"
            If condicion = "" Then
                sql = "UPDATE " + Tabla + " SET " + consulta2
            Else
                sql = "UPDATE " + Tabla + " SET " + consulta2 + " WHERE " + condicion
            End If
        Else
            consulta2 = optimizacion_SQL2_NoNum(Tabla, campos, valores)
            If tienda.Length > 0 Then consulta2 = consulta2 + " , bd_tienda='" + Replace(tienda, "'", "''") + "'"
            If condicion = "" Then
                Dim nombreTabla = "[" + Tabla + "]"
                sql = "UPDATE " + nombreTabla + " SET " + consulta2
            Else
                Dim nombreTabla = "[" + Tabla + "]"
                sql = "UPDATE " + nombreTabla + " SET " + consulta2
                If LCase(condicion).Contains(" where ") Then
                    Dim sep_cond() As String = {" where "}
                    Dim cond() As String = condicion.Split(sep_cond, StringSplitOptions.RemoveEmptyEntries)
                    Dim texto As String = ""
                    For k = 0 To cond.Count - 1
                        If k = cond.Count - 1 Then
                            texto = texto + " WHERE " + cond(k).ToString
                        Else
                            texto = texto + " WHERE " + cond(k).ToString + " where "
                        End If
                    Next
                    sql = sql + " WHERE " + texto
                Else
                    ' A condition without " where " is appended as is after WHERE. It is used
                    ' verbatim, so the caller is responsible for its quoting.
                    sql = sql + " WHERE " + condicion
                End If
            End If
        End If
        ' The incidence is written before the UPDATE executes, using the SET text as the new
        ' values. It is therefore recorded even if the update itself then fails.
        If GeneraIncidencia Then GenerarIncidencia(Tabla, condicion, consulta2, DetalleModificacion, CodIncidencia, codEmpleado_autor, textolibreincidencia)
        Dim filasAfectadas = GrabacionBD(sql)
        If Migracion And filasAfectadas >= 0 Then GrabacionPendiente(sql, tienda)
    End Sub
    ''' <summary>
    ''' Deletes rows matching condicion. An empty condition produces a DELETE with no WHERE, which
    ''' removes every row of the table. The statement is logged only if GrabacionBD did not return
    ''' -1.
    ''' </summary>
    Public Sub Delete_BD_Local(ByVal Tabla As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "")
        Dim Consulta As String

        If condicion = "" Then
            Consulta = "DELETE FROM " + Tabla
        Else
            Consulta = "DELETE FROM " + Tabla + " WHERE " + condicion
        End If
        Dim filasAfectadas = GrabacionBD(Consulta)
        If Migracion And filasAfectadas >= 0 Then GrabacionPendiente(Consulta, tienda)
    End Sub
#Region "OPTIMIZACION - NO SE INTRODUCEN DATOS > A LA CONDICION - NO SON CADENA CARACTER, NO SE INTRODUCEN DATOS VACIOS en las condiciones"
    ''' <summary>
    ''' Loads the whole table with SELECT * only to learn each column's .NET type from the DataSet
    ''' schema. Each value is then formatted as a SQL literal: numbers bare, doubles normalised,
    ''' booleans defaulting to 0, everything else quoted. The cost of each call grows with the
    ''' number of rows in the table.
    ''' </summary>
    Private Function optimizacion_SQL1(ByVal tabla As String, ByVal campos() As String, ByVal valores() As String) As String
        Dim i As Integer
        Dim resultado As String = ""
        Dim cadena As String = ""
        Dim ds As New DataSet
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM " & tabla, _conexion)
        ds.Reset()
        Dim num_reg As Integer = da.Fill(ds, "TABLA")

        For i = 0 To UBound(campos) - 1
            If campos(i) <> "" Then
                ' Single quotes are doubled so values can sit inside quoted literals. Nothing
                ' values are left untouched here.
                If valores(i) Is Nothing Then
                Else
                    If valores(i).Contains("'") Then
                        valores(i) = valores(i).Replace("'", "''")
                    End If
                End If
                ' A field name not present in the table yields Nothing from Columns. The .DataType
                ' access then throws, and nothing in this method catches it.
                Dim tipo As String = ds.Tables("TABLA").Columns(campos(i)).DataType.ToString

                Select Case tipo
                    Case "System.Int16"
                        cadena = cadena & valores(i) & ", "
                    Case "System.Int32"
                        cadena = cadena & valores(i) & ", "
                    Case "System.Int64"
                        cadena = cadena & valores(i) & ", "
                    Case "System.Byte"
                        cadena = cadena & valores(i) & ", "
                    Case "System.Double"
                        Dim valor As String = valores(i)
                        ' With "," as separator, "1.234,5" becomes "1234,5" and then "1234.5".
                        ' With "." as separator, "1,234.5" becomes "1234.5". Thousands separators
                        ' are removed either way.
                        If decimalSep = "," Then
                            valor = valor.Replace(".", "")
                            valor = valor.Replace(",", ".")
                        Else
                            valor = valor.Replace(",", "")
                        End If
                        cadena = cadena & valor & ", "
                    Case "System.Boolean"
                        ' An empty boolean value is written as 0. Any other text is inserted
                        ' unquoted as given.
                        cadena = cadena & IIf(valores(i).Length = 0, 0, valores(i)) & ", "
                    Case "System.DateTime"
                        ' Dates are quoted as given, so the caller's text format must be one the
                        ' database accepts.
                        cadena = cadena & "'" & valores(i) & "', "
                    Case "System.Char"
                        cadena = cadena & "'" & valores(i) & "', "
                    Case "System.String"
                        cadena = cadena & "'" & valores(i) & "', "
                    Case Else
                        cadena = cadena & "'" & valores(i) & "', "
                End Select
            End If
        Next
        ' Removes the final ", ". If no field produced text, the length passed to Mid is negative
        ' and Mid raises an exception.
        cadena = Mid(cadena, 1, Len(cadena) - 2)
        cadena = "(" + cadena + ")"
        resultado = cadena
        Return resultado
    End Function
    ''' <summary>
    ''' Same type-driven formatting as optimizacion_SQL1, but emits "campo = valor" pairs joined by
    ''' commas and without parentheses, ready for an UPDATE SET clause.
    ''' </summary>
    Private Function optimizacion_SQL2(ByVal tabla As String, ByVal campos() As String, ByVal valores() As String) As String
        Dim i As Integer
        Dim resultado As String = ""
        Dim cadena As String = ""
        Dim ds As New DataSet
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM " & tabla, _conexion)
        ds.Reset()
        da.Fill(ds, "TABLA")

        For i = 0 To UBound(campos) - 1
            If campos(i) <> "" Then
                If valores(i) Is Nothing Then
                Else
                    If valores(i).Contains("'") Then
                        valores(i) = valores(i).Replace("'", "''")
                    End If
                End If
                Dim tipo As String = ds.Tables("TABLA").Columns(campos(i)).DataType.ToString

                Select Case tipo
                    Case "System.Int16"
                        cadena = cadena & campos(i) & " = " & valores(i) & ", "
                    Case "System.Int32"
                        cadena = cadena & campos(i) & " = " & valores(i) & ", "
                    Case "System.Int64"
                        cadena = cadena & campos(i) & " = " & valores(i) & ", "
                    Case "System.Byte"
                        cadena = cadena & campos(i) & " = " & valores(i) & ", "
                    Case "System.Double"
                        Dim valor As String = valores(i)
                        If decimalSep = "," Then
                            valor = valor.Replace(".", "")
                            valor = valor.Replace(",", ".")
                        Else
                            valor = valor.Replace(",", "")
                        End If
                        cadena = cadena & campos(i) & " = " & valor & ", "
                    Case "System.Boolean"
                        cadena = cadena & campos(i) & " = " & IIf(valores(i).Length = 0, 0, valores(i)) & ", "
                    Case "System.DateTime"
                        cadena = cadena & campos(i) & " = '" & valores(i) & "', "
                    Case "System.Char"
                        cadena = cadena & campos(i) & " = '" & valores(i) & "', "
                    Case "System.String"
                        cadena = cadena & campos(i) & " = '" & valores(i) & "', "
                    Case Else
                        cadena = cadena & campos(i) & " = '" & valores(i) & "', "
                End Select
            End If
        Next
        cadena = Mid(cadena, 1, Len(cadena) - 2)
        resultado = cadena
        Return resultado
    End Function
    ''' <summary>
    ''' Variant used when the migration flag is off. It trims names and values and qualifies each
    ''' field with the bracketed table. For example, field " precio" with value "3,5" under a ","
    ''' culture becomes "[Articulos].precio = 3.5".
    ''' </summary>
    Private Function optimizacion_SQL2_NoNum(ByVal tabla As String, ByVal campos() As String, ByVal valores() As String) As String
        Dim prefijo As String = "[" & tabla & "]"
        Dim i As Integer
        Dim resultado As String = ""
        Dim cadena As String = ""
        Dim ds As New DataSet
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM " & tabla, _conexion)
        ds.Reset()
        Dim num_reg As Integer = da.Fill(ds, "TABLA")

        For i = 0 To UBound(campos) - 1
            If campos(i) <> "" Then
                If valores(i) Is Nothing Then
                Else
                    If valores(i).Contains("'") Then
                        valores(i) = valores(i).Replace("'", "''")
                    End If
                End If
                ' Unlike the other two builders, the column is looked up by trimmed name, so
                ' padded field names still resolve.
                Dim tipo As String = ds.Tables("TABLA").Columns(Trim(campos(i))).DataType.ToString

                Select Case tipo
                    Case "System.Int16"
                        cadena = cadena & prefijo & "." & Trim(campos(i)) & " = " & Trim(valores(i)) & ", "
                    Case "System.Int32"
                        cadena = cadena & prefijo & "." & Trim(campos(i)) & " = " & Trim(valores(i)) & ", "
                    Case "System.Int64"
                        cadena = cadena & prefijo & "." & Trim(campos(i)) & " = " & Trim(valores(i)) & ", "
                    Case "System.Byte"
                        cadena = cadena & prefijo & "." & Trim(campos(i)) & " = " & Trim(valores(i)) & ", "
                    Case "System.Double"
                        Dim valor As String = Trim(valores(i))
                        If decimalSep = "," Then
                            valor = valor.Replace(".", "")
                            valor = valor.Replace(",", ".")
                        Else
                            valor = valor.Replace(",", "")
                        End If
                        cadena = cadena & prefijo & "." & Trim(campos(i)) & " = " & valor & ", "
                    Case "System.Boolean"
                        cadena = cadena & prefijo & "." & Trim(campos(i)) & " = " & IIf(valores(i).Length = 0, 0, Trim(valores(i))) & ", "
                    Case "System.DateTime"
                        cadena = cadena & prefijo & "." & Trim(campos(i)) & " = '" & Trim(valores(i)) & "', "
                    Case "System.Char"
                        cadena = cadena & prefijo & "." & Trim(campos(i)) & " = '" & Trim(valores(i)) & "', "
                    Case "System.String"
                        cadena = cadena & prefijo & "." & Trim(campos(i)) & " = '" & Trim(valores(i)) & "', "
                    Case Else
                        cadena = cadena & prefijo & "." & Trim(campos(i)) & " = '" & Trim(valores(i)) & "', "
                End Select
            End If
        Next
        cadena = Mid(cadena, 1, Len(cadena) - 2)
        resultado = cadena
        Return resultado
    End Function
#End Region
    ''' <summary>
    ''' Inserts one row into Incidencia. Date and time are stored as current-culture short strings.
    ''' Without DetalleModificacion, only metadata and free text are written and the dato columns
    ''' stay empty. With it, up to three field names are taken from the detail text, and
    ''' Descomponer_cadena is asked for their values; the row is inserted only if that call returns
    ''' True.
    ''' </summary>
    Public Sub GenerarIncidencia(ByVal Tabla As String, ByVal condicion As String _
                          , ByVal cadenaValores As String, ByVal DetalleModificacion As String, ByVal codigoIncidencia As String, ByVal codEmpleado_Autor As Long, Optional ByVal textolibreincidencia As String = "")
        Dim Consulta As String = ""
        Dim dato1_anterior As String = ""
        Dim dato1_nuevo As String = ""
        Dim dato2_anterior As String = ""
        Dim dato1_nombre As String = ""
        Dim dato2_nuevo As String = ""
        Dim dato2_nombre As String = ""
        Dim dato3_anterior As String = ""
        Dim dato3_nombre As String = ""
        Dim dato3_nuevo As String = ""
        Consulta = ""
        If DetalleModificacion = "" Then
            Consulta = "Insert into Incidencia(fechaMsg,horaMsg,codigoIncidencia,tablaIncidencia,condIncidencia" +
                    ",dato1_nombre,dato1_anterior,dato1_nuevo" +
                    ",dato2_nombre,dato2_anterior,dato2_nuevo" +
                    ",dato3_nombre,dato3_anterior,dato3_nuevo" +
                    ",TextoLibre" +
                ",codEmpleado) VALUES ('" +
                Date.Now.ToShortDateString + "','" + Date.Now.ToShortTimeString + "','" +
                Replace(codigoIncidencia, "'", "''") + "','" + Replace(Tabla, "'", "''") + "','" +
                Replace(condicion, "'", "´") + "','','','','','','','','','','" + Replace(textolibreincidencia, "'", "''") + "','" + CStr(codEmpleado_Autor) + "')"
            GrabacionBD(Consulta)
        Else
            ' Names are taken from the odd positions (1, 3, 5) of the ", " split. For example, "x,
            ' precio, y, stock" gives "precio" and "stock". Position 1 is read unconditionally, so
            ' the text needs at least one ", ".
            dato1_nombre = Split(DetalleModificacion, ", ")(1)
            If UBound(Split(DetalleModificacion, ", ")) >= 3 Then dato2_nombre = Split(DetalleModificacion, ", ")(3)
            If UBound(Split(DetalleModificacion, ", ")) >= 5 Then dato3_nombre = Split(DetalleModificacion, ", ")(5)
            If Descomponer_cadena(Tabla, condicion, cadenaValores, dato1_nombre, dato1_anterior, dato1_nuevo, dato2_nombre, dato2_anterior, dato2_nuevo, dato3_nombre, dato3_anterior, dato3_nuevo) Then
                Consulta = "Insert into Incidencia(fechaMsg,horaMsg,codigoIncidencia,tablaIncidencia,condIncidencia" +
                    ",dato1_nombre,dato1_anterior,dato1_nuevo" +
                    ",dato2_nombre,dato2_anterior,dato2_nuevo" +
                    ",dato3_nombre,dato3_anterior,dato3_nuevo" +
                    ",TextoLibre" +
                ",codEmpleado) VALUES ('" +
                    Date.Now.ToShortDateString + "','" + Date.Now.ToShortTimeString + "','" +
                    Replace(codigoIncidencia, "'", "''") + "','" + Replace(Tabla, "'", "''") + "','" +
                    Replace(condicion, "'", "´") + "','" +
                    Replace(dato1_nombre, "'", "''") + "','" + Replace(dato1_anterior, "'", "''") + "','" + Replace(dato1_nuevo, "'", "''") + "','" +
                    Replace(dato2_nombre, "'", "''") + "','" + Replace(dato2_anterior, "'", "''") + "','" + Replace(dato2_nuevo, "'", "''") + "','" +
                    Replace(dato3_nombre, "'", "''") + "','" + Replace(dato3_anterior, "'", "''") + "','" + Replace(dato3_nuevo, "'", "''") + "','" + Replace(textolibreincidencia, "'", "''") + "','" + CStr(codEmpleado_Autor) + "')"
                Dim n_inc = GrabacionBD(Consulta)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes a single-field incidence row. The dato1_nombre column receives a running number from
    ''' GetNextId rather than a field name, and the dato2/dato3 columns are left empty.
    ''' </summary>
    Public Sub GuardarIncidenciaModificacionEliminacion(ByVal Tabla As String, ByVal condicion As String _
                          , ByVal dato1_anterior As String, ByVal dato1_nuevo As String, ByVal codigoIncidencia As String, ByVal codEmpleado_Autor As Long, Optional ByVal textolibreincidencia As String = "")

        Dim Consulta As String = ""
        Consulta = ""
        Dim n_registro As Long = GetNextId(codigoIncidencia, condicion)
        Consulta = "Insert into Incidencia(fechaMsg,horaMsg,codigoIncidencia,tablaIncidencia,condIncidencia" +
                    ",dato1_nombre,dato1_anterior,dato1_nuevo" +
                    ",dato2_nombre,dato2_anterior,dato2_nuevo" +
                    ",dato3_nombre,dato3_anterior,dato3_nuevo" +
                    ",TextoLibre" +
                ",codEmpleado) VALUES ('" +
                    Date.Now.ToShortDateString + "','" + Date.Now.ToShortTimeString + "','" +
                    Replace(codigoIncidencia, "'", "''") + "','" + Replace(Tabla, "'", "''") + "','" +
                    Replace(condicion, "'", "´") + "','" +
                    CStr(n_registro) + "','" + Replace(dato1_anterior, "'", "''") + "','" + Replace(dato1_nuevo, "'", "''") + "','','','','','','','" +
                    Replace(textolibreincidencia, "'", "''") + "','" + CStr(codEmpleado_Autor) + "')"
        Dim n_inc = GrabacionBD(Consulta)

    End Sub
    ''' <summary>
    ''' Counts the existing incidences with the same code and condition and returns count + 1. For
    ''' example, 2 prior rows give 3. It stays 0 when no row is read or the count is null.
    ''' </summary>
    Friend Function GetNextId(ByVal codIncidencia As String, ByVal texto As String) As Long
        GetNextId = 0
        Dim Order As String = ""
        Dim consulta As String = "SELECT Count(*) FROM [Incidencia] WHERE codigoIncidencia='" & Replace(codIncidencia, "'", "''") & "' and condIncidencia='" & Replace(texto, "'", "''") & "'"

        Dim rs As DataTableReader = ConsultaBD_DataTableReader(consulta)

        If rs.Read Then
            If Not IsDBNull(rs("Count")) Then
                GetNextId = rs("Count") + 1
            End If
        End If
    End Function
    ''' <summary>
    ''' Splits the text on a closing quote followed by a space. It returns the value of the first
    ''' pair whose name equals separadorVerdadero, ignoring case, upper-cased, trimmed and stripped
    ''' of surrounding quotes, or "" if none matches. Example: "COD='a1' AND X='b'" with "cod" gives
    ''' "A1".
    ''' </summary>
    Private Function IdentificarSeparador(ByVal cadena As String, ByVal separadorVerdadero As String) As String
        Dim valores() As String = Split(cadena, "' ")
        Dim sep As Boolean
        Dim i As Integer
        sep = True
        Dim valor = ""
        i = 0
        If UBound(valores) > 0 Then 'Hay más de un par dato-valor
            While i < UBound(valores) And sep = True
                If Trim(UCase(Split(valores(i), "=")(0))) = UCase(separadorVerdadero) Then
                    'Solo coger el Dato - Valor (puede haber más separadores en el valor)
                    valor = UCase(Split(valores(i), "=")(1))
                    valor = Trim(valor)    'modo 1.2 - Borrar Espacios
                    'Borrar las comillas
                    If Left(valor, 1) = "'" Then valor = Mid(valor, 2)
                    If Right(valor, 1) = "'" Then valor = Mid(valor, 1, Len(valor) - 1)
                    sep = False
                Else
                    i += 1
                End If
            End While
        Else ' Solo hay un par dato-valor
            If Trim(UCase(Split(valores(i), "=")(0))) = UCase(separadorVerdadero) Then
                'Solo coger el Dato - Valor (puede haber más separadores en el valor)
                valor = UCase(Split(valores(i), "=")(1))
                valor = Trim(valor)    'modo 1.2 - Borrar Espacios
                'Borrar las comillas
                If Left(valor, 1) = "'" Then valor = Mid(valor, 2)
                If Right(valor, 1) = "'" Then valor = Mid(valor, 1, Len(valor) - 1)
            End If
        End If
        Return valor
    End Function
    ''' <summary>
    ''' Appends the statement as one line to a text file next to the calling assembly; the file is
    ''' chosen by whether tienda is "CALL". The exact text "INSERT INTO " is stripped, so insert
    ''' lines start with the table name while UPDATE and DELETE lines are written whole. File errors
    ''' propagate after the database write has already happened.
    ''' </summary>
    Private Sub GrabacionPendiente(ByVal sql As String, tienda As String)
        'MODO 1.2
        sql = Replace(sql, "INSERT INTO ", "")
        Dim direc As String = ObtenerRutaPrograma(True)
        Dim nombre_fich As String
        If tienda = "CALL" Then
            nombre_fich = direc + "GESTTCAL.txt"
        Else
            nombre_fich = direc + "GB5T0000.txt"
        End If
        ' Append mode creates the file if it does not exist yet.
        Dim sw As New System.IO.StreamWriter(nombre_fich, True)
        sw.WriteLine(sql)
        sw.Close()
    End Sub

    ''' <summary>
    ''' Takes the data source's file name up to its first dot. For example, "C:\x\Ventas.accdb"
    ''' gives "Ventas". For Access-style connection strings, the connection's Database property is
    ''' used instead. The result is upper-cased.
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim nombreBD As String = ""
        nombreBD = Split(IO.Path.GetFileName(_conexion.DataSource), ".")(0)

        If (LCase(_conexion.ConnectionString).Contains("access") Or LCase(_conexion.ConnectionString).Contains("mdb")) Then
            nombreBD = _conexion.Database
        End If
        Return UCase(nombreBD)
    End Function

    ''' <summary>
    ''' Returns the folder of the assembly whose method called this one. With Host set, a trailing
    ''' backslash is added so callers can append a file name directly.
    ''' </summary>
    Private Function ObtenerRutaPrograma(Optional ByVal Host As Boolean = False) As String
        Dim DirProgram As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetCallingAssembly.Location)

        If Host Then DirProgram = DirProgram + "\"

        Return DirProgram

    End Function
End Class


End Namespace
