Imports System.IO

''' <summary>
''' Holds one OleDb connection to a Jet .mdb file. It turns "column=value" lists into INSERT, UPDATE
''' and DELETE text and runs that text on the connection. It can also log old and new values to the
''' incidencias table. When Migracion is True, it appends each statement it ran to a text file.
''' </summary>
Public Class AuxConexionBD

    ''' <summary>
    ''' Every query and statement in this class runs on this connection. AbrirConexion opens it
    ''' before building the instance, and nothing in the class closes it.
    ''' </summary>
    Public _conexion As OleDb.OleDbConnection

    ''' <summary>
    ''' Stores the connection as given, without opening it, so a caller that uses New directly must
    ''' pass a connection that is already open.
    ''' </summary>
    Public Sub New(ByVal Conexion As OleDb.OleDbConnection)

        _conexion = Conexion

    End Sub


    ''Función encargada de abrir conexión

    Public Shared Function AbrirConexion() As AuxConexionBD

        ' cadena_tienda ends up as the base name of the .mdb file, taken from the prompt below.
        Dim cadena_tienda As String = ""
        ' InputBox returns "" when the user cancels, which ends in the Nothing branch further
        ' down.
        Dim tienda As String = InputBox("Tienda", "", "")
        Dim Path_BD As String = ""

        Dim temp_tienda As String
        Dim temp_numerofarmacia As Long = -1

        temp_tienda = Trim(tienda)
        ' Only the trimmed input is matched against the known codes, and each match maps to a
        ' longer file name. Any other input falls to Case Else and keeps its original spacing,
        ' because that branch uses tienda, not temp_tienda.
        Select Case temp_tienda
            Case "111"
                cadena_tienda = "111PAR"
            Case "112"
                cadena_tienda = "112BUENAVISTA"
            Case "113"
                cadena_tienda = "113TOR"
            Case "114"
                cadena_tienda = "114TOR"
            Case "116"
                cadena_tienda = "116CENICERO"
            Case "117"
                cadena_tienda = "117ZURITA"
            Case "118"
                cadena_tienda = "118PETANO"
            Case "119"
                cadena_tienda = "119BULTO"
            Case "120"
                cadena_tienda = "120BAILLO"
            Case "121"
                cadena_tienda = "121SAUCE"
            Case Else
                cadena_tienda = tienda
        End Select

        ' An empty name skips the connection attempt and returns Nothing without any message.
        If cadena_tienda.Length > 0 Then

            ' The file must sit in the executable's folder. For example, input "abc" gives Data
            ' Source=<StartupPath>\abc.mdb with the Jet 4.0 provider.
            Path_BD = "Provider= Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\" & cadena_tienda & ".mdb"

            Dim miConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection(Path_BD)

            ' If Open fails, the user sees a message and the function returns Nothing, so every
            ' caller must check for Nothing before using the result.
            Try
                miConexion.Open()
                Return New AuxConexionBD(miConexion)

            Catch error1 As Exception
                MsgBox("Se ha producido un error ejecutando la consulta a la base de datos")

            End Try

            Return Nothing
        Else
            Return Nothing
        End If

    End Function

    ''Función que ejecuta una consulta pasada por argumento a la base de datos y retorna el resultado
    Public Function ConsultaBD(ByVal consulta As String) As OleDb.OleDbDataReader

        ' resultado stays Nothing when the command throws, so the caller receives Nothing after
        ' the error message.
        Dim resultado As OleDb.OleDbDataReader = Nothing
        Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        Try
            comando = New OleDb.OleDbCommand(consulta, _conexion)

            resultado = comando.ExecuteReader()

        Catch error1 As Exception
            Dim rs As MsgBoxResult = MsgBox("Se ha producido un error ejecutando la consulta a la base de datos")
        End Try
        ' Only the command is disposed here. The reader comes back still open on _conexion, and
        ' closing it is left to the caller.
        If Not (comando Is Nothing) Then
            comando.Dispose()
        End If

        Return resultado

    End Function


    ''Función que ejecuta una sentencia que no retorna resultados
    Public Function GrabacionBD(ByVal consulta As String) As Integer

        ' The return value is the affected-row count from ExecuteNonQuery. A failed statement
        ' returns 0 after the error message, so 0 alone does not tell failure apart from zero
        ' rows.
        Dim resultado As Integer = 0
        Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        Try
            comando = New OleDb.OleDbCommand(consulta, _conexion)
            ' The DoEvents calls let the window process pending messages around the blocking call.
            ' They do not change the statement or its result.
            Application.DoEvents()
            Application.DoEvents()
            resultado = comando.ExecuteNonQuery()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
        Catch error1 As Exception
            Dim rs As MsgBoxResult = MsgBox("Se ha producido un error ejecutando la consulta a la base de datos")
        End Try
        If Not (comando Is Nothing) Then
            comando.Dispose()
        End If
        Application.DoEvents()
        Application.DoEvents()

        Return resultado

    End Function

    ''Función encargada de insertar los valores
    Public Sub Insert_BD_Local(ByVal Tabla As String, ByVal Campos_Valores As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "")

        ' Campos_Valores is a comma-separated "col=value" list that ends with a comma. For
        ' example, "a=1,b=2," splits into "a=1", "b=2" and "", and only indexes 0 to UBound-1 are
        ' read, so the trailing empty piece is skipped.
        Dim k As Integer
        Dim Campos As String = "("
        Dim Campos_temp() As String
        Campos_temp = Split(Campos_Valores, ",")
        Dim ConsultaLocal As String

        ' A piece with no "=" came from a comma inside a value. It is glued onto the previous
        ' piece without the comma and then blanked, and blank slots are skipped in the next loop.
        For k = 0 To UBound(Campos_temp) - 1
            If (InStr(Campos_temp(k), "=") = 0) Then
                Campos_temp(k - 1) = Campos_temp(k - 1) + Campos_temp(k)
                Campos_temp(k) = ""
            End If
        Next
        ' Both arrays have one slot per split piece. Slots for blanked pieces, and the final slot,
        ' stay Nothing and are skipped later because their column name is empty.
        Dim Columnas(UBound(Campos_temp)), Valores(UBound(Campos_temp)) As String
        Dim ValoresVerdaderosSql As String

        For k = 0 To UBound(Campos_temp) - 1
            If Not (Campos_temp(k) = "") Then
                ' Only the text between the first and second "=" is kept as the value.
                Columnas(k) = Split(Campos_temp(k), "=")(0)
                Valores(k) = Replace(Split(Campos_temp(k), "=")(1), ",", "(")

                ' Every column but the one at index UBound-1 gets ", " after it, and that last one
                ' closes the list with ") VALUES (". With "a=1,b=2," this gives "(a, b) VALUES (".
                If (k < UBound(Campos_temp) - 1) Then
                    Campos = Campos + Columnas(k) + ", "
                Else
                    Campos = Campos + Columnas(k) + ") VALUES ("
                End If
            End If
        Next

        ' The column types are read from the table, so each value is formatted by its column's
        ' type rather than by the text passed in.
        ValoresVerdaderosSql = obtenerValoresBD_Local(Tabla, Columnas, Valores)
        If ValoresVerdaderosSql.Length > 0 Then
            ' The closing parenthesis of the values list is dropped, so tienda can be appended as
            ' a final item before the list is closed again.
            ValoresVerdaderosSql = Mid(ValoresVerdaderosSql, 1, Len(ValoresVerdaderosSql) - 1)
            ValoresVerdaderosSql = ValoresVerdaderosSql + "','" + tienda + ")"
            ConsultaLocal = "INSERT INTO " + Tabla + "(" + Campos + "" + ValoresVerdaderosSql

            Dim rs As Integer = GrabacionBD(ConsultaLocal)

            ' The statement is recorded in the migration file only after GrabacionBD has run it,
            ' and it is recorded even when GrabacionBD returned 0.
            If (Migracion = True) Then
                Migracion_BD_LOCAL_TO_REMOTA(ConsultaLocal, tienda)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Parses Campos_Valores with the same rules as Insert_BD_Local, but builds an UPDATE
    ''' statement. The optional arguments control the incidencia logging.
    ''' </summary>
    Public Sub Update_BD_Local(ByVal Tabla As String, ByVal Campos_Valores As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "", Optional ByVal GeneraIncidencia As Boolean = False, Optional ByVal CodIncidencia As String = "", Optional ByVal DetalleModificacion As String = "", Optional ByVal textolibreincidencia As String = "", Optional ByVal codEmpleado_autor As Long = -1)

        Dim k As Integer
        Dim Campos As String = "("
        Dim Campos_temp() As String
        Campos_temp = Split(Campos_Valores, ",")
        Dim ConsultaLocal As String

        For k = 0 To UBound(Campos_temp) - 1
            If (InStr(Campos_temp(k), "=") = 0) Then
                Campos_temp(k - 1) = Campos_temp(k - 1) + Campos_temp(k)
                Campos_temp(k) = ""
            End If
        Next
        Dim Columnas(UBound(Campos_temp)), Valores(UBound(Campos_temp)) As String
        Dim ValoresVerdaderosSql As String

        For k = 0 To UBound(Campos_temp) - 1
            If Not (Campos_temp(k) = "") Then
                Columnas(k) = Split(Campos_temp(k), "=")(0)
                Valores(k) = Replace(Split(Campos_temp(k), "=")(1), ",", "(")

                If (k < UBound(Campos_temp) - 1) Then
                    Campos = Campos + Columnas(k) + ", "
                Else
                    Campos = Campos + Columnas(k) + ") VALUES ("
                End If
            End If
        Next

        ValoresVerdaderosSql = obtenerValoresBD_Local_Update(Tabla, Columnas, Valores)

        ' tienda is appended after the last "col=value" pair.
        ValoresVerdaderosSql = ValoresVerdaderosSql + ", " + tienda + "'"

        ' An empty condicion produces an UPDATE with no WHERE clause, which changes every row in
        ' the table.
        If condicion = "" Then
            ConsultaLocal = "UPDATE " + Tabla + " SET " + ValoresVerdaderosSql
        Else
            ConsultaLocal = "UPDATE " + Tabla + " SET " + ValoresVerdaderosSql + " WHERE " + condicion
        End If

        ' The incidencia is written before the UPDATE runs. comprobarModificacion reads the
        ' current row values to compare against the new ones, and after the update they would
        ' already match.
        If (GeneraIncidencia = True) Then
            GenerarIncidencia(Tabla, condicion, ValoresVerdaderosSql, DetalleModificacion, CodIncidencia, codEmpleado_autor, textolibreincidencia)

        End If

        Dim rs As Integer = GrabacionBD(ConsultaLocal)

        If (Migracion = True) Then
            Migracion_BD_LOCAL_TO_REMOTA(ConsultaLocal, tienda)
        End If

    End Sub

    ''' <summary>
    ''' Deletes rows with the same pattern of running the statement and then optionally recording it
    ''' for migration.
    ''' </summary>
    Public Sub Delete_BD_Local(ByVal Tabla As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "")
        Dim ConsultaLocal As String

        ' With no condicion the statement is "DELETE FROM Tabla", which removes every row.
        If condicion = "" Then
            ConsultaLocal = "DELETE FROM " + Tabla
        Else
            ConsultaLocal = "DELETE FROM " + Tabla + " WHERE " + condicion
        End If
        GrabacionBD(ConsultaLocal)

        If (Migracion = True) Then
            Migracion_BD_LOCAL_TO_REMOTA(ConsultaLocal, tienda)
        End If

    End Sub

#Region "Utilidades BD"

    ''' <summary>
    ''' Returns a parenthesised values list, such as "(0, 'x')", in the order of the non-empty
    ''' column names.
    ''' </summary>
    Private Function obtenerValoresBD_Local(ByVal tabla As String, ByVal Campos() As String, ByVal Valores() As String) As String

        Dim Resultado As String = ""
        Dim cadena As String = ""
        Dim k As Integer

        Dim DatasetInsert As New DataSet
        ' Only the schema matters here. Fill creates the table's columns with their types even
        ' when the table has no rows, and the row count in cantidad is not used.
        Dim DataAdapterInsert As New OleDb.OleDbDataAdapter("SELECT TOP 1 * FROM " & tabla, _conexion)

        DatasetInsert.Reset()
        Dim cantidad As Integer = DataAdapterInsert.Fill(DatasetInsert, "DatasetTabla")

        ' The loop range matches the callers' arrays, whose last slot is never filled.
        For k = 0 To UBound(Campos) - 1
            If Not Campos(k) = "" Then
                ' Every non-empty name must be a column of the table. Otherwise Columns(name)
                ' returns Nothing, and reading DataType throws outside any Try.
                Dim tipoDato = DatasetInsert.Tables("DatasetTabla").Columns(Campos(k)).DataType.ToString()
                Select Case tipoDato
                    ' String and integer values go in unquoted, so string values must already
                    ' carry their own quotes. A missing or empty value becomes 0. For example, an
                    ' Int32 column with "" gives "0, ".
                    Case "System.String", "System.Int16", "System.Int32", "System.Int64"
                        If (IsNothing(Valores(k))) Then
                            cadena = cadena & 0 & ", "
                        Else
                            cadena = cadena & IIf(Valores(k).Length = 0, 0, Valores(k)) & ", "
                        End If
                    Case "System.Boolean"
                        If (IsNothing(Valores(k))) Then
                            cadena = cadena & 0 & ", "
                        Else
                            ' Apostrophes in Boolean values are replaced by "_" before the value
                            ' is inserted unquoted.
                            cadena = cadena & IIf(Valores(k).Length = 0, 0, Replace(Valores(k), "'", "_")) & ", "
                        End If
                    Case "System.Double"
                        If (IsNothing(Valores(k))) Then
                            cadena = cadena & 0 & ", "
                        Else
                            cadena = cadena & IIf(Valores(k).Length = 0, 0, Valores(k)) & ", "
                        End If
                    Case "System.DateTime"
                        If (IsNothing(Valores(k))) Then
                            ' A missing or empty date is replaced by today's short date in quotes.
                            cadena = cadena + "'" + DateTime.Now.ToShortDateString + "', "
                        Else
                            cadena = cadena + "'" & IIf(Valores(k).Length = 0, DateTime.Now.ToShortDateString, Valores(k)) & "', "
                        End If
                    Case "System.DBNull"
                        cadena = cadena + "'" + Valores(k) + "', "
                    Case "System.Char"
                        cadena = cadena + "'" + Valores(k) + "', "
                    Case Else
                        cadena = cadena + "'" + Valores(k) + "', "
                End Select
            End If
        Next

        ' This strips the final ", ". If no column produced text, cadena is "" and Mid gets a
        ' length of -2, which throws.
        cadena = Mid(cadena, 1, Len(cadena) - 2)

        cadena = "(" + cadena + ")"

        Resultado = cadena

        Return Resultado

    End Function


    ''' <summary>
    ''' Builds the SET part of an UPDATE as "col=value, col=value". It uses the same schema lookup
    ''' and the same preconditions as obtenerValoresBD_Local.
    ''' </summary>
    Private Function obtenerValoresBD_Local_Update(ByVal tabla As String, ByVal Campos() As String, ByVal Valores() As String) As String

        Dim Resultado As String = ""
        Dim cadena As String = ""
        Dim k As Integer

        Dim DatasetInsert As New DataSet
        Dim DataAdapterInsert As New OleDb.OleDbDataAdapter("SELECT TOP 1 * FROM " & tabla, _conexion)

        DatasetInsert.Reset()
        Dim cantidad As Integer = DataAdapterInsert.Fill(DatasetInsert, "DatasetTabla")

        For k = 0 To UBound(Campos) - 1
            If Not Campos(k) = "" Then
                Dim tipoDato = DatasetInsert.Tables("DatasetTabla").Columns(Campos(k)).DataType.ToString()
                Select Case tipoDato
                    ' As in the insert version, String and integer values are placed unquoted.
                    ' Unlike it, an empty value is not replaced with 0, except for Double columns.
                    Case "System.String"
                        cadena = cadena & Campos(k) & "=" & Valores(k) & ", "
                    Case "System.Int16"
                        cadena = cadena & Campos(k) & "=" & Valores(k) & ", "
                    Case "System.Int32"
                        cadena = cadena & Campos(k) & "=" & Valores(k) & ", "
                    Case "System.Int64"
                        cadena = cadena & Campos(k) & "=" & Valores(k) & ", "
                    Case "System.Boolean"
                        cadena = cadena & Campos(k) & "=" & Replace(Valores(k), "'", "_") & ", "
                    Case "System.Double"
                        cadena = cadena & Campos(k) & "=" & IIf(Valores(k).Length = 0, 0, Valores(k)) & ", "
                    Case "System.DateTime"
                        cadena = cadena + Campos(k) + "='" & Valores(k) & "', "
                    Case "System.DBNull"
                        cadena = cadena + Campos(k) + "='" + Valores(k) + "', "
                    Case "System.Char"
                        cadena = cadena + Campos(k) + "='" + Valores(k) + "', "
                    Case Else
                        cadena = cadena + Campos(k) + "='" + Valores(k) + "', "
                End Select
            End If
        Next

        ' This strips the trailing ", ". If no column produced text, Mid gets a negative length
        ' and throws, as in the insert version.
        cadena = Mid(cadena, 1, Len(cadena) - 2)

        Resultado = cadena

        Return Resultado

    End Function


    ''genera incidencia
    Public Sub GenerarIncidencia(ByVal Tabla As String, ByVal condicion As String, ByVal cadenaValores As String, ByVal DetalleModificacion As String, ByVal codigoIncidencia As String, ByVal codEmpleado_Autor As Long, Optional ByVal textolibreincidencia As String = "")

        Dim Consulta As String = ""
        Dim detalles_anteriores As String = ""
        Dim detalles_nuevos As String = ""
        Dim detalleanteriorextra1 As String = ""
        Dim detallenuevoextra1 As String = ""
        Dim detalleanteriorextra2 As String = ""
        Dim detallenuevoextra2 As String = ""
        Dim camposincidencia As String = ""
        Dim textoanterior As String = ""
        Dim textonuevo As String = ""
        Consulta = ""

        If (DetalleModificacion = "") Then
            ' Apostrophes in condicion are doubled so the WHERE text can be stored inside a quoted
            ' literal.
            Consulta = "INSERT INTO incidencias" + "(fechainsercion,horainsercion,codincidencia,tabla,campos_fijos,campos_libres,detallesanteriores,textoanterior,detalleanteriorextra1,detallesnuevos,textonuevo,detallenuevoextra1,detalleanteriorextra2,detallenuevoextra2,detalleanteriorextra12,detallenuevoextra12,idautor)" + " VALUES ('" + DateTime.Now.ToShortDateString() + "','" + DateTime.Now.ToShortTimeString + "', " + codigoIncidencia + "','" + Tabla + "','" + Replace(condicion, "'", "''") + "','" + textolibreincidencia + "'," & codEmpleado_Autor & ")"
            GrabacionBD(Consulta)
        Else

            ' Indexes (1) and (2) throw if DetalleModificacion has fewer than two commas.
            camposincidencia = Split(DetalleModificacion, ",")(0)
            textoanterior = Split(DetalleModificacion, ",")(1)
            textonuevo = Split(DetalleModificacion, ",")(2)

            ' The insert happens only when comprobarModificacion finds at least one of the listed
            ' columns whose stored value differs from the new one. It also fills the ByRef detail
            ' strings used in the statement.
            If comprobarModificacion(Tabla, condicion, cadenaValores, camposincidencia, detalles_anteriores, detalles_nuevos, textoanterior, detalleanteriorextra1, detallenuevoextra1, textonuevo, detalleanteriorextra2, detallenuevoextra2) Then
                Consulta = "INSERT INTO incidencias" + "(fechainsercion,horainsercion,codincidencia,tabla,campos_fijos,campos_libres,detallesanteriores,textoanterior,detalleanteriorextra1,detallesnuevos,textonuevo,detallenuevoextra1,detalleanteriorextra2,detallenuevoextra2,detalleanteriorextra12,detallenuevoextra12,idautor)" + " VALUES ('" + DateTime.Now.ToShortDateString() + "','" + DateTime.Now.ToShortTimeString + "', " + codigoIncidencia + "','" + Tabla + "','" + Replace(condicion, "'", "''") + "','" + camposincidencia + "','" + detalles_anteriores + "','" + detalles_nuevos + "','" + textoanterior + "','" + detalleanteriorextra1 + "','" + detallenuevoextra1 + "','" + textonuevo + "','" + detalleanteriorextra2 + "','" + detallenuevoextra2 + "','" + textolibreincidencia + "'," & codEmpleado_Autor & ")"
                Dim rs As Integer = GrabacionBD(Consulta)
            End If


        End If

    End Sub

    ''Función que comprueba si es necesario generar la incidencia
    Private Function comprobarModificacion(ByVal Tabla As String, ByVal CampoFijosIncidencia As String, ByVal Campos_Valores_Pasivacion As String, ByVal CampoAComparar As String, ByRef detalle_anterior As String, ByRef valornuevo As String, ByVal Segundocampo As String, ByRef detalleanteriorextra1 As String, ByRef detallenuevoextra1 As String, ByVal Tercercampo As String, ByRef detalleanteriorextra2 As String, ByRef detallenuevoextra2 As String) As Boolean

        Dim resultado As Boolean = False

        ' The second and third columns are added to the SELECT only when their names are
        ' non-empty, so the Item(1) and Item(2) reads below line up with Segundocampo and
        ' Tercercampo.
        Dim consulta As String = "SELECT " + CampoAComparar

        If Not Segundocampo = "" Then
            consulta = consulta + ", " + Segundocampo
        End If

        If Not Tercercampo = "" Then
            consulta = consulta + ", " + Tercercampo
        End If

        consulta = consulta + " FROM " + Tabla + " WHERE " + CampoFijosIncidencia
        Dim valorSentencia As String
        Dim resultadoConsulta As OleDb.OleDbDataReader = ConsultaBD(consulta)

        ' Only the first matching row is examined. With no row the result is False and the outputs
        ' keep their incoming values.
        If (resultadoConsulta.Read) Then
            valorSentencia = obtenerSentencia(Campos_Valores_Pasivacion, CampoAComparar)
            On Error Resume Next
            Err.Clear()
            ' Str turns a stored number into text with a leading space, and Trim removes it. For
            ' example, a stored 5 becomes "5", which equals the "5" taken from "qty=5", so no
            ' change is flagged.
            If Trim(UCase(Str(resultadoConsulta.Item(0)))) = Trim(valorSentencia) Then

            Else
                detalle_anterior = UCase(Str(resultadoConsulta.Item(0)))
                valornuevo = valorSentencia

                resultado = True
            End If
            ' A second comparison repeats the check on the raw value without Str, so text columns
            ' are compared by their content in upper case.
            If Not Err Is Nothing Then
                If Trim(UCase(resultadoConsulta.Item(0))) = Trim(valorSentencia) Then
                Else
                    detalle_anterior = UCase(resultadoConsulta.Item(0))
                    valornuevo = valorSentencia

                    resultado = True
                End If
            End If

            On Error GoTo 0

            If Not Segundocampo = "" Then
                valorSentencia = obtenerSentencia(Campos_Valores_Pasivacion, Segundocampo)
                On Error Resume Next
                Err.Clear()
                If Trim(UCase(Str(resultadoConsulta.Item(1)))) = Trim(valorSentencia) Then

                Else
                    detalleanteriorextra1 = UCase(Str(resultadoConsulta.Item(1)))
                    detallenuevoextra1 = valorSentencia

                    resultado = True
                End If
                If Not Err Is Nothing Then
                    If Trim(UCase(resultadoConsulta.Item(1))) = Trim(valorSentencia) Then
                    Else
                        detalleanteriorextra1 = UCase(resultadoConsulta.Item(1))
                        detallenuevoextra1 = valorSentencia

                        resultado = True
                    End If
                End If
                On Error GoTo 0
            End If
            If Not Tercercampo = "" Then
                valorSentencia = obtenerSentencia(Campos_Valores_Pasivacion, Tercercampo)

                On Error Resume Next
                Err.Clear()
                If Trim(UCase(Str(resultadoConsulta.Item(2)))) = Trim(valorSentencia) Then
                Else
                    detalleanteriorextra2 = UCase(Str(resultadoConsulta.Item(2)))
                    detallenuevoextra2 = valorSentencia

                    resultado = True
                End If
                If Not Err Is Nothing Then

                    If Trim(UCase(resultadoConsulta.Item(2))) = Trim(obtenerSentencia(Campos_Valores_Pasivacion, Tercercampo)) Then
                    Else
                        detalleanteriorextra2 = UCase(resultadoConsulta.Item(2))
                        detallenuevoextra2 = valorSentencia

                        resultado = True
                    End If
                End If
                On Error GoTo 0
            End If
        End If

        ' Old values have their apostrophes doubled so they can sit inside the quoted literals of
        ' the incidencias INSERT.
        detalle_anterior = Replace(detalle_anterior, "'", "''")
        detalleanteriorextra1 = Replace(detalleanteriorextra1, "'", "''")
        detalleanteriorextra2 = Replace(detalleanteriorextra2, "'", "''")

        Return resultado

    End Function

    ''' <summary>
    ''' Finds the text after "=" for the named column in a SET-style string and returns it trimmed,
    ''' upper-cased, and with one surrounding apostrophe removed from each end.
    ''' </summary>
    Private Function obtenerSentencia(ByVal cadenaParaSacarSentencia As String, ByVal condicionABuscar As String) As String

        ' Splitting on apostrophes makes the segments alternate between text outside quotes and
        ' text inside them.
        Dim partir() As String = Split(cadenaParaSacarSentencia, "'")

        Dim contador As Integer
        Dim encontrado As Boolean = False
        Dim resultado As String = ""

        contador = 0

        ' When the string has no apostrophe, only the whole string is checked. For example, "a=1"
        ' searched for "A" returns "1".
        If UBound(partir) > 0 Then
            ' The last segment is never examined because the loop stops before index UBound. The
            ' search ends at the first segment whose name before "=" matches, ignoring case.
            While contador < UBound(partir) And Not encontrado
                If Trim(UCase(Split(partir(contador), "=")(0))) = UCase(condicionABuscar) Then
                    resultado = UCase(Split(partir(contador), "=")(1))
                    resultado = Trim(resultado)
                    If (Left$(resultado, 1) = "'") Then
                        resultado = Mid$(resultado, 2)
                    End If
                    If (Right$(resultado, 1) = "'") Then
                        resultado = Mid$(resultado, 1, Len(resultado) - 1)
                    End If
                    encontrado = True
                Else
                    contador = contador + 1
                End If
            End While
        Else
            If Trim(UCase(Split(partir(contador), "=")(0))) = UCase(condicionABuscar) Then
                resultado = UCase(Split(partir(contador), "=")(1))
                resultado = Trim(resultado)
                If (Left$(resultado, 1) = "'") Then
                    resultado = Mid$(resultado, 2)
                End If
                If (Right$(resultado, 1) = "'") Then
                    resultado = Mid$(resultado, 1, Len(resultado) - 1)
                End If
            End If
        End If

        Return resultado

    End Function

    Private Sub Migracion_BD_LOCAL_TO_REMOTA(ByVal consultaParaGrabar As String, ByVal tienda As String)

        ' "NOT NULL" is removed from the statement text before it is written to the migration
        ' file.
        consultaParaGrabar = Replace(consultaParaGrabar, "NOT NULL", "")

        Dim carpetaPrograma As String = GetFolder(False)
        Dim nombreArchivoGrabar As String

        ' An empty tienda selects Insert.txt and any other value selects Update.txt. The two names
        ' are joined to the folder path with plain concatenation.
        If (tienda = "") Then

            nombreArchivoGrabar = Dir(carpetaPrograma + "Insert.txt", FileAttribute.Normal)

        Else

            ' Dir returns only the file name of a match, or "" when nothing matches.
            nombreArchivoGrabar = Dir(carpetaPrograma + "Update.txt", FileAttribute.Normal)

        End If

        ' Opening in append mode adds the line to the end of the file, or creates the file. A bare
        ' name from Dir is resolved against the current working directory, and an empty name makes
        ' this constructor throw.
        Dim archivoGrabar As StreamWriter = New StreamWriter(nombreArchivoGrabar, True)

        archivoGrabar.WriteLine(consultaParaGrabar)
        archivoGrabar.Close()

    End Sub


    ''' <summary>
    ''' Returns the part of the database file name before the first "_", in upper case. For example,
    ''' "abc_copy.mdb" gives "ABC", and with no underscore the extension stays, so "abc.mdb" gives
    ''' "ABC.MDB".
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim nombreBD As String = ""

        nombreBD = Split(Path.GetFileName(_conexion.DataSource), "_")(0)

        Return UCase(nombreBD)
    End Function

    ''' <summary>
    ''' Returns the folder of the assembly that called this method. The trailing backslash is added
    ''' only when the flag is True.
    ''' </summary>
    Private Function GetFolder(Optional ByVal IncludeTrailingBackslash As Boolean = False) As String
        Dim sPath As String
        sPath = System.IO.Path.GetDirectoryName(
            System.Reflection.Assembly.GetCallingAssembly().Location)
        If IncludeTrailingBackslash Then
            sPath = sPath & "\"
        End If
        Return sPath
    End Function

#End Region

End Class
