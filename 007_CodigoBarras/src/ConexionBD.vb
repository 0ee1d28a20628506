Option Strict Off
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

''' <summary>
''' Wraps one open OleDb connection and turns caller-supplied text into SQL for reads, inserts,
''' updates and deletes. When the connection is Access, queries are rewritten first. Changes can be
''' appended to a text log and recorded as incidence rows.
''' </summary>
Public Class ConexionBD
    ''' <summary>
    ''' The connection that every query and builder method uses. The constructor sets it, and
    ''' nothing in this class closes it.
    ''' </summary>
    Public Property _conexion As OleDbConnection
    ''' <summary>
    ''' Read from the thread culture once, at construction. The form_* builders use it to turn
    ''' Double values into text with a period decimal point.
    ''' </summary>
    Dim separadorDecimal As String
    ''' <summary>
    ''' True only when the constructor finds the Jet or ACE provider followed immediately by ";data
    ''' source=". It switches on query rewriting, the message box on query errors, and the plain
    ''' UPDATE syntax in Update_BD_Local.
    ''' </summary>
    Dim usandoAccess As Boolean = False
    Sub New(ByVal Conexion As OleDbConnection)
        _conexion = Conexion
        ' The separator is read only here, so a later change to the thread culture does not affect
        ' how this instance formats Double values.
        separadorDecimal = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator()
        ' The test is on the lowercased string and needs ";data source=" with no spaces. For
        ' example, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Datos\Programa\Core.mdb" sets the
        ' flag, but the string built in AbrirConexionXTipoPrograma, which has "; Data Source =",
        ' does not.
        If LCase(Conexion.ConnectionString).Contains("provider=microsoft.ace.oledb.12.0;data source=") Or LCase(Conexion.ConnectionString).Contains("provider=microsoft.jet.oledb.4.0;data source=") Then
            usandoAccess = True
        End If
    End Sub

    ''' <summary>
    ''' Asks for a password with InputBox and turns it into an environment name. It then opens the
    ''' .mdb file of that name through Jet. It returns Nothing when the input is empty or the open
    ''' fails, so callers must check the result.
    ''' </summary>
    Public Shared Function AbrirConexion() As ConexionBD
        Dim CambioContraseña As Boolean = False
        Dim EntornoBD As String = ""
        Dim strPass As String = InputBox("Password de la BBDD: ", "Conexión", "")
        Dim cnStr As String = ""
        Dim i As Long = -1

        ' The input is trimmed before matching. Each recognised value selects a fixed environment
        ' name, and only the first case also sets CambioContraseña.
        Select Case Trim(strPass)
            Case "<password1>"
                EntornoBD = "Test"
                ' CambioContraseña switches the path from the Programa folder to the Test folder
                ' and adds a Jet database password to the connection string.
                CambioContraseña = True
            Case "<password2>"
                EntornoBD = "Core"
            Case "<password3>"
                EntornoBD = "Developer"
            Case "<password4>"
                EntornoBD = "Test"
            Case "<password5>"
                EntornoBD = "SSCC"
            Case "<password6>"
                EntornoBD = "Formacion"
            Case "<password7>"
                EntornoBD = "DEV"
            Case "<password8>"
                EntornoBD = "Empresa"
            Case "<password9>"
                EntornoBD = "GastosGenerales"
            Case "<password10>"
                EntornoBD = "Farmacias"
            Case "<password11>"
                EntornoBD = "RECEPCIONVALIDACION"
            Case "<password12>"
                EntornoBD = "SERVICIOTECNICO"
            Case "<password13>"
                EntornoBD = "Incidencias"
            Case "<password14>"
                EntornoBD = "SeguridadHigiene"
            Case "<password15>"
                EntornoBD = "Mantenimiento"
            ' Any other text is used directly as the file name. For example, typing Ventas opens
            ' Datos\Programa\Ventas.mdb, and an empty entry leaves EntornoBD empty, which returns
            ' Nothing.
            Case Else
                EntornoBD = strPass

        End Select
        If (EntornoBD.Length > 0) Then
            ' The Data Source is relative, so it resolves against the process's current directory,
            ' not against the executable's folder.
            cnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Datos\Programa\" & EntornoBD & ".mdb"
            If CambioContraseña Then
                cnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Datos\Test\" & EntornoBD & ".mdb;Jet OLEDB:Database Password=<db-password>"
            End If
            Dim dbcnn As OleDbConnection = New OleDbConnection(cnStr)
            ' Any exception from Open is caught and control falls through to Return Nothing. The
            ' caller sees no error details.
            Try
                dbcnn.Open()
                Return New ConexionBD(dbcnn)
            Catch Exc As Exception

            End Try
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Opens &lt;folder of the executable&gt;\&lt;tipoPrograma&gt;.mdb through Jet. An empty name
    ''' returns Nothing, and a failed open also returns Nothing.
    ''' </summary>
    Public Shared Function AbrirConexionXTipoPrograma(ByVal tipoPrograma As String) As ConexionBD
        Dim strCn As String = ""
        Dim i As Long = -1

        If tipoPrograma.Length > 0 Then
            ' This string has a space after the semicolon and around "=". Because of that, the
            ' constructor's provider test does not match it, usandoAccess stays False, and updates
            ' use the aliased form built by form_Edicion.
            strCn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source =" & Application.StartupPath & "\" & tipoPrograma & ".mdb"
            Dim dbcnn As OleDbConnection = New OleDbConnection(strCn)
            Try
                dbcnn.Open()
                Return New ConexionBD(dbcnn)
            Catch Exc As Exception

            End Try
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Runs a SELECT on the shared connection and returns a live OleDbDataReader. It returns
    ''' Nothing on any error, so callers must test for Nothing and must close the reader they
    ''' receive.
    ''' </summary>
    Public Function ConsultaBD(ByVal consulta As String) As OleDbDataReader
        Dim resultado As OleDbDataReader = Nothing
        If usandoAccess Then
            ' Access mode only. The case-sensitive Replace removes every "TOP" and "TABLESAMPLE"
            ' substring. The regexes change the first comma inside DATEDIFF( to a semicolon and
            ' turn isnull( into Nz(. For example, "DATEDIFF(d, A, B)" becomes "DATEDIFF(d; A, B)",
            ' and "ISNULL(Precio,0)" becomes "Nz(Precio,0)". The same rewrite appears in the other
            ' three query methods.
            consulta = consulta.Replace("TOP", "").Replace("TABLESAMPLE", "")
            consulta = Text.RegularExpressions.Regex.Replace(consulta, "\bDATEDIFF\(([^,]+),", "DATEDIFF($1;", Text.RegularExpressions.RegexOptions.IgnoreCase)
            consulta = Text.RegularExpressions.Regex.Replace(consulta, "\bisnull\(", "Nz(", Text.RegularExpressions.RegexOptions.IgnoreCase)
        End If
        Dim comando As New OleDbCommand
        Try

            ' This replaces the empty command created above. The command is disposed below whether
            ' or not execution succeeded.
            comando = New OleDbCommand(consulta, _conexion)
            resultado = comando.ExecuteReader
        Catch ex As OleDbException

        Catch ex As Exception

        End Try

        If Not (comando Is Nothing) Then
            comando.Dispose()
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' Fills a DataTable completely and then returns a reader over it, so the connection is free
    ''' again when this returns. GetNextId and ObtenerIncidencia call Read on the result straight
    ''' away, so a Nothing returned here makes those calls fail.
    ''' </summary>
    Public Function ConsultaBD_DataTableReader(ByVal consulta As String) As DataTableReader
        Dim resultado As DataTableReader = Nothing
        If usandoAccess Then
            consulta = consulta.Replace("TOP", "").Replace("TABLESAMPLE", "")
            consulta = Text.RegularExpressions.Regex.Replace(consulta, "\bDATEDIFF\(([^,]+),", "DATEDIFF($1;", Text.RegularExpressions.RegexOptions.IgnoreCase)
            consulta = Text.RegularExpressions.Regex.Replace(consulta, "\bisnull\(", "Nz(", Text.RegularExpressions.RegexOptions.IgnoreCase)
        End If
        Try
            Dim da As New OleDbDataAdapter(consulta, _conexion)
            Dim dt As New DataTable
            Dim cuantos As Integer = da.Fill(dt)
            resultado = dt.CreateDataReader
        Catch ex As OleDbException
            ' Only in Access mode does an OleDb error show a message box with the rewritten query,
            ' the exception text and the error code. Every other failure returns Nothing silently.
            If usandoAccess Then
                Dim u As MsgBoxResult = MsgBox("ERROR EN LA CONSULTA: " & consulta & vbNewLine & ex.ToString & vbNewLine & CStr(ex.ErrorCode), MsgBoxStyle.Information, "Consulta a la BBDD")
            End If
        Catch ex As Exception

        End Try

        Return resultado
    End Function

    ''' <summary>
    ''' resultado is created before Fill runs, so when Fill throws, the caller still receives a
    ''' DataTable (possibly empty) rather than Nothing.
    ''' </summary>
    Public Function ConsultaBD_DataTable(ByVal consulta As String) As DataTable
        Dim resultado As DataTable = Nothing
        If usandoAccess Then
            consulta = consulta.Replace("TOP", "").Replace("TABLESAMPLE", "")
            consulta = Text.RegularExpressions.Regex.Replace(consulta, "\bDATEDIFF\(([^,]+),", "DATEDIFF($1;", Text.RegularExpressions.RegexOptions.IgnoreCase)
            consulta = Text.RegularExpressions.Regex.Replace(consulta, "\bisnull\(", "Nz(", Text.RegularExpressions.RegexOptions.IgnoreCase)
        End If
        Try
            Dim da As New OleDbDataAdapter(consulta, _conexion)
            resultado = New DataTable
            Dim cuantos As Integer = da.Fill(resultado)
        Catch ex As OleDbException

        Catch ex As Exception

        End Try

        Return resultado
    End Function

    ''' <summary>
    ''' Returns the number of rows affected from ExecuteNonQuery, or -1 on any exception. Callers
    ''' treat any value &gt;= 0 as success, including 0 rows affected, when deciding whether to log.
    ''' </summary>
    Public Function GrabacionBD(ByVal consulta As String) As Integer
        Dim resultado As Integer = 0
        If usandoAccess Then
            consulta = consulta.Replace("TOP", "").Replace("TABLESAMPLE", "")
            consulta = Text.RegularExpressions.Regex.Replace(consulta, "\bDATEDIFF\(([^,]+),", "DATEDIFF($1;", Text.RegularExpressions.RegexOptions.IgnoreCase)
            consulta = Text.RegularExpressions.Regex.Replace(consulta, "\bisnull\(", "Nz(", Text.RegularExpressions.RegexOptions.IgnoreCase)
        End If

        Dim comando As New OleDbCommand
        Try
            comando = New OleDbCommand(consulta, _conexion)
            resultado = comando.ExecuteNonQuery
        Catch ex As OleDbException
            resultado = -1
        Catch ex As Exception
            resultado = -1
        End Try

        If Not (comando Is Nothing) Then
            comando.Dispose()
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' Campos_Valores has the form "Campo=Valor, Campo2=Valor2, ...". Column types read from the
    ''' table decide how each value is quoted. When tienda is not empty, it is added as a Tienda
    ''' column. When Migracion is set, a successful insert is logged.
    ''' </summary>
    Public Sub Insert_BD_Local(ByVal Tabla As String, ByVal Campos_Valores As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "")
        Dim i As Integer
        Dim Campos() As String
        Dim posicion As String
        Dim Select_Valores As String = "("
        Dim Select_Campos() As String
        Dim Select_Valores2() As String

        ' After splitting on ", ", a piece without "=" is glued onto the previous piece with a
        ' bare comma, and the previous slot is emptied. For example, "Nombre=Perez, Juan, Edad=30,
        ' " splits into ["Nombre=Perez","Juan","Edad=30",""], and the loop turns it into
        ' ["","Nombre=Perez,Juan","Edad=30",""]. The loop stops one short of the upper bound, so
        ' the final piece is not processed.
        Campos = Split(Campos_Valores, ", ")
        For i = 0 To UBound(Campos) - 1
            If InStr(Campos(i), "=") = 0 Then
                Campos(i) = Campos(i - 1) & "," & Campos(i)
                Campos(i - 1) = ""
            End If
        Next

        ' These arrays keep the same indices as Campos. Slots left unset stay Nothing, and VB
        ' compares Nothing as equal to "", so form_insert skips them.
        ReDim Select_Campos(UBound(Campos))
        ReDim Select_Valores2(UBound(Campos))
        For i = 0 To UBound(Campos) - 1
            If Campos(i) <> "" Then
                ' Only the text between the first and second "=" becomes the value. For example,
                ' "Nota=a=b" yields "a".
                Select_Campos(i) = Split(Campos(i), "=")(0)
                Select_Valores2(i) = Replace(Split(Campos(i), "=")(1), ", ", " ")

                ' The closing parenthesis is written only at index UBound-1. Continuing the
                ' example, this builds "(Nombre, Edad)", or "(Nombre, Edad, Tienda)" when tienda
                ' is not empty.
                If i < UBound(Campos) - 1 Then
                    Select_Valores = Select_Valores & Select_Campos(i) & ", "
                Else
                    If tienda.Length > 0 Then
                        Select_Valores = Select_Valores & Select_Campos(i) & ", Tienda)"
                    Else
                        Select_Valores = Select_Valores & Select_Campos(i) & ")"
                    End If
                End If
            End If
        Next

        ' Returns "(v1, v2, ...)" in the same order as the column list, with each value formatted
        ' for its column type.
        posicion = form_insert(Tabla, Select_Campos, Select_Valores2)

        If posicion.Length > 0 Then
            If tienda.Length > 0 Then
                ' The closing parenthesis is dropped so the quoted tienda can fill the Tienda
                ' column added above. For example, ("Perez,Juan", 30) with tienda T01 becomes
                ' ("Perez,Juan", 30,"T01").
                posicion = Mid(posicion, 1, Len(posicion) - 1)
                posicion = posicion & "," & Chr(34) & tienda & Chr(34) & ")"
            End If
            Dim Sql_Insert As String = "INSERT INTO " & Tabla & " " & Select_Valores & " VALUES " & posicion
            Dim res As Integer = GrabacionBD(Sql_Insert)

            ' Logging happens only when GrabacionBD did not return -1. tienda is passed as
            ' EscribirLog's tipo, so it selects the log file.
            If Migracion And res >= 0 Then
                EscribirLog(Sql_Insert, tienda)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Parses Campos_Valores the same way as Insert_BD_Local. It then builds the SET list with
    ''' form_Edicion2 in Access mode, or with form_Edicion otherwise. If requested, it records an
    ''' incidence before running the UPDATE.
    ''' </summary>
    Public Sub Update_BD_Local(ByVal Tabla As String, ByVal Campos_Valores As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "", Optional GeneraIncidencia As Boolean = False, Optional CodIncidencia As String = "", Optional DetalleModificacion As String = "", Optional textolibreincidencia As String = "", Optional codEmpleado_autor As Long = -1)
        Dim i As Integer
        Dim variables As String
        Dim consulta As String
        Dim Campos() As String
        Dim Select_Valores As String = "("
        Dim Select_Campos() As String
        Dim Select_Valores2() As String

        Campos = Split(Campos_Valores, ", ")
        For i = 0 To UBound(Campos) - 1
            If InStr(Campos(i), "=") = 0 Then
                Campos(i) = Campos(i - 1) & "," & Campos(i)
                Campos(i - 1) = ""
            End If
        Next

        ReDim Select_Campos(UBound(Campos))
        ReDim Select_Valores2(UBound(Campos))
        For i = 0 To UBound(Campos) - 1
            If Campos(i) <> "" Then
                Select_Campos(i) = Split(Campos(i), "=")(0)
                Select_Valores2(i) = Replace(Split(Campos(i), "=")(1), ", ", " ")

                If i < UBound(Campos) - 1 Then
                    Select_Valores = Select_Valores & Select_Campos(i) & ", "
                Else
                    Select_Valores = Select_Valores & Select_Campos(i) & Chr(13) & Chr(10)
                End If
            End If
        Next
        ' Access mode uses bare column names. Any Tienda filter comes first, and condicion is then
        ' attached with AND or WHERE.
        If (usandoAccess = True) Then
            variables = form_Edicion2(Tabla, Select_Campos, Select_Valores2)

            If tienda.Length > 0 Then
                variables = variables & " WHERE Tienda=" & Chr(34) & tienda & Chr(34)
            End If

            If condicion = "" Then
                consulta = "UPDATE " & Tabla & " SET " & variables
            Else
                ' For example, tienda T01 and condicion "Id=5" give UPDATE Articulos SET
                ' Precio=2.5 WHERE Tienda="T01" AND Id=5.
                consulta = "UPDATE " & Tabla & " SET " & variables & IIf(tienda.Length > 0, " AND ", " WHERE ") & condicion
            End If
        Else
            ' Outside Access mode, the table is aliased T and every SET column is written as
            ' T.<name> to match that alias.
            variables = form_Edicion(Tabla, Select_Campos, Select_Valores2)

            If tienda.Length > 0 Then
                variables = variables & " WHERE Tienda = " & Chr(34) & tienda & Chr(34)
            End If
            If condicion = "" Then
                Dim tablaSql As String = "[" & Tabla & "] T"
                consulta = "UPDATE " & tablaSql & " SET " & variables
            Else
                Dim tablaSql As String = "[" & Tabla & "] T"
                consulta = "UPDATE " & tablaSql & " SET " & variables

                ' The test for "and" ignores case, but the split only matches lowercase "and".
                ' Each piece is prefixed with " AND ", every piece except the last gets "and"
                ' appended back, and the joined text follows " WHERE ".
                If (LCase(condicion).Contains("and")) Then
                    Dim delimiterStr = New String() {"and"}
                    Dim condiciones() As String = condicion.Split(delimiterStr, StringSplitOptions.None)

                    Dim condArray As String = ""
                    For i = 0 To condiciones.Count() - 1
                        If (i = condiciones.Count() - 1) Then
                            condArray = condArray & " AND " & condiciones(i).ToString
                        Else
                            condArray = condArray & " AND " & condiciones(i).ToString & "and"
                        End If
                    Next
                    consulta = consulta & " WHERE " & condArray

                Else
                    ' Without "and" in the condition, it is joined with AND when a Tienda filter
                    ' was already added, and with WHERE otherwise.
                    consulta = consulta & IIf(tienda.Length > 0, " AND ", " WHERE ") & condicion
                End If

            End If
        End If

        ' This must run before the UPDATE so that ObtenerIncidencia reads the values still stored
        ' in the table. The SET text, including any Tienda suffix, is passed as the new values.
        If (GeneraIncidencia) Then
            'Generar Incidencia
            GenerarIncidencia(Tabla, condicion, variables, DetalleModificacion, CodIncidencia, codEmpleado_autor, textolibreincidencia)
        End If

        ' The UPDATE runs on its own after the incidence is written, so an incidence row can exist
        ' even if this statement then fails.
        Dim res As Integer = GrabacionBD(consulta)
        If Migracion = True And res >= 0 Then
            EscribirLog(consulta, tienda)
        End If

    End Sub

    ''' <summary>
    ''' Builds DELETE FROM Tabla, with WHERE condicion when one is given. An empty condicion deletes
    ''' every row. tienda does not filter rows here and only selects the log file.
    ''' </summary>
    Public Sub Delete_BD_Local(ByVal Tabla As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "")
        Dim consulta As String

        If condicion = "" Then
            consulta = "DELETE FROM " & Tabla
        Else
            consulta = "DELETE FROM " & Tabla & " WHERE " & condicion
        End If

        Dim res As Integer = GrabacionBD(consulta)
        If (Migracion) And res >= 0 Then
            EscribirLog(consulta, tienda)
        End If
    End Sub

    ''' <summary>
    ''' Fills the table as "Cadena" with select * to learn each column's type. It then formats each
    ''' value according to that type and returns them as "(v1, v2, ...)".
    ''' </summary>
    Private Function form_insert(ByVal Tabla As String, ByVal Campos() As String, ByVal Valores() As String) As String
        Dim i As Integer
        Dim variables As String = ""
        Dim dataRdr As DataSet
        Dim reader As OleDbDataAdapter
        Dim regs As Integer

        form_insert = ""
        dataRdr = New DataSet()
        reader = New OleDbDataAdapter("select * from " & Tabla, _conexion)
        dataRdr.Reset()
        regs = reader.Fill(dataRdr, "Cadena")
        For i = 0 To UBound(Campos) - 1
            If Campos(i) <> "" Then
                If Not Valores(i) Is Nothing Then
                    ' Values are wrapped in double quotes as string delimiters, so any double
                    ' quote inside a value is replaced with ´ first.
                    If Valores(i).Contains(Chr(34)) Then
                        Valores(i) = Valores(i).Replace(Chr(34), "´")
                    End If
                End If
                ' Columns.Item returns Nothing for a name the table lacks, so reading DataType
                ' then raises an exception. That exception is not caught in this function or in
                ' Insert_BD_Local.
                Select Case dataRdr.Tables("Cadena").Columns.Item(Campos(i)).DataType.ToString
                    ' Integer and Byte columns take the text exactly as given, without quotes.
                    Case "System.Int32"
                        variables = variables & Valores(i) & ", "
                    Case "System.Int16"
                        variables = variables & Valores(i) & ", "
                    Case "System.Int64"
                        variables = variables & Valores(i) & ", "
                    Case "System.Byte"
                        variables = variables & Valores(i) & ", "
                    Case "System.Double"
                        ' This normalises to a period decimal point. With a "," culture, "1.234,5"
                        ' becomes "1234.5". With a "." culture, "1,234.5" becomes "1234.5".
                        Dim temp2 As String = Valores(i)
                        If separadorDecimal = "," Then
                            temp2 = temp2.Replace(".", "")
                            temp2 = temp2.Replace(",", ".")
                        Else
                            temp2 = temp2.Replace(",", "")
                        End If
                        variables = variables & temp2 & ", "
                    Case "System.Decimal"
                        ' An empty Decimal value is written as 0.
                        variables = variables & IIf(Valores(i).Length = 0, 0, Valores(i)) & ", "
                    ' String, DateTime, Char and any other column type are written as
                    ' double-quoted text. Dates are passed in whatever text format the caller
                    ' supplied.
                    Case "System.String"
                        variables = variables & Chr(34) & Valores(i) & Chr(34) & ", "
                    Case "System.DateTime"
                        variables = variables & Chr(34) & Valores(i) & Chr(34) & ", "
                    Case "System.Char"
                        variables = variables & Chr(34) & Valores(i) & Chr(34) & ", "
                    Case Else
                        variables = variables & Chr(34) & Valores(i) & Chr(34) & ", "
                End Select
            End If
        Next
        ' Removes the trailing ", ". When no column was processed, the text is empty and Mid
        ' receives a negative length, which raises an exception.
        variables = Mid(variables, 1, Len(variables) - 2)
        variables = "(" & variables & ")"

        form_insert = variables

    End Function

    ''' <summary>
    ''' Uses the same per-type formatting as form_insert but produces "Campo=valor, ..." pairs with
    ''' bare column names, for the Access UPDATE.
    ''' </summary>
    Private Function form_Edicion2(ByVal Tabla As String, ByVal Campos() As String, ByVal Valores() As String) As String
        Dim i As Integer
        Dim variables As String = ""
        Dim dataRdr As DataSet
        Dim reader As OleDbDataAdapter
        Dim regs As Integer

        form_Edicion2 = ""
        dataRdr = New DataSet()
        reader = New OleDbDataAdapter("select * from " & Tabla, _conexion)
        dataRdr.Reset()
        regs = reader.Fill(dataRdr, "Cadena")
        For i = 0 To UBound(Campos) - 1
            If Campos(i) <> "" Then
                If Not Valores(i) Is Nothing Then
                    If Valores(i).Contains(Chr(34)) Then
                        Valores(i) = Valores(i).Replace(Chr(34), "´")
                    End If
                End If
                Select Case dataRdr.Tables("Cadena").Columns.Item(Campos(i)).DataType.ToString
                    Case "System.Int32"
                        variables = variables & Campos(i) & "=" & Valores(i) & ", "
                    Case "System.Int16"
                        variables = variables & Campos(i) & "=" & Valores(i) & ", "
                    Case "System.Int64"
                        variables = variables & Campos(i) & "=" & Valores(i) & ", "
                    Case "System.Byte"
                        variables = variables & Campos(i) & "=" & Valores(i) & ", "
                    Case "System.Double"
                        Dim temp2 As String = Valores(i)
                        If separadorDecimal = "," Then
                            temp2 = temp2.Replace(".", "")
                            temp2 = temp2.Replace(",", ".")
                        Else
                            temp2 = temp2.Replace(",", "")
                        End If
                        variables = variables & Campos(i) & "=" & temp2 & ", "
                    Case "System.Decimal"
                        variables = variables & Campos(i) & "=" & IIf(Valores(i).Length = 0, 0, Valores(i)) & ", "
                    Case "System.String"
                        ' Each """ inside the literal yields one double quote, so a text value
                        ' comes out as Campo="valor".
                        variables = variables & Campos(i) & "=""" & Valores(i) & """, "
                    Case "System.DateTime"
                        variables = variables & Campos(i) & "=""" & Valores(i) & """, "
                    Case "System.Char"
                        variables = variables & Campos(i) & "=""" & Valores(i) & """, "
                    Case Else
                        variables = variables & Campos(i) & "=""" & Valores(i) & """, "
                End Select
            End If
        Next
        variables = Mid(variables, 1, Len(variables) - 2)

        form_Edicion2 = variables
    End Function


    ''' <summary>
    ''' Produces the same pairs as form_Edicion2, but trims names and values and prefixes each name
    ''' with T. to match the alias used in Update_BD_Local. For example, " Precio" with "2,5" under
    ''' a "," culture gives T.Precio=2.5.
    ''' </summary>
    Private Function form_Edicion(ByVal Tabla As String, ByVal Campos() As String, ByVal Valores() As String) As String
        Dim prefijo As String = "T"
        Dim i As Integer
        Dim variables As String = ""
        Dim dataRdr As DataSet
        Dim reader As OleDbDataAdapter
        Dim regs As Integer

        form_Edicion = ""
        dataRdr = New DataSet()
        reader = New OleDbDataAdapter("select * from " & Tabla, _conexion)
        dataRdr.Reset()
        regs = reader.Fill(dataRdr, "Cadena")
        For i = 0 To UBound(Campos) - 1
            If Campos(i) <> "" Then
                If Not Valores(i) Is Nothing Then
                    If Valores(i).Contains(Chr(34)) Then
                        Valores(i) = Valores(i).Replace(Chr(34), "´")
                    End If
                End If
                ' The lookup uses the trimmed name, so spaces around a field name in
                ' Campos_Valores still find the column here.
                Select Case dataRdr.Tables("Cadena").Columns.Item(Trim(Campos(i))).DataType.ToString
                    Case "System.Int32"
                        variables = variables & prefijo & "." & Trim(Campos(i)) & "=" & Trim(Valores(i)) & ", "
                    Case "System.Int16"
                        variables = variables & prefijo & "." & Trim(Campos(i)) & "=" & Trim(Valores(i)) & ", "
                    Case "System.Int64"
                        variables = variables & prefijo & "." & Trim(Campos(i)) & "=" & Trim(Valores(i)) & ", "
                    Case "System.Byte"
                        variables = variables & prefijo & "." & Trim(Campos(i)) & "=" & Trim(Valores(i)) & ", "
                    Case "System.Double"
                        Dim temp2 As String = Trim(Valores(i))
                        If separadorDecimal = "," Then
                            temp2 = temp2.Replace(".", "")
                            temp2 = temp2.Replace(",", ".")
                        Else
                            temp2 = temp2.Replace(",", "")
                        End If
                        variables = variables & prefijo & "." & Trim(Campos(i)) & "=" & temp2 & ", "
                    Case "System.Decimal"
                        variables = variables & prefijo & "." & Trim(Campos(i)) & "=" & IIf(Valores(i).Length = 0, 0, Trim(Valores(i))) & ", "
                    Case "System.String"
                        variables = variables & prefijo & "." & Trim(Campos(i)) & "=""" & Trim(Valores(i)) & """, "
                    Case "System.DateTime"
                        variables = variables & prefijo & "." & Trim(Campos(i)) & "=""" & Trim(Valores(i)) & """, "
                    Case "System.Char"
                        variables = variables & prefijo & "." & Trim(Campos(i)) & "=""" & Trim(Valores(i)) & """, "
                    Case Else
                        variables = variables & prefijo & "." & Trim(Campos(i)) & "=""" & Trim(Valores(i)) & """, "
                End Select
            End If
        Next
        variables = Mid(variables, 1, Len(variables) - 2)

        form_Edicion = variables
    End Function
    ''' <summary>
    ''' With no DetalleModificacion, the whole SET text is stored in LOG_INCIDENCIAS_MODIFICACION.
    ''' Otherwise, up to three named fields are compared with their stored values, and an Incidencia
    ''' row is written only when at least one differs.
    ''' </summary>
    Public Sub GenerarIncidencia(ByVal Tabla As String, ByVal condicion As String, ByVal cadenaValores As String, ByVal DetalleModificacion As String, ByVal codigoIncidencia As String, ByVal codEmpleado_Autor As Long, Optional ByVal textolibreincidencia As String = "")
        'Rellena LOG_INCIDENCIAS_MODIFICACION con los valores actuales, o Incidencia con el detalle de la modificacion
        Dim GrabacionLOG_Incidencia As String = ""
        Dim DatoAnterior1 As String = ""
        Dim DatoNuevo1 As String = ""
        Dim DatoAnterior2 As String = ""
        Dim DatoNuevo2 As String = ""
        Dim DatoAnterior3 As String = ""
        Dim DatoNuevo3 As String = ""
        Dim Campo1 As String = ""
        Dim Campo2 As String = ""
        Dim Campo3 As String = ""
        GrabacionLOG_Incidencia = ""

        If (DetalleModificacion = "") Then
            'Si no hay detalle de modificacion
            GrabacionLOG_Incidencia = "INSERT INTO LOG_INCIDENCIAS_MODIFICACION (FechaHoraModificacion, CodigoIncidencia, NombreTabla, Condicion, cadenaValoresNuevos, textolibreincidencia, CodEmpleadoAutor) " & _
                            "VALUES(" & Chr(34) & Date.Now.ToShortDateString & " " & Date.Now.ToShortTimeString & Chr(34) & ", " & codigoIncidencia & "," & Chr(34) & Tabla & Chr(34) & "," & Chr(34) & Replace(condicion, Chr(34), "'") & Chr(34) & "," & Chr(34) & Replace(cadenaValores, Chr(34), "'") & Chr(34) & "," & Chr(34) & textolibreincidencia & Chr(34) & "," & CStr(codEmpleado_Autor) & ")"
            ' codigoIncidencia is concatenated without quotes, so it must be numeric text. Double
            ' quotes in condicion and cadenaValores become single quotes so they fit inside the
            ' double-quoted literals. The timestamp joins the culture's short date and short time.
            Dim res As Integer = GrabacionBD(GrabacionLOG_Incidencia)
        Else
            ' Only the first three names separated by ", " are used. For example, "Precio, Stock"
            ' gives Campo1 Precio, Campo2 Stock and an empty Campo3.
            Campo1 = Split(DetalleModificacion, ", ")(0)
            If UBound(Split(DetalleModificacion, ", ")) >= 1 Then Campo2 = Split(DetalleModificacion, ", ")(1)
            If UBound(Split(DetalleModificacion, ", ")) >= 2 Then Campo3 = Split(DetalleModificacion, ", ")(2)
            ' ObtenerIncidencia fills the six ByRef Dato variables and returns True only when some
            ' field changed.
            If ObtenerIncidencia(Tabla, condicion, cadenaValores, _
                Campo1, DatoAnterior1, DatoNuevo1, _
                Campo2, DatoAnterior2, DatoNuevo2, _
                Campo3, DatoAnterior3, DatoNuevo3) Then

                ' Unlike the log table above, Incidencia stores the date and the time in separate
                ' columns.
                GrabacionLOG_Incidencia = "INSERT INTO Incidencia (fechaMsg, horaMsg, codigoIncidencia, tablaIncidencia, condIncidencia, dato1_nombre, dato1_anterior, dato1_nuevo, dato2_nombre, dato2_anterior, dato2_nuevo, dato3_nombre, dato3_anterior, dato3_nuevo, TextoLibre, codEmpleado) " & _
                                "VALUES(" & Chr(34) & Date.Now.ToShortDateString & Chr(34) & "," & Chr(34) & Date.Now.ToShortTimeString & Chr(34) & ", " & codigoIncidencia & "," & Chr(34) & Tabla & Chr(34) & "," & Chr(34) & Replace(condicion, Chr(34), "'") & Chr(34) & "," & Chr(34) & Campo1 & Chr(34) & "," & Chr(34) & DatoAnterior1 & Chr(34) & "," & Chr(34) & DatoNuevo1 & Chr(34) & "," & Chr(34) & Campo2 & Chr(34) & "," & Chr(34) & DatoAnterior2 & Chr(34) & "," & Chr(34) & DatoNuevo2 & Chr(34) & "," & Chr(34) & Campo3 & Chr(34) & "," & Chr(34) & DatoAnterior3 & Chr(34) & "," & Chr(34) & DatoNuevo3 & Chr(34) & "," & Chr(34) & textolibreincidencia & Chr(34) & "," & CStr(codEmpleado_Autor) & ")"
                Dim res As Integer = GrabacionBD(GrabacionLOG_Incidencia)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records a single before/after pair in LOG_INCIDENCIAS_MODIFICACION. It links the pair to the
    ''' PK that GetNextId computes for the same code and condition, written as a quoted value.
    ''' </summary>
    Public Sub GuardarIncidenciaModificacionEliminacion(ByVal Tabla As String, ByVal condicion As String, ByVal dato1_anterior As String, ByVal dato1_nuevo As String, ByVal codigoIncidencia As String, ByVal codEmpleado_Autor As Long, Optional ByVal textolibreincidencia As String = "")
        Dim GrabacionLOG_Incidencia As String = ""
        Dim DatoAnterior1 As String = ""
        Dim DatoNuevo1 As String = ""
        Dim DatoAnterior2 As String = ""
        Dim DatoNuevo2 As String = ""
        Dim DatoAnterior3 As String = ""
        Dim DatoNuevo3 As String = ""
        Dim Campo1 As String = ""
        Dim Campo2 As String = ""
        Dim Campo3 As String = ""
        GrabacionLOG_Incidencia = ""
        ' For example, if LOG_INCIDENCIAS holds PK_INCIDENCIA 41 for this code and condition, 42
        ' is stored. With no matching row, 1 is stored.
        Dim pkIncidenciaAsociada As Long = GetNextId(codigoIncidencia, condicion)

        GrabacionLOG_Incidencia = "INSERT INTO LOG_INCIDENCIAS_MODIFICACION (FechaHoraModificacion, CodigoIncidencia, NombreTabla, Condicion, PK_INCIDENCIA, DatoModificacion_anterior, DatoModificacion_nuevo, textolibreincidencia, CodEmpleadoAutor) " & _
                        "VALUES(" & Chr(34) & Date.Now.ToShortDateString & " " & Date.Now.ToShortTimeString & Chr(34) & ", " & codigoIncidencia & "," & Chr(34) & Tabla & Chr(34) & "," & Chr(34) & Replace(condicion, Chr(34), "'") & Chr(34) & "," & Chr(34) & CStr(pkIncidenciaAsociada) & Chr(34) & "," & Chr(34) & dato1_anterior & Chr(34) & "," & Chr(34) & dato1_nuevo & Chr(34) & "," & Chr(34) & textolibreincidencia & Chr(34) & "," & CStr(codEmpleado_Autor) & ")"
        Dim res As Integer = GrabacionBD(GrabacionLOG_Incidencia)
    End Sub

    ''' <summary>
    ''' Only the first row returned is read. The query has no ORDER BY, so when several rows match,
    ''' the database decides which PK is used.
    ''' </summary>
    Friend Function GetNextId(ByVal codigoIncidencia As String, ByVal condicion As String) As Long
        'Devuelve el PK siguiente al de la incidencia asociada con la condición
        Dim resultado As Long = 1
        Dim where As String = " WHERE "
        ' Embedded double quotes in the condition are doubled, which keeps them literal inside the
        ' double-quoted Jet string.
        Dim sql As String = "SELECT PK_INCIDENCIA FROM LOG_INCIDENCIAS WHERE CodigoIncidencia=" & codigoIncidencia & " AND Condicion=" & Chr(34) & Replace(condicion, Chr(34), Chr(34) & Chr(34)) & Chr(34)
        Dim dr As DataTableReader = ConsultaBD_DataTableReader(sql)
        ' If ConsultaBD_DataTableReader returned Nothing, this Read call raises an exception.
        If (dr.Read) Then
            If Not (IsDBNull(dr("PK_INCIDENCIA"))) Then
                ' Option Strict Off allows the late-bound Object + 1 here.
                resultado = dr("PK_INCIDENCIA") + 1
            End If
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Reads up to three fields from the first row matching condicion. Each field is compared,
    ''' uppercased and trimmed, with its new value from cadenaValores. Where they differ, the old
    ''' and new values are set and True is returned. With no matching row, it returns False and all
    ''' outputs stay empty.
    ''' </summary>
    Private Function ObtenerIncidencia(ByVal Tabla As String, ByVal condicion As String, ByVal cadenaValores As String, _
    ByVal Campo1 As String, ByRef DatoAnterior1 As String, ByRef DatoNuevo1 As String, _
    ByVal Campo2 As String, ByRef DatoAnterior2 As String, ByRef DatoNuevo2 As String, _
    ByVal Campo3 As String, ByRef DatoAnterior3 As String, ByRef DatoNuevo3 As String _
    ) As Boolean
        Dim resultado As Boolean = False
        Dim sql As String = "SELECT " & Campo1
        If Campo2 <> "" Then
            sql = sql & ", " & Campo2
        End If
        If Campo3 <> "" Then
            sql = sql & ", " & Campo3
        End If
        sql = sql & " FROM " & Tabla & " WHERE " & condicion
        Dim valoractual As String
        Dim dr As DataTableReader = ConsultaBD_DataTableReader(sql)
        If (dr.Read) Then
            ' buscarCadenaSQL returns the new value uppercased, trimmed and without surrounding
            ' double quotes.
            valoractual = buscarCadenaSQL(cadenaValores, Campo1)
            ' Str accepts only numeric values and always uses a period decimal point. It yields "
            ' 2.5" for 2.5, which Trim reduces to "2.5". A text value such as "abc" makes Str
            ' raise, execution resumes, and the Err.Number block below repeats the comparison as
            ' plain text.
            On Error Resume Next
            Err.Clear()

            If (Trim(UCase(Str(dr(0))))) = (Trim(valoractual)) Then

            Else
                DatoAnterior1 = UCase(Str(dr(0)))
                DatoNuevo1 = valoractual
                resultado = True

            End If
            If Err.Number <> 0 Then

                If (Trim(UCase(dr(0)))) = (Trim(valoractual)) Then

                Else
                    DatoAnterior1 = UCase(dr(0))
                    DatoNuevo1 = valoractual
                    resultado = True

                End If

            End If

            ' Normal exception handling is restored before the next field, so errors elsewhere are
            ' not silently skipped.
            On Error GoTo 0
            ' The second and third fields follow the same two-step comparison, using columns 1 and
            ' 2 of the result.
            If (Campo2 <> "") Then

                valoractual = buscarCadenaSQL(cadenaValores, Campo2)

                On Error Resume Next
                Err.Clear()
                If (Trim(UCase(Str(dr(1))))) = (Trim(valoractual)) Then

                Else
                    DatoAnterior2 = UCase(Str(dr(1)))
                    DatoNuevo2 = valoractual
                    resultado = True
                End If

                If Err.Number <> 0 Then
                    If (Trim(UCase(dr(1)))) = (Trim(valoractual)) Then

                    Else
                        DatoAnterior2 = UCase(dr(1))
                        DatoNuevo2 = valoractual
                        resultado = True
                    End If
                End If
                On Error GoTo 0
            End If

            If (Campo3 <> "") Then
                valoractual = buscarCadenaSQL(cadenaValores, Campo3)
                On Error Resume Next
                Err.Clear()

                If (Trim(UCase(Str(dr(2))))) = (Trim(valoractual)) Then

                Else
                    DatoAnterior3 = UCase(Str(dr(2)))
                    DatoNuevo3 = valoractual
                    resultado = True
                End If

                If Err.Number <> 0 Then
                    If (Trim(UCase(dr(2)))) = (Trim(buscarCadenaSQL(cadenaValores, Campo3))) Then

                    Else
                        DatoAnterior3 = UCase(dr(2))
                        DatoNuevo3 = valoractual
                        resultado = True

                    End If

                End If
                On Error GoTo 0
            End If

        End If
        ' Old values go into double-quoted literals in the Incidencia INSERT, so their double
        ' quotes are turned into single quotes.
        dr.Close()
        DatoAnterior1 = Replace(DatoAnterior1, Chr(34), "'")
        DatoAnterior2 = Replace(DatoAnterior2, Chr(34), "'")
        DatoAnterior3 = Replace(DatoAnterior3, Chr(34), "'")

        Return resultado
    End Function

    ''' <summary>
    ''' cadenaSql has the SET-list form, for example Precio=2.5, Nombre="abc". It is split on
    ''' commas, and the piece whose trimmed, uppercased name equals UCase(campo) supplies the value.
    ''' For example, campo "precio" yields "2.5". When nothing matches, it returns "".
    ''' </summary>
    Private Function buscarCadenaSQL(ByVal cadenaSql As String, ByVal campo As String) As String
        Dim separado() As String = Split(cadenaSql, ",")
        Dim i As Integer
        Dim Encontrado As Boolean = False
        Dim valorCampo As String = ""
        i = 0
        If UBound(separado) > 0 Then
            Do While i < UBound(separado) And Not Encontrado
                If (Trim(UCase(Split(separado(i), "=")(0))) = UCase(campo)) Then
                    valorCampo = UCase(Split(separado(i), "=")(1))
                    valorCampo = Trim(valorCampo)
                    If Left(valorCampo, 1) = Chr(34) Then
                        valorCampo = Mid(valorCampo, 2)
                    End If
                    If Right(valorCampo, 1) = Chr(34) Then
                        valorCampo = Mid(valorCampo, 1, Len(valorCampo) - 1)
                    End If
                    Encontrado = True
                Else
                    i = i + 1
                End If
            Loop
        Else
            ' With no comma, the text is a single piece, and only that piece is checked.
            If (Trim(UCase(Split(separado(i), "=")(0))) = UCase(campo)) Then
                valorCampo = UCase(Split(separado(i), "=")(1))
                valorCampo = Trim(valorCampo)
                If Left(valorCampo, 1) = Chr(34) Then
                    valorCampo = Mid(valorCampo, 2)
                End If
                If Right(valorCampo, 1) = Chr(34) Then
                    valorCampo = Mid(valorCampo, 1, Len(valorCampo) - 1)
                End If

            End If
        End If

        Return valorCampo
    End Function

    ''' <summary>
    ''' Removes CRLFs so each statement takes one line, and appends it to a file in the directory
    ''' returned by ObtenerRutaAplicacion. The tipo value INCIDENCIAS selects LOG_INCIDENCIAS.txt,
    ''' and any other value selects LOG_TABLAS_CAMBIOS.txt.
    ''' </summary>
    Private Sub EscribirLog(ByVal texto As String, ByVal tipo As String)
        ' ESCRIBIR FICHERO DE LOG
        texto = Replace(texto, vbCrLf, "")
        Dim ruta As String = ObtenerRutaAplicacion(False)
        Dim rutaLog As String = ruta
        Dim numFichero As Integer = FreeFile()
        Dim ficheroLog As String
        If tipo = "INCIDENCIAS" Then
            ficheroLog = rutaLog & "\LOG_INCIDENCIAS.txt"
        Else
            ficheroLog = rutaLog & "\LOG_TABLAS_CAMBIOS.txt"
        End If
        ' The True argument opens the file for appending and creates it if it does not exist.
        Dim escritor As System.IO.StreamWriter = New System.IO.StreamWriter(ficheroLog, True)
        escritor.WriteLine(texto)
        escritor.Close()
    End Sub

    ''' <summary>
    ''' Takes the file name from DataSource up to its first period and uppercases it. For example,
    ''' Datos\Programa\Core.mdb gives CORE. Connection strings that pass the constructor's Jet/ACE
    ''' test use the connection's Database value instead.
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim BBDD As String = ""
        BBDD = Split(Path.GetFileName(_conexion.DataSource), ".")(0)
        If LCase(_conexion.ConnectionString).Contains("provider=microsoft.ace.oledb.12.0;data source=") Or LCase(_conexion.ConnectionString).Contains("provider=microsoft.jet.oledb.4.0;data source=") Then
            BBDD = _conexion.Database
        End If
        Return UCase(BBDD)
    End Function

    ''' <summary>
    ''' GetCallingAssembly returns the assembly of the method that called this one. Here that is
    ''' EscribirLog, so the result is the folder of the assembly containing this class. A trailing
    ''' backslash is added only when conBarra is True.
    ''' </summary>
    Private Function ObtenerRutaAplicacion(Optional ByVal conBarra As Boolean = False) As String
        Dim ruta As String = Path.GetDirectoryName(System.Reflection.Assembly.GetCallingAssembly().Location)
        If conBarra Then ruta &= "\"
        Return ruta
    End Function

End Class
