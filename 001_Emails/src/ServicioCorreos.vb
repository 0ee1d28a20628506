Imports System.Data.OleDb
Imports Emails.Generated

' The mail service that 005 (customer file), 018 (assistance) and 023 (till) call under the namespace ServicioCorreos:
' it hands on to this part's compose window (frmEnvio), account window (frmConfigEmail) and sender (Envio).
Namespace Global.ServicioCorreos

    ''' <summary>Compose and send a mail to one customer: frmEnvio on the host's connection.</summary>
    Public Class FrmEnvioCorreo
        Inherits Emails.frmEnvio

        Public Sub New(ByVal conexion As OleDbConnection, ByVal ancho As Double, ByVal alto As Double, ByVal disco As String, ByVal proc As String, ByVal email As String)
            MyBase.New(Preparar(conexion, disco, proc, ancho, alto, New List(Of String) From {email}))
        End Sub

        ''' <summary>Hands the host's connection and machine keys to the module before its window is built.</summary>
        Friend Shared Function Preparar(Of T)(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal ancho As Double, ByVal alto As Double, ByVal valor As T) As T
            Theme.Conexion = conexion
            Theme.Disco = disco
            Theme.ProcesoSeleccionado = proc
            Theme.LibRedimension = New Utilidades.Redimensionar(conexion, disco, proc)
            Theme.anchoRedimension = ancho
            Theme.altoRedimension = alto
            Return valor
        End Function
    End Class

    ''' <summary>The sender account window (frmConfigEmail) as a dialog.</summary>
    Public Class frmPrincipal
        Inherits Emails.frmConfigEmail

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idioma As String)
            MyBase.New(FrmEnvioCorreo.Preparar(conexion, disco, proc, 0, 0, conexion), disco, proc, Theme.LibRedimension, idioma, True)
        End Sub
    End Class

    ''' <summary>Sends a mail from the account stored in Email_Envios, without a window.</summary>
    Public Class EnviarCorreo
        Private ReadOnly _bd As Utilidades.ConexionBD
        Private ReadOnly _remitente As String
        Private ReadOnly _asunto As String
        Private ReadOnly _cuerpo As String
        Private ReadOnly _destinatario As String
        Private ReadOnly _adjuntos As List(Of String)
        Private ReadOnly _copia As String
        Private ReadOnly _cuenta As String

        Public Sub New(ByVal bd As Utilidades.ConexionBD, ByVal remitente As String, ByVal asunto As String, ByVal cuerpo As String, ByVal destinatario As String, ByVal adjuntos As List(Of String), ByVal copia As String, ByVal cuenta As String)
            _bd = bd
            _remitente = remitente
            _asunto = asunto
            _cuerpo = cuerpo
            _destinatario = destinatario
            _adjuntos = If(adjuntos, New List(Of String))
            _copia = copia
            _cuenta = cuenta
        End Sub

        ''' <summary>The till's ticket (attached PDF) to the customer's address.</summary>
        Public Function EnviarTicket() As Boolean
            Return Enviar(_destinatario)
        End Function

        ''' <summary>The assistance message, to the company's own mailbox (the stored account).</summary>
        Public Function EnviarAsistencia() As Boolean
            Return Enviar(Nothing)
        End Function

        Private Function Enviar(ByVal destinatario As String) As Boolean
            Dim usuario As String = ""
            Dim password As String = ""
            ' The account that sends: the Email_Envios row whose usuario is cuenta, else the first stored one
            ' (what the callers' "usuario.envios" names).
            Dim lector As OleDbDataReader = _bd.ConsultaBD(sSQL_EmailEnvios)
            While lector.Read
                If usuario.Length = 0 OrElse String.Equals(lector("usuario").ToString, _cuenta, StringComparison.OrdinalIgnoreCase) Then
                    usuario = If(IsDBNull(lector("usuario")), "", lector("usuario"))
                    password = If(IsDBNull(lector("password")), "", lector("password"))
                End If
            End While
            lector.Close()
            If usuario.Length = 0 Then Return False
            ' A copy, when given, goes with the other addresses.
            Dim destinos As String = If(destinatario, usuario) & If(String.IsNullOrEmpty(_copia), "", ";" & _copia)
            Dim envio As New Emails.Envio(_remitente, usuario, password, "", _asunto, _cuerpo, destinos, _adjuntos)
            ' Enviar gives True when the send failed and the user asked to retry it.
            Do While envio.Enviar()
            Loop
            Return envio.Enviado
        End Function
    End Class

End Namespace
