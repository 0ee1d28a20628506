Imports System.Data.OleDb
Imports Utilidades

''' <summary>
''' Members the other files of frm_Principal call: the set-up by record kind
''' (ConfigurarBase / CargarBases), the search that cmdBuscar runs for each kind, the grid and
''' combo fillers, the on-screen keyboard and the query fragments of fijarCriteriosBusqueda*.
''' </summary>
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ' Pieces of the fijarCriteriosBusqueda* queries (.9): each base SELECT stands on its own, each
    ' filled filter adds an AND; the kind names are the ones LimpiarFiltros_Click knows.
    Private Const FiltroNIF As String = " AND NIF LIKE '%"
    Private Const TextoGuiaNombre As String = "Nombre"
    Private Const FiltroCodigo As String = " AND Codigo = '"
    Private Const CierreIgual As String = "'"
    Private Const FiltroOMovil As String = "%' OR Movil LIKE '%"
    Private Const FiltroContacto As String = " AND (Contacto LIKE '%"
    Private Const FiltroOEmail As String = "%' OR Email LIKE '%"
    Private Const CierreLikeGrupo As String = "%')"
    Private Const ConsultaProveedores As String = "SELECT Codigo, Nombre, Contacto, Telefono, NIF FROM Proveedores WHERE Status = 1"
    Private Const FiltroTelefono As String = " AND (Telefono LIKE '%"
    Private Const TipoProveedor As String = "Proveedor"
    Private Const ConsultaMarcas As String = "SELECT Codigo, Nombre FROM Marcas WHERE Status = 1"
    Private Const TipoMarca As String = "Marca"
    Private Const ConsultaTallas As String = "SELECT Codigo, Nombre, DescCorta FROM Tallas WHERE Status = 1"
    Private Const TipoTallaTextil As String = "TallaTextil"
    Private Const ConsultaColoresTextil As String = "SELECT Codigo, Nombre FROM COLORES_TEXTIL WHERE Status = 1"
    Private Const TipoColor As String = "Color"
    Private Const ConsultaSecciones As String = "SELECT Codigo, Nombre FROM Secciones WHERE Status = 1"
    Private Const TipoSeccion As String = "Seccion"
    Private Const ConsultaTemporadas As String = "SELECT Codigo, Nombre FROM Temporadas WHERE Status = 1"
    Private Const TipoTemporada As String = "Temporada"
    Private Const ConsultaAutores As String = "SELECT Codigo, Nombre, Apellidos FROM AUTORES WHERE Status = 1"
    Private Const TipoAutor As String = "Autor"
    Private Const ConsultaEditoriales As String = "SELECT Codigo, Nombre FROM EDITORIALES WHERE Status = 1"
    Private Const TipoEditorial As String = "Editorial"
    Private Const ConsultaGeneros As String = "SELECT Codigo, Nombre FROM Generos WHERE Status = 1"
    Private Const TipoGenero As String = "Genero"
    Private Const ConsultaLenguas As String = "SELECT Codigo, Nombre FROM Lenguas WHERE Status = 1"
    Private Const TipoLengua As String = "Lengua"
    Private Const ConsultaRazas As String = "SELECT Codigo, Nombre FROM Razas WHERE Status = 1"
    Private Const TipoRaza As String = "Raza"
    Private Const FiltroDescCorta As String = " AND DescCorta = '"
    Private Const OrdenPorNombre As String = " ORDER BY Nombre"
    Private Const CierreLike As String = "%'"
    Private Const FiltroNombre As String = " AND Nombre LIKE '%"
    Private Const FiltroApellidos As String = " AND Apellidos LIKE '%"

    ' Columns of the chosen row that grid_resultado_CellDoubleClick joins into the result (customers: postal
    ' code and code; ConfigurarBase sets those of the other kinds).
    Private B6_cod_postal As String = "CodPostal"
    Private B7_cod As String = "Codigo"

    Private myConjuntoDatos As DataTable
    Private Inicio_ANCHO As Double
    Private Inicio_ALTO As Double
    Private gl_RestaurarResolucion As Boolean = False

    ''' <summary>
    ''' Turns the caller's queBusca into the panel key (tabla), the kind LimpiarFiltros_Click clears,
    ''' the columns of the returned row and the title; hands the form's colours to the focus handlers.
    ''' </summary>
    Private Sub ConfigurarBase()
        ClsColor = coloreador : objcolor = coloreador : _c = coloreador
        FormatoFecha = "yyyy-MM-dd"
        nombreBDBuscar = que_busca
        Select Case que_busca
            Case "Clientes"
                Tabla = "SCTRCLTE" : APartador = "Clientes"
            Case "Empleados"
                Tabla = "SCTREMPLDOS" : APartador = "Empleado" : B6_cod_postal = "Codigo" : B7_cod = "Nombre"
                nombreBDBuscar = "Empresas"
            Case "Proveedores"
                Tabla = "SCTRPRVDRS" : APartador = "Proveedor" : B6_cod_postal = "Codigo" : B7_cod = "Nombre"
            Case "Productos"
                Tabla = "SCTRPRDCTS" : APartador = "Producto" : B6_cod_postal = "prod_codigo" : B7_cod = "prod_nombre"
            Case "ProductosTextilGenerico", "ProductosTextil_TallaColor"
                Tabla = "SCTRTXTLS" : APartador = "Prenda" : B6_cod_postal = "prod_codigo" : B7_cod = "prod_nombre"
                nombreBDBuscar = "Productos"
            Case "Formas_pago_generico"
                Tabla = "SCTRFRMPGO" : APartador = "FormaDePago" : B6_cod_postal = "x_txt_pago" : B7_cod = "modalidad1"
                nombreBDBuscar = "FormasPago"
        End Select
        lblTitulo.Text = "Buscar " & LCase(que_busca)
    End Sub

    ''' <summary>Runs once the connection wrapper exists (Load): shows the panel of the kind.</summary>
    Private Sub CargarBases()
        objconexlocal = Conn
        ConfigurarPaneles()
    End Sub

    ''' <summary>The search cmdBuscar runs: the filter method of the panel on show.</summary>
    Sub buscar()
        Select Case UCase(Tabla)
            Case "SCTRCLTE" : Pr_Validar()
            Case "SCTREMPLDOS" : Empleado_Click()
            Case "SCTRPRDCTS", "SCTRLBRS", "SCTRJGTS", "SCTRTXTLS" : Contar_Productos()
            Case "SCTRPRVDRS", "SCTRTRBJDRS" : fijarCriteriosBusquedaProveedores()
            Case "SCTRSRVCS" : RegistrarServicio()
            Case "SCTRPCKSRVCS" : RegistrarPackS()
            Case "SCTRPCKSPA" : RegistrarSPA()
            Case "SCTRMRCS" : fijarCriteriosBusquedaMarcas()
            Case "SCTRARRGLS" : buscar_x_arreglo()
            Case "SCTRTLLS" : fijarCriteriosBusquedaTallas()
            Case "SCTRCLTLLS" : fijarCriteriosBusquedaColoresTextil()
            Case "SCTRSCCNS" : fijarCriteriosBusquedaSecciones()
            Case "SCTRFRMPGO" : buscar_x_forma_pago()
            Case "SCTRTMPRDS" : fijarCriteriosBusquedaTemporadas()
            Case "SCTRATRS" : fijarCriteriosBusquedaAutores()
            Case "SCTREDTRLCM" : fijarCriteriosBusquedaEditoriales()
            Case "SCTRGNRS" : fijarCriteriosBusquedaGeneros()
            Case "SCTRLNGCTM" : fijarCriteriosBusquedaLenguas()
            Case "SCTRRZL" : fijarCriteriosBusquedaRazas()
        End Select
    End Sub

    Private Sub Mostrargrid(sql As String, clave As String)
        Dim dt As DataTable = Conn.ConsultaBD_DataTable(sql)
        If dt Is Nothing Then dt = New DataTable
        dt.TableName = clave
        grid_resultado.DataSource = dt
        Label11.Text = dt.Rows.Count & " registros"
    End Sub

    Private Sub EjecutarComando(sql As String, clave As String)
        Mostrargrid(sql, clave)
    End Sub

    Private Sub buscarRegistros(sql As String, clave As String)
        Mostrargrid(sql, clave)
    End Sub

    ''' <summary>Runs the count query; when something matches, lists those rows instead of counting.</summary>
    Private Sub Select_a_lista(sql As String)
        Dim dt As DataTable = Conn.ConsultaBD_DataTable(sql)
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso CInt(dt.Rows(0)(0)) > 0 Then
            Mostrargrid(Replace(sql, "Count (*) as nbr", "*"), APartador)
        Else
            grid_resultado.DataSource = Nothing
            Ventana_msgbox("1020")
        End If
    End Sub

    Private Sub CommitQuery(sql As String, descripcion As String)
        If Conn.GrabacionBD(sql) > 0 Then Label11.Text = "Grabado el " & descripcion Else Label11.Text = "No se ha grabado el " & descripcion
    End Sub

    ''' <summary>Writes the register as an HTML page in the program's folder.</summary>
    Private Sub crearArchivoHtml(contenido As String, titulo As String)
        Dim ruta As String = IO.Path.Combine(Application.StartupPath, "Registro_" & titulo & ".html")
        IO.File.WriteAllText(ruta, "<html><body><h2>" & titulo & "</h2>" & contenido & "</body></html>")
        Label11.Text = ruta
    End Sub

    ''' <summary>Status line for the numbered notices.</summary>
    Private Sub Ventana_msgbox(codigo As String)
        Select Case codigo
            Case "1010" : Label11.Text = "Buscando..."
            Case "1020" : Label11.Text = "No hay registros que coincidan"
        End Select
    End Sub

    Private Sub CargarCombo(comboBox As ComboBox, sql As String, texto As String, valor As String)
        Dim dt As DataTable = Conn.ConsultaBD_DataTable(sql)
        If dt Is Nothing Then Exit Sub
        ' Index 0 is the blank "no choice" entry the filters test for.
        dt.Rows.InsertAt(dt.NewRow, 0)
        comboBox.DataSource = dt
        comboBox.DisplayMember = texto
        comboBox.ValueMember = valor
        comboBox.SelectedIndex = 0
    End Sub

    Private Sub CargarComboSecciones(comboBox As ComboBox)
        CargarCombo(comboBox, "SELECT Codigo, Nombre FROM Secciones WHERE Status = 1 ORDER BY Nombre", "Nombre", "Codigo")
    End Sub

    Private Sub CargarComboProveedores(comboBox As ComboBox)
        CargarCombo(comboBox, "SELECT Codigo, Nombre FROM Proveedores WHERE Status = 1 ORDER BY Nombre", "Nombre", "Codigo")
    End Sub

    Private Sub CargarComboImpuestos(comboBox As ComboBox)
        CargarCombo(comboBox, "SELECT Campo, Valor FROM impuesto", "Campo", "Valor")
    End Sub

    ''' <summary>The key's name ends with the character code it types into the last focused box.</summary>
    Private Sub EscribirTeclado(sender As Object)
        Dim codigo As Integer = CInt(DirectCast(sender, Button).Name.Substring(8))
        If codigo = 13 Then
            buscar()
        ElseIf Space IsNot Nothing Then
            If codigo = 8 Then
                If Space.Text.Length > 0 Then Space.Text = Space.Text.Substring(0, Space.Text.Length - 1)
            Else
                Space.Text &= ChrW(codigo)
            End If
            Space.Focus()
        End If
    End Sub

    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""
        Dim cn As New OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & Application.StartupPath & "\Equipo.mdb")
        cn.Open()
        Try
            Dim lector As DataTableReader = New ConexionBD(cn).ConsultaBD_DataTableReader("SELECT ENTORNO, PROCESADOR FROM Equipo")
            If lector IsNot Nothing AndAlso lector.Read Then
                disco = lector!ENTORNO
                procesador = lector!PROCESADOR
            End If
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>Title label and one (label, text, control) row per filter of a panel.</summary>
    Private Sub Panel_Filtro(panel As Panel, titulo As Label, textoTitulo As String, ParamArray filas() As Object)
        panel.SetBounds(10, 10, 470, 330)
        titulo.SetBounds(10, 5, 450, 25)
        titulo.Text = textoTitulo
        titulo.ForeColor = Color.WhiteSmoke
        titulo.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)
        panel.Controls.Add(titulo)
        For i As Integer = 0 To filas.Length - 1 Step 3
            Dim y As Integer = 35 + (i \ 3) * 29
            Dim etiqueta As Label = filas(i)
            etiqueta.SetBounds(10, y + 3, 140, 22)
            etiqueta.Text = filas(i + 1)
            etiqueta.ForeColor = Color.WhiteSmoke
            panel.Controls.Add(etiqueta)
            If filas(i + 2) IsNot Nothing Then
                Dim control As Control = filas(i + 2)
                control.SetBounds(155, y, 300, 24)
                panel.Controls.Add(control)
            End If
        Next
    End Sub

End Class
