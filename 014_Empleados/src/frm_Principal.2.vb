' Drives an employee maintenance form: it binds an employee grid to a database query, reads
' company and migration settings into its flags, and moves the grid's current row with first,
' previous, next and last buttons. Either constructor fills the connection, disk, processor,
' sizing and colouring fields before InitializeComponent. On Load a ConexionBD is wrapped around
' conexionAbierta and shared as db, and then the loaders run in a fixed order through it. Each
' navigation path sets the grid's CurrentCell first and then calls MostrarEmpleado.
Imports System.Data.OleDb
Imports PanelTactil
Imports Utilidades
Imports ConfRegional
Imports System.Configuration.ConfigurationSettings
Imports Avisos
Imports Empleados.clases

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created on Load and also assigned to obj_funciones and clasesUtilidades.
    ''' </summary>
    Private UtilidadesEN As Utilidades.Utilidades1
    ''' <summary>
    ''' The flags and code initialised here are only starting values: CargarDatosMigracion and
    ''' CargarDatosIniciales overwrite several of them from query results.
    ''' </summary>
    Private ejercicios_Deshab As Boolean = (cF(2120) <> 0) ''Ejercicios deshabilitados
    Private nomina_Deshab As Boolean = (cF(2124) <> 0) 'Tramite de nominas
    Private atrasos_Deshab As Boolean = (cF(2128) <> 0) 'Atrasos
    ''' <summary>
    ''' Replaced on Load by a new ConexionBD around conexionAbierta, so every loader queries through
    ''' that wrapper.
    ''' </summary>
    Private conexionInformes As ConexionBD ''ADO.NET
    Private dataSetEmpleados As New DataSet
    Private hayDatosEmplCopiados As Boolean = (cF(2132) <> 0)
    Private nombreEmplCopiados As String = ""
    Private codigoEmplCopiados As Long = cF(2136)
    Private fechaEmplCopiados As String = ""
    Private hayDatosColectCopiados As Boolean = (cF(2140) <> 0)
    Private hayDatosAtrasCopiados As Boolean = (cF(2144) <> 0)
    Private condFiltro As String = ""
    ''' <summary>
    ''' Overwritten by Cargaridentificacionregional, which also shows it in Label22.
    ''' </summary>
    Private tipoRegional As String = cW(7042)
    Private conexionAbierta As OleDbConnection
    Private tamaño As Utilidades.Redimensionar
    Private colores As Utilidades.Colorear
    Private variablesIni As New Utilidades.VariablesIniciales
    Private discoSalida As String
    Private procesadorSalida As String
    Private idiomaTraducido As String
    Private bd_Info As String
    Private nombreComercial As String
    ''' <summary>
    ''' Set to Nothing when the exit button closes the form.
    ''' </summary>
    Private Shared instanciaFormulario As frm_Principal

    ''' <summary>
    ''' Takes an open connection and sizing helper from the caller, so no connection is opened here.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String)
        conexionAbierta = conexion
        discoSalida = disco
        procesadorSalida = proc
        ' The Colorear key joins the executing assembly name, cW(7057) and this form's type name.
        colores = New Utilidades.Colorear(conexionAbierta, discoSalida, procesadorSalida, String.Concat(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, cW(7057), Me.GetType().ToString()))
        Me.tamaño = tamaño
        idiomaTraducido = idiomaTrad
        ' Disk followed by processor; CargarDatosIniciales splices this between two query
        ' fragments.
        bd_Info = String.Concat(discoSalida, procesadorSalida)
        AbroConexionInformes()
        nombreComercial = obtenerNombreBD()
        lanzarPrincipal()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' bd_Info on the next line is built from the two fields passed to ObtenerDisco_Procesador, so
    ''' this call must come first.
    ''' </summary>
    Public Sub New()
        ObtenerDisco_Procesador(discoSalida, procesadorSalida)
        bd_Info = String.Concat(discoSalida, procesadorSalida)
        AbroConexionInformes()
        ' This constructor opens its own ConexionBD and takes the raw OleDbConnection from its
        ' _conexion field, then builds the sizing and colour helpers on it.
        conexionInformes = Utilidades.ConexionBD.AbrirConexion()
        conexionAbierta = conexionInformes._conexion
        nombreComercial = obtenerNombreBD()
        tamaño = New Utilidades.Redimensionar(conexionAbierta, discoSalida, procesadorSalida)
        colores = New Utilidades.Colorear(conexionAbierta, discoSalida, procesadorSalida, String.Concat(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, cW(7057), Me.GetType().ToString()))
        lanzarPrincipal()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Resets the copied-employee name, then reads only the first row of query cW(199); column
    ''' cW(292) picks the case: DBNull, empty text, cW(315) or cW(343), the last two also taking the
    ''' name from cW(318). With no row, or a value matching none, the reset values stay.
    ''' </summary>
    Public Sub CargarDatosMigracion()

        nombreEmplCopiados = ""
        hayDatosEmplCopiados = (cF(44) <> 0)

        Dim drEmpresa As DataTableReader
        drEmpresa = conexionInformes.ConsultaBD_DataTableReader(cW(199))
        If drEmpresa.Read Then


            ' The DBNull case is tested first, so the string comparisons below only ever see a
            ' non-null value.
            If IsDBNull(drEmpresa.Item(cW(292))) Then
                hayDatosEmplCopiados = (cF(48) <> 0)
                nombreEmplCopiados = ""
            Else

                If drEmpresa.Item(cW(292)) = "" Then
                    hayDatosEmplCopiados = (cF(56) <> 0)
                    nombreEmplCopiados = ""
                End If

                If drEmpresa.Item(cW(292)) = cW(315) Then
                    hayDatosEmplCopiados = (cF(64) <> 0)
                    nombreEmplCopiados = drEmpresa.Item(cW(318))
                End If

                If drEmpresa.Item(cW(292)) = cW(343) Then
                    hayDatosEmplCopiados = (cF(72) <> 0)
                    nombreEmplCopiados = drEmpresa.Item(cW(318))
                End If

            End If
        End If

    End Sub

    Private Sub cmd_Salir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click
        instanciaFormulario = Nothing

        Me.Close()
    End Sub

    Private Sub frm_Principal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Must come before the loaders below, which all query through conexionInformes.
        conexionInformes = New ConexionBD(conexionAbierta)


        UtilidadesEN = New Utilidades.Utilidades1(conexionInformes, discoSalida, procesadorSalida, nombreComercial, System.Windows.Forms.Application.StartupPath)
        ' The same helper and wrapper are also assigned to obj_funciones, clasesUtilidades and db.
        obj_funciones = UtilidadesEN : clasesUtilidades = UtilidadesEN : db = conexionInformes

        CargarDatosMigracion()


        CargarDatosIniciales()

        cargarGridEmpleados()

        Cargaridentificacionregional()

        MostrarEmpleado()

        ' Or evaluates both Contains calls; when neither matches, Frame4 and cmdContConfi keep
        ' their designer visibility.
        If nombreComercial.Contains(cW(346)) Or nombreComercial.Contains(cW(353)) Then
            Me.Frame4.Visible = (cF(76) <> 0)
            Me.cmdContConfi.Visible = (cF(80) <> 0)
        End If

    End Sub

    ''' <summary>
    ''' Runs two queries and reads only the first row of each; if a query returns no row, the
    ''' matching fields keep their earlier values.
    ''' </summary>
    Public Sub CargarDatosIniciales()

        Dim drEmpresa As DataTableReader
        drEmpresa = conexionInformes.ConsultaBD_DataTableReader(cW(380))
        If drEmpresa.Read Then

            ' IIf evaluates both branches, which is harmless here because both are plain flag
            ' expressions.
            Me.atrasos_Deshab = IIf(drEmpresa.Item(cW(516)) = cF(84), (cF(92) <> 0), (cF(96) <> 0))
            Me.nomina_Deshab = IIf(drEmpresa.Item(cW(533)) = cF(100), (cF(108) <> 0), (cF(112) <> 0))
        End If

        ' The query text is cW(554), then bd_Info, then cW(679).
        drEmpresa = conexionInformes.ConsultaBD_DataTableReader(cW(554) & bd_Info & cW(679))
        If drEmpresa.Read Then
            Me.codigoEmplCopiados = drEmpresa.Item(cW(682))
        End If

    End Sub

    Public Sub Cargaridentificacionregional()
        Dim dr As DataTableReader
        dr = conexionInformes.ConsultaBD_DataTableReader(cW(699))
        If dr.Read Then
            ' Falls back to cW(853) both when the column is DBNull and, in the Else branch, when
            ' no row is returned.
            tipoRegional = IIf(IsDBNull(dr.Item(cW(810))), cW(853), (dr.Item(cW(810))))
        Else
            tipoRegional = cW(853)
        End If
        Label22.Text = tipoRegional

    End Sub

    ''' <summary>
    ''' Binds the grid to query cW(868), then loops over the columns using cF bounds and step; each
    ''' visited column first gets one visibility and is then overridden when its lower-cased name
    ''' matches cW(1020) or cW(1047), or its lower-cased header matches cW(1060).
    ''' </summary>
    Public Sub cargarGridEmpleados()
        Dim sql As String
        Dim dt As DataTable


        sql = cW(868)
        dt = conexionInformes.ConsultaBD_DataTable(sql)

        Me.grid_Empleados.DataSource = dt

        Dim i As Integer = 0

        For i = cF(120) To (grid_Empleados.Columns.Count - cF(116)) Step cF(156)
            Me.grid_Empleados.Columns(i).Visible = (cF(124) <> 0)

            If LCase(Me.grid_Empleados.Columns(i).Name) = cW(1020) Or _
               LCase(Me.grid_Empleados.Columns(i).Name) = cW(1047) Or _
               LCase(Me.grid_Empleados.Columns(i).HeaderText) = cW(1060) Then
                Me.grid_Empleados.Columns(i).Visible = (cF(152) <> 0)
            End If
        Next


    End Sub

    Private Sub cmd_Ayuda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Ayuda.Click
        Dim Apartado As String = ""
        ' Apartado stays empty unless the commercial name equals cW(1594) exactly.
        If nombreComercial = cW(1594) Then Apartado = cW(1617)
        ' The help path joins the startup path, cW(1704), the title with cW(1721) removed and
        ' lower-cased, and cW(1724).
        tamaño.AbrirAyuda(Apartado, String.Concat(Application.StartupPath, cW(1704), LCase(Replace(Me.lblTitulo.Text, cW(1721), "")), cW(1724)))
    End Sub

#Region "Configuración - Regional"
    Private Sub Bandera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bandera.Click
        ' Opened modelessly with this form's connection, disk, processor, sizing and language
        ' values.
        Dim frmConfRegional As New ConfRegional.frm_Principal(conexionAbierta, discoSalida, procesadorSalida, tamaño, idiomaTraducido)
        frmConfRegional.Show()

    End Sub

#End Region

#Region "Botones mover registros"

    Private Sub cmdSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        ' Every navigation button acts only when RowCount exceeds a cF threshold, and always
        ' targets the cW(1735) cell of the chosen row.
        If Me.grid_Empleados.RowCount > cF(528) Then
            Dim NumReg As Long
            If Me.grid_Empleados.CurrentRow Is Nothing Then
                NumReg = cF(532)
            Else
                NumReg = Me.grid_Empleados.CurrentRow.Index + cF(536)
            End If

            ' Relational operators run left to right, so NumReg < Rows.Count is evaluated first
            ' and its Boolean result is compared with the cF(540) flag; when they are equal,
            ' NumReg becomes Rows.Count - cF(544).
            If NumReg < Me.grid_Empleados.Rows.Count = (cF(540) <> 0) Then NumReg = Me.grid_Empleados.Rows.Count - cF(544)
            Me.grid_Empleados.ClearSelection()

            ' Setting CurrentCell moves the current row before MostrarEmpleado runs.
            Me.grid_Empleados.CurrentCell = Me.grid_Empleados.Rows.Item(NumReg).Cells(cW(1735))

            Me.grid_Empleados.Refresh()
            MostrarEmpleado()

        End If
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        If Me.grid_Empleados.RowCount > cF(548) Then
            Me.grid_Empleados.ClearSelection()

            ' The target row is RowCount - cF(552).
            Me.grid_Empleados.CurrentCell = Me.grid_Empleados.Rows.Item(Me.grid_Empleados.RowCount - cF(552)).Cells(cW(1735))
            Me.grid_Empleados.Refresh()
            MostrarEmpleado()
        End If
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        If Me.grid_Empleados.RowCount > cF(556) Then
            Dim NumReg As Long

            If Me.grid_Empleados.CurrentRow Is Nothing Then
                NumReg = cF(560)
            Else
                NumReg = Me.grid_Empleados.CurrentRow.Index - cF(564)
                ' A result below cF(568) is raised to cF(572).
                If NumReg < cF(568) Then NumReg = cF(572)

            End If
            Me.grid_Empleados.ClearSelection()
            Me.grid_Empleados.CurrentCell = Me.grid_Empleados.Rows.Item(NumReg).Cells(cW(1735))
            Me.grid_Empleados.Refresh()
            MostrarEmpleado()
        End If
    End Sub

    Private Sub cmdPrimero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        If Me.grid_Empleados.RowCount > cF(576) Then
            Me.grid_Empleados.ClearSelection()

            Me.grid_Empleados.CurrentCell = Me.grid_Empleados.Rows.Item(cF(580)).Cells(cW(1735))
            Me.grid_Empleados.Refresh()
            MostrarEmpleado()
        End If
    End Sub

#End Region
    ''' <summary>
    ''' In a DataGridView, e.RowIndex is -1 when a header is clicked, so the index is checked before
    ''' use.
    ''' </summary>
    Private Sub grid_Empleados_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_Empleados.CellClick
        Dim NumReg As Long = e.RowIndex
        ' Or evaluates both sides; the second side compares the Boolean NumReg < Rows.Count with
        ' the cF(588) flag, and when either side holds, NumReg becomes cF(592).
        If NumReg < cF(584) Or NumReg < Me.grid_Empleados.Rows.Count = (cF(588) <> 0) Then NumReg = cF(592)
        Me.grid_Empleados.ClearSelection()

        Me.grid_Empleados.CurrentCell = Me.grid_Empleados.Rows.Item(NumReg).Cells(cW(1735))
        Me.grid_Empleados.Refresh()
        MostrarEmpleado()
    End Sub


End Class
