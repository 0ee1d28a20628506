' Rescales a Windows Forms form and its controls from an old size to a new one, and stores the
' resulting form size in the Resoluciones row keyed by mDisco & mProc. CambiarTamaño computes
' width and height ratios and resizes the form. It then scales each control's size, position and
' font, recursing through CambiarTamañoHijos, and finally saves the size through
' GrabarNuevaResolucion. ObtenerDimensiones reads the saved size back. ReducirResolucion switches
' a form between its minimum size and the working area by calling CambiarTamaño, and AbrirAyuda
' opens a help video or a local file.
Imports System.Data.OleDb
Public Class RedimensionarNet
    Private mConexion As OleDbConnection
    Private mDisco As String
    Private mProc As String
    Public Sub New(ByVal Conexion As OleDbConnection, ByVal disco As String, proc As String)
        mConexion = Conexion
        mDisco = disco
        mProc = proc
    End Sub

    'OJO el formulario ha de estar en el menor tamaño de resolucion, controlar cuando se sale
    Public Sub CambiarTamaño(ByVal form As System.Windows.Forms.Form, ByVal anchoAnt As Double, ByVal altoAnt As Double, ByVal anchoNuevo As Double, ByVal altoNuevo As Double, Optional ByVal grabarNuevoTamaño As Boolean = True)
        Dim ctr As Control
        Dim anchoProporcion As Double
        Dim altoProporcion As Double
        Dim fuenteProporcion As Double
        ' A zero old dimension gives a ratio of 1, so that axis stays as it is instead of dividing
        ' by zero. Example: going from 800x600 to 1200x900 gives 1.5 on both axes.
        If anchoAnt = 0 Then
            anchoProporcion = 1
        Else
            anchoProporcion = anchoNuevo / anchoAnt
        End If
        If altoAnt = 0 Then
            altoProporcion = 1
        Else
            altoProporcion = altoNuevo / altoAnt
        End If
        form.Width = form.Width * anchoProporcion
        form.Height = form.Height * altoProporcion
        For Each ctr In form.Controls
            ' The font ratio is the mean of both ratios capped at 1, so fonts can shrink but never
            ' grow. With 1.5 and 1.5 it stays at 1. Going from 1200x900 to 800x600 gives about
            ' 0.667, so an 11-point font becomes about 7.3 points.
            fuenteProporcion = (altoProporcion + anchoProporcion) / 2
            If fuenteProporcion > 1 Then
                fuenteProporcion = 1
            End If
            'sin control de errores No va correctamente
            On Error Resume Next
            ' A control whose Tag contains Image is skipped here together with its children. In
            ' CambiarTamañoHijos the children of such a control are still scaled, because there
            ' the recursion runs before the Tag check.
            If Not (IsNothing(ctr.Tag)) AndAlso ctr.Tag.ToString.Contains("Image") Then
            Else
                If ctr.HasChildren Then
                    ' Type names are compared as exact strings, so only these exact classes, not
                    ' subclasses, keep their children unscaled. The control itself is still
                    ' resized below.
                    If ctr.GetType().ToString() = "System.Windows.Forms.TabControl" Then
                        'Do nothing
                    ElseIf ctr.GetType().ToString() = "System.Windows.Forms.DateTimePicker" Then
                        'Do nothing
                    Else
                        CambiarTamañoHijos(ctr, anchoProporcion, altoProporcion, fuenteProporcion)
                    End If
                End If
                ' Left and Top are relative to the parent, so scaling them by the same ratios as
                ' the sizes keeps the layout proportional inside the scaled parent. The Double
                ' results are rounded when they are assigned back to the integer properties.
                ctr.Width = ctr.Width * anchoProporcion
                ctr.Height = ctr.Height * altoProporcion
                ctr.Left = ctr.Left * anchoProporcion
                ctr.Top = ctr.Top * altoProporcion
                AjustarTamanioLetraControl(ctr, fuenteProporcion)
            End If
            On Error GoTo 0
        Next
        ' Only the form's final width and height are saved. Passing False resizes the form without
        ' touching the table.
        If grabarNuevoTamaño Then
            GrabarNuevaResolucion(form.Width, form.Height)
        End If
    End Sub

    'OJO el formulario ha de estar en el menor tamaño de resolucion, controlar cuando se sale
    Public Sub CambiarTamañoHijos(ByVal form As System.Windows.Forms.Control, ByVal proporcionAncho As Double, ByVal proporcionAlto As Double, ByVal proporcionFuente As Double)
        Dim ctr As Control
        For Each ctr In form.Controls
            'sin control de errores No va correctamente
            On Error Resume Next
            If ctr.HasChildren Then
                If ctr.GetType().ToString() = "System.Windows.Forms.TabControl" Then
                    'Do nothing
                ElseIf ctr.GetType().ToString() = "System.Windows.Forms.DateTimePicker" Then
                    'Do nothing
                Else
                    CambiarTamañoHijos(ctr, proporcionAncho, proporcionAlto, proporcionFuente)
                End If
            End If
            If Not (IsNothing(ctr.Tag)) AndAlso ctr.Tag.ToString.Contains("Image") Then
            Else
                ctr.Width = ctr.Width * proporcionAncho
                ctr.Height = ctr.Height * proporcionAlto
                ctr.Left = ctr.Left * proporcionAncho
                ctr.Top = ctr.Top * proporcionAlto
                AjustarTamanioLetraControl(ctr, proporcionFuente)
            End If
            On Error GoTo 0
        Next
    End Sub

    ''' <summary>
    ''' TabControl and Panel fonts are left alone. Labels, check boxes, buttons and radio buttons
    ''' get a new font with the same name and style at the scaled size. DataGridView header and cell
    ''' fonts, MonthCalendar and any other control get a font built from name and size only, which
    ''' uses the regular style.
    ''' </summary>
    Private Sub AjustarTamanioLetraControl(ByVal ctr As Control, ByVal proporcionFuente As Double)
        'Para los controles tipo panel no retocamos el tamaño de la letra
        If ctr.GetType().ToString() = "System.Windows.Forms.TabControl" Then
            'Do nothing
        ElseIf TypeOf (ctr) Is Panel Then
        ElseIf TypeOf (ctr) Is Label Then
            Dim ctrLbl As Label = ctr
            Dim nombreFuente As String = ctrLbl.Font.Name
            Dim tamañoFuente As Single = ctrLbl.Font.Size * proporcionFuente
            Dim estilo As FontStyle = ctrLbl.Font.Style
            ctrLbl.Font = New Font(nombreFuente, tamañoFuente, estilo)
        ElseIf TypeOf (ctr) Is CheckBox Then
            Dim ctrCheck As CheckBox = ctr
            Dim nombreFuente As String = ctrCheck.Font.Name
            Dim tamañoFuente As Single = ctrCheck.Font.Size * proporcionFuente
            Dim estilo As FontStyle = ctrCheck.Font.Style
            ctrCheck.Font = New Font(nombreFuente, tamañoFuente, estilo)
        ElseIf TypeOf (ctr) Is Button Then
            Dim ctrBoton As Button = ctr
            Dim nombreFuente As String = ctrBoton.Font.Name
            Dim tamañoFuente As Single = ctrBoton.Font.Size * proporcionFuente
            Dim estilo As FontStyle = ctrBoton.Font.Style
            ctrBoton.Font = New Font(nombreFuente, tamañoFuente, estilo)
        ElseIf TypeOf (ctr) Is RadioButton Then
            Dim ctrRadio As RadioButton = ctr
            Dim nombreFuente As String = ctrRadio.Font.Name
            Dim tamañoFuente As Single = ctrRadio.Font.Size * proporcionFuente
            Dim estilo As FontStyle = ctrRadio.Font.Style
            ctrRadio.Font = New Font(nombreFuente, tamañoFuente, estilo)
        ElseIf TypeOf (ctr) Is DataGridView Then
            Dim ctrDataGrid As DataGridView = ctr

            'cabecera del datagrid
            Dim nombreFuenteCabecera As String = ctrDataGrid.ColumnHeadersDefaultCellStyle.Font.Name
            'datos del datagrid
            Dim nombreFuenteDatos As String = ctrDataGrid.DefaultCellStyle.Font.Name

            'cabecera del datagrid
            Dim tamañoFuenteCabecera As Single = ctrDataGrid.ColumnHeadersDefaultCellStyle.Font.Size
            'datos del datagrid
            Dim tamañoFuenteDatos As Single = ctrDataGrid.DefaultCellStyle.Font.Size

            ctrDataGrid.ColumnHeadersDefaultCellStyle.Font = New Font(nombreFuenteCabecera, tamañoFuenteCabecera * proporcionFuente)
            ctrDataGrid.DefaultCellStyle.Font = New Font(nombreFuenteDatos, tamañoFuenteDatos * proporcionFuente)
        ElseIf TypeOf (ctr) Is MonthCalendar Then
            ' Handle MonthCalendar properties
            Dim ctrMonthCalendar As MonthCalendar = ctr
            Dim nombreFuente As String = ctrMonthCalendar.Font.Name
            Dim tamañoFuente As Single = ctrMonthCalendar.Font.Size
            ctrMonthCalendar.Font = New Font(nombreFuente, tamañoFuente * proporcionFuente)
        Else
            'no se por que pero para cualquier otro control se cambia la fuente
            Dim nombreFuente As String = ctr.Font.Name
            Dim tamañoFuente As Single = ctr.Font.Size
            ctr.Font = New Font(nombreFuente, tamañoFuente * proporcionFuente)
        End If
    End Sub

    Private Sub GrabarNuevaResolucion(ByVal ancho As Integer, alto As Integer)
        Dim sentenciaSQL As String
        Dim cmd As New OleDbCommand

        Try
            'Grabamos la resolución
            sentenciaSQL = "UPDATE Resoluciones SET Ancho=" & CStr(ancho) & ", Alto=" & CStr(alto) & " WHERE Disco='" & (mDisco & mProc).Replace("'", "''") & "';"
            cmd = New OleDbCommand(sentenciaSQL, mConexion)
            Dim x As Integer
            x = cmd.ExecuteNonQuery
        Catch ex As Exception

        Finally
            If Not cmd Is Nothing Then
                cmd.Dispose()
            End If
        End Try
    End Sub

    Public Sub ObtenerDimensiones(ByRef ancho As Integer, ByRef alto As Integer)
        'Recuperamos las dimensiones
        Dim sentenciaSQL As String
        Dim registroAux As DataTableReader = Nothing
        Try
            ' ancho and alto are assigned only when a matching row exists. Otherwise, or on any
            ' exception, the caller's values stay as they were. A null Ancho or Alto falls back to
            ' the primary screen's working-area size.
            sentenciaSQL = "SELECT * FROM Resoluciones WHERE  Disco='" & (mDisco & mProc).Replace("'", "''") & "';"
            Dim da As New OleDbDataAdapter(sentenciaSQL, mConexion)
            Dim dt As New DataTable
            da.Fill(dt)
            registroAux = dt.CreateDataReader()
            If registroAux.Read Then
                ancho = IIf(IsDBNull(registroAux.Item("Ancho")), Screen.PrimaryScreen.WorkingArea.Width, registroAux.Item("Ancho"))
                alto = IIf(IsDBNull(registroAux.Item("Alto")), Screen.PrimaryScreen.WorkingArea.Height, registroAux.Item("Alto"))
            End If
        Catch ex As Exception
        Finally
            If Not registroAux Is Nothing Then
                registroAux.Close()
            End If
        End Try
    End Sub

    Public Sub ReducirResolucion(ByVal form As System.Windows.Forms.Control)
        Dim anchoActual As Integer = form.Width
        Dim altoActual As Integer = form.Height
        Dim anchoNuevo As Integer
        Dim altoNuevo As Integer
        ' A form at its minimum width or height grows to the full working area. Otherwise
        ' anchoNuevo and altoNuevo are still 0, so they become the MinimumSize values, or keep
        ' the current size when that MinimumSize value is zero.
        If anchoActual = form.MinimumSize.Width Or altoActual = form.MinimumSize.Height Then
            anchoNuevo = Screen.PrimaryScreen.WorkingArea.Width
            altoNuevo = Screen.PrimaryScreen.WorkingArea.Height
        Else
            If anchoNuevo < form.MinimumSize.Width Then
                anchoNuevo = form.MinimumSize.Width
            Else
                anchoNuevo = anchoActual
            End If
            If altoNuevo < form.MinimumSize.Height Then
                altoNuevo = form.MinimumSize.Height
            Else
                altoNuevo = altoActual
            End If
        End If
        ' The current size is passed as the old size, so the ratios are new over current.
        ' CambiarTamaño also saves the result, because grabarNuevoTamaño defaults to True.
        CambiarTamaño(form, anchoActual, altoActual, anchoNuevo, altoNuevo)
    End Sub

    Public Sub AbrirAyuda(ByVal urlVideo As String, ByVal AyudaHtml As String)
        'SOLO ES NECESARIO ABRIR UNA OPCION (EL VIDEO POR HEMOS DECIDIDO NO SACAR AYUDAS HTML)
        If urlVideo.Length > 0 AndAlso ExisteConexionInternet() Then
            System.Diagnostics.Process.Start(urlVideo)
        ElseIf AyudaHtml.Length > 0 AndAlso IO.File.Exists(AyudaHtml) Then
            System.Diagnostics.Process.Start(AyudaHtml)
        Else
            Dim Titulo As String = "Ayuda"
            Dim Info As String = "No existe ayuda para este proceso."
            MsgBox(Info, MsgBoxStyle.Information, Titulo)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only if a request to the fixed URL completes. Any exception returns False,
    ''' including an HTTP error status, which WebRequest reports as a WebException. The call blocks
    ''' until a response arrives or the request times out.
    ''' </summary>
    Public Function ExisteConexionInternet() As Boolean
        Dim url As New Uri("http://www.google.es")
        Dim req As Net.WebRequest = Net.WebRequest.Create(url)
        Dim resp As Net.WebResponse
        Try
            resp = req.GetResponse()
            resp.Close()
            req = Nothing
            Return True
        Catch ex As Exception
            req = Nothing
            Return False
        End Try
    End Function

End Class
