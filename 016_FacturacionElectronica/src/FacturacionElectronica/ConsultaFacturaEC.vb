' Queries the tax state of one electronic document by its key and records the reply locally. The
' constructor replaces the shared AppGlobals connection, creates the Facturas folder under the
' startup path with year and month subfolders, and then loads the client credentials from
' fe_Configuracion. This order means the credentials are loaded before getToken uses them.
' Consultar sends the stored key to ComunicacionEC and passes the returned state text to the local
' database update. Its errors are shown in a message box instead of being raised.
Imports System.Windows.Forms
Imports AccessKeys
Imports Utilidades


Namespace FacturacionElectronica
Public Class ConsultaFacturaEC
    Private _clave As String
    Private _NumeroConsecutivoReceptor As String
    Private ClientId As String = ""
    Private ClientSecret As String = ""
    Private carpetaFacturas_logs As String
    Public Sub New(_clave As String, _numeroConseutivo As String)

        ' The month has no leading zero, so March gives a folder ending in \3, and the path is
        ' fixed when the object is built.
        carpetaFacturas_logs = Application.StartupPath & Chr(92) & "Facturas" & Chr(92) & Now.Year & Chr(92) & Now.Month


        ' Every other user of AppGlobals sees the connection opened here.
        AppGlobals.Database = ConexionBD.AbrirConexionXTipoPrograma(AppGlobals.ConfigKey)
        AppGlobals.Connection = AppGlobals.Database._conexion
        Me._clave = _clave

        Me._NumeroConsecutivoReceptor = _numeroConseutivo
        If IO.File.Exists(Application.StartupPath & Chr(92) & "Facturas") = False Then

            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & Chr(92) & "Facturas")
        End If


        If IO.File.Exists(carpetaFacturas_logs) = False Then
            My.Computer.FileSystem.CreateDirectory(carpetaFacturas_logs)
        End If
        ' This must come after the connection is opened, because it reads through
        ' AppGlobals.Database.
        ConsultaLlaves()

    End Sub
    Public Sub Consultar()
        Try
            ' A key that is blank or only whitespace stops here with a message, and nothing is
            ' sent.
            If _clave.Trim.Length = 0 Then
                MsgBox("Clave consultada está vacia")
            Else

                Dim numeroConsecutivo As String = ""
                If _NumeroConsecutivoReceptor.Length = 0 Then
                    numeroConsecutivo = Me._clave
                Else
                    numeroConsecutivo = _NumeroConsecutivoReceptor
                End If
                Dim com As New ComunicacionEC
                Dim DatosTributarios As ComunicacionEC.DatosTributarios = com.ConsultarEC(Me._clave)

                Dim Responsestring As String = "response-ind-estado: " & DatosTributarios.Estado

                Dim detalle As String = "Mensaje de Respuesta sobre Contribuyente consultado, Clave:" & Me._clave & "."

                AppGlobals.Database.Update_BD_Local("Delete from fe_DocumentoReferencia", Responsestring, "", False, detalle, False, "", "", "", -1L)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Public Function getToken() As String
        Try
            Dim token_actual As TokenHacienda = New TokenHacienda()
            token_actual.GetTokenHacienda(Me.ClientId, Me.ClientSecret)
            Return token_actual.accessToken
        Catch ex As Exception
            MsgBox(ex.Message)
            ' The message is shown first, then the exception is still passed up to the caller.
            Throw
        End Try
    End Function
    Private Sub ConsultaLlaves()
        Dim sql As String = "Select * From fe_Configuracion;"
        Dim reader As System.Data.DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(sql)
        ' Only the first row is read. If the table is empty, both credentials stay as empty
        ' strings.
        If reader.Read Then
            ' A DBNull column becomes an empty string.
            Me.ClientId = IIf(IsDBNull(reader("usuaro_haciende")), "", reader("usuaro_haciende"))
            Me.ClientSecret = IIf(IsDBNull(reader("pin_haciende")), "", reader("pin_haciende"))

        End If
        reader.Close()
    End Sub
End Class
End Namespace
