' Gathers the product-maintenance helpers of Principal: read-only holders for suppliers, sections
' and publishers, connection helpers, loaders that bind lookup combos and product grids to OleDb
' query results, and routines that read or write configuration, article codes and barcodes. Grids
' are filled by building a SQL string, filling a fresh DataSet through an OleDbDataAdapter and
' binding the same DataTable to both the DataGridView and a BindingSource, which the Filtrar
' methods later narrow through BindingSource.Filter. Code assignment runs through darcodigo, which
' reads counters in FMFICHA and then calls ExisteCodigo until the proposed code is unused. Barcode
' rows in ArticulosPadresHijos are added or removed, and the grid is then reloaded with
' CargarCodigosBarras so it matches the table.
Imports Utilidades
Imports FACTURAELE = FacturacionElectronicaPV
Imports System.Data.OleDb

Partial Public Class Principal

    ''' <summary>
    ''' Read-only holder for a supplier's code, name, image, colour and client code; every value is
    ''' fixed by the constructor and nothing in the class changes it afterwards.
    ''' </summary>
    Public Class Proveedor
        Private _codigo As String
        Private _nombre As String
        Private _imagen As String
        Private _color As String
        Private _codigocliente As String
        Public ReadOnly Property codigo() As String
            Get
                Return Me._codigo
            End Get
        End Property

        Public ReadOnly Property nombre() As String
            Get
                Return Me._nombre
            End Get
        End Property

        Public ReadOnly Property imagen() As String
            Get
                Return Me._imagen
            End Get
        End Property

        Public ReadOnly Property color() As String
            Get
                Return Me._color
            End Get
        End Property
        Public ReadOnly Property codigoCliente() As String
            Get
                Return Me._codigocliente
            End Get
        End Property

        ''' <summary>
        ''' Stores the five values as given, with no null or empty checks.
        ''' </summary>
        Public Sub New(cod As String, nombre As String, imagen As String, color As String, codigocliente As String)
            Me._codigo = cod
            Me._nombre = nombre
            Me._imagen = imagen
            Me._color = color
            Me._codigocliente = codigocliente
        End Sub
    End Class
    ''' <summary>
    ''' Same shape as Proveedor: five strings set once in the constructor and exposed through
    ''' read-only properties.
    ''' </summary>
    Public Class Seccion
        Private _codigo As String
        Private _nombre As String
        Private _imagen As String
        Private _color As String
        Private _codigocliente As String
        Public ReadOnly Property codigo() As String
            Get
                Return Me._codigo
            End Get
        End Property

        Public ReadOnly Property nombre() As String
            Get
                Return Me._nombre
            End Get
        End Property

        Public ReadOnly Property imagen() As String
            Get
                Return Me._imagen
            End Get
        End Property

        Public ReadOnly Property color() As String
            Get
                Return Me._color
            End Get
        End Property
        Public ReadOnly Property codigoCliente() As String
            Get
                Return Me._codigocliente
            End Get
        End Property

        Public Sub New(cod As String, nombre As String, imagen As String, color As String, codigocliente As String)
            Me._codigo = cod
            Me._nombre = nombre
            Me._imagen = imagen
            Me._color = color
            Me._codigocliente = codigocliente
        End Sub
    End Class
    ''' <summary>
    ''' Same read-only shape as Proveedor, but its constructor fills only codigo and nombre, so
    ''' imagen, color and codigoCliente always return Nothing.
    ''' </summary>
    Public Class Editorial
        Private _codigo As String
        Private _nombre As String
        Private _imagen As String
        Private _color As String
        Private _codigocliente As String
        Public ReadOnly Property codigo() As String
            Get
                Return Me._codigo
            End Get
        End Property

        Public ReadOnly Property nombre() As String
            Get
                Return Me._nombre
            End Get
        End Property

        Public ReadOnly Property imagen() As String
            Get
                Return Me._imagen
            End Get
        End Property

        Public ReadOnly Property color() As String
            Get
                Return Me._color
            End Get
        End Property
        Public ReadOnly Property codigoCliente() As String
            Get
                Return Me._codigocliente
            End Get
        End Property

        Public Sub New(cod As String, nombre As String)
            Me._codigo = cod
            Me._nombre = nombre
        End Sub
    End Class

    ''' <summary>
    ''' Builds a Jet 4.0 connection to RedDOTNET.mdb in the application's start folder and returns
    ''' it unopened, so the caller must open and close it.
    ''' </summary>
    Public Function AbroConexionInformes() As OleDb.OleDbConnection
        Dim con As OleDbConnection = Nothing
        Dim cadConex As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\RedDOTNET.mdb"
        con = New OleDbConnection(cadConex)

        Return con
    End Function
    ''' <summary>
    ''' Returns the OleDbConnection held by the ConexionBD object that ConexionBD.AbrirConexion
    ''' gives back, so the caller works with that object's connection rather than a new one.
    ''' </summary>
    Public Function ObtenerConexionManual() As OleDb.OleDbConnection
        Dim con As OleDbConnection = Nothing
        Dim gCone As ConexionBD = ConexionBD.AbrirConexion

        con = gCone._conexion

        Return con
    End Function
    ''' <summary>
    ''' Derives an upper-case database name: it first takes the DataSource file name up to the first
    ''' dot, e.g. C:\Datos\Tienda.mdb gives Tienda, returned as TIENDA.
    ''' </summary>
    Public Function obtenerNombreBD(con As OleDb.OleDbConnection) As String
        Dim ruta As String = ""

        ruta = Split(System.IO.Path.GetFileName(con.DataSource), ".")(0)

        ' Any connection string containing data source= or server=, case ignored, replaces that
        ' name with con.Database; the Jet strings built in this file contain Data Source=, so they
        ' also take this branch.
        If LCase(con.ConnectionString).Contains("data source=") Or LCase(con.ConnectionString).Contains("server=") Then
            ruta = con.Database
        End If
        Return UCase(ruta)
    End Function
    ''' <summary>
    ''' Reads the GConfiguracion row keyed by the current database name and sets the two ByRef
    ''' outputs from its Valor. Both are cleared first, so with no row the caller gets an empty
    ''' store name and migracion holding the text form of False.
    ''' </summary>
    Public Sub CargarDatosMigracion(bd As ConexionBD, ByRef nomtienda As String, ByRef migracion As String)
        nomtienda = ""
        migracion = False

        ' The configuration key is VariablesGlobales.G_BaseDeDatos, placed between single quotes
        ' as given.
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT NumEmpresa,NombreEmpresa, Valor FROM GConfiguracion WHERE GConfiguracion.IdConfiguracion='" & VariablesGlobales.G_BaseDeDatos & "'")

        ' Valor null or empty marks migration with no store name; BDLOCAL gives no migration plus
        ' NombreEmpresa; BDSERVER gives migration plus NombreEmpresa; any other value leaves the
        ' cleared defaults.
        If dr.Read Then
            If IsDBNull(dr("Valor")) Then
                migracion = True
                nomtienda = ""
            Else
                If dr("Valor") = "" Then
                    migracion = True
                    nomtienda = ""
                End If


                If dr("Valor") = "BDLOCAL" Then
                    migracion = False
                    nomtienda = dr("NombreEmpresa")
                End If


                If dr("Valor") = "BDSERVER" Then
                    migracion = True
                    nomtienda = dr("NombreEmpresa")
                End If
            End If
        End If
    End Sub
    'Esta funcion carga valores que se utilizaran a lo largo del programa y que podria seguir tocando
    Public Sub CargarDatosIniciales(bd As ConexionBD, idTerminal As String,
                   ByRef NumDecimales As Integer, ByRef SegundoImpuesto As Boolean, ByRef NomPrimerImpuesto As String,
                   ByRef EmpleadoQueAbrioPrograma As Long)


        ' Each query below overwrites its outputs only when a row comes back; otherwise the ByRef
        ' arguments keep whatever the caller passed in.
        Dim dr As DataTableReader

        'Obtengo num decimales


        dr = bd.ConsultaBD_DataTableReader("SELECT Nombre, Valor FROM GConfiguracion WHERE IdConfiguracion='NUMDECIMALES'")
        If dr.Read Then
            ' A null Valor falls back to two decimals.
            NumDecimales = IIf(IsDBNull(dr("Valor")), 2, dr("Valor"))
        End If

        'Obtener segundo impuesto

        dr = bd.ConsultaBD_DataTableReader("SELECT * FROM DatConfig WHERE Campo='Impuestos'")

        If dr.Read Then
            ' TIKTAX49 sets whether a second tax is in use, and TIKTAX51 names the first tax, with
            ' IVA used when it is null.
            SegundoImpuesto = dr("TIKTAX49")
            NomPrimerImpuesto = IIf(IsDBNull(dr("TIKTAX51")), "IVA", dr("TIKTAX51"))
        End If

        ' The user table is per terminal, so idTerminal is spliced into the table name; e.g.
        ' terminal 3 reads Usuario_3 and takes the CodUsuario of the row with IdUsuario 1.
        ' Appending vbNullString adds nothing to the text.
        dr = bd.ConsultaBD_DataTableReader("SELECT CodUsuario FROM Usuario_" & idTerminal & " Where IdUsuario=1" & vbNullString)

        If dr.Read Then
            EmpleadoQueAbrioPrograma = dr("CodUsuario")
        End If

    End Sub
    ''' <summary>
    ''' Narrows the bound rows through the BindingSource filter and returns the count of rows
    ''' passing it. Without a data source it returns False, which converts to 0; after an exception
    ''' it shows the message and returns True, which converts to -1.
    ''' </summary>
    Public Function Filtrar_DataGridView(seccion As String, proveedor As String, BindingSource As BindingSource, DataGridView As DataGridView) As Integer
        If BindingSource.DataSource Is Nothing Then
            Filtrar_DataGridView = False
            Exit Function
        End If

        Try
            Dim filtro As String = String.Empty

            ' The proveedor test runs second and replaces the string, so when both values are
            ' given only the supplier filter applies; with both empty the filter is cleared and
            ' every row passes. Values are placed between single quotes as given.
            If seccion <> "" Then filtro = String.Format("Seccion = '{0}'", seccion)
            If proveedor <> "" Then filtro = String.Format("Proveedor = '{0}'", proveedor)

            BindingSource.Filter = filtro
            DataGridView.DataSource = BindingSource.DataSource
            ' Count reflects only the rows that pass the new filter.
            Filtrar_DataGridView = BindingSource.Count

        Catch ex As Exception
            Dim _mensaje As MsgBoxResult = MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, Nothing)
            Filtrar_DataGridView = True
        End Try

    End Function
    ''' <summary>
    ''' Same flow as Filtrar_DataGridView but filters on Editorial instead of Seccion; the supplier
    ''' filter again wins when both are given, and a missing source or an exception gives the same 0
    ''' and -1 returns.
    ''' </summary>
    Public Function FiltrarLibro_DataGridView(editorial As String, proveedor As String, BindingSource As BindingSource, DataGridView As DataGridView) As Integer

        If BindingSource.DataSource Is Nothing Then
            FiltrarLibro_DataGridView = False
            Exit Function
        End If

        Try
            Dim filtro As String = String.Empty

            If editorial <> "" Then filtro = String.Format("Editorial = '{0}'", editorial)
            If proveedor <> "" Then filtro = String.Format("Proveedor = '{0}'", proveedor)

            BindingSource.Filter = filtro
            DataGridView.DataSource = BindingSource.DataSource
            FiltrarLibro_DataGridView = BindingSource.Count

        Catch ex As Exception
            Dim _mensaje As MsgBoxResult = MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, Nothing)
            FiltrarLibro_DataGridView = True
        End Try

    End Function
    ''' <summary>
    ''' Binds the combo to every GSeccion section name, sorted. Bloquear is False for the duration
    ''' of the reload and set True once binding ends.
    ''' </summary>
    Public Sub CargarComboSecciones(con As OleDb.OleDbConnection, comboBox As ComboBox, ByRef Bloquear As Boolean)
        Bloquear = False
        Dim dsCargaCombo As New DataSet
        Dim SQL As String = "SELECT Seccion, Seccion FROM GSeccion ORDER BY Seccion"
        Dim daCargaCombo As New OleDbDataAdapter(SQL, con)
        dsCargaCombo.Reset()
        ' The table name only has to be unique inside this fresh DataSet; the row count Fill
        ' returns is not used.
        Dim i As Integer = daCargaCombo.Fill(dsCargaCombo, "3")
        comboBox.DataSource = dsCargaCombo.Tables("3")
        comboBox.DisplayMember = "Seccion"                             'Campo de texto que se carga en el combo
        comboBox.ValueMember = "Seccion"                            'Campo valor que se almacena, en este caso, el Código
        ' Index -1 leaves the combo with nothing selected after binding, so no section is picked
        ' by default.
        comboBox.SelectedIndex = -1
        Bloquear = True
    End Sub
    ''' <summary>
    ''' Binds distinct season names; GROUP BY removes repeated seasons before sorting. Bloquear
    ''' follows the same False-then-True pattern as CargarComboSecciones.
    ''' </summary>
    Public Sub CargarComboTemporadas(con As OleDb.OleDbConnection, comboBox As ComboBox, ByRef Bloquear As Boolean)
        Bloquear = False
        Dim dsCargaCombo As New DataSet
        Dim SQL As String = "SELECT Temporada, Temporada FROM GTemporada GROUP BY Temporada, Temporada ORDER BY Temporada"
        Dim daCargaCombo As New OleDbDataAdapter(SQL, con)
        dsCargaCombo.Reset()
        Dim i As Integer = daCargaCombo.Fill(dsCargaCombo, "7")
        comboBox.DataSource = dsCargaCombo.Tables("7")
        comboBox.DisplayMember = "Temporada"                             'Campo de texto que se carga en el combo
        comboBox.ValueMember = "Temporada"                            'Campo valor que se almacena, en este caso, el Código
        comboBox.SelectedIndex = -1
        Bloquear = True
    End Sub
    ''' <summary>
    ''' Shows author names while the selected value is IdAutores; grouping on both columns drops
    ''' duplicate id and name pairs.
    ''' </summary>
    Public Sub CargarComboAutores(con As OleDb.OleDbConnection, comboBox As ComboBox, ByRef Bloquear As Boolean)
        Bloquear = False
        Dim dsCargaCombo As New DataSet
        Dim SQL As String = "SELECT IdAutores, NombreAutor FROM GAutores GROUP BY IdAutores, NombreAutor ORDER BY NombreAutor"
        Dim daCargaCombo As New OleDbDataAdapter(SQL, con)
        dsCargaCombo.Reset()
        Dim i As Integer = daCargaCombo.Fill(dsCargaCombo, "10")
        comboBox.DataSource = dsCargaCombo.Tables("10")
        comboBox.DisplayMember = "NombreAutor"                             'Campo de texto que se carga en el combo
        comboBox.ValueMember = "IdAutores"                            'Campo valor que se almacena, en este caso, el Código
        comboBox.SelectedIndex = -1
        Bloquear = True
    End Sub
    ''' <summary>
    ''' Shows publisher names and stores IdEditorial as the value, sorted by name, with no row
    ''' selected at the end.
    ''' </summary>
    Public Sub CargarComboEditoriales(con As OleDb.OleDbConnection, comboBox As ComboBox, ByRef Bloquear As Boolean)
        Bloquear = False
        Dim dsCargaCombo As New DataSet
        Dim SQL As String = "SELECT IdEditorial, NombreEditorial	FROM GEditorial ORDER BY NombreEditorial"
        Dim daCargaCombo As New OleDbDataAdapter(SQL, con)
        dsCargaCombo.Reset()
        Dim i As Integer = daCargaCombo.Fill(dsCargaCombo, "16")
        comboBox.DataSource = dsCargaCombo.Tables("16")
        comboBox.DisplayMember = "NombreEditorial"                             'Campo de texto que se carga en el combo
        comboBox.ValueMember = "IdEditorial"                            'Campo valor que se almacena, en este caso, el Código
        comboBox.SelectedIndex = -1
        Bloquear = True
    End Sub
    ''' <summary>
    ''' Genres: NombreGenero is shown, IdGenero is the value, and duplicate id and name pairs are
    ''' grouped away.
    ''' </summary>
    Public Sub CargarComboGeneros(con As OleDb.OleDbConnection, comboBox As ComboBox, ByRef Bloquear As Boolean)
        Bloquear = False
        Dim dsCargaCombo As New DataSet
        Dim SQL As String = "SELECT IdGenero, NombreGenero FROM GGenero GROUP BY IdGenero, NombreGenero ORDER BY NombreGenero"
        Dim daCargaCombo As New OleDbDataAdapter(SQL, con)
        dsCargaCombo.Reset()
        Dim i As Integer = daCargaCombo.Fill(dsCargaCombo, "19")
        comboBox.DataSource = dsCargaCombo.Tables("19")
        comboBox.DisplayMember = "NombreGenero"                             'Campo de texto que se carga en el combo
        comboBox.ValueMember = "IdGenero"                            'Campo valor que se almacena, en este caso, el Código
        comboBox.SelectedIndex = -1
        Bloquear = True
    End Sub
    ''' <summary>
    ''' Languages: NombreLengua is shown, IdLengua is the value, grouped on both columns to drop
    ''' repeats.
    ''' </summary>
    Public Sub CargarComboLenguas(con As OleDb.OleDbConnection, comboBox As ComboBox, ByRef Bloquear As Boolean)
        Bloquear = False
        Dim dsCargaCombo As New DataSet
        Dim SQL As String = "select IdLengua,NombreLengua from	GLengua GROUP BY IdLengua, NombreLengua ORDER BY NombreLengua"
        Dim daCargaCombo As New OleDbDataAdapter(SQL, con)
        dsCargaCombo.Reset()
        Dim i As Integer = daCargaCombo.Fill(dsCargaCombo, "22")
        comboBox.DataSource = dsCargaCombo.Tables("22")
        comboBox.DisplayMember = "NombreLengua"                             'Campo de texto que se carga en el combo
        comboBox.ValueMember = "IdLengua"                            'Campo valor que se almacena, en este caso, el Código
        comboBox.SelectedIndex = -1
        Bloquear = True
    End Sub
    ''' <summary>
    ''' Suppliers from FProveed: Proveedor is shown and RefProveed is the value, so SelectedValue
    ''' gives the reference, not the name.
    ''' </summary>
    Public Sub CargarComboProveedores(con As OleDb.OleDbConnection, comboBox As ComboBox, ByRef Bloquear As Boolean)
        Bloquear = False
        Dim dsCargaCombo As New DataSet
        Dim SQL As String = "SELECT RefProveed, Proveedor from FProveed ORDER BY Proveedor"
        Dim daCargaCombo As New OleDbDataAdapter(SQL, con)
        dsCargaCombo.Reset()
        Dim i As Integer = daCargaCombo.Fill(dsCargaCombo, "25")
        comboBox.DataSource = dsCargaCombo.Tables("25")
        comboBox.DisplayMember = "Proveedor"                             'Campo de texto que se carga en el combo
        comboBox.ValueMember = "RefProveed"                            'Campo valor que se almacena, en este caso, el Código
        comboBox.SelectedIndex = -1
        Bloquear = True
    End Sub
    ''' <summary>
    ''' Brands from GMarcas: NombreMarca is shown and IdMarca is the value.
    ''' </summary>
    Public Sub CargarComboMarcas(con As OleDb.OleDbConnection, comboBox As ComboBox, ByRef Bloquear As Boolean)
        Bloquear = False
        Dim dsCargaCombo As New DataSet
        Dim SQL As String = "SELECT IdMarca, NombreMarca from	GMarcas ORDER BY NombreMarca"
        Dim daCargaCombo As New OleDbDataAdapter(SQL, con)
        dsCargaCombo.Reset()
        Dim i As Integer = daCargaCombo.Fill(dsCargaCombo, "26")
        comboBox.DataSource = dsCargaCombo.Tables("26")
        comboBox.DisplayMember = "NombreMarca"                             'Campo de texto que se carga en el combo
        comboBox.ValueMember = "IdMarca"                            'Campo valor que se almacena, en este caso, el Código
        comboBox.SelectedIndex = -1
        Bloquear = True
    End Sub

    ''' <summary>
    ''' Picks one SQL string from the flags, loads it into a new DataSet and binds the same
    ''' DataTable to the grid and the BindingSource, so Filtrar_DataGridView can later filter it.
    ''' The checks run in order and each later match replaces the query: Panaderia overrides textil
    ''' and Papeleria overrides both; with no flag set, the plain list of non-inhibited FMFamilia
    ''' articles is used.
    ''' </summary>
    Public Sub cargarGridProductos(con As OleDb.OleDbConnection, ByRef grid As DataGridView, ByRef bindingsource As BindingSource, textil As Boolean, generico As Boolean,
                                   Optional Panaderia As Boolean = False,
                                   Optional Papeleria As Boolean = False,
                                   Optional eslibro As Boolean = False)

        'Creamos el dtaset para las familias    
        Dim SqlCad As String = "SELECT * FROM FMFamilia WHERE Inhibido=0 order by Familia"

        If textil Then
            If generico Then
                ' Generic textile lists articles straight from FMFamilia, ordered by Familia.
                SqlCad = "SELECT [IdArticulo],p.[Codigo], [Referencia], [G8.TPV], [Familia], [Temporada], [Seccion], [Proveedor],[Marca],[Descripcion2],[FechaCreacion],[FechaModificacion],[DescATipoSimple],[DescBTipoSimple],[DescCTipoSimple],[DescDBaseImponible] FROM FMFamilia as p WHERE p.Inhibido=0 order by Familia"
            Else
                ' Non-generic textile lists each child article with its parent's code and
                ' supplier, joining through ArticulosPadresHijos; rows without a parent code are
                ' dropped, and ordering by parent code keeps the children of one parent together.
                SqlCad = "SELECT		a.IdArticulo,a.Codigo,p.Codigo as CodigoPadre, a.Referencia, a.Familia, a.Temporada, g.Seccion, p.Proveedor, a.DescripcionAlternativa2, " &
                    "a.DescATipoTalla, a.DescBTipoTalla, a.DescCTipoTalla, a.DescDBaseImponible " &
                    "FROM         ((FMFamilia as a left JOIN GSeccion as g ON a.IdGSeccion=g.ID )left join ArticulosPadresHijos as m on a.id=m.IdArticuloHijo) left join FMFamilia as p on p.id=m.IdArticuloPadre where a.Inhibido=0 and (p.Inhibido=0 or p.Inhibido is null) and (p.Codigo is not null) order by p.Codigo"
            End If
        End If

        If Panaderia Then 'Panaderia
            ' Bakery query: the outer left join keeps articles without a parent, whose cpadre
            ' comes back null, while the inner join only pairs link rows that point to an existing
            ' parent.
            SqlCad = "SELECT [IdArticulo],f.[Codigo],p.codigo as cpadre, [EmpleadoPesa], [Referencia], [Familia], [DescripcionAlternativa2], " &
            "[Seccion], [Proveedor],[Marca],[Descripcion2],[FechaCreacion],[FechaModificacion],[DescATipoSimple],[DescBTipoSimple],[DescCTipoSimple]," &
            "[DescDBaseImponible] From FMFamilia as f left join (ArticulosPadresHijos as m inner join FMFamilia as p on p.Id=m.idarticulopadre) on f.id=m.idarticulohijo where f.Inhibido=0 order by Familia"
        End If

        'PAPELERÍA
        If Papeleria Then
            If generico Then
                ' Generic stationery and the book case in the next branch use the same column list
                ' from FMFamilia.
                SqlCad = "SELECT [Editorial],[IdArticulo], [Codigo], [Referencia], [ReferenciaProveedor], [ReferenciaBloque],[Isbn2007],[IdLibro], [Familia],[NombreCorto], [Seccion], [Proveedor],[Marca],[DescripcionAlternativa2],[FechaCreacion],[FechaModificacion],[Autor],[Canon], [CodigoBarras] FROM FMFamilia WHERE Inhibido=0 order by Familia"
            Else
                If eslibro Then
                    SqlCad = "SELECT [Editorial],[IdArticulo], [Codigo], [Referencia], [ReferenciaProveedor], [ReferenciaBloque],[Isbn2007],[IdLibro], [Familia],[NombreCorto], [Seccion], [Proveedor],[Marca],[DescripcionAlternativa2],[FechaCreacion],[FechaModificacion],[Autor],[Canon], [CodigoBarras] FROM FMFamilia WHERE Inhibido=0 order by Familia"
                Else
                    ' Non-book, non-generic stationery uses the parent-child join of the textile
                    ' query, without the DescXTipoTalla columns.
                    SqlCad = "SELECT		a.Codigo,p.Codigo as CodigoPadre, a.Referencia, a.Familia, a.Temporada, g.Seccion, p.Proveedor, a.DescripcionAlternativa2 " &
                        "FROM         ((FMFamilia as a left JOIN GSeccion as g ON a.IdGSeccion=g.ID )left join ArticulosPadresHijos as m on a.id=m.IdArticuloHijo) left join FMFamilia as p on p.id=m.IdArticuloPadre where a.Inhibido=0 and (p.Inhibido=0 or p.Inhibido is null) and (p.Codigo is not null) order by p.Codigo"
                End If
            End If
        End If

        'Usamos un dataadapter y nos traemos las familias
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        da = New OleDbDataAdapter(SqlCad, con)
        ds.Reset()
        ' The adapter opens a closed connection for the fill and closes it again; the row count in
        ' j is not used.
        Dim j As Integer = da.Fill(ds, "2")

        'Se lo asignamos al datagridview
        grid.DataSource = ds.Tables("2")

        'Se lo asignamos al bindingsource para poder filtrar luego desde allí
        bindingsource.DataSource = ds.Tables("2")

        'Ocultamos las columnas que por ahora no se contemplan
        Dim i As Integer
        ' Each column is first made visible, and the checks below can only set Visible to True
        ' again, so every column of the result ends up visible.
        For i = 0 To grid.Columns.Count - 1
            grid.Columns(i).Visible = True

            If textil And generico = True Then
                If LCase(grid.Columns(i).Name) = "descripcion2" = False Or LCase(grid.Columns(i).Name) = "fechacreacion" = True Then
                    grid.Columns(i).Visible = True
                End If
            Else
                If LCase(grid.Columns(i).Name) = "descripcion2" = False Or LCase(grid.Columns(i).Name) = "fechacreacion" = False Or
                   LCase(grid.Columns(i).Name) = "fechamodificacion" = False Or LCase(grid.Columns(i).Name) = "isbn2007" = False Then
                    grid.Columns(i).Visible = True
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Loads the stationery grid from the query that VariablesGlobales.cons_prod_papel returns for
    ''' esLibro, binding the same DataTable to grid and BindingSource as cargarGridProductos does.
    ''' </summary>
    Public Sub cargarGridPapeleria(con As OleDb.OleDbConnection, ByRef grid As DataGridView, ByRef bindingsource As BindingSource, esLibro As Boolean)
        'CODIGO PARA EL GRID DE PRODUCTOS
        '*********************************
        Dim sql As String = VariablesGlobales.cons_prod_papel(esLibro)

        'Creamos el dtaset para las familias    
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        da = New OleDbDataAdapter(sql, con)
        ds.Reset()
        da.Fill(ds, "2")

        'Se lo asignamos al datagridview
        grid.DataSource = ds.Tables("2")

        'Se lo asignamos al bindingsource para poder filtrar luego desde allí
        bindingsource.DataSource = ds.Tables("2")

        'Ocultamos las columnas que por ahora no se contemplan
        Dim i As Integer
        ' As in cargarGridProductos, every column ends up visible.
        For i = 0 To grid.Columns.Count - 1
            grid.Columns(i).Visible = True
            'Papelería 
            If LCase(grid.Columns(i).Name) = "descripcion2" = False Or LCase(grid.Columns(i).Name) = "fechacreacion" = False Or
                       LCase(grid.Columns(i).Name) = "fechamodificacion" = False Or LCase(grid.Columns(i).Name) = "isbn2007" = False Then
                grid.Columns(i).Visible = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Bakery product grid using the same query as the Panaderia branch of cargarGridProductos,
    ''' bound to both the grid and the BindingSource.
    ''' </summary>
    Public Sub cargarGridProductosElaboradosPanaderia(con As OleDb.OleDbConnection, ByRef grid As DataGridView, ByRef bindingsource As BindingSource)
        Dim sql As String = "SELECT [IdArticulo],f.[Codigo],p.codigo as cpadre, [EmpleadoPesa], [Referencia], [Familia], [DescripcionAlternativa2], " &
            "[Seccion], [Proveedor],[Marca],[Descripcion2],[FechaCreacion],[FechaModificacion],[DescATipoSimple],[DescBTipoSimple],[DescCTipoSimple]," &
            "[DescDBaseImponible] From FMFamilia as f left join (ArticulosPadresHijos as m inner join FMFamilia as p on p.Id=m.idarticulopadre) on f.id=m.idarticulohijo where f.Inhibido=0 order by Familia"

        'Usamos un dataadapter y nos traemos las familias
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        da = New OleDbDataAdapter(sql, con)
        ds.Reset()
        da.Fill(ds, "2")

        'Se lo asignamos al datagridview
        grid.DataSource = ds.Tables("2")

        'Se lo asignamos al bindingsource para poder filtrar luego desde allí
        bindingsource.DataSource = ds.Tables("2")

        'Ocultamos las columnas que por ahora no se contemplan
        Dim i As Integer
        ' Every column ends up visible here too.
        For i = 0 To grid.Columns.Count - 1
            grid.Columns(i).Visible = True

            If LCase(grid.Columns(i).Name) = "descripcion2" = False Or LCase(grid.Columns(i).Name) = "fechacreacion" = False Or
                               LCase(grid.Columns(i).Name) = "fechamodificacion" = False Or LCase(grid.Columns(i).Name) = "isbn2007" = False Then
                grid.Columns(i).Visible = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the highest codigo stored for this parent in ArticulosPadresHijos, taken as the
    ''' first row in descending order, or an empty string when the parent has none.
    ''' </summary>
    Public Function ObtenerCodigoExtra(codPadre As Integer, bd As ConexionBD) As String
        Dim nuevacodigo As String = ""

        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT codigo FROM ArticulosPadresHijos where idarticulopadre=" & codPadre & " order by codigo desc")
        If dr.Read Then
            nuevacodigo = dr("codigo")
        End If

        Return nuevacodigo
    End Function

    ''' <summary>
    ''' Rebinds the grid to all ArticulosPadresHijos rows of the given parent, ordered by codigo;
    ''' the add and delete routines call it afterwards so the grid matches the table.
    ''' </summary>
    Public Sub CargarCodigosBarras(con As OleDb.OleDbConnection, ByRef grid As DataGridView, codigo As Long)
        'CODIGO PARA EL GRID DE PRODUCTOS
        '*********************************
        Dim sql As String = "SELECT * FROM ArticulosPadresHijos where idarticulopadre=" & codigo & " order by codigo"

        'Usamos un dataadapter y nos traemos las familias
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        da = New OleDbDataAdapter(sql, con)
        ds.Reset()
        da.Fill(ds, "39")

        'Se lo asignamos al datagridview
        grid.DataSource = ds.Tables("39")
    End Sub
    ''' <summary>
    ''' Returns the IdArticulo of another non-inhibited FMFamilia article already using NuevoCodigo,
    ''' or 0 if there is none. Passing the article's own id in codigo excludes it, so keeping an
    ''' article's current code is not reported as a clash. Single quotes are doubled so a code
    ''' containing one stays a literal.
    ''' </summary>
    Public Function ExisteCodigo(bd As ConexionBD, NuevoCodigo As String, codigo As Long) As Long
        Dim idarticulo As Long = 0
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT IdArticulo FROM FMFamilia where Codigo='" & Replace(NuevoCodigo, "'", "''") & "' and Inhibido=0 and idarticulo<>" & codigo & " order by IdArticulo")

        ' With several matches, the ordering makes the lowest IdArticulo the one returned.
        If dr.Read Then
            idarticulo = dr("IdArticulo")
        End If

        dr.Close()

        ' When nothing was found, the same condition is queried again without ordering, and the
        ' result stays 0 if it still finds nothing.
        If idarticulo = 0 Then
            'Porque no lo vas a querer encontrar si te estas copiando a ti mismo!!  CASO de querer añadir codigo de barras desde Familia!!!
            dr = bd.ConsultaBD_DataTableReader("SELECT IdArticulo FROM FMFamilia where Codigo='" & Replace(NuevoCodigo, "'", "''") & "' and Inhibido=0 and idarticulo<>" & codigo)

            If dr.Read Then
                idarticulo = dr("IdArticulo")
            End If
            dr.Close()
        End If

        Return idarticulo
    End Function

    ''' <summary>
    ''' Looks up a link row of parent codigo whose codigobarras equals cBarras and returns its
    ''' codigo, or 0. Val turns the parent text into a number from its leading digits, e.g. Val of
    ''' 12a gives 12, and text with no leading digits gives 0.
    ''' </summary>
    Public Function ComprobarCodBarras(bd As ConexionBD, cBarras As String, codigo As String) As Long
        Dim idcodigo As Long = 0
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT codigo FROM ArticulosPadresHijos where codigobarras='" & Replace(cBarras, "'", "''") & "' and idarticulopadre=" & Val(codigo) & " order by codigo")

        If dr.Read Then
            idcodigo = dr("codigo")
        End If
        dr.Close()
        Return idcodigo
    End Function

    ''' <summary>
    ''' Adds a barcode row for parent codigo when the text is not empty and no other FMFamilia
    ''' article uses it as its Codigo; otherwise it names the owning product in a message. Only
    ''' FMFamilia is checked here, not existing ArticulosPadresHijos rows.
    ''' </summary>
    Public Sub AñadirCodigoBarras(bd As ConexionBD, con As OleDb.OleDbConnection, nuevocodigo As String, codigo As Long, ByRef grid As DataGridView, nomTienda As String, migracion As Boolean)
        If nuevocodigo <> "" Then
            Dim idarticulo As Long = ExisteCodigo(bd, nuevocodigo, codigo)
            If idarticulo = 0 Then
                If nuevocodigo <> "" Then
                    'AÑADO DESCRIPCIONES
                    Dim Sql = ""
                    ' Fields go to Insert_BD_Local as Name=value pairs, each ending in a comma and
                    ' space; the code and date are written with no quotes added, and the date
                    ' takes the current culture's text form.
                    Sql = Sql & "Codigo=" & nuevocodigo & ", "
                    Sql = Sql & "Fecha=" & Date.Now & ", "
                    Sql = Sql & "IdArticuloPadre=" & codigo & ", "
                    bd.Insert_BD_Local("ArticulosPadresHijos", Sql, nomTienda, migracion, "")
                End If
                ' After the insert the grid is reloaded so it shows the table's current rows for
                ' this parent.
                CargarCodigosBarras(con, grid, codigo)
            Else
                'Ya existe el código seleccionado!
                Dim nomprod As String = obtenernomProdXCodigo(bd, Str(idarticulo))
                MsgBox("Ya existe un producto con el código que desea añadir: " & nomprod, MsgBoxStyle.Exclamation, "Código de barras")
            End If
        End If

    End Sub

    Public Sub EliminarCodigoBarras(bd As ConexionBD, con As OleDb.OleDbConnection, nuevocodigo As String, codigo As Long, ByRef grid As DataGridView, nomTienda As String, migracion As Boolean)
        If nuevocodigo <> "" Then
            ' Removes every row of this parent whose Codigo (the barcode AñadirCodigoBarras writes) equals the text, then reloads
            ' the grid so it matches the table.
            bd.Delete_BD_Local("ArticulosPadresHijos", nomTienda, migracion,
                                  "IdArticuloPadre=" & codigo & " and Codigo='" & Replace(nuevocodigo, "'", "''") & "'")
            CargarCodigosBarras(con, grid, codigo)
        End If
    End Sub
    ''' <summary>
    ''' Returns the Familia text of the article with that IdArticulo, or an empty string when none
    ''' matches; Val makes non-numeric text look up id 0.
    ''' </summary>
    Public Function obtenernomProdXCodigo(bd As ConexionBD, codigo As String) As String
        Dim nomprod As String = ""
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT Familia FROM FMFamilia where IdArticulo=" & Val(codigo))

        If dr.Read Then
            nomprod = dr("Familia")
        End If

        Return nomprod
    End Function
    ''' <summary>
    ''' Selects or focuses the first row matching the search and reports whether the column search
    ''' found one. Empty search text or an empty grid returns True at once, without touching the
    ''' selection.
    ''' </summary>
    Public Function BuscarEnGrid(TextoABuscar As String, TextoABuscar2 As String, Columna As String, Columna2 As String, ByRef grid As DataGridView) As Boolean
        Dim x As Boolean = False

        If TextoABuscar = String.Empty Then
            Return True
        Else
            If grid.RowCount = 0 Then
                Return True
            Else
                grid.ClearSelection()

                ' With no column given, every non-null cell of every row is compared. The first matching
                ' row is selected, but this branch leaves the result False.
                If Columna = String.Empty Then

                    ' Flattens every cell of every row and keeps those equal to the text; the
                    ' OwningRow check ties each cell to its row, and DBNull cells are skipped
                    ' before the comparison.
                    Dim s = From row In grid.Rows.Cast(Of DataGridViewRow)()
                            From celda In row.Cells.Cast(Of DataGridViewCell)()
                            Where celda.OwningRow.Equals(row) And celda.Value IsNot DBNull.Value AndAlso celda.Value = TextoABuscar

                    Dim l = From row In s
                            Select row.row

                    ' Only the first match is selected; any other matching rows stay unselected.
                    If l.Any Then
                        grid.Rows(l.FirstOrDefault.Index).Selected = True
                    End If

                Else
                    Dim s As IEnumerable(Of DataGridViewRow)

                    ' With a second column, a row must match both: Columna equal to TextoABuscar
                    ' and the text of Columna2 equal to TextoABuscar2.
                    If Columna2 = String.Empty Then
                        s = From row As DataGridViewRow In grid.Rows
                            Where row.Cells(Columna).Value IsNot DBNull.Value AndAlso row.Cells(Columna).Value = TextoABuscar
                            Select row
                    Else
                        s = From row As DataGridViewRow In grid.Rows
                            Where row.Cells(Columna).Value IsNot DBNull.Value AndAlso row.Cells(Columna).Value = TextoABuscar And row.Cells(Columna2).Value.ToString = TextoABuscar2
                            Select row
                    End If


                    If s.Any Then
                        grid.ClearSelection()
                        ' Making the Codigo cell current moves the grid to the match, so the bound
                        ' data needs a column named Codigo.
                        grid.CurrentCell = grid.Rows(s.FirstOrDefault.Index).Cells("Codigo")
                        grid.Refresh()
                        ' Only this branch sets the result to True.
                        x = True
                    End If
                End If

                Return x
            End If
        End If
    End Function


    ''' <summary>
    ''' Esta funcion da un codigo si no tiene uno. Otra opcion es que tenga una configuracion que le señale que lugar coger y se la de
    ''' </summary>
    ''' <param name="bd"></param>
    ''' <param name="codigo"></param>
    ''' <param name="txtcodigo"></param>
    ''' <remarks></remarks>
    Public Sub darcodigo(bd As ConexionBD, ByRef codigo As Long, ByRef txtcodigo As TextBox)
        ' NuevoCodigo tracks the numeric code being proposed, while txtcodigo.Text holds what is
        ' shown and what ExisteCodigo checks.
        Dim NuevoCodigo As Long = 0

        Dim Sql As String = ""
        Dim con As OleDbConnection
        ' codigo becomes the GM4 of the GM3=3 row plus one, with null counted as 0, or 0 without
        ' such a row; it is later passed to ExisteCodigo as the article id to exclude.
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT s.GM4 as Stock FROM FMFICHA as s where s.GM3=3 ")
        If dr.Read Then codigo = IIf(IsDBNull(dr("Stock")), 0, dr("Stock")) + 1 Else codigo = 0
        dr.Close()

        dr = bd.ConsultaBD_DataTableReader("SELECT * FROM FMFICHA where GM3=0")

        ' A GM3=0 row takes priority: its GM4 plus one is proposed, and no counter is written back
        ' in this branch.
        If dr.Read Then

            txtcodigo.Text = dr("GM4") + 1
            NuevoCodigo = dr("GM4") + 1
        Else
            con = bd._conexion

            Sql = "SELECT * FROM FMFICHA where GM3=2"

            ' Connection strings containing data source= or server= read the GM3=3 row instead of
            ' GM3=2.
            If LCase(bd._conexion.ConnectionString).Contains("data source=") Or LCase(bd._conexion.ConnectionString).Contains("server=") Then
                Sql = "SELECT * FROM FMFICHA where GM3=3"
            End If

            dr = bd.ConsultaBD_DataTableReader(Sql)

            If dr.Read Then
                ' A non-numeric GM4, or one of 1000 or more, resets the proposal; e.g. GM4=41
                ' proposes 42, while GM4=1500 blanks the box and, through the check below,
                ' proposes 1000.
                If IsNumeric(dr("GM4")) = False Then
                    txtcodigo.Text = ""
                    NuevoCodigo = 1
                ElseIf dr("GM4") >= 1000 Then
                    txtcodigo.Text = ""
                    NuevoCodigo = 1
                Else
                    txtcodigo.Text = dr("GM4") + 1
                    NuevoCodigo = dr("GM4") + 1
                End If
            Else
                txtcodigo.Text = ""
                NuevoCodigo = 1
            End If

            ' A blank box means there is no counter-based proposal, so numbering restarts at 1000.
            If txtcodigo.Text = "" Then
                txtcodigo.Text = ""
                NuevoCodigo = 1000
            End If

            Dim acceso As ConexionBD = bd
            ' Stores the proposal in the GM3=2 counter row, whichever row was read above.
            Dim resultado As Integer = acceso.GrabacionBD("update FMFICHA set GM4=" & NuevoCodigo & " where GM3=2")
        End If
        dr.Close()

        ' If the shown code already belongs to another article, it counts up until ExisteCodigo
        ' finds a free one; e.g. with 42 taken and 43 free, 43 ends up shown and saved to the
        ' GM3=2 counter.
        Dim y As Long = ExisteCodigo(bd, txtcodigo.Text, codigo)

        If y > 0 Then
            Do While ExisteCodigo(bd, txtcodigo.Text, codigo) > 0
                NuevoCodigo = NuevoCodigo + 1
                txtcodigo.Text = NuevoCodigo
            Loop

            Dim acceso As ConexionBD = bd
            Dim resultado As Integer = acceso.GrabacionBD("update FMFICHA set GM4=" & NuevoCodigo & " where GM3=2")
        End If

    End Sub
    ''' <summary>
    ''' Reads DiscoDuro and Procesador from the first UsuarioInstalador row of RedDOTNET.mdb through
    ''' its own connection; both outputs are cleared first and stay empty when the table has no
    ''' rows.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""

        Dim cadConex As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\RedDOTNET.mdb"
        Dim _conR As OleDbConnection = New OleDbConnection(cadConex)
        _conR.Open()

        Dim consultasR As New ConexionBD(_conR)
        Dim drR As DataTableReader = Nothing
        ' The Finally closes the reader and the connection even when the query throws; Open runs
        ' before the Try, so a failed open leaves nothing to close.
        Try

        drR = consultasR.ConsultaBD_DataTableReader("SELECT DiscoDuro,Procesador FROM UsuarioInstalador")

        If drR.Read Then
            disco = drR("DiscoDuro")
            procesador = drR("Procesador")
        End If

        Finally
            If drR IsNot Nothing Then drR.Close()
            _conR.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Hides the panel when the program type contains ADMINISTRACION, matched case-sensitively; it
    ''' never makes the panel visible again.
    ''' </summary>
    Public Sub QuitarBotonesConfiguracion(tipo_programa As String, panelbotones As Panel)
        If tipo_programa.Contains("ADMINISTRACION") Then
            panelbotones.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the VERIFACTU setting's Valor is exactly SI. When the setting row is
    ''' missing, it inserts one holding NO, so later calls find a row and the insert is not
    ''' repeated.
    ''' </summary>
    Public Function TieneActivadoVeriFactu(bd As ConexionBD) As Boolean
        Dim tieneVeriFactu As Boolean

        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT Valor FROM GConfiguracion WHERE IdConfiguracion='VERIFACTU'")

        If dr.Read Then
            ' Any other text, such as NO or a lowercase si, counts as off.
            If dr("Valor") = "SI" Then
                tieneVeriFactu = True
            Else
                tieneVeriFactu = False
            End If
        Else
            tieneVeriFactu = False
            ' An INSERT from a SELECT of constants with no FROM clause writes exactly one row.
            bd.GrabacionBD("INSERT INTO GConfiguracion ( IdConfiguracion, Valor ) SELECT 'VERIFACTU' AS Expr1, 'NO' AS Expr2")
        End If

        dr.Close()

        Return tieneVeriFactu

    End Function

    ''' <summary>
    ''' Returns True whenever a LogConsentimientoVeriFactu row exists in GConfiguracionNoExportable,
    ''' whatever its Valor holds.
    ''' </summary>
    Public Function ExisteConsentimientoVeriFactu(bd As ConexionBD) As Boolean
        Dim logorgoConsentimiento As Boolean = False

        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT Valor FROM GConfiguracionNoExportable WHERE IdConfiguracionNoExportable='LogConsentimientoVeriFactu'")

        If dr.Read Then
            logorgoConsentimiento = True
        End If

        dr.Close()

        Return logorgoConsentimiento

    End Function

End Class
