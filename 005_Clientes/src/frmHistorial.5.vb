' Handles the observations side of the client history form: free text is cleaned, cut into slices
' and stored as numbered rows in OBSERVACIONES_HISTORIAL, then the grid is reloaded for the
' current client and date range. The new-observation button asks for an employee through a dialog
' when none is set, then saves. The save takes its observation number from the highest one already
' stored. Search and refresh reload the same grid, two buttons swap the observations frame and the
' consumption panel, and a helper lists shared-sale employees from an invoice or ticket header.
Imports System.Data.OleDb
Imports Utilidades
Imports Utilidades.GlobalClass
Imports PanelTactil


Imports System.Math

Imports Utilidades.Extensiones
Imports Clinicas
Imports System.Drawing.Printing
Imports Clientes.Printer_Manager

Imports Mascotas


Partial Public Class frmHistorial

    Inherits System.Windows.Forms.Form



    ''''Observaciones

    Public Sub GuardarObservacion(ByVal bd As Utilidades.ConexionBD, ByVal empleado As String, ByVal cadena As String, ByVal codCliente As String, ByVal FECHA As Date)
        Dim cont As Integer
        Dim n_desc As Integer
        Dim sql_Lin As String
        Dim obs As Long

        ' All rows of one observation share this number, and the per-row line index keeps them in
        ' order.
        obs = ObtenerNumObservacion(bd, codCliente)

        ' Apostrophes are removed and line feeds become '*', the same character that separates the
        ' fields built below.
        cadena = Replace(cadena, "'", "")
        cadena = Replace(cadena, vbLf, "*")


        Dim descripcion_Ofe As String

        descripcion_Ofe = Replace(cadena, vbTab, " ")
        descripcion_Ofe = Replace(descripcion_Ofe, vbTab, " ")


        ' Only texts longer than 90 characters are written; shorter ones insert no rows.
        If Len(cadena) > 90 Then


            ' The row count is the number of 90-character units, rounded up: 200 characters gives
            ' 200/90+1 ≈ 3.22, stored as 3, and 180 gives exactly 2.
            If Len(cadena) Mod 90 <> 0 Then
                n_desc = Val(Len(descripcion_Ofe) / 90 + 1)
            Else
                n_desc = Val(Len(descripcion_Ofe) / 90)
            End If




            For cont = 0 To n_desc - 1

                sql_Lin = App.StringTable.ResolveString(24054) & codCliente & "*"
                sql_Lin = sql_Lin + App.StringTable.ResolveString(24069) & Format(FECHA, "dd/MM/yyyy HH:mm:ss") & "*"
                sql_Lin = sql_Lin + App.StringTable.ResolveString(24103) & empleado & "*"
                ' Each row holds a 50-character slice that starts at 50*cont+1, trimmed of
                ' surrounding spaces.
                sql_Lin = sql_Lin + App.StringTable.ResolveString(23799) & Trim(Mid(descripcion_Ofe, 50 * cont + 1, 50)) & "*"
                sql_Lin = sql_Lin + App.StringTable.ResolveString(24122) & cont + 1 & "*"
                sql_Lin = sql_Lin + App.StringTable.ResolveString(24137) & obs & "*"

                ' The insert receives an empty string rather than Nothing as its filter.
                If IsNothing(_bonosFilter) Then
                    _bonosFilter = ""
                End If

                bd.Insert_BD_Local("OBSERVACIONES_HISTORIAL", sql_Lin, _bonosFilter, _allowEdit, "")

            Next
        End If


    End Sub

    Public Function ObtenerNumObservacion(ByVal bd As Utilidades.ConexionBD, ByVal cod As String) As Long

        Dim resul As Long = 1

        ' Takes the highest stored number for this client. When the client has none, MAX yields
        ' NULL and the result stays 1.
        Dim dr_aux As DataTableReader = bd.ConsultaBD_DataTableReader("Select MAX(cod_numero) anterior from observaciones_historial where cod_cliente='" & cod & "'")

        If dr_aux.Read() Then

            If IsDBNull(dr_aux("anterior")) = False Then
                resul = dr_aux("anterior") + 1

            End If

        End If

        Return resul

    End Function

    ''' <summary>
    ''' One flag drives five buttons, then UpdateButtonVisibility re-evaluates the rest.
    ''' </summary>
    Public Sub OcultarMostrarBotones(ByVal mostrar As Boolean)
        Me.cmd_Salir.Visible = mostrar
        Me.Button2.Visible = mostrar
        Me.cmdBuscar.Visible = mostrar
        Me.cmdModificarObservacion.Visible = mostrar
        Me.cmdBonos.Visible = mostrar
        UpdateButtonVisibility()
    End Sub

    Private Sub OnNuevaObservacionClick(sender As Object, e As EventArgs) Handles cmdNuevaObservacion.Click

        ' While the editor box is showing, this click only resets the layout: the box is sized
        ' over the list, both are hidden, the text is cleared and nothing is saved.
        If (txtObservaciones.Visible <> False) Then


            OcultarMostrarBotones(True)
            cmdBonos.Visible = True
            cmdNuevaObservacion.Text = "Nueva"
            txtObservaciones.Top = lb_Observaciones.Top
            txtObservaciones.Left = lb_Observaciones.Left
            txtObservaciones.Width = lb_Observaciones.Width
            txtObservaciones.Height = lb_Observaciones.Height

            lb_Observaciones.Visible = False
            txtObservaciones.Visible = False
            txtObservaciones.Text = ""
            txtObservaciones.Focus()
            Exit Sub
        End If


        ' An id of 0 means no employee is chosen. The picker opens over frHijo, 150 pixels lower.
        ' Only OK replaces the id; after Cancel the save still runs with 0.
        If (Me._empleadoId = 0) Then

            Dim loc As Point = New Point(Me.Left + frHijo.Left, Me.Top + frHijo.Top + 150)
            Dim tam As Size = frHijo.Size

            Dim EmpleadoSeleccionado As New frmEmpleados(_conexion, loc, tam, _colorizer, _resizer, _empleadoActual, True)

            Dim d As DialogResult = EmpleadoSeleccionado.ShowDialog()
            If d = Windows.Forms.DialogResult.OK Then Me._empleadoId = EmpleadoSeleccionado.Valor
            EmpleadoSeleccionado.Dispose()

        End If

        ' _bonoNumber serves as the client code, and the current time as the observation date.
        GuardarObservacion(_dbConnection, Me._empleadoId, txtObservaciones.Text, _bonoNumber, Now)

        App.QueryHelpers.FillReportGrid(_conexion, _bonoNumber, lb_Observaciones, _bonosFilter, _allowEdit, cldDesde.Value, cldHasta.Value)


        lb_Observaciones.Visible = True
        txtObservaciones.Visible = False
        cmdNuevaObservacion.Text = "Nueva"
        OcultarMostrarBotones(True)
    End Sub

    Private Sub OnBuscarClick(sender As Object, e As EventArgs) Handles cmdBuscar.Click

        Dim Bu As New Buscar.Clientes

        ' The search returns code and company joined by '*', or an empty string when nothing was
        ' picked.
        Dim via As String = Bu.Buscar(_conexion)


        If (via = "") Then Exit Sub

        ' The first field becomes the client used by every later save and refresh.
        _bonoNumber = Split(via, "*")(0)

        Dim empresa As String = Split(via, "*")(1)


        RefreshObservationGrid()
    End Sub


    Private Sub OnRefrescarClick(sender As Object, e As EventArgs) Handles Button2.Click
        RefreshObservationGrid()
    End Sub

    ''' <summary>
    ''' Wired to the observations button: it highlights that button and shows the observations frame
    ''' in place of the consumption panel.
    ''' </summary>
    Private Sub OnConsumoClick(sender As Object, e As EventArgs) Handles cmd_Observaciones.Click
        Me.cmd_Consumo.BackColor = _colorizer.ObtenercolorFondoBoton
        Me.cmd_Observaciones.BackColor = _colorizer.ObtenerColor_Foco

        OcultarMostrarBotones(True)
        Me.frObservaciones.Visible = True
        Me.PanelConsumo.Visible = False

    End Sub

    ''' <summary>
    ''' Mirror of the previous handler, wired to the consumption button.
    ''' </summary>
    Private Sub OnObservacionesClick(sender As Object, e As EventArgs) Handles cmd_Consumo.Click

        Me.cmd_Observaciones.BackColor = _colorizer.ObtenercolorFondoBoton
        Me.cmd_Consumo.BackColor = _colorizer.ObtenerColor_Foco

        OcultarMostrarBotones(True)

        Me.PanelConsumo.Visible = True
        Me.frObservaciones.Visible = False

    End Sub

    Public Function ObtenerEmpleadosVentasCompartidas(bd As Utilidades.ConexionBD, numFacturaReal As Long, esBoleta As Boolean) As String

        Dim salida As String = ""
        Dim consulta As String = "Select emp2, emp2_ID from NUEVO_CAB where numfactura=" & numFacturaReal

        ' Tickets read BOLETO_CAB by num_billete, and invoices read NUEVO_CAB by numfactura.
        If esBoleta Then
            consulta = "Select emp2, emp2_ID from BOLETO_CAB where num_billete=" & numFacturaReal
        End If

        Dim dr_aux As DataTableReader = bd.ConsultaBD_DataTableReader(consulta)

        While dr_aux.Read

            ' Rows with either column NULL are skipped. Each kept row adds the name, a comma and
            ' at most 10 characters of the id.
            If IsDBNull(dr_aux("emp2")) = False And IsDBNull(dr_aux("emp2_ID")) = False Then
                salida &= dr_aux("emp2") & "," & Mid(dr_aux("emp2_ID"), 1, 10) & ""

            End If

        End While
        dr_aux.Close()

        ' When anything was collected, its last character is cut off; an empty result stays empty.
        If salida.Length > 0 Then

            salida = Mid(salida, 1, salida.Length - 1)

        End If

        Return salida

    End Function

End Class 'frmHistorial
