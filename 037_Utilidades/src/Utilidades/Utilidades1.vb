' Looks up installation, licence start and expiry dates, licence type and counters for one disk
' number and procedure pair, using a ConexionBD connection passed to the constructor. Each lookup
' builds its query by concatenating fragments from StringPool with disco_num and Procedure, passes
' the text to ConsultaBD_DataTableReader, reads at most the first row and closes the reader. When
' no row comes back, the date methods fall back to DateTime.Now. ObtenerTipoLic drives the other
' date methods: its result selects which field is read. So one date call runs at least two
' queries.
Imports EmbeddedData

Namespace Utilidades
Partial Public Class Utilidades1

    Private Const SignatureTokenA As String = "ZWTNMABCKL"
    Private Const SignatureTokenB As String = "NQPADSMT2B"

    Private _dbConnection As ConexionBD
    Private _discoNumValue As String = ""
    Private _procValue As String = ""
    Private _procAzureValue As String = ""
    ''' <summary>
    ''' Starts from an embedded integer at construction. The constructor does not set it, because
    ''' param3 goes to tipo_programa, not to this code.
    ''' </summary>
    Private _programTypeCodeValue As Integer = EmbeddedIntReader.ReadInt32(10056)
    Private _programTypeValue As String = ""
    ''' <summary>
    ''' Also starts from an embedded value. The other Azure fields keep their type defaults, which
    ''' are 0 and DateTime.MinValue, until they are set.
    ''' </summary>
    Private _azureStateValue As Integer = EmbeddedIntReader.ReadInt32(10060)
    Private _azureLicenseTypeValue As Integer
    Private _azureExpiryValue As DateTime
    Private _numIdValue As String
    Private _secondaryKey As String

    ''' <summary>
    ''' param1 to param3 go through the public setters. param4 is only stored in _secondaryKey.
    ''' </summary>
    Public Sub New(_bd As ConexionBD, param1 As String, param2 As String, param3 As String, param4 As String)
        Me.disco_num = param1
        Me.Procedure = param2
        Me.tipo_programa = param3
        _dbConnection = _bd
        _secondaryKey = param4
    End Sub

    Public Property disco_num As String
        Get
            Return _discoNumValue
        End Get
        Set(value As String)
            _discoNumValue = value
        End Set
    End Property

    Public Property Procedure As String
        Get
            Return _procValue
        End Get
        Set(value As String)
            _procValue = value
        End Set
    End Property

    Public Property procAzure As String
        Get
            Return _procAzureValue
        End Get
        Set(value As String)
            _procAzureValue = value
        End Set
    End Property

    Public Property cod_tipo_programa As Integer
        Get
            Return _programTypeCodeValue
        End Get
        Set(value As Integer)
            _programTypeCodeValue = value
        End Set
    End Property

    Public Property tipo_programa As String
        Get
            Return _programTypeValue
        End Get
        Set(value As String)
            _programTypeValue = value
        End Set
    End Property

    Public Property EstadoAz As Integer
        Get
            Return _azureStateValue
        End Get
        Set(value As Integer)
            _azureStateValue = value
        End Set
    End Property

    Public Property TipoLicAz As Integer
        Get
            Return _azureLicenseTypeValue
        End Get
        Set(value As Integer)
            _azureLicenseTypeValue = value
        End Set
    End Property

    Public Property AzureExpiryDate As DateTime
        Get
            Return _azureExpiryValue
        End Get
        Set(value As DateTime)
            _azureExpiryValue = value
        End Set
    End Property

    Public Property NumId As String
        Get
            Return _numIdValue
        End Get
        Set(value As String)
            _numIdValue = value
        End Set
    End Property

    Public Function obtenerF_Instalacion() As DateTime
        Dim fecha As DateTime = DateTime.Now
        ' The field name read from the row is the same pooled string that is passed as the format
        ' argument to Formato_Cadena.
        Dim leer As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(8106) & Formato_Cadena(disco_num, StringPool.ReadString(8193)) & StringPool.ReadString(8206) & Formato_Cadena(Procedure, StringPool.ReadString(8193)) & StringPool.ReadString(516))
        If leer.Read() Then
            fecha = Convertir_Fecha(Formato_Fecha(CStr(leer(StringPool.ReadString(8193))), StringPool.ReadString(8241)))
        End If
        leer.Close()
        Return fecha
    End Function

    Public Function ObtenerFechaInicioLicencia() As DateTime
        Dim fecha As DateTime = DateTime.Now
        Dim Campo_Fecha As String = ""
        ' The integer licence type is turned into a string so it can be matched against pooled
        ' strings. Both named cases pick the same field, and any other type falls to the default
        ' field.
        Select Case CStr(ObtenerTipoLic())
            Case StringPool.ReadString(3305)
                Campo_Fecha = StringPool.ReadString(8254)
            Case StringPool.ReadString(4257)
                Campo_Fecha = StringPool.ReadString(8254)
            Case Else
                Campo_Fecha = StringPool.ReadString(8193)
        End Select

        ' Campo_Fecha is put into the query text and is also used as the column name read below,
        ' so the two always match.
        Dim leer As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(7183) & Campo_Fecha & StringPool.ReadString(8267) & Formato_Cadena(disco_num, StringPool.ReadString(8193)) & StringPool.ReadString(8206) & Formato_Cadena(Procedure, StringPool.ReadString(8193)) & StringPool.ReadString(516))
        If leer.Read() Then
            ' The value is taken as a String. It then goes through Formato_Fecha, then
            ' Convertir_Fecha, then CDate.
            Dim fecha_ As String = leer(Campo_Fecha)
            fecha_ = Formato_Fecha(fecha_, StringPool.ReadString(8241))
            fecha_ = Convertir_Fecha(fecha_)
            fecha = CDate(fecha_)
        End If
        leer.Close()
        Return fecha
    End Function

    Public Function ObtenerFechaCaducidad() As DateTime
        Dim fecha As DateTime = DateTime.Now
        Dim Campo_Fecha As String = ""
        ' Three named licence types each map to their own expiry field. Any other type falls to
        ' the same default field that the start-date method uses.
        Select Case CStr(ObtenerTipoLic())
            Case StringPool.ReadString(3305)
                Campo_Fecha = StringPool.ReadString(8328)
            Case StringPool.ReadString(4257)
                Campo_Fecha = StringPool.ReadString(8341)
            Case StringPool.ReadString(4260)
                Campo_Fecha = StringPool.ReadString(8354)
            Case Else
                Campo_Fecha = StringPool.ReadString(8193)
        End Select

        ' The fallback branch runs only when the chosen field name is an empty string. It computes
        ' the expiry as the licence start date plus an embedded number of days. That calls
        ' ObtenerFechaInicioLicencia, which queries the licence type again.
        If Campo_Fecha <> "" Then
            Dim leer As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(7183) & Campo_Fecha & StringPool.ReadString(8267) & Formato_Cadena(disco_num, StringPool.ReadString(8193)) & StringPool.ReadString(8206) & Formato_Cadena(Procedure, StringPool.ReadString(8193)) & StringPool.ReadString(516))
            If leer.Read() Then
                Dim fecha_ As String = leer(Campo_Fecha)
                fecha_ = Formato_Fecha(fecha_, StringPool.ReadString(8241))
                fecha_ = Convertir_Fecha(fecha_)
                fecha = CDate(fecha_)
            End If
            leer.Close()
        Else
            Dim fechaInicio As DateTime = Me.ObtenerFechaInicioLicencia
            fecha = fechaInicio.AddDays(EmbeddedIntReader.ReadDouble(5980))
        End If

        Return fecha
    End Function

    Public Function ObtenerTipoLic() As Integer
        ' If no row is found, or the licence string is too short, the type defaults to this
        ' embedded value.
        Dim tipo As Integer = EmbeddedIntReader.ReadInt32(5988)
        Dim lic As String = ""
        ' Both keys are passed through Formato_Cadena before the query is built. ObtenerEmpeceComo
        ' does not do this.
        Dim disco As String = Formato_Cadena(disco_num, StringPool.ReadString(8193))
        Dim programa As String = Formato_Cadena(Procedure, StringPool.ReadString(8193))
        Dim leer As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(8367) & disco & StringPool.ReadString(8450) & programa & StringPool.ReadString(516))
        If leer.Read() Then
            ' A DBNull column is replaced by an embedded integer. VB then implicitly converts it
            ' to a String to fit lic.
            lic = IIf(IsDBNull(leer(StringPool.ReadString(8481))), EmbeddedIntReader.ReadInt32(6016), leer(StringPool.ReadString(8481)))
        End If
        leer.Close()
        ' Only a licence string longer than the embedded threshold is used. A fixed substring of
        ' it goes through Formato_Fecha and then CInt. If that text is not numeric, CInt throws.
        If lic.Length > EmbeddedIntReader.ReadInt32(6020) Then
            tipo = CInt(Formato_Fecha(lic.Substring(EmbeddedIntReader.ReadInt32(6024), EmbeddedIntReader.ReadInt32(6028)), StringPool.ReadString(8193)))
        End If
        Return tipo
    End Function

    Public Function ObtenerEmpeceComo() As Boolean
        Dim resultado As Boolean = EmbeddedIntReader.ReadInt32(6032) <> 0
        ' The key is disco_num and Procedure joined raw, without Formato_Cadena.
        Dim cod_empresa_cont As String = disco_num & Procedure
        Dim leer As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(8494) & cod_empresa_cont & StringPool.ReadString(516))
        If leer.Read Then
            ' The mere presence of a row switches the result to a second embedded value. The row's
            ' contents are never read.
            resultado = EmbeddedIntReader.ReadInt32(6036) <> 0
        End If
        leer.Close()

        Return resultado
    End Function

    Public Function numeroActual(tabla As String) As Integer
        Dim numero As String = StringPool.ReadString(3305)
        Dim campo As String = ""
        Dim leer As DataTableReader
        ' tabla is matched in upper case, but the query uses tabla exactly as given.
        ' Formato_Cadena also receives it as its format argument.
        Select Case UCase(tabla)
            Case StringPool.ReadString(8241)
                campo = StringPool.ReadString(8683)
            Case StringPool.ReadString(8666)
                campo = StringPool.ReadString(8694)
            Case Else
                ' Any table name outside the two pooled names is rejected before a query is built.
                Throw New ArgumentException("tabla")
        End Select
        leer = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(7183) & campo & StringPool.ReadString(8713) & tabla & StringPool.ReadString(5477) & campo & StringPool.ReadString(8730) & Formato_Cadena(disco_num, tabla) & StringPool.ReadString(8743) & campo & StringPool.ReadString(8756) & Formato_Cadena(Procedure, tabla) & StringPool.ReadString(516))
        If leer.Read Then
            ' The column is read by an embedded ordinal position, not by name.
            numero = leer(EmbeddedIntReader.ReadInt32(6104))
        End If
        leer.Close()

        ' Val returns 0 for non-numeric text. The Double result is then converted implicitly to
        ' Integer on return.
        Return Val(numero)
    End Function

    Private Function FormatDateCode(Fecha As DateTime) As String
        Dim Dia As String = Fecha.Day
        Dim Mes As String = Fecha.Month
        ' Keeps only the rightmost embedded number of year digits.
        Dim Anyo As String = Right(Year(Fecha), EmbeddedIntReader.ReadInt32(6108))
        ' Day and month are each left-padded with the pooled prefix when their length equals the
        ' embedded value. The parts are then joined in day, month, year order.
        Dia = IIf(Len(Dia) = EmbeddedIntReader.ReadInt32(6112), StringPool.ReadString(3305) & Dia, Dia)
        Mes = IIf(Len(Mes) = EmbeddedIntReader.ReadInt32(6116), StringPool.ReadString(3305) & Mes, Mes)
        Return Dia & Mes & Anyo
    End Function
End Class
End Namespace
