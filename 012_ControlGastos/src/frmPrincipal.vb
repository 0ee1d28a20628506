' Keeps a yearly expense ledger in an .mdb database reached through OleDb, where each expense is
' one record of concept, date and amount in the Gastos table. CargarGastos reads one calendar year
' and folds its records into one grid line per concept with a column per month, plus a totals grid
' and a general total. Every save goes through GrabarGasto, which inserts a record and then
' rebuilds both grids. The shared connection con must already be open before the form loads, and
' it is closed when the form closes. ObtenerNombreBD separately picks a database file name by
' probing for known files beside the executable.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "FUNCIONES GLOBALES Y PROCEDIMIENTOS"

    ''' <summary>
    ''' File name of the database chosen by ObtenerNombreBD, without its folder.
    ''' </summary>
    Dim strNBaseDatos As String
    Dim strUsuario As String


    ''' <summary>
    ''' Probes the startup folder in the fixed order written here and stops at the first file that
    ''' exists, so an earlier name wins when several are present. When nothing matches, neither
    ''' field is assigned and both keep their previous value, which is Nothing if they were never
    ''' set. Every branch sets the same user name.
    ''' </summary>
    Public Sub ObtenerNombreBD()
        If (File.Exists(Application.StartupPath & "\BusquedaMaterialesPrd.mdb")) Then
            Me.strNBaseDatos = "BusquedaMaterialesPrd.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\NorvalPOID.mdb")) Then
            Me.strNBaseDatos = "NorvalPOID.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\TiendasAlbaMedidores.mdb")) Then
            Me.strNBaseDatos = "TiendasAlbaMedidores.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\TiendasBetaMedidores.mdb")) Then
            Me.strNBaseDatos = "TiendasBetaMedidores.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\ProductosBeta.mdb")) Then
            Me.strNBaseDatos = "ProductosBeta.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\GammaCFR.mdb")) Then
            Me.strNBaseDatos = "GammaCFR.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\GammaEsfigmos.mdb")) Then
            Me.strNBaseDatos = "GammaEsfigmos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\DeltaViolaciones.mdb")) Then
            Me.strNBaseDatos = "DeltaViolaciones.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\EpsilonShipBack.mdb")) Then
            Me.strNBaseDatos = "EpsilonShipBack.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\EpsilonEtiquetaLlegada.mdb")) Then
            Me.strNBaseDatos = "EpsilonEtiquetaLlegada.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\TiendasZeta.mdb")) Then
            Me.strNBaseDatos = "TiendasZeta.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\CalzadoEta.mdb")) Then
            Me.strNBaseDatos = "CalzadoEta.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\ControlMaterialesTheta.mdb")) Then
            Me.strNBaseDatos = "ControlMaterialesTheta.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\ControlMaterialesIota.mdb")) Then
            Me.strNBaseDatos = "ControlMaterialesIota.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\KappaControlFacturas.mdb")) Then
            Me.strNBaseDatos = "KappaControlFacturas.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Lambda.mdb")) Then
            Me.strNBaseDatos = "Lambda.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\RompimientoDeSellos.mdb")) Then
            Me.strNBaseDatos = "RompimientoDeSellos.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\MuMedidores.mdb")) Then
            Me.strNBaseDatos = "MuMedidores.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\NuLib.mdb")) Then
            Me.strNBaseDatos = "NuLib.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\XiSiniestros.mdb")) Then
            Me.strNBaseDatos = "XiSiniestros.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\FacturacionViajes.mdb")) Then
            Me.strNBaseDatos = "FacturacionViajes.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\CallCenterXiLead.mdb")) Then
            Me.strNBaseDatos = "CallCenterXiLead.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\FacturasPago.mdb")) Then
            Me.strNBaseDatos = "FacturasPago.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente01\Cliente01.mdb")) Then
            Me.strNBaseDatos = "Cliente01.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente01\Cliente01Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente01Datos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente02\Cliente02.mdb")) Then
            Me.strNBaseDatos = "Cliente02.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente02\Cliente02Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente02Datos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente03\Cliente03.mdb")) Then
            Me.strNBaseDatos = "Cliente03.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente03\Cliente03Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente03Datos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente04\Cliente04.mdb")) Then
            Me.strNBaseDatos = "Cliente04.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente04\Cliente04Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente04Datos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente05\Cliente05.mdb")) Then
            Me.strNBaseDatos = "Cliente05.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente05\Cliente05Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente05Datos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente06\Cliente06.mdb")) Then
            Me.strNBaseDatos = "Cliente06.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente06\Cliente06Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente06Datos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente07\Cliente07.mdb")) Then
            Me.strNBaseDatos = "Cliente07.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente07\Cliente07Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente07Datos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente08\Cliente08.mdb")) Then
            Me.strNBaseDatos = "Cliente08.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente08\Cliente08Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente08Datos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente09\Cliente09.mdb")) Then
            Me.strNBaseDatos = "Cliente09.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente09\Cliente09Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente09Datos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente10\Cliente10.mdb")) Then
            Me.strNBaseDatos = "Cliente10.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente10\Cliente10Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente10Datos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente11\Cliente11.mdb")) Then
            Me.strNBaseDatos = "Cliente11.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente11\Cliente11Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente11Datos.mdb"
            Me.strUsuario = "Invitado"

        ElseIf (File.Exists(Application.StartupPath & "\Cliente12\Cliente12.mdb")) Then
            Me.strNBaseDatos = "Cliente12.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente12\Cliente12Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente12Datos.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente13\Cliente13.mdb")) Then
            Me.strNBaseDatos = "Cliente13.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente13\Cliente13Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente13Datos.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente14\Cliente14.mdb")) Then
            Me.strNBaseDatos = "Cliente14.mdb"
            Me.strUsuario = "Invitado"
        ElseIf (File.Exists(Application.StartupPath & "\Cliente14\Cliente14Datos.mdb")) Then
            Me.strNBaseDatos = "Cliente14Datos.mdb"
            Me.strUsuario = "Invitado"
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared connection used by every query and insert in this form, and closed when the form
    ''' closes.
    ''' </summary>
    Public con As OleDbConnection
    Private Sub frmPrincipal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any exception from Close is swallowed, including the NullReferenceException raised
            ' when con was never assigned, so closing the form cannot fail here.
            Me.con.Close()
        Catch ex As Exception

        End Try

    End Sub


#End Region

#Region "GASTOS"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The year the grid shows, one column a month.
    ''' </summary>
    Dim anio As Integer = Date.Today.Year

    ''' <summary>
    ''' CargarGastos runs a query on con, so con has to be open before this event fires.
    ''' </summary>
    Private Sub frmPrincipal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CargarGastos()
        lblNumMeses.Visible = True
        cmdSiguiente.Visible = True
    End Sub

    ''' <summary>
    ''' Choosing a concept's line asks for a further amount for it.
    ''' </summary>
    Private Sub gridGastos_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gridGastos.CellClick
        ' RowIndex is -1 for the header row, so clicking a column header does not open the amount
        ' panel.
        If e.RowIndex < 0 Then Exit Sub
        Panel2.Visible = True
        txtImporte.Focus()
    End Sub

    ''' <summary>
    ''' One row a concept with its expenses by month of the year shown, and the totals below.
    ''' </summary>
    Private Sub CargarGastos()
        lblTitulo.Text = "Control de Gastos " & anio
        ' Both grids are emptied first, so each call rebuilds them from the database rather than
        ' adding to earlier results.
        gridGastos.Rows.Clear()
        gridTotales.Rows.Clear()
        ' Thirteen slots: index 0 holds the grand total and indexes 1 to 12 hold the month totals,
        ' so a month number indexes its own slot directly.
        Dim totales(12) As Decimal
        ' Maps each concept to its grid line while ignoring case, so records for "Luz" and "LUZ"
        ' are summed into one line.
        Dim filas As New Dictionary(Of String, DataGridViewRow)(StringComparer.OrdinalIgnoreCase)
        ' Rows arrive ordered by codigo_indice, so lines appear in the order of each concept's
        ' first code, and the code shown for a concept is its lowest one.
        Using cmd As New OleDbCommand("SELECT codigo_indice, Concepto, Fecha, Importe FROM Gastos WHERE Fecha >= ? AND Fecha < ? ORDER BY codigo_indice", con)
            ' OleDb binds the ? placeholders by position, not by name, so these two must be added
            ' in the query's order. The range is half-open: it starts on 1 January of anio and
            ' stops before 1 January of the next year.
            cmd.Parameters.AddWithValue("@desde", New Date(anio, 1, 1))
            cmd.Parameters.AddWithValue("@hasta", New Date(anio + 1, 1, 1))
            Using dr As OleDbDataReader = cmd.ExecuteReader()
                While dr.Read()
                    Dim concepto As String = CStr(dr("Concepto"))
                    ' The first record of a concept creates its line with a zero yearly total.
                    ' Month cells stay empty until a record for that month arrives.
                    If Not filas.ContainsKey(concepto) Then
                        Dim nueva As Integer = gridGastos.Rows.Add()
                        filas(concepto) = gridGastos.Rows(nueva)
                        filas(concepto).Cells("Concepto").Value = concepto
                        filas(concepto).Cells("codigo_indice").Value = dr("codigo_indice")
                        filas(concepto).Cells("Importe").Value = 0D
                    End If
                    Dim mes As Integer = CDate(dr("Fecha")).Month
                    ' A null amount counts as zero, so the record still creates its concept line.
                    Dim importe As Decimal = If(IsDBNull(dr("Importe")), 0D, CDec(dr("Importe")))
                    ' Month columns start at position 2, so month mes sits at column mes + 1. For
                    ' example, a record of 50 in March (mes = 3) goes to column 4, and the same 50
                    ' is added to the line's Importe, to totales(3) and to totales(0).
                    Dim celda As DataGridViewCell = filas(concepto).Cells(gridGastos.Columns(mes + 1).Index)
                    ' An empty month cell is read as zero before adding, so several records in the
                    ' same month accumulate.
                    celda.Value = If(celda.Value Is Nothing, 0D, CDec(celda.Value)) + importe
                    filas(concepto).Cells("Importe").Value = CDec(filas(concepto).Cells("Importe").Value) + importe
                    totales(mes) += importe
                    totales(0) += importe
                End While
            End Using
        End Using
        ' The totals grid was cleared above, so it ends with exactly one row: the label in cell 0
        ' and each month's sum in cells 1 to 12.
        Dim total As Integer = gridTotales.Rows.Add()
        gridTotales.Rows(total).Cells(0).Value = "Total"
        For mes As Integer = 1 To 12
            gridTotales.Rows(total).Cells(mes).Value = totales(mes)
        Next
        ' The grand total is shown with two decimals.
        txtTotalGeneral.Text = FormatNumber(totales(0), 2)
    End Sub

    ''' <summary>
    ''' Opens the concept box for a new expense line.
    ''' </summary>
    Private Sub cmdNuevoGasto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevoGasto.Click
        txtConcepto.Text = ""
        Panel3.Visible = True
        txtConcepto.Focus()
    End Sub

    ''' <summary>
    ''' Saves the new concept as a line of the grid, with no amount yet, and asks for its amount.
    ''' </summary>
    Private Sub btnGuardarDescrip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarDescrip.Click
        ' Because of Trim, a concept made only of spaces is rejected.
        If Trim(txtConcepto.Text) = "" Then
            MsgBox("Introduzca el concepto del gasto.", MsgBoxStyle.Exclamation, "Control de Gastos")
            Exit Sub
        End If
        ' A zero amount dated 1 January of the shown year is stored so the concept has a record
        ' inside the range CargarGastos reads, and so gets its own line. The zero leaves all sums
        ' unchanged. A concept that already exists under any letter case merges into its existing
        ' line.
        GrabarGasto(Trim(txtConcepto.Text), New Date(anio, 1, 1), 0D)
        Panel3.Visible = False
        ' GrabarGasto rebuilt the grid, so the new line is found again here and made current,
        ' because cmdGuardar saves against whichever line is current.
        For Each fila As DataGridViewRow In gridGastos.Rows
            If String.Equals(CStr(fila.Cells("Concepto").Value), Trim(txtConcepto.Text), StringComparison.OrdinalIgnoreCase) Then gridGastos.CurrentCell = fila.Cells("Concepto")
        Next
        Panel2.Visible = True
        txtImporte.Focus()
    End Sub

    ''' <summary>
    ''' Saves the amount for the concept of the chosen line on the chosen date.
    ''' </summary>
    Private Sub cmdGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGuardar.Click
        ' The amount goes to the concept of the current line, so a line must be selected first.
        If gridGastos.CurrentRow Is Nothing Then
            MsgBox("Seleccione el concepto del gasto.", MsgBoxStyle.Exclamation, "Control de Gastos")
            Exit Sub
        End If
        ' IsNumeric and CDec both follow the current culture's number format, so text that passes
        ' this check also converts below.
        If Not IsNumeric(txtImporte.Text) Then
            MsgBox("Introduzca el importe del gasto.", MsgBoxStyle.Exclamation, "Control de Gastos")
            Exit Sub
        End If
        ' The date comes from the picker, not from anio. An expense dated in another year is
        ' stored but does not show until that year is displayed.
        GrabarGasto(CStr(gridGastos.CurrentRow.Cells("Concepto").Value), dtpFecha.Value.Date, CDec(txtImporte.Text))
        txtImporte.Text = ""
        Panel2.Visible = False
    End Sub

    Private Sub GrabarGasto(ByVal concepto As String, ByVal fecha As Date, ByVal importe As Decimal)
        Using cmd As New OleDbCommand("INSERT INTO Gastos (Concepto, Fecha, Importe) VALUES (?, ?, ?)", con)
            cmd.Parameters.AddWithValue("@concepto", concepto)
            cmd.Parameters.AddWithValue("@fecha", fecha)
            cmd.Parameters.AddWithValue("@importe", importe)
            cmd.ExecuteNonQuery()
        End Using
        CargarGastos()
    End Sub

    ''' <summary>
    ''' Shows the next twelve months.
    ''' </summary>
    Private Sub cmdSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        ' Moves forward one calendar year only. CargarGastos then queries from 1 January of the
        ' new anio up to, but not including, 1 January of the year after.
        anio += 1
        CargarGastos()
    End Sub

#End Region
End Class
