' Module-level helpers for the point-of-sale screens. They run queries through a shared ConexionBD
' and turn the results into employee touch panels, yes/no existence checks, terminal data,
' counters and the next document number. The public fields form shared state. They must be
' assigned before any method that reads them is called. ApuntarDocumento also writes
' _doctoApuntado so that later code can read the document number it reserved.
Imports Caja_TPV
Imports Utilidades

Namespace Global.A
Partial Module Modulo

    ''' <summary>
    ''' Shared connection used by every method here except ObtenerPanelesEmpleados and
    ''' DevolverContadorCaja, which take their own connection parameter that shadows this field.
    ''' </summary>
    Public _conexion As ConexionBD
    ''' <summary>
    ''' Read by ObtenerPanelesEmpleados to look up each employee's shared commission, so it must be
    ''' set before that call.
    ''' </summary>
    Public Venta As Caja_TPV.Venta
    Public _terminal As String
    Public _modoCaja As String
    Public _idCaja As Long
    Public _baseDatos As String
    Public _colorFondoPanel As Color
    Public _colorFuentePanel As Color
    Public _idTerminal As Long
    ''' <summary>
    ''' Set only by ApuntarDocumento, to the prefix plus the formatted number it just reserved.
    ''' </summary>
    Public _doctoApuntado As String

    ''' <summary>
    ''' Builds one touch panel per employee row, keeping the query order, and returns them as an
    ''' untyped list. An empty result gives an empty list.
    ''' </summary>
    Public Function ObtenerPanelesEmpleados(_conexion As ConexionBD) As List(Of Object)
        Dim contador As Integer = 0
        Dim lista As New List(Of Object)
        Dim indiceColor As Integer

        Dim query As String = ""
        Dim dataReader As DataTableReader = _conexion.ConsultaBD_DataTableReader(query)

        Dim colorEmpleado As Color
        Dim empleado As DatosEmpleado
        Dim objPanel As PanelTactil.ObjetoPanel

        While dataReader.Read()
            ' A stored colour is used as an ARGB integer with alpha forced to 255. When no colour
            ' is stored, the colour cycles by row position: row 5 gives 5 Mod 4 = 1, which is
            ' Khaki. The counter counts every row, including rows that have their own colour.
            If dataReader("").ToString.Length > 0 Then
                colorEmpleado = Color.FromArgb(255, Color.FromArgb(CInt(dataReader(""))))
            Else
                indiceColor = contador Mod 4
                colorEmpleado = MiColor(indiceColor)
            End If

            ' The eighth argument is a database lookup done once per row, using the row's code
            ' converted with CLng. A non-numeric code throws here.
            empleado = New DatosEmpleado(dataReader("").ToString, dataReader("").ToString, dataReader("").ToString,
                                         dataReader("").ToString, dataReader("").ToString, dataReader("").ToString,
                                         dataReader("").ToString,
                                         Venta.obtenerComisionCompartidaXCodEmpleado(_conexion, CLng(dataReader(""))))

            objPanel = CrearObjetoPanel(empleado, "", CStr(IIf(IsDBNull(dataReader("")), "", dataReader(""))),
                                        _colorFondoPanel, _colorFuentePanel, colorEmpleado,
                                        CStr(dataReader("") & "" & Strings.Left(dataReader("").ToString, 1) & ""), True)
            lista.Add(objPanel)
            contador += 1
        End While

        dataReader.Close()
        Return lista
    End Function

    ''' <summary>
    ''' Maps 0 to 3 onto four fixed colours. Any other value returns the default Color, because
    ''' colorResultado is never assigned.
    ''' </summary>
    Public Function MiColor(numerocolor As Integer) As Color

        Dim colorResultado As Color

        If numerocolor = 0 Then
            colorResultado = Color.Aquamarine

        ElseIf numerocolor = 1 Then
            colorResultado = Color.Khaki

        ElseIf numerocolor = 2 Then
            colorResultado = Color.Coral

        ElseIf numerocolor = 3 Then
            colorResultado = Color.Beige

        End If
        Return colorResultado
    End Function

    ''' <summary>
    ''' Only type 1 is looked up. Any other type, or a query with no row, yields False.
    ''' Boolean.Parse throws if the stored text is not "True" or "False".
    ''' </summary>
    Public Function ComprobarOpcion(tipo As Integer) As Boolean
        Dim resultado As Boolean = False

        If tipo = 1 Then
            Dim query As String = ""
            Dim dataReader As DataTableReader = _conexion.ConsultaBD_DataTableReader(query)
            If dataReader.Read() Then resultado = Boolean.Parse(CStr(dataReader("")))
            dataReader.Close()
        End If

        Return resultado
    End Function

    Public Function ExisteRegistroHoy(id As Long) As Boolean
        Dim resultado As Boolean = False
        Dim formatoFecha As String = ""

        ' Which date format goes into the query depends on what the connection string contains,
        ' compared in lower case.
        If LCase(_conexion._conexion.ConnectionString).Contains("") Or LCase(_conexion._conexion.ConnectionString).Contains("") Then
            formatoFecha = ""
        End If

        Dim query As String = "" & Format(Now, formatoFecha) & "" & CStr(id) & ""
        Dim dataReader As DataTableReader = _conexion.ConsultaBD_DataTableReader(query)
        If dataReader.Read() Then resultado = True
        dataReader.Close()

        Return resultado
    End Function

    Public Function ExisteRegistro(id As Long) As Boolean
        Dim resultado As Boolean = False
        Dim query As String = "" & CStr(id)
        Dim dataReader As DataTableReader = _conexion.ConsultaBD_DataTableReader(query)
        If dataReader.Read() Then resultado = True
        dataReader.Close()

        Return resultado
    End Function

    Public Function ExisteRegistroSegunModo(id As Long) As Boolean
        Dim resultado As Boolean = False

        ' The lookup runs only in one cash mode. In every other mode the result is False without a
        ' query.
        If _modoCaja = "" Then
            Dim query As String = "" & CStr(id)
            Dim dataReader As DataTableReader = _conexion.ConsultaBD_DataTableReader(query)
            If dataReader.Read() Then resultado = True
            dataReader.Close()
        End If

        Return resultado
    End Function

    Private Function ObtenerValorConfiguracion() As String
        Dim valor As String = ""
        Dim dataReader As DataTableReader = _conexion.ConsultaBD_DataTableReader("")

        If dataReader.Read() Then
            If Not IsDBNull(dataReader("")) Then valor = CStr(dataReader(""))
        End If
        dataReader.Close()

        Return valor
    End Function

    Public Sub OcultarPanelSegunModo(pnl As Panel)
        ' Throws if _modoCaja has not been assigned.
        If _modoCaja.Contains("") Then pnl.Visible = False
    End Sub

    Public Function ObtenerDatosTerminal() As DatosTerminal
        Dim datos As DatosTerminal = Nothing
        ' Doubling single quotes keeps the terminal name inside a quoted SQL literal.
        Dim query As String = "" + Replace(_terminal, "'", "''") + ""
        Dim dataReader As DataTableReader = _conexion.ConsultaBD_DataTableReader(query)

        ' Returns Nothing when no row matches the terminal.
        If dataReader.Read() Then datos = New DatosTerminal(CStr(dataReader("")), CLng(dataReader("")))
        dataReader.Close()

        Return datos
    End Function

    Public Function DevolverContadorCaja(_conexion As ConexionBD, _idCaja As Long) As Integer
        Dim contador As Integer = 0
        Dim query As String = "" + CStr(_idCaja)
        Dim dataReader As DataTableReader = _conexion.ConsultaBD_DataTableReader(query)

        ' Both a missing row and a NULL value give 0.
        If dataReader.Read() Then contador = CInt(IIf(IsDBNull(dataReader("")), 0, dataReader("")))
        dataReader.Close()

        Return contador
    End Function

    Public Sub ActualizarRegistroVenta(idRegistro As Long)
        Dim campos As String = ""
        _conexion.Update_BD_Local("", campos, _baseDatos, False, "" & CStr(idRegistro), False, "", "", "", 0)
    End Sub

    Public Sub ActualizarRegistroLineas(idRegistro As Long)
        Dim campos As String = ""
        _conexion.Update_BD_Local("", campos, _baseDatos, False, "" & CStr(idRegistro), False, "", "", "", 0)
    End Sub

    ''' <summary>
    ''' Reserves the terminal's next document number for a code. It inserts the link first, then
    ''' advances the stored counter. For example, if the counter reads 41, the record uses 41 and
    ''' the terminal's counter is written back as 42. An empty code does nothing.
    ''' </summary>
    Public Sub ApuntarDocumento(codigo As String)
        Dim dataReader As DataTableReader
        Dim prefijo As String
        Dim numero As Long
        Dim query As String

        If codigo <> "" Then
            dataReader = _conexion.ConsultaBD_DataTableReader("" & CStr(_idTerminal))
            If dataReader.Read() Then
                prefijo = CStr(IIf(IsDBNull(dataReader("")), "", dataReader("")))
                numero = CLng(IIf(IsDBNull(dataReader("")), 0, dataReader("")))
            End If
            dataReader.Close()

            ' The insert and the counter update are skipped when the terminal has no prefix or no
            ' positive number.
            If prefijo <> "" And numero > 0 Then
                query = ""
                query = query & "" & Replace(codigo, "'", "''") & "" & prefijo & Format(numero, "") & "" & CStr(numero) & "" & CStr(_idTerminal) & ""
                _conexion.GrabacionBD(query)

                _doctoApuntado = prefijo & Format(numero, "")
                numero += 1

                _conexion.Update_BD_Local("", "" & CStr(numero) & "", "", False, "" & CStr(_idTerminal), False, "", "", "", 0)
            End If
        End If
    End Sub

    Public Function ExisteCodigo(codigo As String, opcion As Boolean) As Boolean
        Dim resultado As Boolean = False
        ' The Boolean option enters the query as 1 or 0.
        Dim query As String = CStr("" & IIf(opcion, 1, 0) & "" & Replace(codigo, "'", "''"))
        Dim dataReader As DataTableReader = _conexion.ConsultaBD_DataTableReader(query)

        If dataReader.Read() Then resultado = True
        dataReader.Close()

        Return resultado
    End Function

    ''' <summary>
    ''' Cuts the value to two decimals toward zero. For example, 12.349 becomes 12.34 and -1.239
    ''' becomes -1.23. Multiplying as Decimal keeps 0.29 * 100 at exactly 29, whereas in Double it
    ''' becomes 28.999999999999996 and would truncate to 0.28.
    ''' </summary>
    Public Function Truncar(valor As Double) As Double
        Return CDbl(Math.Truncate(CDec(valor) * 100) / 100)
    End Function

    Partial Public Class ElementoVenta
        Private _id As Long
        Private _codigo As String
        Private _descripcion As String
        Private _referencia As String
        Private _seleccionado As Boolean
        Private _importe As Double
        ''' <summary>
        ''' Typed as Object, so it can hold a value of any type.
        ''' </summary>
        Private _dato As Object
    End Class

End Module
End Namespace
