Imports System.Management

Namespace Utilidades
Partial Public Class Redimensionar
    Private ConexionBBDD As OleDb.OleDbConnection
    Dim CampoNombreEmpresa, CampoNombreProc As String
    Public Sub New(ByVal Conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String)
        ConexionBBDD = Conexion
        CampoNombreEmpresa = disco
        CampoNombreProc = proc
    End Sub

    Private Sub ActualizarRegistro(ByVal anchoActual As Integer, ByVal altoActual As Integer)
        Dim consulta As String
        Dim cmd As New OleDb.OleDbCommand()

        Try
            ' The key is CampoNombreEmpresa followed directly by CampoNombreProc, with no
            ' separator, matching the key ObtenerDimensiones reads. If no row has that key,
            ' nothing is written.
            consulta = "UPDATE PANTALLA SET PANTALLA.RESOLICUSR = #" & anchoActual & "#, PANTALLA.RESOLALTUSR = #" & altoActual & "# WHERE PANTALLA.NOMBREDISC = '" & CampoNombreEmpresa & CampoNombreProc & "'"
            cmd = New OleDb.OleDbCommand(consulta, ConexionBBDD)
            Dim RetVal As Integer = cmd.ExecuteNonQuery()
        Catch ex As Exception


        End Try

        If cmd Is Nothing = False Then
            cmd.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' ancho and alto keep their incoming values when no row matches or the query fails. Only the
    ''' first row is read.
    ''' </summary>
    Public Sub ObtenerDimensiones(ByRef ancho As Integer, ByRef alto As Integer)
        Dim consulta As String
        Dim lector As DataTableReader = Nothing

        Try
            consulta = "Select RESOLICUSR, RESOLALTUSR from PANTALLA where NOMBREDISC='" & CampoNombreEmpresa & CampoNombreProc & "'"

            Dim da As New OleDb.OleDbDataAdapter(consulta, ConexionBBDD)
            Dim Dt As New DataTable
            Dim R As Integer = da.Fill(Dt)

            lector = Dt.CreateDataReader

            If (lector.Read()) Then
                ' Each stored size that is null falls back separately to the primary screen's
                ' working area.
                ancho = IIf(IsDBNull(lector("RESOLICUSR")), Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width, lector("RESOLICUSR"))
                alto = IIf(IsDBNull(lector("RESOLALTUSR")), Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height, lector("RESOLALTUSR"))
            End If

        Catch ex As Exception

        End Try

        If lector Is Nothing = False Then
            lector.Close()
        End If

    End Sub

    Public Sub ReducirResolucion(ByVal form As Windows.Forms.Control)
        Dim tamaño_inicial_ancho, tamaño_inicial_alto, tamaño_nuevo_ancho, tamaño_nuevo_alto As Integer

        tamaño_inicial_ancho = form.Width
        tamaño_inicial_alto = form.Height

        ' If either side is already at its minimum, the form cannot shrink, so it takes the whole
        ' working area instead.
        If tamaño_inicial_ancho = form.MinimumSize.Width Or tamaño_inicial_alto = form.MinimumSize.Height Then 'Si no se ha cargado el tamaño, es porque el form. sólo es consulta.
            tamaño_nuevo_ancho = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width
            tamaño_nuevo_alto = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height
        Else
            ' Width shrinks by 5% and height by 10%. For example, 1000x800 becomes 950x720,
            ' rounded to whole pixels.
            tamaño_nuevo_ancho = tamaño_inicial_ancho * 0.95
            tamaño_nuevo_alto = tamaño_inicial_alto * 0.9

            ' Neither side is allowed below MinimumSize.
            If tamaño_nuevo_ancho < form.MinimumSize.Width Then tamaño_nuevo_ancho = form.MinimumSize.Width
            If tamaño_nuevo_alto < form.MinimumSize.Height Then tamaño_nuevo_alto = form.MinimumSize.Height
        End If

        ' Actualizar tabla PANTALLA BBDD
        ActualizarRegistro(tamaño_nuevo_ancho, tamaño_nuevo_alto)

        ' Ajustar el tamaño del Formulario
        CambiarTamaño(form, tamaño_inicial_ancho, tamaño_inicial_alto, tamaño_nuevo_ancho, tamaño_nuevo_alto, True)

    End Sub

    ''' <summary>
    ''' Any failure returns False. This includes a non-success HTTP status, because GetResponse
    ''' throws in that case.
    ''' </summary>
    Public Function ExisteConexionInternet() As Boolean

        Dim direccionWeb As New System.Uri("http://www.google.com")
        Dim solicitud As System.Net.WebRequest
        solicitud = System.Net.WebRequest.Create(direccionWeb)
        Dim respuesta As System.Net.WebResponse


        Try
            respuesta = solicitud.GetResponse()
            respuesta.Close()
            solicitud = Nothing
            Return True
        Catch ex As Exception
            solicitud = Nothing
            Return False
        End Try
    End Function

End Class
End Namespace
