' Asks the tax service for a document's status using its key, then stores the reply and records
' the result in the local database. The constructor opens the shared database connection, prepares
' the log folders and loads the credentials; Consultar then uses them to get a token, run the
' status query and save the answer. The reply file is named after the consecutive number, or after
' the key when none is given. Errors are shown to the user in a message box instead of being
' returned.
Imports FacturacionElectronica
Imports System.IO
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports FirmaXadesNet
Imports FirmaXadesNet.Crypto
Imports FirmaXadesNet.Signature.Parameters
Imports FirmaXadesNet.Utils
Imports AccessKeys
Namespace FacturacionElectronica
Public Class ConsultaFacturaCH
    Dim clave As String
    Dim numeroConseutivo As String
    ''' <summary>
    ''' Both stay empty strings when the credentials query returns no row, and are passed unchanged
    ''' to the token request.
    ''' </summary>
    Dim client_id As String = ""
    Dim token_user As String = ""

    'AGREGADO DE LOGGER --------------------
    Dim rootDirectory As String = Application.StartupPath & StringResources.ReadString(7001) & Now.Year & StringResources.ReadString(1426) & Now.Month
    'LOGGER--------------------------
    Public Sub New(ByVal _clave As String, ByVal _numeroConseutivo As String)
        ' Sets the shared AppGlobals database and connection, so other code reading them uses this
        ' connection from now on.
        AppGlobals.Database = Utilidades.ConexionBD.AbrirConexionXTipoPrograma(AppGlobals.ConfigKey)
        AppGlobals.Connection = AppGlobals.Database._conexion
        clave = _clave
        numeroConseutivo = _numeroConseutivo

        If Not File.Exists(Application.StartupPath + StringResources.ReadString(7022)) Then
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath + StringResources.ReadString(7022))
        End If

        If Not File.Exists(rootDirectory) Then
            My.Computer.FileSystem.CreateDirectory(rootDirectory)
        End If
        ' Runs last because it queries through the connection opened above.
        DatosDesdeDB()
    End Sub

    'WSDL https://apis.hacienda.go.cr/facturacionPrueba/consulta?numeroFactura
    'Request: comprobante-pruebas y comprobante-prod
    Sub Consultar()
        Try
            ' A blank key stops here, before any token request, network call or file write.
            If clave.Trim.Length = 0 Then
                MsgBox(StringResources.ReadString(6660), vbOKOnly, vbNullString)
                Exit Sub
            End If

            Dim RutaRespuestas As String = rootDirectory + StringResources.ReadString(6717)
            Dim NombreFactura As String = ""

            ' With an empty consecutive number the key names the file, so key "X" with no number
            ' writes the reply as "X" plus the extension.
            If numeroConseutivo.Length = 0 Then
                NombreFactura = clave
            Else
                NombreFactura = numeroConseutivo
            End If

            Dim token = ""
            ' getToken shows its own message and rethrows, so a token failure shows two message
            ' boxes, one from getToken and one from the catch below.
            token = getToken()

            Dim Com As New Comunicacion
            Com.ConsultaEstatus(token, clave)

            Dim r As String = ""
            r = Com.jsonRespuesta

            ' The JSON reply is always written; the XML below exists only for a final status.
            Dim wr As StreamWriter = New StreamWriter(RutaRespuestas + NombreFactura + StringResources.ReadString(6720))
            wr.Write(r)
            wr.Close()

            If Not IsNothing(Com.xmlRespuesta) Then
                'El estatus es Aceptado o Rechazado
                Com.xmlRespuesta.Save(RutaRespuestas + NombreFactura + StringResources.ReadString(6773))
            Else
                'El estatus es Procesando
            End If

            Dim mensajeRespuesta As String = If(StringResources.ReadString(6818) + Com.mensajeRespuesta, "")

            Dim comentario As String = StringResources.ReadString(6835) + clave + StringResources.ReadString(6866)

            'Actualizar DB
            AppGlobals.Database.Update_BD_Local(StringResources.ReadString(6869), mensajeRespuesta, "", False, comentario, False, "", "", "", -1L)

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, vbNullString)
        End Try
    End Sub

    Function getToken() As String
        Try
            Dim t As New TokenHacienda
            t.GetTokenHacienda(client_id, token_user)
            Return t.accessToken
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Function
    Private Sub DatosDesdeDB()
        Dim estrSQL As String = StringResources.ReadString(6886)
        Dim mrsDatos As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(estrSQL)
        ' Only the first row is read; further rows are ignored.
        If mrsDatos.Read Then
            ' IIf evaluates both branches, and a DBNull value becomes an empty string.
            client_id = IIf(IsDBNull(mrsDatos(StringResources.ReadString(6947))), "", mrsDatos(StringResources.ReadString(6947)))
            token_user = IIf(IsDBNull(mrsDatos(StringResources.ReadString(6978))), "", mrsDatos(StringResources.ReadString(6978)))
        End If
        mrsDatos.Close()
    End Sub
End Class
End Namespace
