Option Strict Off

Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Wraps one open OleDbConnection and turns pipe-delimited "campo=valor" strings into INSERT,
''' UPDATE and DELETE text. Each statement runs through GrabacionBD, and when asked, a successful
''' statement is also appended to a text file by MigraOperacion.
''' </summary>
Public Class ConexionBD
    'Propiedades
    Public Property _conexion() As OleDbConnection
    Private _separadorDecimal As String
    Private _esAccess As Boolean = False
    'Constructor
    Public Sub New(ByVal Conexion As OleDbConnection)

        _conexion = Conexion
        ' Captured once from the current thread culture. The genera_ methods use it to rewrite
        ' Double values into dot-decimal text, so a culture change after construction is not seen.
        _separadorDecimal = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' LCase makes the provider match case-insensitive. Only the two provider names listed turn
        ' on the token rewriting in the query methods and the unprefixed UPDATE form in
        ' Update_BD_Local.
        If LCase(Conexion.ConnectionString).Contains("microsoft.ace.oledb.12.0") Or LCase(Conexion.ConnectionString).Contains("microsoft.jet.oledb.4.0") = True Then
            _esAccess = True
        End If
    End Sub
    'Métodos Públicos
    Public Shared Function AbrirConexion() As ConexionBD
        Dim BasesAccess As Boolean = False
        Dim tipostr As String = ""
        Dim valor As String
        Dim conn As String
        Dim _conexion As OleDbConnection
        Dim iSalir As Long
        ' InputBox returns an empty string when the user cancels, which ends in the Nothing result
        ' further down.
        Dim inputBoxResult As String = InputBox("Introduzca:" & vbCrLf & _
                               "AccessDev para Access (DESARROLLO)" & vbCrLf & _
                               "AccessProd para Access (PRODUCCION)" & vbCrLf & _
                               "Avalon para Avalon" & vbCrLf & _
                               "BaseTalvazo para Talvazo", _
                               "Tipo Conexión (1/3)", _
                               "", -1, -1)

        conn = ""
        iSalir = -1

        ' Only the trimmed text is matched against the cases. The Case Else branch uses the raw
        ' text instead, so surrounding spaces stay in the file name.
        valor = Trim(inputBoxResult)
        Select Case valor
            Case "1"
                tipostr = "Base Access"
                ' This is the only case that sets BasesAccess, which switches the file to .mdb
                ' with the Jet provider. For example, "1" opens "Base Access.mdb", while
                ' "AccessProd" opens "Base Access.accdb".
                BasesAccess = True
            Case "AccessProd"
                tipostr = "Base Access"
            Case "fechaService"
                tipostr = "Base Avalon"
            Case "BaseTalvazo"
                tipostr = "Base Access"
            Case "SIO"
                tipostr = "SIO-Access"
            Case "BaseGestio"
                tipostr = "Base Gestio"
            Case "Opcion07"
                tipostr = "Base Opcion07"
            Case "Opcion08"
                tipostr = "Base Opcion08"
            Case "Opcion09"
                tipostr = "Base Opcion09"
            Case "Opcion10"
                tipostr = "Base Opcion10"
            Case "Opcion11"
                tipostr = "Base Opcion11"
            Case "Opcion12"
                tipostr = "Base Opcion12"
            Case "Opcion13"
                tipostr = "Base Opcion13"
            Case "Opcion14"
                tipostr = "Base Opcion14"
            Case "Opcion15"
                tipostr = "Base Opcion15"
            Case Else
                ' Any unlisted text is taken as the file base name itself. For example, typing
                ' "Gastos" targets "Gastos.accdb".
                tipostr = inputBoxResult
        End Select
        ' An empty name means the dialog was cancelled or left blank, and no connection is
        ' attempted.
        If tipostr.Length > 0 Then
            ' This Data Source is relative. Unlike AbrirConexionXTipoPrograma, it is not built
            ' from Application.StartupPath.
            conn = "provider=Microsoft.Ace.OleDb.12.0;" & "Data Source=.\datos\" & tipostr & ".accdb" & ";"
            If BasesAccess Then
                conn = "provider=Microsoft.Jet.OleDb.4.0;" & "Data Source=.\datos\" & tipostr & ".mdb" & ";"
            End If

            _conexion = New OleDbConnection(conn)
            ' Any exception from Open turns into a Nothing result. No error text reaches the
            ' caller.
            Try
                _conexion.Open()
                Return New ConexionBD(_conexion)
            Catch ex As Exception
                Return Nothing
            End Try
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens "&lt;StartupPath&gt;\datos\&lt;tipoPrograma&gt;.accdb", always with the ACE provider.
    ''' tipoPrograma must not be Nothing, because its Length is read directly.
    ''' </summary>
    Public Shared Function AbrirConexionXTipoPrograma(ByVal tipoPrograma As String) As ConexionBD
        Dim conn As String = ""
        Dim _conexion As OleDbConnection
        Dim iSalir As Long
        iSalir = -1
        If tipoPrograma.Length > 0 Then
            ' For example, "Gastos" with StartupPath "C:\app" gives a Data Source of
            ' "C:\app\datos\Gastos.accdb".
            conn = "provider=Microsoft.Ace.OleDb.12.0;" & "Data Source=" & Application.StartupPath & "\datos\" & tipoPrograma & ".accdb" & ";"
            _conexion = New OleDbConnection(conn)
            Try
                _conexion.Open()
                Return New ConexionBD(_conexion)
            Catch ex As Exception
                Return Nothing
            End Try
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a live OleDbDataReader that the caller must close, or Nothing when the command fails
    ''' for any reason. Errors are not reported otherwise.
    ''' </summary>
    Public Function ConsultaBD(ByVal consulta As String) As OleDbDataReader
        Dim dr As OleDbDataReader = Nothing
        'Adaptamos la consulta de Avalon al formato Access
        If _esAccess Then
            ' This is the first of four literal rewrites applied only on Access connections. The
            ' same four steps are copied into ConsultaBD_DataTableReader, ConsultaBD_DataTable and
            ' GrabacionBD, so any change must be made in all four. This step replaces the token
            ' "#dia/mes/ano#" with a single apostrophe.
            consulta = consulta.Replace("#dia/mes/ano#", "'")
            ' Wraps the token in an IIf: "x&calculado&y" becomes "x&IIf(&calculado&, 1, 0)&y".
            ' String.Replace does not rescan its own output, so the token inside the replacement
            ' is not expanded again.
            consulta = consulta.Replace("&calculado&", "&IIf(" & "&calculado&" & ", 1, 0" & ")&")
            ' The pattern escapes the parentheses and the asterisk, and it matches
            ' case-insensitively. Every occurrence of that exact token becomes "%99".
            consulta = System.Text.RegularExpressions.Regex.Replace(consulta, "&rand'\(1\)\*prima#", "%99", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' Strips the leading "#" and trailing "&" around fechaService, in any letter case.
            consulta = System.Text.RegularExpressions.Regex.Replace(consulta, "#fechaService&", "fechaService", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        End If
        ' The command is created before the Try so the Dispose check below always has an object,
        ' even when the real command fails to build.
        Dim cmd As New OleDbCommand
        Try
            cmd = New OleDbCommand(consulta, _conexion)
            ' Both catch blocks leave dr as Nothing. That is the only failure signal callers get.
            dr = cmd.ExecuteReader()
        Catch Excp As OleDbException

        Catch ex As Exception

        End Try
        If Not cmd Is Nothing Then
            cmd.Dispose()
        End If
        Return dr
    End Function

    ''' <summary>
    ''' Fills a DataTable and hands back a DataTableReader over it. The reader is disconnected, so
    ''' nothing stays open on the connection once this returns.
    ''' </summary>
    Public Function ConsultaBD_DataTableReader(ByVal consulta As String) As DataTableReader
        Dim dr As DataTableReader = Nothing
        If _esAccess Then
            consulta = consulta.Replace("#dia/mes/ano#", "'")
            consulta = consulta.Replace("&calculado&", "&IIf(" & "&calculado&" & ", 1, 0" & ")&")
            consulta = System.Text.RegularExpressions.Regex.Replace(consulta, "&rand'\(1\)\*prima#", "%99", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            consulta = System.Text.RegularExpressions.Regex.Replace(consulta, "#fechaService&", "fechaService", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        End If
        Try
            Dim dataadapter As OleDb.OleDbDataAdapter
            ' The adapter opens and closes the connection itself if it is closed, and leaves it
            ' open if it was already open.
            dataadapter = New OleDb.OleDbDataAdapter(consulta, _conexion)
            Dim dt As New DataTable
            Dim dtvalor As Integer
            dtvalor = dataadapter.Fill(dt)
            dr = dt.CreateDataReader
        Catch Excep As OleDb.OleDbException
            ' Only OleDbExceptions on Access connections show a message box with the final SQL and
            ' the error. Every other failure returns Nothing silently.
            If _esAccess Then
                Dim respuesta As MsgBoxResult = MsgBox("ERROR:" & consulta & vbCrLf & Excep.ToString & vbCrLf & Excep.ErrorCode, MsgBoxStyle.Information, "ConsultaBD_DataTableReader")
            End If
        Catch Excep As Exception
        End Try
        Return dr
    End Function

    ''' <summary>
    ''' Returns the filled table. Nothing comes back only if the failure happens before dt is
    ''' assigned. A Fill error returns an empty or partly filled table, so callers cannot tell it
    ''' apart from a query that matched no rows.
    ''' </summary>
    Public Function ConsultaBD_DataTable(ByVal consulta As String) As DataTable
        Dim dt As DataTable = Nothing
        If _esAccess Then
            consulta = consulta.Replace("#dia/mes/ano#", "'")
            consulta = consulta.Replace("&calculado&", "&IIf(" & "&calculado&" & ", 1, 0" & ")&")
            consulta = System.Text.RegularExpressions.Regex.Replace(consulta, "&rand'\(1\)\*prima#", "%99", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            consulta = System.Text.RegularExpressions.Regex.Replace(consulta, "#fechaService&", "fechaService", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        End If
        Try
            Dim dataadapter As OleDb.OleDbDataAdapter
            dataadapter = New OleDb.OleDbDataAdapter(consulta, _conexion)
            dt = New DataTable
            Dim dtvalor As Integer
            dtvalor = dataadapter.Fill(dt)
        Catch Excep As OleDb.OleDbException

        Catch Excep As Exception

        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Executes a non-query and returns the affected row count. It returns 0 if nothing matched and
    ''' -1 on any exception. Insert, Update and Delete treat any value of 0 or more as success.
    ''' </summary>
    Public Function GrabacionBD(ByVal consulta As String) As Integer
        Dim filas_afectadas As Integer = 0
        If _esAccess Then
            consulta = consulta.Replace("#dia/mes/ano#", "'")
            consulta = consulta.Replace("&calculado&", "&IIf(" & "&calculado&" & ", 1, 0" & ")&")
            consulta = System.Text.RegularExpressions.Regex.Replace(consulta, "&rand'\(1\)\*prima#", "%99", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            consulta = System.Text.RegularExpressions.Regex.Replace(consulta, "#fechaService&", "fechaService", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        End If
        Dim cmd As New OleDbCommand
        Try
            cmd = New OleDbCommand(consulta, _conexion)
            filas_afectadas = cmd.ExecuteNonQuery()
        Catch Excp As OleDbException
            ' Both exception types map to -1, so callers cannot tell a provider error from any
            ' other failure.
            filas_afectadas = -1
        Catch ex As Exception
            filas_afectadas = -1
        End Try
        If Not cmd Is Nothing Then
            cmd.Dispose()
        End If
        Return filas_afectadas
    End Function


    ''' <summary>
    ''' Campos_Valores is expected as "campo=valor|campo=valor|". The loops stop one element before
    ''' the last, so the trailing "|" and its empty last piece are required. A non-empty tienda
    ''' becomes an extra "tienda" column. The first piece must contain "=".
    ''' </summary>
    Public Sub Insert_BD_Local(ByVal Tabla As String, ByVal Campos_Valores As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "")

        Dim iContador As Integer
        Dim cadena As String = "("
        Dim Campos() As String
        Dim i As Integer
        Dim NombreCampos() As String
        Dim ValoresCampos() As String
        'Separamos los campos, generando una tabla con los nombres y otra con los valores
        Campos = Split(Campos_Valores, "|")
        ' A piece without "=" belongs to the value before it, because that value contained "|". It
        ' is glued back onto the previous piece and its own slot is emptied. For example,
        ' "a=1|b=x|y|" splits into ["a=1","b=x","y",""] and becomes ["a=1","b=x|y","",""].
        For i = 0 To UBound(Campos) - 1
            If InStr(Campos(i), "=") = 0 Then
                Campos(i - 1) = Campos(i - 1) & "|" & Campos(i)
                Campos(i) = ""
            End If
        Next
        ' Finds the last non-empty piece so the column list is closed after it. In the example
        ' above, ultimo starts at 2, skips the emptied slot, and stops at 1.
        Dim ultimo As Integer = UBound(Campos) - 1
        While ultimo > 0 AndAlso Campos(ultimo) = ""
            ultimo = ultimo - 1
        End While
        ' The arrays keep the same indices as Campos. Slots for emptied pieces stay Nothing, and
        ' the genera_ methods skip them because Nothing = "" is True in VB.
        ReDim NombreCampos(UBound(Campos))
        ReDim ValoresCampos(UBound(Campos))
        For i = 0 To UBound(Campos) - 1
            If Not Campos(i) = "" Then
                NombreCampos(i) = Split(Campos(i), "=")(0)
                ' The value is everything after the first "=", so a value may itself contain "=".
                ' Any "|" restored by the rejoin turns into a space, so "b=x|y" yields the value
                ' "x y".
                ValoresCampos(i) = Replace(Mid(Campos(i), InStr(Campos(i), "=") + 1), "|", " ")
                ' Non-final names get ", ". The final name closes the list, adding ", tienda"
                ' first when a store code is given. For example, the result is "(a, b, tienda)".
                If i < ultimo Then
                    cadena = cadena & NombreCampos(i) & ", "
                Else
                    If tienda.Length > 0 Then
                        'Campo tienda
                        cadena = cadena & NombreCampos(i) & ", tienda)"
                    Else
                        cadena = cadena & NombreCampos(i) & ")"
                    End If
                End If
            End If
        Next
        'SEGUNDA PARTE DEL STRING SQL
        Dim consulta As String
        Dim consulta_sql_local As String
        ' Returns "(v1, v2)". It reads the whole table to learn column types and throws out of
        ' this method if a field name is not a column.
        consulta = genera_consulta_valores(Tabla, NombreCampos, ValoresCampos)
        If consulta.Length > 0 Then
            If tienda.Length > 0 Then
                'Campo tienda
                consulta = Mid(consulta, 1, Len(consulta) - 1)
                ' The step above removed the closing parenthesis. Here the store code is appended
                ' with its apostrophes doubled, and the list is closed again. For example, "(1,
                ' 2)" becomes "(1, 2, 'T1')".
                consulta = consulta & ", '" & Replace(tienda, "'", "''") & "')"
            End If
            ' For example, this produces "insert into Gasto (a, b, tienda) VALUES (1, 2, 'T1')".
            consulta_sql_local = "insert into " & Tabla & " " & cadena & " VALUES " & consulta
            iContador = GrabacionBD(consulta_sql_local)
            ' The statement is copied to the text file only when migration is requested and
            ' GrabacionBD did not return -1. An insert that affects 0 rows still counts.
            If Migracion And iContador >= 0 Then
                MigraOperacion(consulta_sql_local, tienda)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits Campos_Valores exactly as Insert_BD_Local does. It then builds either a plain UPDATE
    ''' on Access connections or an aliased "[Tabla] AS T" UPDATE with "T." prefixes otherwise. The
    ''' cadena built here is not part of the final statement.
    ''' </summary>
    Public Sub Update_BD_Local(ByVal Tabla As String, ByVal Campos_Valores As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "", Optional ByVal GeneraIncidencia As Boolean = False, Optional ByVal CodIncidencia As String = "", Optional ByVal DetalleModificacion As String = "", Optional ByVal textolibreincidencia As String = "", Optional ByVal codEmpleado_autor As Long = -1)

        Dim iContador As Integer
        Dim consulta As String
        Dim consulta_sql_local As String
        Dim cadena As String = "("
        Dim Campos() As String
        Dim i As Integer
        Dim NombreCampos() As String
        Dim ValoresCampos() As String
        'Separamos los campos, generando una tabla con los nombres y otra con los valores
        Campos = Split(Campos_Valores, "|")
        ' Uses the same rejoin rule for values containing "|" as Insert_BD_Local, with the same
        ' trailing-"|" expectation.
        For i = 0 To UBound(Campos) - 1
            If InStr(Campos(i), "=") = 0 Then
                Campos(i - 1) = Campos(i - 1) & "|" & Campos(i)
                Campos(i) = ""
            End If
        Next
        ReDim NombreCampos(UBound(Campos))
        ReDim ValoresCampos(UBound(Campos))
        For i = 0 To UBound(Campos) - 1
            If Not Campos(i) = "" Then
                NombreCampos(i) = Split(Campos(i), "=")(0)
                ValoresCampos(i) = Replace(Mid(Campos(i), InStr(Campos(i), "=") + 1), "|", " ")
                If i < UBound(Campos) - 1 Then
                    cadena = cadena & NombreCampos(i) & ", "
                Else
                    cadena = cadena & NombreCampos(i) & "='@"
                End If
            End If
        Next
        ' Access connections get "update Tabla set a=1, b=2 where cond". Other connections get
        ' every column and condition prefixed with the alias T.
        If _esAccess Then
            'Segunda parte 
            consulta = genera_consulta_actualizar(Tabla, NombreCampos, ValoresCampos)
            If tienda.Length > 0 Then
                'Campo tienda
                consulta = consulta & ",tienda='" & Replace(tienda, "'", "''") & "'"
            End If
            ' An empty condicion produces an UPDATE without WHERE, which changes every row.
            If condicion = "" Then
                consulta_sql_local = "update " & Tabla & " set " & consulta
            Else
                consulta_sql_local = "update " & Tabla & " set " & consulta & " where " & condicion
            End If
        Else
            'Segunda parte 
            consulta = genera_consulta_actualizar2(Tabla, NombreCampos, ValoresCampos)
            If tienda.Length > 0 Then
                'Campo tienda
                consulta = consulta & ",tienda='" & Replace(tienda, "'", "''") & "'"
            End If
            If condicion = "" Then
                ' The table name is bracketed and aliased as T, to match the "T." prefixes
                ' produced by genera_consulta_actualizar2.
                Dim Tabla2 As String = "[" & Tabla & "] AS T"
                consulta_sql_local = "update " & Tabla2 & " set " & consulta
            Else
                Dim Tabla2 As String = "[" & Tabla & "] AS T"
                consulta_sql_local = "update " & Tabla2 & " set " & consulta
                ' The presence test ignores case, but the Split below matches only a lowercase "
                ' and ". A condition joined with "AND" stays in one piece and gets a single "T."
                ' prefix.
                If LCase(condicion).Contains(" and ") Then
                    Dim separador As String() = New String() {" and "}
                    Dim subcadenas As String() = condicion.Split(separador, StringSplitOptions.None)
                    Dim condicion_insert As String = ""
                    ' Each piece gets " T." in front, and pieces are rejoined with " and ". For
                    ' example, "id=5 and tipo='A'" becomes " T.id=5 and  T.tipo='A'".
                    For i = 0 To subcadenas.Count - 1
                        If i = subcadenas.Count - 1 Then
                            condicion_insert = condicion_insert & " T." & subcadenas(i).ToString
                        Else
                            condicion_insert = condicion_insert & " T." & subcadenas(i).ToString & " and "
                        End If
                    Next
                    consulta_sql_local = consulta_sql_local & " where " & condicion_insert
                Else
                    consulta_sql_local = consulta_sql_local & " where T." & condicion
                End If

            End If
        End If

        ' The incidence is recorded before the UPDATE runs, so ValidaModificacionesIncidencia
        ' still reads the old row values. The SET list in consulta is passed as the new values. It
        ' is written whether or not the update then succeeds.
        If GeneraIncidencia Then
            GenerarIncidencia(Tabla, condicion, consulta, DetalleModificacion, CodIncidencia, codEmpleado_autor, textolibreincidencia)
        End If
        ' Only a result of -1 stops the migration copy below.
        iContador = GrabacionBD(consulta_sql_local)
        If Migracion And iContador >= 0 Then
            MigraOperacion(consulta_sql_local, tienda)
        End If
    End Sub

    ''' <summary>
    ''' An empty condicion produces "delete from Tabla", which removes every row. Migration follows
    ''' the same success rule as the insert and update methods.
    ''' </summary>
    Public Sub Delete_BD_Local(ByVal Tabla As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "")

        Dim iContador As Integer
        Dim consulta_sql_local As String
        If condicion = "" Then
            consulta_sql_local = "delete from " & Tabla
        Else
            consulta_sql_local = "delete from " & Tabla & " where " & condicion
        End If
        iContador = GrabacionBD(consulta_sql_local)
        If Migracion And iContador >= 0 Then
            MigraOperacion(consulta_sql_local, tienda)
        End If
    End Sub

#Region "Métodos Privados"
    ''' <summary>
    ''' Loads the whole table with SELECT * only to read each column's .NET type. It then renders
    ''' the values as a parenthesised list in array order. Only index 0 up to UBound-1 is read,
    ''' matching how the arrays were sized from Campos.
    ''' </summary>
    Private Function genera_consulta_valores(ByVal Tabla As String, ByVal NombreCamposNV() As String, ByVal ValoresCampos() As String) As String

        Dim i As Integer
        Dim resultado As String = ""
        Dim cadena As String = ""
        Dim DT As New DataSet
        Dim da As OleDb.OleDbDataAdapter
        ' Every call runs this query on the live connection, so its cost grows with the table's
        ' row count.
        da = New OleDb.OleDbDataAdapter("SELECT * FROM " & Tabla, _conexion)
        DT.Reset()
        da.Fill(DT, "tbl_datos")
        For i = 0 To UBound(NombreCamposNV) - 1
            ' Also skips the Nothing slots left by the rejoin, because Nothing compares equal to
            ' "" in VB.
            If Not NombreCamposNV(i) = "" Then
                If Not ValoresCampos(i) Is Nothing Then
                    If ValoresCampos(i).Contains("'") Then
                        ValoresCampos(i) = ValoresCampos(i).Replace("'", "''")
                    End If
                End If
                ' Columns returns Nothing for an unknown name, so a misspelled field raises a
                ' NullReferenceException here. No Try catches it up to Insert_BD_Local.
                Dim TipoCampo As String = DT.Tables("tbl_datos").Columns(NombreCamposNV(i)).DataType.ToString
                Select Case TipoCampo
                    Case "System.String"
                        cadena = cadena & ValoresCampos(i) & ", "
                    Case "System.DateTime"
                        cadena = cadena & ValoresCampos(i) & ", " 'Para el formato access la fecha no hay que convertir la fecha a formato mm/dd/aaaa
                    Case "System.Boolean"
                        cadena = cadena & ValoresCampos(i) & ", " 'Para el formato access, no hay que modificar los campo logicos
                    Case "System.Int16"
                        cadena = cadena & ValoresCampos(i) & ", "
                    ' Normalises to a dot decimal with no grouping. With a "," separator,
                    ' "1.234,56" becomes "1234.56". Otherwise, "1,234.56" becomes "1234.56".
                    Case "System.Double"
                        Dim valorNumero As String = ValoresCampos(i)
                        If _separadorDecimal = "," Then
                            valorNumero = valorNumero.Replace(".", "")
                            valorNumero = valorNumero.Replace(",", ".")
                        Else
                            valorNumero = valorNumero.Replace(",", "")
                        End If
                        cadena = cadena & valorNumero & ", "
                    Case "System.Int32"
                        ' An empty Int32 value is written as 0, so "importe=" inserts 0 instead of
                        ' leaving the list short.
                        cadena = cadena & IIf(ValoresCampos(i).Length = 0, 0, ValoresCampos(i)) & ", "
                    Case "System.Char"
                        ' Char, Guid, Object and any unlisted type are wrapped in apostrophes.
                        ' String, DateTime, Boolean and Int16 values above are written exactly as
                        ' given.
                        cadena = cadena & "'" & ValoresCampos(i) & "', "
                    Case "System.Guid"
                        cadena = cadena & "'" & ValoresCampos(i) & "', "
                    Case "System.Object"
                        cadena = cadena & "'" & ValoresCampos(i) & "', "
                    Case Else
                        cadena = cadena & "'" & ValoresCampos(i) & "', "
                End Select
            End If
        Next
        ' Drops the trailing ", ". At least one field must have been rendered, because Mid with a
        ' negative length raises an error.
        cadena = Mid(cadena, 1, Len(cadena) - 2)
        cadena = "(" & cadena & ")"
        resultado = cadena
        Return resultado
    End Function

    ''' <summary>
    ''' Uses the same type rules as genera_consulta_valores but emits "name=value" pairs without
    ''' parentheses. For example, it returns "a=1, b='x'" for the Access UPDATE.
    ''' </summary>
    Private Function genera_consulta_actualizar(ByVal Tabla As String, ByVal NombreCamposNV() As String, ByVal ValoresCampos() As String) As String

        Dim i As Integer
        Dim resultado As String = ""
        Dim cadena As String = ""
        Dim DT As New DataSet
        Dim da As OleDb.OleDbDataAdapter
        Dim iContador As Integer
        da = New OleDb.OleDbDataAdapter("SELECT * FROM " & Tabla, _conexion)
        DT.Reset()
        iContador = da.Fill(DT, "tbl_datos")
        For i = 0 To UBound(NombreCamposNV) - 1
            If Not NombreCamposNV(i) = "" Then
                If Not ValoresCampos(i) Is Nothing Then
                    If ValoresCampos(i).Contains("'") Then
                        ValoresCampos(i) = ValoresCampos(i).Replace("'", "''")
                    End If
                End If
                Dim TipoCampo As String = DT.Tables("tbl_datos").Columns(NombreCamposNV(i)).DataType.ToString
                Select Case TipoCampo
                    Case "System.String"
                        cadena = cadena & NombreCamposNV(i) & "=" & ValoresCampos(i) & ", "
                    Case "System.DateTime"
                        cadena = cadena & NombreCamposNV(i) & "=" & ValoresCampos(i) & ", " 'Para el formato access la fecha no hay que convertir la fecha a formato mm/dd/aaaa
                    Case "System.Boolean"
                        cadena = cadena & NombreCamposNV(i) & "=" & ValoresCampos(i) & ", " 'Para el formato access, no hay que modificar los campo logicos
                    Case "System.Int16"
                        cadena = cadena & NombreCamposNV(i) & "=" & ValoresCampos(i) & ", "
                    Case "System.Double"
                        Dim valorNumero As String = ValoresCampos(i)
                        If _separadorDecimal = "," Then
                            valorNumero = valorNumero.Replace(".", "")
                            valorNumero = valorNumero.Replace(",", ".")
                        Else
                            valorNumero = valorNumero.Replace(",", "")
                        End If
                        cadena = cadena & NombreCamposNV(i) & "=" & valorNumero & ", "
                    Case "System.Int32"
                        cadena = cadena & NombreCamposNV(i) & "=" & IIf(ValoresCampos(i).Length = 0, 0, ValoresCampos(i)) & ", "
                    Case "System.Char"
                        cadena = cadena & NombreCamposNV(i) & "='" & ValoresCampos(i) & "', "
                    Case "System.Guid"
                        cadena = cadena & NombreCamposNV(i) & "='" & ValoresCampos(i) & "', "
                    Case "System.Object"
                        cadena = cadena & NombreCamposNV(i) & "='" & ValoresCampos(i) & "', "
                    Case Else
                        cadena = cadena & NombreCamposNV(i) & "='" & ValoresCampos(i) & "', "
                End Select
            End If
        Next
        ' Removes the final ", ". Like the insert version, this needs at least one field.
        cadena = Mid(cadena, 1, Len(cadena) - 2)
        resultado = cadena
        Return resultado
    End Function

    ''' <summary>
    ''' Builds the same pairs as genera_consulta_actualizar, but prefixes each name with "T." and
    ''' trims names and values. For example, it returns "T.a=1, T.b='x'" for the aliased UPDATE.
    ''' </summary>
    Private Function genera_consulta_actualizar2(ByVal Tabla As String, ByVal NombreCamposNV() As String, ByVal ValoresCampos() As String) As String
        Dim tabla2 As String = "T"
        Dim i As Integer
        Dim resultado As String = ""
        Dim cadena As String = ""
        Dim DT As New DataSet
        Dim da As OleDb.OleDbDataAdapter
        Dim iContador As Integer
        da = New OleDb.OleDbDataAdapter("SELECT * FROM " & Tabla, _conexion)
        DT.Reset()
        iContador = da.Fill(DT, "tbl_datos")
        For i = 0 To UBound(NombreCamposNV) - 1
            If Not NombreCamposNV(i) = "" Then
                If Not ValoresCampos(i) Is Nothing Then
                    If ValoresCampos(i).Contains("'") Then
                        ValoresCampos(i) = ValoresCampos(i).Replace("'", "''")
                    End If
                End If
                ' The column lookup uses the trimmed name, so spaces around a field name in
                ' Campos_Valores do not break type detection here.
                Dim TipoCampo As String = DT.Tables("tbl_datos").Columns(Trim(NombreCamposNV(i))).DataType.ToString
                Select Case TipoCampo
                    Case "System.String"
                        cadena = cadena & tabla2 & "." & Trim(NombreCamposNV(i)) & "=" & Trim(ValoresCampos(i)) & ", "
                    Case "System.DateTime"
                        cadena = cadena & tabla2 & "." & Trim(NombreCamposNV(i)) & "=" & Trim(ValoresCampos(i)) & ", " 'Para el formato access la fecha no hay que convertir la fecha a formato mm/dd/aaaa
                    Case "System.Boolean"
                        cadena = cadena & tabla2 & "." & Trim(NombreCamposNV(i)) & "=" & Trim(ValoresCampos(i)) & ", " 'Para el formato access, no hay que modificar los campo logicos
                    Case "System.Int16"
                        cadena = cadena & tabla2 & "." & Trim(NombreCamposNV(i)) & "=" & Trim(ValoresCampos(i)) & ", "
                    Case "System.Double"
                        Dim valorNumero As String = Trim(ValoresCampos(i))
                        If _separadorDecimal = "," Then
                            valorNumero = valorNumero.Replace(".", "")
                            valorNumero = valorNumero.Replace(",", ".")
                        Else
                            valorNumero = valorNumero.Replace(",", "")
                        End If
                        cadena = cadena & tabla2 & "." & Trim(NombreCamposNV(i)) & "=" & valorNumero & ", "
                    Case "System.Int32"
                        cadena = cadena & tabla2 & "." & Trim(NombreCamposNV(i)) & "=" & IIf(ValoresCampos(i).Length = 0, 0, Trim(ValoresCampos(i))) & ", "
                    Case "System.Char"
                        cadena = cadena & tabla2 & "." & Trim(NombreCamposNV(i)) & "='" & Trim(ValoresCampos(i)) & "', "
                    Case "System.Guid"
                        cadena = cadena & tabla2 & "." & Trim(NombreCamposNV(i)) & "='" & Trim(ValoresCampos(i)) & "', "
                    Case "System.Object"
                        cadena = cadena & tabla2 & "." & Trim(NombreCamposNV(i)) & "='" & Trim(ValoresCampos(i)) & "', "
                    Case Else
                        cadena = cadena & tabla2 & "." & Trim(NombreCamposNV(i)) & "='" & Trim(ValoresCampos(i)) & "', "
                End Select
            End If
        Next
        cadena = Mid(cadena, 1, Len(cadena) - 2)
        resultado = cadena
        Return resultado

    End Function

    ''' <summary>
    ''' Inserts a row into Incidencia. Without DetalleModificacion, it stores only the table,
    ''' condition, free text and author. With "c1|c2|c3", it stores old and new values for up to
    ''' three fields, and only when at least one of them changed.
    ''' </summary>
    Public Sub GenerarIncidencia(ByVal Tabla As String, ByVal condicion As String, ByVal cadenaValores As String, ByVal DetalleModificacion As String, ByVal codigoIncidencia As String, ByVal codEmpleado_Autor As Long, Optional ByVal textolibreincidencia As String = "")
        Dim consulta As String = ""
        Dim ValorAnterior1 As String = ""
        Dim ValorNuevo1 As String = ""
        Dim ValorAnterior2 As String = ""
        Dim ValorNuevo2 As String = ""
        Dim ValorAnterior3 As String = ""
        Dim ValorNuevo3 As String = ""
        Dim Campo1 As String = ""
        Dim Campo2 As String = ""
        Dim Campo3 As String = ""
        consulta = ""
        If DetalleModificacion = "" Then
            ' Date and time are stored as short-format text in the current culture.
            ' codigoIncidencia and codEmpleado_Autor are inserted without quotes, so they must be
            ' numeric text.
            consulta = "insert into Incidencia (fechaMsg,horaMsg,codigoIncidencia,tablaIncidencia,condIncidencia,TextoLibre,codEmpleado) values ('" & System.DateTime.Now.ToShortDateString & "','" & System.DateTime.Now.ToShortTimeString & "', " & codigoIncidencia & ", '" & Tabla & "','" & Replace(condicion, "'", "''") & "', '" & Replace(textolibreincidencia, "'", "''") & "', " & codEmpleado_Autor & ")"
            Dim dr As Integer = GrabacionBD(consulta)
        Else
            ' DetalleModificacion must contain at least two "|", because indexes 0 to 2 are read.
            ' For example, "importe|fecha|" gives Campo1 "importe", Campo2 "fecha" and an empty
            ' Campo3, which is then skipped.
            Campo1 = Split(DetalleModificacion, "|")(0)
            Campo2 = Split(DetalleModificacion, "|")(1)
            Campo3 = Split(DetalleModificacion, "|")(2)
            ' The ByRef outputs are filled only for fields whose stored value differs from the new
            ' one. When nothing differs, no incidence row is written.
            If ValidaModificacionesIncidencia(Tabla, condicion, cadenaValores, Campo1, ValorAnterior1, ValorNuevo1, Campo2, ValorAnterior2, ValorNuevo2, Campo3, ValorAnterior3, ValorNuevo3) Then
                consulta = "insert into Incidencia (fechaMsg,horaMsg,codigoIncidencia,tablaIncidencia,condIncidencia,dato1_nombre,dato1_anterior,dato1_nuevo,dato2_nombre,dato2_anterior,dato2_nuevo,dato3_nombre,dato3_anterior,dato3_nuevo,TextoLibre,codEmpleado) values ('" & System.DateTime.Now.ToShortDateString & "','" & System.DateTime.Now.ToShortTimeString & "', " & codigoIncidencia & ", '" & Tabla & "','" & Replace(condicion, "'", "''") & "','" & Campo1 & "','" & ValorAnterior1 & "','" & ValorNuevo1 & "','" & Campo2 & "','" & ValorAnterior2 & "','" & ValorNuevo2 & "','" & Campo3 & "','" & ValorAnterior3 & "','" & ValorNuevo3 & "','" & Replace(textolibreincidencia, "'", "''") & "', " & codEmpleado_Autor & ")"
                Dim dr As Integer = GrabacionBD(consulta)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the listed fields from the first row matching condicion. It compares each field,
    ''' uppercased and trimmed, with its new value taken from the SET list. Old values and new
    ''' values are returned by reference, and True means at least one field differs.
    ''' </summary>
    Private Function ValidaModificacionesIncidencia(ByVal Tabla As String, ByVal condicion As String, ByVal CamposValores As String, ByVal Campo1 As String, ByRef ValorAnterior1 As String, ByRef ValorNuevo1 As String, ByVal Campo2 As String, ByRef ValorAnterior2 As String, ByRef ValorNuevo2 As String, ByVal Campo3 As String, ByRef ValorAnterior3 As String, ByRef ValorNuevo3 As String) As Boolean
        Dim resultado As Boolean = False
        ' Campo1 is always selected, while Campo2 and Campo3 are added only when non-empty. This
        ' keeps dr(1) and dr(2) aligned with them.
        Dim Consul_PrimaryKey As String = "select " & Campo1
        If Campo2 <> "" Then
            Consul_PrimaryKey = Consul_PrimaryKey & ", " & Campo2
        End If
        If Campo3 <> "" Then
            Consul_PrimaryKey = Consul_PrimaryKey & ", " & Campo3
        End If
        Consul_PrimaryKey = Consul_PrimaryKey & " from " & Tabla & " where " & condicion
        Dim ValorCampo As String
        'Leemos el valor del campo PrimaryKey
        Dim dr As DataTableReader = ConsultaBD_DataTableReader(Consul_PrimaryKey)
        ' When no row matches or the query fails, every output stays empty and the result is
        ' False.
        If dr IsNot Nothing AndAlso dr.Read() Then
            ' obtenerValor_PorCampo returns the new value uppercased and without surrounding
            ' apostrophes, so the stored value is uppercased too before comparing.
            ValorCampo = obtenerValor_PorCampo(CamposValores, Campo1)
            'Obtenemos mediante el registro el valor del campo antes de modificarlo
            On Error Resume Next
            ' The numeric path compares with Str, which writes "." as decimal and a leading space
            ' for positives. Trim removes that space. For example, a stored 12.5 gives "12.5" and
            ' equals a new "12.5", so nothing is recorded.
            Err.Clear()
            If IsNumeric(dr(0)) AndAlso Trim(UCase(Str(dr(0)))) <> Trim(ValorCampo) Then
                ValorAnterior1 = UCase(Str(dr(0)))
                ValorNuevo1 = ValorCampo
                resultado = True
            End If
            ' The text comparison runs when the value is not numeric, or when the numeric attempt
            ' raised an error under Resume Next.
            If Err.Number <> 0 OrElse Not IsNumeric(dr(0)) Then
                If Trim(UCase(dr(0))) <> Trim(ValorCampo) Then
                    ValorAnterior1 = UCase(dr(0))
                    ValorNuevo1 = ValorCampo
                    resultado = True
                End If
            End If
            On Error GoTo 0
            ' Fields two and three repeat the same two-step comparison on their own reader
            ' columns.
            If Campo2 <> "" Then
                ValorCampo = obtenerValor_PorCampo(CamposValores, Campo2)
                On Error Resume Next
                Err.Clear()
                If IsNumeric(dr(1)) AndAlso Trim(UCase(Str(dr(1)))) <> Trim(ValorCampo) Then
                    ValorAnterior2 = UCase(Str(dr(1)))
                    ValorNuevo2 = ValorCampo
                    resultado = True
                End If
                If Err.Number <> 0 OrElse Not IsNumeric(dr(1)) Then
                    If Trim(UCase(dr(1))) <> Trim(ValorCampo) Then
                        ValorAnterior2 = UCase(dr(1))
                        ValorNuevo2 = ValorCampo
                        resultado = True
                    End If
                End If
                On Error GoTo 0
            End If
            If Campo3 <> "" Then
                ValorCampo = obtenerValor_PorCampo(CamposValores, Campo3)
                On Error Resume Next
                Err.Clear()
                If IsNumeric(dr(2)) AndAlso Trim(UCase(Str(dr(2)))) <> Trim(ValorCampo) Then
                    ValorAnterior3 = UCase(Str(dr(2)))
                    ValorNuevo3 = ValorCampo
                    resultado = True
                End If
                If Err.Number <> 0 OrElse Not IsNumeric(dr(2)) Then
                    If Trim(UCase(dr(2))) <> Trim(obtenerValor_PorCampo(CamposValores, Campo3)) Then
                        ValorAnterior3 = UCase(dr(2))
                        ValorNuevo3 = ValorCampo
                        resultado = True
                    End If
                End If
                On Error GoTo 0
            End If
        End If
        ' Apostrophes in the old values are doubled here because GenerarIncidencia places them
        ' inside quoted SQL literals.
        If dr IsNot Nothing Then dr.Close()
        ValorAnterior1 = Replace(ValorAnterior1, "'", "''")
        ValorAnterior2 = Replace(ValorAnterior2, "'", "''")
        ValorAnterior3 = Replace(ValorAnterior3, "'", "''")
        Return resultado
    End Function

    ''' <summary>
    ''' Splits a SET list such as "a=1, b='xy'" on commas and returns the uppercased, trimmed value
    ''' of the named field, with one leading and one trailing apostrophe removed. For example, "b"
    ''' gives "XY". It returns "" when the field is absent.
    ''' </summary>
    Private Function obtenerValor_PorCampo(ByVal CamposValores As String, ByVal NombreCampo As String) As String
        ' A value containing a comma is cut at that comma, and only the text between the first and
        ' second "=" of a piece is kept.
        Dim Campos As String() = Split(CamposValores, ",")
        Dim i As Integer
        Dim encontrado As Boolean = False
        Dim CampoValores As String = ""
        i = 0
        ' A list with a single piece skips the loop and checks just that piece.
        If UBound(Campos) > 0 Then
            While i <= UBound(Campos) And Not encontrado
                ' The left side is trimmed and uppercased, but NombreCampo is only uppercased. A
                ' name with spaces around it never matches.
                If Trim(UCase(Split(Campos(i), "=")(0))) = UCase(NombreCampo) Then
                    CampoValores = UCase(Split(Campos(i), "=")(1))
                    CampoValores = Trim(CampoValores)
                    If Left(CampoValores, 1) = "'" Then
                        CampoValores = Mid(CampoValores, 2)
                    End If
                    If Right(CampoValores, 1) = "'" Then
                        CampoValores = Mid(CampoValores, 1, Len(CampoValores) - 1)
                    End If
                    encontrado = True
                Else
                    i = i + 1
                End If
            End While
        Else
            If Trim(UCase(Split(Campos(i), "=")(0))) = UCase(NombreCampo) Then
                CampoValores = UCase(Split(Campos(i), "=")(1))
                CampoValores = Trim(CampoValores)
                If Left(CampoValores, 1) = "'" Then
                    CampoValores = Mid(CampoValores, 2)
                End If
                If Right(CampoValores, 1) = "'" Then
                    CampoValores = Mid(CampoValores, 1, Len(CampoValores) - 1)
                End If
            End If
        End If
        Return CampoValores
    End Function

    ''' <summary>
    ''' NoInlining keeps this method as its own stack frame. That matters because ObtenerRuta picks
    ''' its folder through Assembly.GetCallingAssembly.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Private Sub MigraOperacion(ByVal Consulta As String, ByVal Tienda As String)
        ' Removes every doubled apostrophe entirely before logging. For example, 'O''Brien' is
        ' written as 'OBrien', and an empty literal '' vanishes.
        Consulta = Replace(Consulta, "''", "")
        ' With False, the folder is the directory of the calling assembly, without a datos
        ' subfolder.
        Dim Ruta As String = ObtenerRuta(False)
        Ruta = Ruta
        Dim i As Integer = FreeFile()
        Dim miarchivo As String
        ' Statements for tienda "Central" go to ErroresSQL.txt, and all other store codes go to
        ' ErroresSQL_Tiendas.txt.
        If Tienda = "Central" Then
            miarchivo = Path.Combine(Ruta, "ErroresSQL" & ".txt")
        Else
            miarchivo = Path.Combine(Ruta, "ErroresSQL_Tiendas" & ".txt")
        End If
        ' StreamWriter with append set to True creates the file if missing and adds one statement
        ' per line.
        Dim archi As New StreamWriter(miarchivo, True)
        archi.WriteLine(Consulta)
        archi.Close()
    End Sub

    ''' <summary>
    ''' Returns the uppercased base name of the data source, which is the text before the first dot.
    ''' For example, "Base Access.accdb" gives "BASE ACCESS". On the two Access providers, the
    ''' connection's Database value is used instead.
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim resultado As String = ""
        resultado = Split(Path.GetFileName(_conexion.DataSource), ".")(0)
        If LCase(_conexion.ConnectionString).Contains("microsoft.ace.oledb.12.0") Or LCase(_conexion.ConnectionString).Contains("microsoft.jet.oledb.4.0") = True Then
            resultado = _conexion.Database
        End If
        Return UCase(resultado)
    End Function

    ''' <summary>
    ''' Returns the folder of the assembly that called this method. esServicio adds "\datos\" to it.
    ''' </summary>
    Private Function ObtenerRuta(Optional ByVal esServicio As Boolean = False) As String
        Dim Resultado As String = Path.GetDirectoryName(System.Reflection.Assembly.GetCallingAssembly.Location)
        If esServicio Then
            Resultado = Resultado & "\datos\"
        End If
        Return Resultado
    End Function
#End Region
End Class
