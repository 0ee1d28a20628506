Imports System.ServiceModel
Imports Embedded

Namespace Buscar_Actualizaciones
Partial Public Class CompruebaAz
    ''' <summary>
    ''' Public discount value, starting from a stored resource number. HandleExpiredLicense
    ''' overwrites it with the percentage returned by ActualizarDemo and then persists that
    ''' percentage through NuevoBloqueEmpresaBD.
    ''' </summary>
    Public DescuentoAz As Double = EmbeddedResource.ReadDouble(1604)
    ''' <summary>
    ''' Flag set from stored resource values in three places: here, in the else branch of
    ''' FicheroVersionNueva when the service request is skipped, and after ActualizarDemo in
    ''' HandleExpiredLicense.
    ''' </summary>
    Private TengoAz As Boolean = EmbeddedResource.ReadInt32(1612) <> 0
    ''' <summary>
    ''' Helper passed to the constructor. It supplies the local expiry date, licence type, install
    ''' date and counter reads, and it receives the values returned by the service (fCadAz,
    ''' EstadoAz, TipoLicAz) together with the registry repairs.
    ''' </summary>
    Dim clase_util1 As Utilidades.Utilidades1
    ''' <summary>
    ''' Database access used by every query and write in the class. Reads go through
    ''' ConsultaBD_DataTableReader and most writes go through GrabacionBD. LimpiarBurbujasAntiguas
    ''' and ActualizarBorbujaBD instead run OleDb commands directly on its _conexion.
    ''' </summary>
    Dim bd As Utilidades.ConexionBD
    ''' <summary>
    ''' The resource value is only a starting value, because the constructor replaces it with
    ''' ut.cod_tipo_programa before any method reads it.
    ''' </summary>
    Dim cod_tipo_programa As Integer = EmbeddedResource.ReadInt32(1616)
    Dim tipo_programa As String = ""
    ''' <summary>
    ''' disco_num is joined to procAzure in most SQL strings, or to proc in GetLastCheckTicks and
    ''' LoadLicenseData's third query. That join is what picks this machine's rows, so both fields
    ''' must be set before any query runs.
    ''' </summary>
    Dim disco_num As String = ""
    Dim procAzure As String = ""
    Dim proc As String = ""
    ''' <summary>
    ''' Download site given to the constructor. Only ActualizarDemo in HandleExpiredLicense sends it
    ''' to the service.
    ''' </summary>
    Dim sitio As String


    ''' <summary>
    ''' The constructor does all the work. It copies the identifiers from ut and then runs both
    ''' checks at once, so creating an instance makes service calls and database writes and can open
    ''' modal dialogs before New returns.
    ''' </summary>
    Sub New(bd As Utilidades.ConexionBD, ut As Utilidades.Utilidades1, sitioDescarga As String)
        ' The identifiers are copied first because FicheroVersionNueva and
        ' ComprobarSiHayLicenciaNueva build SQL from disco_num, proc and procAzure as soon as they
        ' start.
        Me.bd = bd
        clase_util1 = ut
        Me.disco_num = ut.disco_num
        Me.proc = ut.proc
        Me.procAzure = ut.procAzure
        Me.cod_tipo_programa = ut.cod_tipo_programa
        Me.tipo_programa = ut.tipo_programa
        Me.sitio = sitioDescarga

        ' Order matters. The licence and version pass runs first and may rewrite local rows, and
        ' only then is the message service asked for a notice to write to disk.
        FicheroVersionNueva()
        ComprobarSiHayLicenciaNueva()

    End Sub


    ''' <summary>
    ''' Asks the service for a message, keyed by a value read from this machine's row. When the
    ''' reply is longer than a stored threshold it is written to a text file under the start-up
    ''' folder. Otherwise a second request with a fixed key is made and its reply is written under
    ''' the same rule. Any exception, from the channel or from the database, is swallowed.
    ''' </summary>
    Private Sub ComprobarSiHayLicenciaNueva()
        Try
            ' Each service call in this class builds its own BasicHttpBinding channel to the same
            ' pooled address and closes it through IClientChannel at the end of the Try.
            Dim httpb As New BasicHttpBinding()
            Dim EndPt As New EndpointAddress(StringPool.ReadString(66))
            Dim channelFactory = New ChannelFactory(Of ActualizacionesAzure.IService1)(httpb, EndPt)
            Dim cliente = channelFactory.CreateChannel()

            ' When EstaActivo returns False, nothing is read or written, and the channel is still
            ' closed below.
            If cliente.EstaActivo() Then
                Dim mensaje As String = ""
                Dim respuesta As String = ""
                Dim sql As String = StringPool.ReadString(183) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
                Dim dr_mensajes As DataTableReader = Me.bd.ConsultaBD_DataTableReader(sql)
                If dr_mensajes.Read Then
                    ' The null test is folded into 1 or 0 and compared with a stored integer.
                    ' Whether the column is copied therefore depends on that value. When it is not
                    ' copied, respuesta stays as the empty string sent to ObtenerMensaje.
                    If If(IsDBNull(dr_mensajes.Item(StringPool.ReadString(336))), 1, 0) = EmbeddedResource.ReadInt32(0) Then
                        respuesta = CStr(dr_mensajes.Item(StringPool.ReadString(336)))
                    End If
                End If
                ' The reader is closed before the remote call so the local data reader is not held
                ' open across a network round trip.
                dr_mensajes.Close()
                mensaje = cliente.ObtenerMensaje(respuesta)
                If mensaje.Length > EmbeddedResource.ReadInt32(4) Then
                    ' The Boolean given to OpenTextFileWriter is its append flag, so whether the
                    ' file is extended or replaced depends on the stored value. The writer is
                    ' closed right after one WriteLine.
                    Dim rutaFichero = My.Computer.FileSystem.OpenTextFileWriter(System.Windows.Forms.Application.StartupPath & StringPool.ReadString(347), EmbeddedResource.ReadInt32(8) <> 0)
                    rutaFichero.WriteLine(mensaje)
                    rutaFichero.Close()
                Else
                    ' Fallback request. A second message is fetched with a fixed pooled key and
                    ' written only if it also passes its own length threshold.
                    mensaje = cliente.ObtenerMensaje(StringPool.ReadString(372))
                    If mensaje.Length > EmbeddedResource.ReadInt32(12) Then
                        Dim rutaFichero = My.Computer.FileSystem.OpenTextFileWriter(System.Windows.Forms.Application.StartupPath & StringPool.ReadString(347), EmbeddedResource.ReadInt32(16) <> 0)
                        rutaFichero.WriteLine(mensaje)
                        rutaFichero.Close()
                    End If
                End If
            End If
            Dim Icliente As System.ServiceModel.IClientChannel = cliente
            Icliente.Close()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Main licence pass, run only when TieneConexionAInternet reports a connection. It reads the
    ''' last-check value and possibly today's request row, then decides whether to contact the
    ''' service. When it does, it may record a new version and pushes the promotion state. It then
    ''' loads the local licence fields and sends them to one of three handlers: ApplyLicenseResponse
    ''' if an active-version row exists, otherwise GenerateLicense or HandleExpiredLicense. This
    ''' method has no Try, so an exception from a query or from FormatearCadena leaves the
    ''' constructor.
    ''' </summary>
    Private Sub FicheroVersionNueva()
        Dim hayL = TieneConexionAInternet()
        If hayL Then
            Dim HD As String = ""
            Dim MAC As String = ""
            Dim ProcesadorId As String = ""
            Dim fecha As DateTime = Date.Now
            ' tipoL and descuento get starting values here but are replaced before use: descuento
            ' by GetLastCheckTicks, tipoL by GetLastUpdateTicks.
            Dim tipoL As Long = EmbeddedResource.ReadInt32(20)
            Dim caduca As String = ""
            Dim cliente As String = ""
            Dim sitio_da As String = ""
            Dim descuento As Long = EmbeddedResource.ReadInt32(24)
            Dim motivo As String = ""
            Dim tipo_lic As Integer = clase_util1.ObtenerTipoLic()
            Dim sql As String = ""
            Dim dr_estado As DataTableReader
            Dim hayPeticionAz As Boolean = EmbeddedResource.ReadInt32(28) <> 0
            ' From here on, descuento holds the stored last-check value. It gates the query below
            ' and is later sent to the service as the discount argument.
            descuento = GetLastCheckTicks()
            If descuento > EmbeddedResource.ReadInt32(32) Then
                sql = StringPool.ReadString(379) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
                dr_estado = bd.ConsultaBD_DataTableReader(sql)
                If dr_estado.Read Then
                    ' A late-bound comparison between the column and today's date, formatted with
                    ' the current culture's short date pattern. The stored text must use that same
                    ' pattern to match.
                    If dr_estado.Item(StringPool.ReadString(336)) = DateTime.Now.ToShortDateString Then
                        hayPeticionAz = EmbeddedResource.ReadInt32(40) <> 0
                    End If
                End If
                dr_estado.Close()
            End If

            hayPeticionAz = EmbeddedResource.ReadInt32(44) <> 0
            ' The service pass runs when the request flag is set or tipo_lic equals either of two
            ' stored values. Otherwise only TengoAz is set.
            If hayPeticionAz Or (tipo_lic = EmbeddedResource.ReadInt32(48)) Or (tipo_lic = EmbeddedResource.ReadInt32(52)) Then
                ' tipo_lic is compared with a pooled numeric string converted by CDbl, which
                ' parses using the current culture. The 1 or 0 result is then compared with a
                ' stored integer.
                If If(tipo_lic = CDbl(StringPool.ReadString(529)), 1, 0) = EmbeddedResource.ReadInt32(56) Then
                    ' The version text from the service is saved with two writes. The first pooled
                    ' statement runs as given, and the second has auxV joined into it. If the
                    ' service call failed, auxV is the default message.
                    Dim auxV = ComprobarVersionEstadoVersion()
                    Dim var = bd.GrabacionBD(StringPool.ReadString(532))
                    var = bd.GrabacionBD(StringPool.ReadString(649) & auxV & StringPool.ReadString(787))
                End If
                ' Sends the client and promotion state before LoadLicenseData, so the service sees
                ' the values stored before this pass changes anything.
                ComprobarEstadoServidorAz_CuentaAtras()
                tipoL = GetLastUpdateTicks()
                ' The ByRef outputs are all reset to empty text first. Any field whose column is
                ' DBNull or whose row is missing therefore arrives as "" in the handlers below.
                LoadLicenseData(caduca, ProcesadorId, cliente, HD, MAC, sitio_da, motivo)
                sql = StringPool.ReadString(792) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
                dr_estado = bd.ConsultaBD_DataTableReader(sql)
                ' A row for this machine means an active version is already stored. Its column
                ' value is passed as the licence to check against the service.
                If dr_estado.Read Then
                    Dim version_activa As String = CStr(dr_estado.Item(StringPool.ReadString(336)))
                    ApplyLicenseResponse(clase_util1, version_activa, cod_tipo_programa, descuento, sitio_da, HD, MAC, ProcesadorId, tipoL, caduca, cliente, motivo)
                Else
                    ' When tipo_lic differs from the stored value, the branch is fixed by another
                    ' stored integer. Otherwise it depends on whether the counter read through
                    ' numeroActual exceeds a threshold. A nonzero result asks the service to
                    ' generate a licence; zero goes to the expired or demo path.
                    If If(tipo_lic <> EmbeddedResource.ReadInt32(60), EmbeddedResource.ReadInt32(68), If(clase_util1.numeroActual(StringPool.ReadString(938)) > EmbeddedResource.ReadInt32(64), 1, 0)) <> 0 Then
                        GenerateLicense(clase_util1, cod_tipo_programa, descuento, sitio_da, HD, MAC, ProcesadorId, tipoL, caduca, cliente, motivo)
                    Else
                        HandleExpiredLicense(clase_util1, tipo_lic, descuento, sitio_da, HD, MAC, ProcesadorId, clase_util1.ObtenerFechaCaducidad(), tipoL, caduca, cliente, cod_tipo_programa, motivo)
                    End If
                    dr_estado.Close()
                End If
            Else
                ' Reached only when neither the request flag nor the two licence types allowed the
                ' service pass.
                TengoAz = EmbeddedResource.ReadInt32(72) <> 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Collects the client value and the discount and terminal-type columns for this machine and
    ''' sends them to GuardarEstadoPromocion. The database reads happen outside the Try, so a
    ''' failing query leaves this method. Only the service part is guarded.
    ''' </summary>
    Private Sub ComprobarEstadoServidorAz_CuentaAtras()
        Dim cliente = ""
        Dim sql As String = StringPool.ReadString(183) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
        Dim dr_estado As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        If dr_estado.Read Then
            If If(IsDBNull(dr_estado.Item(StringPool.ReadString(336))), 1, 0) = EmbeddedResource.ReadInt32(76) Then
                cliente = CStr(dr_estado.Item(StringPool.ReadString(336)))
            End If
        End If
        dr_estado.Close()
        ' Pooled defaults used when the row is missing or the column is null.
        Dim descuento_azure As String = StringPool.ReadString(951)
        Dim tipo_terminal As String = StringPool.ReadString(956)
        sql = StringPool.ReadString(973) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
        dr_estado = bd.ConsultaBD_DataTableReader(sql)
        If dr_estado.Read Then
            If If(IsDBNull(dr_estado.Item(StringPool.ReadString(1143))), 1, 0) = EmbeddedResource.ReadInt32(80) Then
                descuento_azure = CStr(dr_estado.Item(StringPool.ReadString(1143)))
                ' Two pooled substrings are removed before CLng at the service call. Text that is
                ' still not numeric makes CLng throw inside the Try, and the promotion state is
                ' then not sent.
                descuento_azure = descuento_azure.Replace(StringPool.ReadString(1156), "")
                descuento_azure = descuento_azure.Replace(StringPool.ReadString(1177), "")
                If If(IsDBNull(dr_estado.Item(StringPool.ReadString(1188))), 1, 0) = EmbeddedResource.ReadInt32(84) Then
                    ' A late-bound comparison of the column with stored integers maps it to one of
                    ' two pooled terminal names. The same mapping is in ObtenerTipoTerminal,
                    ' though there the default is "" instead of a pooled name.
                    If dr_estado.Item(StringPool.ReadString(1188)) = EmbeddedResource.ReadInt32(88) Then
                        tipo_terminal = StringPool.ReadString(956)
                    ElseIf dr_estado.Item(StringPool.ReadString(1188)) = EmbeddedResource.ReadInt32(96) Then
                        tipo_terminal = StringPool.ReadString(1199)
                    End If
                End If
            End If
        End If
        dr_estado.Close()

        Try
            Dim httpb As New BasicHttpBinding()
            Dim EndPt As New EndpointAddress(StringPool.ReadString(66))
            Dim channelFactory = New ChannelFactory(Of ActualizacionesAzure.IService1)(httpb, EndPt)
            Dim cliente_az = channelFactory.CreateChannel()
            If cliente_az.EstaActivo() Then
                ' The returned Boolean is kept only in a local, so a rejected save and a
                ' successful one continue the same way.
                Dim guardado As Boolean = cliente_az.GuardarEstadoPromocion(tipo_terminal, cliente, CLng(descuento_azure))
            End If
            Dim Icliente As System.ServiceModel.IClientChannel = cliente_az
            Icliente.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns the numeric column from this machine's row, using proc rather than procAzure in the
    ''' filter. When the row is missing or the column is DBNull, it returns the stored default.
    ''' </summary>
    Friend Function GetLastCheckTicks() As Long
        Dim lResult As Long = EmbeddedResource.ReadInt32(104)
        Dim sql As String = StringPool.ReadString(1216) & Me.disco_num & Me.proc & StringPool.ReadString(333)
        Dim dr_codigover As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        If dr_codigover.Read = True Then
            If If(IsDBNull(dr_codigover.Item(StringPool.ReadString(1321))), 1, 0) = EmbeddedResource.ReadInt32(108) Then
                lResult = CLng(dr_codigover.Item(StringPool.ReadString(1321)))
            End If
        End If
        dr_codigover.Close()
        Return lResult
    End Function

    ''' <summary>
    ''' The query is the pooled string alone, because razon is empty and nothing machine-specific is
    ''' added. The first row's numeric column, or the stored default when missing or null, is
    ''' returned.
    ''' </summary>
    Friend Function GetLastUpdateTicks() As Long
        Dim lResult As Long = EmbeddedResource.ReadInt32(112)
        Dim sql As String = StringPool.ReadString(1336)
        Dim razon = ""
        Dim dr_codigover As DataTableReader = bd.ConsultaBD_DataTableReader(sql & razon)
        If dr_codigover.Read Then
            If If(IsDBNull(dr_codigover.Item(StringPool.ReadString(1445))), 1, 0) = EmbeddedResource.ReadInt32(116) Then
                lResult = CLng(dr_codigover.Item(StringPool.ReadString(1445)))
            End If
        End If
        dr_codigover.Close()
        Return lResult
    End Function

    ''' <summary>
    ''' Fills seven ByRef fields from three queries, turning DBNull into "". The first query gives
    ''' expiry, processor, client, disk and site. The second gives the MAC. The third, filtered with
    ''' proc, gives motivo. If motivo contains the pooled separator it may be reshaped by
    ''' FormatearCadena, whose exceptions are not caught here.
    ''' </summary>
    Friend Sub LoadLicenseData(ByRef caduca As String, ByRef procesadorId As String, ByRef cliente As String, ByRef hd As String, ByRef mac As String, ByRef sitio_da As String, ByRef motivo As String)
        caduca = ""
        procesadorId = ""
        cliente = ""
        hd = ""
        mac = ""
        sitio_da = ""
        Dim sql As String = StringPool.ReadString(1462)
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        If dr.Read Then
            caduca = CStr(IIf(IsDBNull(dr.Item(StringPool.ReadString(1587))), "", dr.Item(StringPool.ReadString(1587))))
            procesadorId = CStr(IIf(IsDBNull(dr.Item(StringPool.ReadString(1600))), "", dr.Item(StringPool.ReadString(1600))))
            cliente = CStr(IIf(IsDBNull(dr.Item(StringPool.ReadString(1611))), "", dr.Item(StringPool.ReadString(1611))))
            hd = CStr(IIf(IsDBNull(dr.Item(StringPool.ReadString(1628))), "", dr.Item(StringPool.ReadString(1628))))
            sitio_da = CStr(IIf(IsDBNull(dr.Item(StringPool.ReadString(1647))), "", dr.Item(StringPool.ReadString(1647))))
        End If
        sql = StringPool.ReadString(1666)
        dr = bd.ConsultaBD_DataTableReader(sql)
        ' The MAC column is read by ordinal. The null test and the read each use their own stored
        ' ordinal.
        If dr.Read Then mac = CStr(IIf(IsDBNull(dr.Item(EmbeddedResource.ReadInt32(120))), "", dr.Item(EmbeddedResource.ReadInt32(124))))
        motivo = ""
        sql = StringPool.ReadString(1747) & Me.disco_num & Me.proc & StringPool.ReadString(333)
        dr = bd.ConsultaBD_DataTableReader(sql)
        If dr.Read Then
            ' CStr on a DBNull value throws here. Unlike the earlier fields, motivo has no DBNull
            ' fallback.
            motivo = CStr(dr.Item(StringPool.ReadString(1870)))
            If If(motivo.Contains(StringPool.ReadString(1885)), 1, 0) = EmbeddedResource.ReadInt32(128) Then motivo = FormatearCadena(motivo)
        End If
        dr.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the text as three pieces joined by the same pooled separator that LoadLicenseData
    ''' looks for. The offsets depend on the exact length of the text, and one length has a
    ''' different layout for certain program types. Text of any other length is reshaped only when
    ''' longer than a threshold; otherwise "" is returned. The third piece is counted from the end:
    ''' for instance, Substring(Length - 4, 4) on a 12-character text takes its last four
    ''' characters.
    ''' </summary>
    Private Function FormatearCadena(texto As String) As String
        Dim resultado As String = ""
        If texto.Length = EmbeddedResource.ReadInt32(132) Then
            resultado = texto.Substring(EmbeddedResource.ReadInt32(144), EmbeddedResource.ReadInt32(148)) & StringPool.ReadString(1885) & texto.Substring(EmbeddedResource.ReadInt32(160), EmbeddedResource.ReadInt32(164)) & StringPool.ReadString(1885) & texto.Substring(texto.Length - EmbeddedResource.ReadInt32(176), EmbeddedResource.ReadInt32(180))
        ElseIf texto.Length = EmbeddedResource.ReadInt32(184) Then
            resultado = texto.Substring(EmbeddedResource.ReadInt32(196), EmbeddedResource.ReadInt32(200)) & StringPool.ReadString(1885) & texto.Substring(EmbeddedResource.ReadInt32(212), EmbeddedResource.ReadInt32(216)) & StringPool.ReadString(1885) & texto.Substring(texto.Length - EmbeddedResource.ReadInt32(228), EmbeddedResource.ReadInt32(232))
            ' For the second exact length, the first layout is replaced when the program type
            ' equals a pooled name or when a comparison on cod_tipo_programa matches a stored
            ' value.
            If (clase_util1.tipo_programa = StringPool.ReadString(1888)) Or (If(clase_util1.cod_tipo_programa < EmbeddedResource.ReadInt32(244), 1, 0) = EmbeddedResource.ReadInt32(248)) Then
                resultado = texto.Substring(EmbeddedResource.ReadInt32(260), EmbeddedResource.ReadInt32(264)) & StringPool.ReadString(1885) & texto.Substring(EmbeddedResource.ReadInt32(276), EmbeddedResource.ReadInt32(280)) & StringPool.ReadString(1885) & texto.Substring(texto.Length - EmbeddedResource.ReadInt32(292), EmbeddedResource.ReadInt32(296))
            End If
        Else
            If texto.Length > EmbeddedResource.ReadInt32(300) Then
                resultado = texto.Substring(EmbeddedResource.ReadInt32(312), EmbeddedResource.ReadInt32(316)) & StringPool.ReadString(1885) & texto.Substring(EmbeddedResource.ReadInt32(328), EmbeddedResource.ReadInt32(332)) & StringPool.ReadString(1885) & texto.Substring(texto.Length - EmbeddedResource.ReadInt32(344), EmbeddedResource.ReadInt32(348))
            End If
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Converts a stored URL into a licence when the service allows it, then checks the active
    ''' licence with ComprobarLicencia. On success it replaces the local licence row, decodes expiry
    ''' and version from the returned key, updates ut, may repair or extend the registry expiry,
    ''' writes date and discount stamps, shows at most one dialog and logs requests and promotions.
    ''' All service work is inside a Try that swallows errors.
    ''' </summary>
    Friend Sub ApplyLicenseResponse(ByRef ut As Utilidades.Utilidades1, licencia As String, codTipoPrograma As Integer, descuento As Long, sitio_da As String, hd As String, mac As String, procesadorId As String, tipoL As Long, caduca As String, cliente As String, motivo As String)
        Dim registrar As Boolean = EmbeddedResource.ReadInt32(352) <> 0
        Dim url As String = GetSiteUrl(EmbeddedResource.ReadInt32(356) <> 0)
        ' When the main URL is blank or whitespace, the other one is read. The result is sent as
        ' the temporary licence to convert, and an empty reply leaves registrar at its initial
        ' value.
        If Trim(url).Length = EmbeddedResource.ReadInt32(360) Then url = GetSiteUrl(EmbeddedResource.ReadInt32(364) <> 0)
        Dim licenciaTemporal As String = ObtenerLicencia_X_LicenciaTemporal(url, codTipoPrograma)
        If licenciaTemporal.Length > EmbeddedResource.ReadInt32(368) Then
            RegistrarLicenciaTemporal(licenciaTemporal, codTipoPrograma)
            registrar = EmbeddedResource.ReadInt32(372) <> 0
        End If
        If registrar Then
            Dim PK As String = ""
            Try
                Dim httpb As New BasicHttpBinding()
                Dim EndPt As New EndpointAddress(StringPool.ReadString(66))
                Dim channelFactory = New ChannelFactory(Of ActualizacionesAzure.IService1)(httpb, EndPt)
                Dim fCaducidad As DateTime = ut.ObtenerFechaCaducidad()
                Dim tLic As Integer = ut.ObtenerTipoLic()
                Dim cliente_az = channelFactory.CreateChannel()
                If cliente_az.EstaActivo() Then
                    ' These locals are passed to ComprobarLicencia and read after it returns, so
                    ' the later branches use whatever the call leaves in them. Their starting
                    ' values come from resources.
                    Dim codigoDescuento As Long = EmbeddedResource.ReadInt32(376)
                    Dim ok As Integer = EmbeddedResource.ReadInt32(380)
                    Dim motivoAz As String = StringPool.ReadString(951)
                    Dim fechaInicio As New DateTime(EmbeddedResource.ReadInt32(384), EmbeddedResource.ReadInt32(388), EmbeddedResource.ReadInt32(392))
                    Dim fechaFin As New DateTime(EmbeddedResource.ReadInt32(396), EmbeddedResource.ReadInt32(400), EmbeddedResource.ReadInt32(404))
                    Dim informacion As String = ""
                    Dim importe As Double = EmbeddedResource.ReadDouble(408)
                    Dim codigoAz As Long = EmbeddedResource.ReadInt32(416)
                    Dim tipoTerminal As String = ObtenerTipoTerminal()
                    Dim codigoPromocion As Long = EmbeddedResource.ReadInt32(420)
                    Dim respuesta As Boolean = cliente_az.ComprobarLicencia(licencia, Me.disco_num, Me.procAzure, CStr(codTipoPrograma), descuento, sitio_da, hd, mac, procesadorId, motivo, tipoL, caduca, cliente, ut.obtenerF_Instalacion(), ut.ObtenerFechaCaducidad(), ut.ObtenerTipoLic(), PK, codigoDescuento, ok, motivoAz, fechaInicio, fechaFin, informacion, importe, codigoAz, tipoTerminal, codigoPromocion)
                    If respuesta Then
                        ' The stored key is replaced by deleting this machine's row and inserting
                        ' PK. The writes happen before PK is parsed, so a malformed key that
                        ' throws below leaves the new row in place.
                        Dim varBorrar As Integer = bd.GrabacionBD(StringPool.ReadString(1907) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
                        Dim varInsertar As Integer = bd.GrabacionBD(StringPool.ReadString(2043) & PK & StringPool.ReadString(2189) & Me.disco_num & Me.procAzure & StringPool.ReadString(787))
                        ' The key is split on a stored character. One piece is converted with
                        ' Convert.ToInt64 in a stored base and used as DateTime ticks.
                        ' Convert.ToInt64 accepts only bases 2, 8, 10 and 16, and bad digits or a
                        ' missing piece throw into the outer Catch.
                        Dim cadFecha As String = PK.Split(ChrW(EmbeddedResource.ReadInt32(460)))(EmbeddedResource.ReadInt32(464))
                        Dim fechaL As New DateTime(Convert.ToInt64(cadFecha, EmbeddedResource.ReadInt32(468)))
                        Dim versionL As Integer = CInt(PK.Split(ChrW(EmbeddedResource.ReadInt32(480)))(EmbeddedResource.ReadInt32(484)))
                        ut.fCadAz = fechaL
                        ut.EstadoAz = versionL
                        ' A version equal to the stored value repairs both registry entries. Any
                        ' other version updates them only when the server date differs from the
                        ' local expiry.
                        If versionL = EmbeddedResource.ReadInt32(488) Then
                            ut.RepararDatosTerminal(StringPool.ReadString(938))
                            ut.RepararDatosTerminal(StringPool.ReadString(2198))
                            ut.RegOkWin()
                        Else
                            If fechaL <> fCaducidad Then
                                ' DateTime.Compare gives a negative, zero or positive result
                                ' against now plus a stored month offset. The 1 or 0 outcome
                                ' decides between writing the new expiry and changing ok.
                                If If(DateTime.Compare(fechaL, Date.Now.AddMonths(EmbeddedResource.ReadInt32(496))) > EmbeddedResource.ReadInt32(500), 1, 0) = EmbeddedResource.ReadInt32(504) Then
                                    ut.ModificarCad(StringPool.ReadString(938), fechaL)
                                    ut.ModificarCad(StringPool.ReadString(2198), fechaL)
                                    ut.RegOkWin()
                                    Dim varCad As Integer = bd.GrabacionBD(StringPool.ReadString(2215) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
                                Else
                                    ' Changing ok here alters which dialog, if any, the Select
                                    ' below shows.
                                    ok = EmbeddedResource.ReadInt32(508)
                                End If
                            End If
                        End If
                        respuesta = EmbeddedResource.ReadInt32(512) <> 0
                        ' These are delete and insert pairs, so each stamp keeps one row per
                        ' machine. The date is written in the current culture's short date format,
                        ' which FicheroVersionNueva later compares against.
                        Dim varE1 As Integer = bd.GrabacionBD(StringPool.ReadString(2365) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
                        Dim varE2 As Integer = bd.GrabacionBD(StringPool.ReadString(2503) & Date.Now.ToShortDateString & StringPool.ReadString(2189) & Me.disco_num & Me.procAzure & StringPool.ReadString(787))
                        Dim varE3 As Integer = bd.GrabacionBD(StringPool.ReadString(2655) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
                        bd.GrabacionBD(StringPool.ReadString(2776) & CStr(codigoDescuento) & StringPool.ReadString(2189) & Me.disco_num & Me.procAzure & StringPool.ReadString(787))
                        If ok > EmbeddedResource.ReadInt32(572) Then
                            Select Case ok
                                Case EmbeddedResource.ReadInt32(576)
                                    Dim Frm = New frmMensajeRegistro(StringPool.ReadString(2920) & CStr(codigoDescuento))
                                    Dim DResultM As DialogResult = Frm.ShowDialog()
                                Case EmbeddedResource.ReadInt32(580)
                                    ' The renewal dialog appears only when the local expiry
                                    ' compares against the server date as required by the stored
                                    ' threshold. A server date matching the local expiry shows
                                    ' nothing.
                                    If DateTime.Compare(fCaducidad, fechaL) < EmbeddedResource.ReadInt32(584) Then
                                        Dim Frm = New frmMensajeRenovacion(fechaL.ToShortDateString)
                                        Dim DResultM As DialogResult = Frm.ShowDialog()
                                    End If
                            End Select
                        End If
                        ' A motivo that differs from the pooled default means the service returned
                        ' a request to log, together with its dates, amount and code.
                        If motivoAz <> StringPool.ReadString(951) Then InsertarEmpresaPeticiones_azure(motivoAz, informacion, fechaInicio, fechaFin, importe, codigoAz)
                        If codigoPromocion > EmbeddedResource.ReadInt32(596) Then NuevoBloqueoEmpresaPeticionesAz_cuentaAtras(codigoPromocion)
                    End If
                End If
                Dim Icliente As System.ServiceModel.IClientChannel = cliente_az
                Icliente.Close()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Delete followed by insert, so at most one promotion code row per machine exists after each
    ''' call.
    ''' </summary>
    Private Sub NuevoBloqueoEmpresaPeticionesAz_cuentaAtras(codigo As Long)
        Dim varBorrar As Integer = bd.GrabacionBD(StringPool.ReadString(2931) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
        Dim varInsertar As Integer = bd.GrabacionBD(StringPool.ReadString(3097) & CStr(codigo) & StringPool.ReadString(3263) & Me.disco_num & Me.procAzure & StringPool.ReadString(787))
    End Sub

    ''' <summary>
    ''' Handles the non-generated case. Four licence types, or one type combined with a program-type
    ''' match and a counter above a threshold, set the flag that allows the service call. A stored
    ''' URL is then converted and registered as in ApplyLicenseResponse. ActualizarDemo is called
    ''' next, and its output fields are copied into ut, DescuentoAz and local rows without reading
    ''' the returned Boolean.
    ''' </summary>
    Friend Sub HandleExpiredLicense(ByRef ut As Utilidades.Utilidades1, tipo_lic As Integer, descuento As Long, sitio_da As String, hd As String, mac As String, procesadorId As String, fCaducidad As DateTime, tipoL As Long, caduca As String, cliente As String, codTipoPrograma As Integer, motivo As String)
        Dim registrar As Boolean = EmbeddedResource.ReadInt32(628) <> 0
        If tipo_lic = EmbeddedResource.ReadInt32(632) Or tipo_lic = EmbeddedResource.ReadInt32(636) Or tipo_lic = EmbeddedResource.ReadInt32(640) Or tipo_lic = EmbeddedResource.ReadInt32(644) Then
            registrar = EmbeddedResource.ReadInt32(648) <> 0
        ElseIf tipo_lic = EmbeddedResource.ReadInt32(652) Then
            ' UCase is applied before Contains, so the match ignores letter case in tipo_programa
            ' as long as the pooled fragments are upper-case.
            If UCase(Me.tipo_programa).Contains(StringPool.ReadString(3270)) Or UCase(Me.tipo_programa).Contains(StringPool.ReadString(3277)) Then
                If If(ut.numeroActual(StringPool.ReadString(938)) > EmbeddedResource.ReadInt32(656), 1, 0) = EmbeddedResource.ReadInt32(660) Then
                    registrar = EmbeddedResource.ReadInt32(664) <> 0
                End If
            End If
        End If
        Dim url As String = GetSiteUrl(EmbeddedResource.ReadInt32(668) <> 0)
        If Trim(url).Length = EmbeddedResource.ReadInt32(672) Then url = GetSiteUrl(EmbeddedResource.ReadInt32(676) <> 0)
        Dim licenciaTemporal As String = ObtenerLicencia_X_LicenciaTemporal(url, codTipoPrograma)
        If licenciaTemporal.Length > EmbeddedResource.ReadInt32(680) Then
            RegistrarLicenciaTemporal(licenciaTemporal, codTipoPrograma)
            registrar = EmbeddedResource.ReadInt32(684) <> 0
        End If
        If registrar Then
            Try
                Dim httpb As New BasicHttpBinding()
                Dim EndPt As New EndpointAddress(StringPool.ReadString(66))
                Dim channelFactory = New ChannelFactory(Of ActualizacionesAzure.IService1)(httpb, EndPt)
                Dim cliente_az = channelFactory.CreateChannel()
                If cliente_az.EstaActivo() Then
                    ' PK is the site URL read with a stored flag. It is sent as the first argument
                    ' and later saved locally by GuardarLicenciaAzure.
                    Dim PK As String = GetSiteUrl(EmbeddedResource.ReadInt32(688) <> 0)
                    Dim fCadAz As DateTime = fCaducidad
                    Dim tipoLicAz As Integer = tipo_lic
                    Dim porcentaje As Double = EmbeddedResource.ReadDouble(692)
                    Dim codigoDescuento As Long = EmbeddedResource.ReadInt32(700)
                    Dim ok As Integer = EmbeddedResource.ReadInt32(704)
                    Dim motivoAz As String = StringPool.ReadString(951)
                    Dim fechaInicio As New DateTime(EmbeddedResource.ReadInt32(708), EmbeddedResource.ReadInt32(712), EmbeddedResource.ReadInt32(716))
                    Dim fechaFin As New DateTime(EmbeddedResource.ReadInt32(720), EmbeddedResource.ReadInt32(724), EmbeddedResource.ReadInt32(728))
                    Dim informacion As String = ""
                    Dim importe As Double = EmbeddedResource.ReadDouble(732)
                    Dim codigoAz As Long = EmbeddedResource.ReadInt32(740)
                    Dim tipoTerminal As String = ObtenerTipoTerminal()
                    Dim codigoPromocion As Long = EmbeddedResource.ReadInt32(744)
                    Dim respuesta As Boolean = cliente_az.ActualizarDemo(PK, Me.disco_num, Me.procAzure, descuento, sitio_da, hd, mac, codTipoPrograma, procesadorId, ut.obtenerF_Instalacion(), fCaducidad, tipo_lic, motivo, tipoL, caduca, cliente, "", Me.sitio, fCadAz, tipoLicAz, porcentaje, codigoDescuento, ok, motivoAz, fechaInicio, fechaFin, informacion, importe, codigoAz, tipoTerminal, codigoPromocion)
                    ' The service's licence type and expiry go into ut first. The discount
                    ' percentage is then stored both in DescuentoAz and in the database.
                    ut.TipoLicAz = tipoLicAz
                    ut.fCadAz = fCadAz
                    DescuentoAz = porcentaje
                    NuevoBloqueEmpresaBD(DescuentoAz)
                    ' A returned licence type equal to the stored value repairs both registry
                    ' entries and calls RegOkWin, as the version check does in
                    ' ApplyLicenseResponse.
                    If tipoLicAz = EmbeddedResource.ReadInt32(748) Then
                        ut.RepararDatosTerminal(StringPool.ReadString(938))
                        ut.RepararDatosTerminal(StringPool.ReadString(2198))
                        ut.RegOkWin()
                    End If
                    TengoAz = EmbeddedResource.ReadInt32(752) <> 0
                    GuardarLicenciaAzure(PK)
                    Dim varE1 As Integer = bd.GrabacionBD(StringPool.ReadString(2365) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
                    Dim varE2 As Integer = bd.GrabacionBD(StringPool.ReadString(2503) & Date.Now.ToShortDateString & StringPool.ReadString(2189) & Me.disco_num & Me.procAzure & StringPool.ReadString(787))
                    bd.GrabacionBD(StringPool.ReadString(2655) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
                    ' The discount code is inserted with its own pooled statement, separate from
                    ' the one ApplyLicenseResponse uses.
                    Dim varE3 As Integer = bd.GrabacionBD(StringPool.ReadString(3288) & CStr(codigoDescuento) & StringPool.ReadString(2189) & Me.disco_num & Me.procAzure & StringPool.ReadString(787))
                    If ok > EmbeddedResource.ReadInt32(812) Then
                        Select Case ok
                            Case EmbeddedResource.ReadInt32(816)
                                Dim Frm = New frmMensajeRegistro(StringPool.ReadString(3432) & CStr(codigoDescuento))
                                Dim DResultM As DialogResult = Frm.ShowDialog()
                            Case EmbeddedResource.ReadInt32(820)
                                Dim Frm = New frmMensajeRenovacion(fCadAz.ToShortDateString)
                                Dim DResultM As DialogResult = Frm.ShowDialog()
                        End Select
                    End If
                    If motivoAz <> StringPool.ReadString(951) Then InsertarEmpresaPeticiones_azure(motivoAz, informacion, fechaInicio, fechaFin, importe, codigoAz)
                    If codigoPromocion > EmbeddedResource.ReadInt32(832) Then NuevoBloqueoEmpresaPeticionesAz_cuentaAtras(codigoPromocion)
                End If
                Dim Icliente As System.ServiceModel.IClientChannel = cliente_az
                Icliente.Close()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Maps this machine's terminal column to one of two pooled names. A missing row, a DBNull
    ''' value or an unmatched number gives "".
    ''' </summary>
    Private Function ObtenerTipoTerminal() As String
        Dim tipo As String = ""
        Dim sql As String = StringPool.ReadString(3443) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        If dr.Read Then
            If If(IsDBNull(dr.Item(StringPool.ReadString(1188))), 1, 0) = EmbeddedResource.ReadInt32(836) Then
                If dr.Item(StringPool.ReadString(1188)) = EmbeddedResource.ReadInt32(840) Then
                    tipo = StringPool.ReadString(956)
                ElseIf dr.Item(StringPool.ReadString(1188)) = EmbeddedResource.ReadInt32(848) Then
                    tipo = StringPool.ReadString(1199)
                End If
            End If
        End If
        dr.Close()
        Return tipo
    End Function

    ''' <summary>
    ''' Logs a request returned by the service. It looks up an existing key for this motivo, and
    ''' only when that key equals a stored value does it reset and insert the log row. When
    ''' informacion differs from a pooled value, it adds an amount row and an end-date row tagged
    ''' with the code. CStr on dates and amounts uses the current culture's format.
    ''' </summary>
    Private Sub InsertarEmpresaPeticiones_azure(motivo As String, informacion As String, fechaInicio As DateTime, fechaFin As DateTime, importe As Double, codigo As Long)
        Dim PK_log_empresa As Long = EmbeddedResource.ReadInt32(856)
        Dim sql As String = StringPool.ReadString(3621) & motivo & StringPool.ReadString(3781) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
        Dim dr_aux As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        If dr_aux.Read Then
            ' CLng throws on DBNull, and this method has no Try. The callers' Try blocks catch it,
            ' which skips the rest of their success path.
            PK_log_empresa = CLng(dr_aux.Item(StringPool.ReadString(1445)))
        End If
        dr_aux.Close()
        If PK_log_empresa = EmbeddedResource.ReadInt32(888) Then
            Dim result_borrar As Integer = bd.GrabacionBD(StringPool.ReadString(2215) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
            Dim result_log_empresa As Integer = bd.GrabacionBD(StringPool.ReadString(3814) & motivo & StringPool.ReadString(3972) & informacion & StringPool.ReadString(4001) & CStr(fechaInicio) & StringPool.ReadString(2189) & Me.disco_num & Me.procAzure & StringPool.ReadString(787))
            If informacion <> StringPool.ReadString(4006) Then
                bd.GrabacionBD(StringPool.ReadString(4009) & motivo & StringPool.ReadString(4153) & CStr(importe) & StringPool.ReadString(2189) & Me.disco_num & Me.procAzure & StringPool.ReadString(787))
                Dim result_log_empresa_log As Integer = bd.GrabacionBD(StringPool.ReadString(4172) & motivo & StringPool.ReadString(4330) & CStr(fechaFin) & StringPool.ReadString(2189) & Me.disco_num & Me.procAzure & StringPool.ReadString(4357) & CStr(codigo) & StringPool.ReadString(4364))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The flag picks which pooled column or filter fragment goes into the query. The first row's
    ''' value is returned, or "" when there is no row or the value is DBNull.
    ''' </summary>
    Friend Function GetSiteUrl(principal As Boolean) As String
        Dim resultado As String = ""
        Dim sql As String = StringPool.ReadString(4367) & IIf(principal, StringPool.ReadString(4470), StringPool.ReadString(4491)) & StringPool.ReadString(4512) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        If dr.Read Then resultado = CStr(IIf(IsDBNull(dr.Item(StringPool.ReadString(336))), "", dr.Item(StringPool.ReadString(336))))
        dr.Close()
        Return resultado
    End Function

    ''' <summary>
    ''' Replaces this machine's stored licence with a delete and then an insert.
    ''' </summary>
    Private Sub GuardarLicenciaAzure(Licencia As String)
        Dim varBorrar As Integer = bd.GrabacionBD(StringPool.ReadString(4543) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
        Dim varInsertar As Integer = bd.GrabacionBD(StringPool.ReadString(4685) & Me.disco_num & Me.procAzure & StringPool.ReadString(2189) & Licencia & StringPool.ReadString(787))
    End Sub

    ''' <summary>
    ''' Asks the service to generate a key from the local expiry, program code and licence type,
    ''' then records it with GrabarLicencia. On success the generated key and the returned key are
    ''' saved locally, and the returned key's ticks and version are decoded into ut. The date stamps
    ''' are written and one dialog may appear. Errors, including a malformed returned key, are
    ''' swallowed after the earlier writes.
    ''' </summary>
    Friend Sub GenerateLicense(ByRef ut As Utilidades.Utilidades1, codTipoPrograma As Integer, descuento As Long, sitio_da As String, hd As String, mac As String, procesadorId As String, tipoL As Long, caduca As String, cliente As String, motivo As String)
        Dim PK_respuesta As String = ""
        Try
            Dim httpb As New BasicHttpBinding()
            Dim EndPt As New EndpointAddress(StringPool.ReadString(66))
            Dim channelFactory = New ChannelFactory(Of ActualizacionesAzure.IService1)(httpb, EndPt)
            Dim cliente_az = channelFactory.CreateChannel()
            If cliente_az.EstaActivo Then
                Dim fCad As DateTime = ut.ObtenerFechaCaducidad()
                Dim tLic As Integer = ut.ObtenerTipoLic()

                Dim PK As String = cliente_az.GenerarLicencia(EmbeddedResource.ReadInt32(1052), fCad, Me.cod_tipo_programa, tLic)
                Dim ok As Integer = EmbeddedResource.ReadInt32(1056)
                Dim respuesta As Boolean = cliente_az.GrabarLicencia(PK, ut.obtenerF_Instalacion(), fCad, Me.cod_tipo_programa, tLic, hd, mac, procesadorId, caduca, cliente, PK_respuesta, ok, Me.disco_num, Me.procAzure, motivo, descuento, tipoL, "")
                If respuesta = True Then
                    CrearLicenciaGeneradaAutomaticamente(PK)
                    bd.GrabacionBD(StringPool.ReadString(1907) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
                    Dim varE1 As Integer = bd.GrabacionBD(StringPool.ReadString(2043) & PK_respuesta & StringPool.ReadString(2189) & Me.disco_num & Me.procAzure & StringPool.ReadString(787))
                    ' Same decoding as in ApplyLicenseResponse, applied to PK_respuesta: a stored
                    ' split character and piece index, then Int64 ticks in a stored base. fCad is
                    ' replaced by the decoded date, so the renewal dialog shows the server date.
                    Dim cadLic As String = PK_respuesta.Split(ChrW(EmbeddedResource.ReadInt32(1096)))(EmbeddedResource.ReadInt32(1100))
                    fCad = New DateTime(Convert.ToInt64(cadLic, EmbeddedResource.ReadInt32(1104)))
                    Dim versionL As Integer = CInt(PK_respuesta.Split(ChrW(EmbeddedResource.ReadInt32(1116)))(EmbeddedResource.ReadInt32(1120)))
                    ut.EstadoAz = versionL
                    ut.fCadAz = fCad
                    respuesta = EmbeddedResource.ReadInt32(1124) <> 0
                    Dim varE2 As Integer = bd.GrabacionBD(StringPool.ReadString(2365) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
                    Dim varE3 As Integer = bd.GrabacionBD(StringPool.ReadString(2503) & Date.Now.ToShortDateString & StringPool.ReadString(2189) & Me.disco_num & Me.procAzure & StringPool.ReadString(787))
                    If ok > EmbeddedResource.ReadInt32(1156) Then
                        Select Case ok
                            Case EmbeddedResource.ReadInt32(1160)
                                ' The registration dialog here gets an empty text, while the other
                                ' paths pass a pooled prefix plus the discount code.
                                Dim Frm = New frmMensajeRegistro("")
                                Dim DResultM As DialogResult = Frm.ShowDialog()
                            Case EmbeddedResource.ReadInt32(1164)
                                Dim Frm = New frmMensajeRenovacion(fCad.ToShortDateString)
                                Dim DResultM As DialogResult = Frm.ShowDialog()
                        End Select
                    End If
                End If
            End If
            Dim Icliente As System.ServiceModel.IClientChannel = cliente_az
            Icliente.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Delete and insert pair. The delete is the same pooled statement that ActualizarBorbujaBD
    ''' runs first.
    ''' </summary>
    Private Sub CrearLicenciaGeneradaAutomaticamente(PK As String)
        Dim varBorrar As Integer = bd.GrabacionBD(StringPool.ReadString(4837) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
        Dim varInsertar As Integer = bd.GrabacionBD(StringPool.ReadString(4979) & Me.disco_num & Me.procAzure & StringPool.ReadString(2189) & PK & StringPool.ReadString(787))
    End Sub

    ''' <summary>
    ''' Filters by clase_util1's disco_num and procAzure, not the copies made in the constructor, so
    ''' it follows any later change to ut. CStr writes the percentage using the current culture's
    ''' decimal separator.
    ''' </summary>
    Private Sub NuevoBloqueEmpresaBD(Porcentaje As Double)
        Dim varBorrar As Integer = bd.GrabacionBD(StringPool.ReadString(5158) & clase_util1.disco_num & clase_util1.procAzure & StringPool.ReadString(333))
        Dim varInsertar As Integer = bd.GrabacionBD(StringPool.ReadString(5314) & clase_util1.disco_num & clase_util1.procAzure & StringPool.ReadString(2189) & CStr(Porcentaje) & StringPool.ReadString(787))
    End Sub

    ''' <summary>
    ''' Returns the service's new-version text, or the pooled default when the service is inactive
    ''' or any call throws. GenerarLicencia is called on the same channel before
    ''' ObtenerVersionNueva.
    ''' </summary>
    Private Function ComprobarVersionEstadoVersion() As String
        Dim msg As String = StringPool.ReadString(5480)
        Try
            Dim httpb As New BasicHttpBinding()
            Dim EndPt As New EndpointAddress(StringPool.ReadString(66))
            Dim channelFactory = New ChannelFactory(Of ActualizacionesAzure.IService1)(httpb, EndPt)
            Dim cliente = channelFactory.CreateChannel()
            If cliente.EstaActivo Then
                Dim fCad As DateTime = clase_util1.ObtenerFechaCaducidad()
                Dim tLic As Integer = clase_util1.ObtenerTipoLic()
                Dim PK As String = cliente.GenerarLicencia(EmbeddedResource.ReadInt32(1292), fCad, Me.cod_tipo_programa, tLic)
                msg = cliente.ObtenerVersionNueva(Me.cod_tipo_programa)
            End If
            Dim Icliente As System.ServiceModel.IClientChannel = cliente
            Icliente.Close()
        Catch ex As Exception

        End Try
        Return msg
    End Function

    ''' <summary>
    ''' Registers a temporary licence only if LicenciaValida accepts it locally. On success it
    ''' stores the licence and the returned information, decodes expiry and version, and writes a
    ''' registry string to two entries. It then deletes two files, clears old rows, shows at most
    ''' one dialog and updates the discount row. Any exception, including a DB command failing, ends
    ''' the method silently.
    ''' </summary>
    Private Sub RegistrarLicenciaTemporal(licencia As String, codTipoPrograma As Integer)
        Dim informacion As String = ""
        Try
            If LicenciaValida(licencia) Then
                Dim httpb As New BasicHttpBinding()
                Dim EndPt As New EndpointAddress(StringPool.ReadString(66))
                Dim channelFactory = New ChannelFactory(Of ActualizacionesAzure.IService1)(httpb, EndPt)
                Dim cliente_az = channelFactory.CreateChannel()
                Dim ok As Integer = EmbeddedResource.ReadInt32(1296)
                Dim codigoDescuento As Long = EmbeddedResource.ReadInt32(1300)
                Dim respuesta As Boolean = cliente_az.RegistrarLicencia(licencia, Me.disco_num, Me.procAzure, CStr(codTipoPrograma), informacion, ok, codigoDescuento)
                If respuesta Then
                    ActualizarBorbujaBD(licencia, informacion)
                    ' informacion uses the same layout as the keys above: a split on a stored
                    ' character, one piece as Int64 ticks in a stored base and another piece as
                    ' the version.
                    Dim cadLic As String = informacion.Split(ChrW(EmbeddedResource.ReadInt32(1312)))(EmbeddedResource.ReadInt32(1316))
                    Dim fechaL As New DateTime(Convert.ToInt64(cadLic, EmbeddedResource.ReadInt32(1320)))
                    Dim versionL As Integer = CInt(informacion.Split(ChrW(EmbeddedResource.ReadInt32(1332)))(EmbeddedResource.ReadInt32(1336)))
                    Dim codigo As String = ObtenerCodigoLicencia(licencia)
                    ' The registry text is part of the year, then day, month and licence code,
                    ' joined by a pooled separator. Substring drops the leading digits of the
                    ' year: for instance, an offset of 2 turns 2031 into "31".
                    Dim registro As String = fechaL.Year.ToString().Substring(EmbeddedResource.ReadInt32(1348)) & StringPool.ReadString(5491) & CStr(fechaL.Day) & StringPool.ReadString(5491) & CStr(fechaL.Month) & StringPool.ReadString(5491) & codigo
                    clase_util1.RegOk(registro, StringPool.ReadString(938), "")
                    clase_util1.RegOk(registro, StringPool.ReadString(5494), "")
                    clase_util1.RegOkWin()
                    ' Each file is deleted with Kill only after IO.File.Exists confirms it, so
                    ' missing files are skipped without error.
                    If IO.File.Exists(System.Windows.Forms.Application.StartupPath & StringPool.ReadString(5511)) Then Kill(System.Windows.Forms.Application.StartupPath & StringPool.ReadString(5511))
                    If IO.File.Exists(System.Windows.Forms.Application.StartupPath & StringPool.ReadString(5556)) Then Kill(System.Windows.Forms.Application.StartupPath & StringPool.ReadString(5556))
                    ' Old rows are cleared after the new licence and information rows are written
                    ' by ActualizarBorbujaBD. CrearLiceciaWin runs the same pooled statement that
                    ' ends this method.
                    LimpiarBurbujasAntiguas()
                    CrearLiceciaWin()
                    If ok > EmbeddedResource.ReadInt32(1376) Then
                        Select Case ok
                            Case EmbeddedResource.ReadInt32(1380)
                                Dim Frm = New frmMensajeRegistro(StringPool.ReadString(2920) & CStr(codigoDescuento))
                                Dim DResultM As DialogResult = Frm.ShowDialog()
                            Case EmbeddedResource.ReadInt32(1384)
                                Dim Frm = New frmMensajeRenovacion(fechaL.ToShortDateString)
                                Dim DResultM As DialogResult = Frm.ShowDialog()
                        End Select
                    End If
                    ' The discount row is replaced only for a code above the stored threshold;
                    ' otherwise the previous code stays.
                    If codigoDescuento > EmbeddedResource.ReadInt32(1388) Then
                        bd.GrabacionBD(StringPool.ReadString(2655) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
                        Dim varE1 As Integer = bd.GrabacionBD(StringPool.ReadString(2776) & CStr(codigoDescuento) & StringPool.ReadString(2189) & Me.disco_num & Me.procAzure & StringPool.ReadString(787))
                    End If
                    Dim varE2 As Integer = bd.GrabacionBD(StringPool.ReadString(2215) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
                End If
                Dim Icliente As System.ServiceModel.IClientChannel = cliente_az
                Icliente.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CrearLiceciaWin()
        Dim varD As Integer = bd.GrabacionBD(StringPool.ReadString(2215) & Me.disco_num & Me.procAzure & StringPool.ReadString(333))
    End Sub

    ''' <summary>
    ''' Runs a pooled delete directly on bd._conexion. OleDbCommand.ExecuteNonQuery requires that
    ''' connection to be open and throws otherwise.
    ''' </summary>
    Private Sub LimpiarBurbujasAntiguas()
        Dim sql_borbuja As String = StringPool.ReadString(5571) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
        Dim comando_borbuja As New OleDb.OleDbCommand(sql_borbuja, bd._conexion)
        Dim result_borbuja As Integer = comando_borbuja.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Two delete and insert pairs, one for the licence and one for its information text. Both
    ''' inserts use the same pooled fragments around the machine identifiers.
    ''' </summary>
    Private Sub ActualizarBorbujaBD(Licencia As String, Informacion As String)
        Dim sql As String = StringPool.ReadString(4837) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
        Dim comando_borbuja As New OleDb.OleDbCommand(sql, bd._conexion)
        Dim result_borbuja_borrar As Integer = comando_borbuja.ExecuteNonQuery()
        sql = StringPool.ReadString(5731) & Licencia & StringPool.ReadString(5877) & Me.disco_num & Me.procAzure & StringPool.ReadString(5884)
        comando_borbuja = New OleDb.OleDbCommand(sql, bd._conexion)
        Dim result_borbuja_insert As Integer = comando_borbuja.ExecuteNonQuery()
        sql = StringPool.ReadString(5891) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
        comando_borbuja = New OleDb.OleDbCommand(sql, bd._conexion)
        Dim result_info_borrar As Integer = comando_borbuja.ExecuteNonQuery()
        sql = StringPool.ReadString(6027) & Informacion & StringPool.ReadString(5877) & Me.disco_num & Me.procAzure & StringPool.ReadString(5884)
        comando_borbuja = New OleDb.OleDbCommand(sql, bd._conexion)
        Dim result_info_insert As Integer = comando_borbuja.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Returns the service's conversion of the given text, or "" on any exception. No EstaActivo
    ''' check is made, so an unreachable service gives "" through the Catch.
    ''' </summary>
    Private Function ObtenerLicencia_X_LicenciaTemporal(licencia As String, codTipoPrograma As Integer) As String
        Dim resultado As String = ""
        Try
            Dim httpb As New BasicHttpBinding()
            Dim EndPt As New EndpointAddress(StringPool.ReadString(66))
            Dim channelFactory = New ChannelFactory(Of ActualizacionesAzure.IService1)(httpb, EndPt)
            Dim cliente_az = channelFactory.CreateChannel()
            resultado = cliente_az.ObtenerLicencia_X_LicenciaTemporal(licencia, codTipoPrograma)
            Dim Icliente As System.ServiceModel.IClientChannel = cliente_az
            Icliente.Close()
        Catch ex As Exception
            resultado = ""
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Reads a stored date for this machine and measures the time to now with DateDiff, using a
    ''' stored interval and week settings. The permission flag changes only when that difference is
    ''' below a threshold. CDate throws on DBNull or unparseable text, and nothing here catches it.
    ''' </summary>
    Private Function ComprobarPermisoAz_24H() As Boolean
        Dim permiso As Boolean = EmbeddedResource.ReadInt32(1476) <> 0
        Dim sql As String = StringPool.ReadString(6167) & Me.disco_num & Me.procAzure & StringPool.ReadString(333)
        Dim dr_empresa As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        If dr_empresa.Read Then
            Dim fecha As DateTime = CDate(dr_empresa.Item(StringPool.ReadString(336)))
            If DateDiff(CType(EmbeddedResource.ReadInt32(1480), DateInterval), fecha, Date.Now, CType(EmbeddedResource.ReadInt32(1484), FirstDayOfWeek), CType(EmbeddedResource.ReadInt32(1488), FirstWeekOfYear)) < EmbeddedResource.ReadInt32(1492) Then
                permiso = EmbeddedResource.ReadInt32(1496) <> 0
            End If
        End If
        dr_empresa.Close()
        Return permiso
    End Function

    ''' <summary>
    ''' Takes a fixed-length slice of one split piece of the licence. A missing piece or a short
    ''' slice throws, and the pooled default is returned instead.
    ''' </summary>
    Private Function ObtenerCodigoLicencia(licencia As String) As String
        Dim codigo As String = StringPool.ReadString(4006)
        Try
            Dim parte As String = licencia.Split(ChrW(EmbeddedResource.ReadInt32(1508)))(EmbeddedResource.ReadInt32(1512))
            codigo = parte.Substring(EmbeddedResource.ReadInt32(1516), EmbeddedResource.ReadInt32(1520))
        Catch ex As Exception

        End Try
        Return codigo
    End Function

    ''' <summary>
    ''' Parses a control number, month, day and year from split pieces of the licence. The year is a
    ''' pooled prefix joined to a substring. The date is compared with now plus a stored month
    ''' offset. Text no longer than the stored length keeps the initial result.
    ''' </summary>
    Private Function LicenciaValida(licencia As String) As Boolean
        Dim valida As Boolean = EmbeddedResource.ReadInt32(1524) <> 0
        If licencia.Length > EmbeddedResource.ReadInt32(1528) Then
            Try
                Dim partes() As String = licencia.Split(ChrW(EmbeddedResource.ReadInt32(1540)))
                ' control is only parsed, but a non-numeric piece still makes CInt throw and sends
                ' the check to the Catch result.
                Dim control As Integer = CInt(partes(EmbeddedResource.ReadInt32(1544)).Substring(EmbeddedResource.ReadInt32(1548), EmbeddedResource.ReadInt32(1552)))
                Dim mes As Integer = CInt(partes(EmbeddedResource.ReadInt32(1556)).Substring(EmbeddedResource.ReadInt32(1560)))
                Dim dia As Integer = CInt(partes(EmbeddedResource.ReadInt32(1564)).Substring(EmbeddedResource.ReadInt32(1568), EmbeddedResource.ReadInt32(1572)))
                Dim anio As Integer = CInt(StringPool.ReadString(6335) & partes(EmbeddedResource.ReadInt32(1576)).Substring(EmbeddedResource.ReadInt32(1580)))
                ' New DateTime throws ArgumentOutOfRangeException for impossible values such as
                ' month 13 or day 31 in April. That lands in the Catch, so those licences get the
                ' same result as unparseable ones.
                Dim fecha As New DateTime(anio, mes, dia)
                If DateTime.Compare(fecha, Date.Now.AddMonths(EmbeddedResource.ReadInt32(1584))) > EmbeddedResource.ReadInt32(1588) Then
                    valida = EmbeddedResource.ReadInt32(1592) <> 0
                Else
                    valida = EmbeddedResource.ReadInt32(1596) <> 0
                End If
            Catch ex As Exception
                valida = EmbeddedResource.ReadInt32(1600) <> 0
            End Try
        End If
        Return valida
    End Function


End Class
End Namespace
