''' <summary>
''' Keeps an update counter in the Comprobar_Actualizacion table and opens the update dialog. The
''' constructor builds a ConexionNet on the same connection it stores, and MostrarActualizcion
''' passes that connection, disco_num, procesosAzure and a RedimensionarNet built from them to
''' frmActualizacion. EsDiaDeActualizacion reads the first row and does one of three things: creates
''' the row, raises the version once per day, or handles version 90 through a retry count.
''' </summary>
Public Class ComprobarActualizacion

    Private conexionN As ConexionNet
    Private disco_num As String
    Private procesosAzure As String
    Dim conex As OleDb.OleDbConnection

    Sub New(con As OleDb.OleDbConnection, disco_num As String, procAzure As String)
        conex = con
        conexionN = New ConexionNet(con)
        Me.disco_num = disco_num
        Me.procesosAzure = procAzure
    End Sub

    Public Sub MostrarActualizcion(pos As Point, tamaño As Size)
        Dim redimcionar As New RedimensionarNet(conex, disco_num, procesosAzure)
        Dim frmactualizacion As New frmActualizacion(conex, disco_num, procesosAzure, redimcionar, pos, tamaño, "")
        ' ShowDialog blocks until the form closes, so the method returns only after the update
        ' dialog ends.
        Dim res = frmactualizacion.ShowDialog()
    End Sub
    ''' <summary>
    ''' Returns True only when the version is 90 and fewer than 3 retries are recorded. Example:
    ''' with retries at 2, they become 3 and the call returns True. The next call then sets the
    ''' version to 1, the date to tomorrow and the retries to 0, and returns False.
    ''' </summary>
    Public Function EsDiaDeActualizacion() As Boolean
        Dim resultado As Boolean = False
        Dim fechaHoyString As String = Date.Now.ToString(cs_FormatoFecha)
        Dim instruccion As String = "SELECT version_actual, fecha_sig_actualiacion, reintentos_act FROM Comprobar_Actualizacion"
        Dim dr = conexionN.ConsultaBD_DataTableReader(instruccion)
        If dr.Read Then
            ' A null version is read as 1.
            Dim version As Integer = CInt(IIf(IsDBNull(dr(cs_VersionActual)) = True, 1, dr(cs_VersionActual)))
            ' A null date becomes today, so the version is raised on this call; the date is
            ' read with cs_FormatoFecha and compared with today, so both sides must use it.
            Dim fechaSig As String = CStr(IIf(IsDBNull(dr(cs_FechaSigActualiacion)) = True, fechaHoyString, dr(cs_FechaSigActualiacion)))
            Dim fechaSigDate As Date
            Dim reintentosAct As Integer = CInt(IIf(IsDBNull(dr(cs_ReintentosAct)) = True, 0, dr(cs_ReintentosAct)))
            Dim instrucAct As String = ""
            ' Version 90 is checked before the date, so the date is ignored until the retries run
            ' out.
            If version = 90 Then
                If reintentosAct < 3 Then
                    instrucAct = "UPDATE " & cs_Comprobar_Actualizacion & " SET " & cs_ReintentosAct & "=" & reintentosAct + 1 & ";"
                    Dim res = conexionN.GrabacionBD(instrucAct)
                    resultado = True 'Hay que actualizar
                Else
                    ' These UPDATEs have no WHERE clause, so the table is treated as holding a
                    ' single row. All three statements go to GrabacionBD in one call.
                    instrucAct = "UPDATE " & cs_Comprobar_Actualizacion & " SET " & cs_VersionActual & "=" & 1 & ";"
                    instrucAct = instrucAct & "UPDATE " & cs_Comprobar_Actualizacion & " SET " & cs_FechaSigActualiacion & "='" & Date.Now.AddDays(1).ToString(cs_FormatoFecha) & "';"
                    instrucAct = instrucAct & "UPDATE " & cs_Comprobar_Actualizacion & " SET " & cs_ReintentosAct & "=" & 0 & ";"
                    conexionN.GrabacionBD(instrucAct)
                End If
            ElseIf fechaSig = fechaHoyString OrElse (Date.TryParseExact(fechaSig, cs_FormatoFecha, Nothing, Globalization.DateTimeStyles.None, fechaSigDate) AndAlso fechaSigDate < Date.Today) Then
                instrucAct = "UPDATE " & cs_Comprobar_Actualizacion & " SET " & cs_VersionActual & "=" & version + 1 & ";"
                instrucAct = instrucAct & "UPDATE " & cs_Comprobar_Actualizacion & " SET " & cs_FechaSigActualiacion & "='" & Date.Now.AddDays(1).ToString(cs_FormatoFecha) & "';"
                Dim res = conexionN.GrabacionBD(instrucAct)
            End If
        Else
            ' When the table is empty, this starts a row at version 1 due tomorrow. The retry
            ' column is left out, and a null there is read as 0.
            Dim resUpNet = conexionN.GrabacionBD("INSERT INTO " & cs_Comprobar_Actualizacion & " (" & cs_VersionActual & ", " & cs_FechaSigActualiacion & ") VALUES (" & 1 & ", '" & Date.Now.AddDays(1).ToString(cs_FormatoFecha) & "')")
        End If

        Return resultado
    End Function


End Class
