' Generic modal picker. The constructor stores a connection and a table name. The Load handler
' fills Grid through Basicos.CargarGrid, then applies a per-table style and a shared one. The save
' button and a double-click both end the dialog through GuardarClose, while the close button uses
' VolverClose. Callers read MyResultado after the dialog returns.
Imports System.Data.OleDb
Public Class frm_Principal
#Region "props"
    Private con As OleDbConnection
    Private Tabla As String
    Public ReadOnly Property MyResultado() As String
        Get
            ' With no selection this returns an empty string, matching the callers' default,
            ' instead of failing on SelectedRows(0).
            If Me.Grid.SelectedRows.Count = 0 Then
                MyResultado = ""
            Else
                ' Cell 0 of the first selected row is converted to String implicitly, so the
                ' grid's first column decides what callers receive.
                MyResultado = Me.Grid.SelectedRows(0).Cells(0).Value
            End If
        End Get
    End Property
#End Region
#Region "eventos"
    Private Sub frm_eliminacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The constructor sets con and Tabla before Load fires, so both are available here.
        Call Basicos.CargarGrid(Me.Grid, con, Tabla)
        Call MiEstilo()
    End Sub
    Private Sub btn_CerrarClick(ByVal sender As Object, ByVal e As EventArgs) Handles btcerrar.Click
        Call VolverClose()
    End Sub
    Private Sub btn_guardarClick(ByVal sender As Object, ByVal e As EventArgs) Handles btguardar.Click
        Call GuardarClose()
    End Sub
    ''' <summary>
    ''' A double-click takes the same path as the save button.
    ''' </summary>
    Private Sub Grid_DoubleClick(sender As Object, e As EventArgs) Handles Grid.DoubleClick
        Call GuardarClose()
    End Sub
#End Region
#Region "metodos"
    Public Sub New(c As OleDbConnection, t As String)
        InitializeComponent()
        con = c
        Tabla = t
    End Sub
    Private Sub GuardarClose()
        ' IsGuardar is set before Close so that it already holds True while the form is closing.
        IsGuardar = True
        Me.Close()
    End Sub
    Private Sub VolverClose()
        IsGuardar = False
        Me.Close()
    End Sub
    Private Sub MiEstilo()
        Select Case Tabla
            Case "Generos"
                Call GridEstilos.EstiloGeneros(Me.Grid)
            Case "Lenguas"
                Call GridEstilos.EstiloLenguas(Me.Grid)
            Case "Marcas"
                Call GridEstilos.EstiloMarcas(Me.Grid)
            Case "PacksServicios"
                Call GridEstilos.EstiloPackServicios(Me.Grid)
            Case "PacksSPA"
                Call GridEstilos.EstiloPackSPA(Me.Grid)
            Case "Productos"
                Call GridEstilos.EstiloProductos(Me.Grid)
            Case "Proveedores"
                Call GridEstilos.EstiloProveedores(Me.Grid)
            Case "Razas"
                Call GridEstilos.EstiloRazas(Me.Grid)
            Case "Secciones"
                Call GridEstilos.EstiloSecciones(Me.Grid)
            Case "Servicios"
                Call GridEstilos.EstiloServicios(Me.Grid)
            Case "Tallas"
                Call GridEstilos.EstiloTallas(Me.Grid)
            Case "Talleres"
                Call GridEstilos.EstiloTalleres(Me.Grid)
            Case "Temporadas"
                Call GridEstilos.EstiloTemporadas(Me.Grid)
        End Select
        ' EstiloGlobal runs after the per-table style for every Tabla, including a name with no
        ' matching Case.
        Call GridEstilos.EstiloGlobal(Me.Grid)
    End Sub
#End Region

End Class
