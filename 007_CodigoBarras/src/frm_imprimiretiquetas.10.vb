' Prints product labels and removes rows from the two selection grids on this form, and defines
' Etiqueta, a holder for label layout settings. PrintLabels2 totals the quantity column of
' grid_seleccion, then sends one print job per pass, with PrintSmallLabels subscribed to each
' job's PrintPage event. Its progress is kept in form-level fields (_labelsPrinted, _halfTotal,
' _printOffset, _currentPage) rather than in locals. The cell handlers delete rows by index, and
' those that pass one index to both grids rely on grid_seleccion and grid_seleccion_2 being
' row-aligned. Etiqueta only stores values through plain get/set properties.
Imports System.Drawing.Printing

Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    'Variables para hacer la impresión

    Private Sub PrintLabels2(sender As Object, e As EventArgs)
        ' A single PrintDocument is reused for every job in the loop below, so the PrintPage
        ' handler is attached once and not once per pass.
        Dim printDoc As New PrintDocument()
        For Each row As DataGridViewRow In grid_seleccion.Rows
            ' The column is looked up by a name read from the string table. CInt turns a Nothing
            ' cell into 0 but throws on text that is not numeric, which aborts printing before any
            ' job is sent.
            Dim cantidad As Integer = CInt(row.Cells(BarcodeApp.StringTable.ReadString(33876)).Value)
            ' The sum goes into _labelsPrinted without resetting it first, so any value it already
            ' held is carried into the total.
            _labelsPrinted += cantidad
        Next
        ' The loop bound is fixed here, so PrintSmallLabels can change _labelsPrinted during
        ' printing without changing how many jobs are sent.
        _halfTotal = _labelsPrinted
        AddHandler printDoc.PrintPage, AddressOf PrintSmallLabels
        ' One Print call is made per label. Example: row quantities 3 and 2, with _labelsPrinted
        ' and _printOffset both starting at 0, give _halfTotal 5 and five print jobs. Because
        ' _printOffset is not reset in this method, a nonzero starting value lowers the count.
        Do While _printOffset < _halfTotal
            ' The printer name is set again before each job, taking whatever
            ' _labelFormat.Impresora holds at that moment.
            printDoc.PrinterSettings.PrinterName = _labelFormat.Impresora
            printDoc.Print()
            ' _currentPage is reset between jobs, so each Print call starts its page count at 0.
            ' _printOffset then advances the loop by one.
            _currentPage = 0
            _printOffset += 1
        Loop
        ' After the last job the form-level reference is cleared, the document is disposed, and
        ' the form closes itself.
        _activeForm = Nothing
        printDoc.Dispose()
        Close()
    End Sub

    ''' <summary>
    ''' The body is empty, so a content click in grid_seleccion does nothing here. Removals in that
    ''' grid come from the CellClick and CellDoubleClick handlers.
    ''' </summary>
    Private Sub OnSelectionGridCellClickEmpty(sender As Object, e As DataGridViewCellEventArgs) Handles grid_seleccion.CellContentClick
    End Sub

    ''' <summary>
    ''' Despite its name, this is wired to Label3.Click, and its empty body means clicking that
    ''' label has no effect here.
    ''' </summary>
    Private Sub OnLoadNoOp(sender As Object, e As EventArgs) Handles Label3.Click
    End Sub

    Private Sub RemoveRowFromPreviewGrid(sender As Object, e As DataGridViewCellEventArgs) Handles grid_seleccion_2.CellClick
        ' RowIndex is -1 for a click on the column header, so header clicks are ignored.
        If e.RowIndex > -1 Then
            ' Only a click in the column named by the string-table entry removes the row. Only
            ' grid_seleccion_2 changes, and grid_seleccion keeps its row.
            If e.ColumnIndex = grid_seleccion_2.Columns(BarcodeApp.StringTable.ReadString(47929)).Index Then
                grid_seleccion_2.Rows.RemoveAt(e.RowIndex)
            End If
        End If
    End Sub

    Private Sub RemoveCheckedRow(sender As Object, e As DataGridViewCellEventArgs) Handles grid_seleccion.CellClick
        If e.RowIndex > -1 Then
            ' A click in the column named by this string-table entry removes the row. This is the
            ' same column that the double-click handler excludes.
            If e.ColumnIndex = grid_seleccion.Columns(BarcodeApp.StringTable.ReadString(47942)).Index Then
                grid_seleccion.Rows.RemoveAt(e.RowIndex)
                ' The same index is used for the second grid after the first removal. Row k of
                ' grid_seleccion is taken to match row k of grid_seleccion_2, and the second grid
                ' must have at least e.RowIndex + 1 rows.
                grid_seleccion_2.Rows.RemoveAt(e.RowIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double click in a real row of grid_seleccion removes that row from both grids, except
    ''' in the delete column, which the click handler already serves. Both grids must stay
    ''' row-aligned for this to remove the same product.
    ''' </summary>
    Private Sub RemoveRowFromBothGrids(sender As Object, e As DataGridViewCellEventArgs) Handles grid_seleccion.CellDoubleClick
        If e.RowIndex > -1 AndAlso Not grid_seleccion.Rows(e.RowIndex).IsNewRow AndAlso e.ColumnIndex <> grid_seleccion.Columns(BarcodeApp.StringTable.ReadString(47942)).Index Then
            ' The uncommitted new-row placeholder is skipped, since DataGridView refuses to
            ' remove it.
            grid_seleccion.Rows.RemoveAt(e.RowIndex)
            grid_seleccion_2.Rows.RemoveAt(e.RowIndex)
        End If
    End Sub

    Private Sub RemoveRowFromBothGridsOnClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_seleccion_2.CellContentDoubleClick
        ' A double click on cell content anywhere in grid_seleccion_2 removes the row from both
        ' grids. There is no column check and no new-row check, unlike the grid_seleccion
        ' handlers.
        If e.RowIndex > -1 Then
            grid_seleccion.Rows.RemoveAt(e.RowIndex)
            grid_seleccion_2.Rows.RemoveAt(e.RowIndex)
        End If
    End Sub


    ''' <summary>
    ''' Holds one label layout: two strings (Codigo, Nombreetiqueta), five groups of three flags,
    ''' twelve integers for placement and sheet size, a printer name and a date. Each field has a
    ''' matching public property.
    ''' </summary>
    Public Class Etiqueta

        Private _codigo As String
        Private _nombreEtiqueta As String
        ''' <summary>
        ''' Nombre, talla, color, pvp and codigo de barras each get three flags: one named after the
        ''' item, then _negrita and _centrado variants. Every flag is stored on its own and no flag
        ''' depends on another.
        ''' </summary>
        Private _nombre As Boolean
        Private _nombreNegrita As Boolean
        Private _nombreCentrado As Boolean
        Private _talla As Boolean
        Private _tallaNegrita As Boolean
        Private _tallaCentrado As Boolean
        Private _color As Boolean
        Private _colorNegrita As Boolean
        Private _colorCentrado As Boolean
        Private _pvp As Boolean
        Private _pvpNegrita As Boolean
        Private _pvpCentrado As Boolean
        Private _codigoBarras As Boolean
        Private _codigoBarrasNegrita As Boolean
        Private _codigoBarrasCentrado As Boolean
        ''' <summary>
        ''' Offsets, gaps, padding, row/column counts and label/paper sizes are kept as raw
        ''' integers. No unit conversion or range check is applied here, so zero or negative values
        ''' are stored as given.
        ''' </summary>
        Private _offsetX As Integer
        Private _offsetY As Integer
        Private _gapX As Integer
        Private _gapY As Integer
        Private _paddingX As Integer
        Private _paddingY As Integer
        Private _filas As Integer
        Private _columnas As Integer
        Private _altoEtiqueta As Integer
        Private _anchoEtiqueta As Integer
        Private _altoPapel As Integer
        Private _anchoPapel As Integer
        ''' <summary>
        ''' PrintLabels2 assigns an Impresora value to PrinterSettings.PrinterName, so a name that
        ''' does not match an installed printer surfaces only at print time.
        ''' </summary>
        Private _impresora As String
        Private _fecha As Date

        ''' <summary>
        ''' All 31 arguments are copied one-to-one, in parameter order, into the fields. The integer
        ''' arguments sit next to each other, so callers must pass them in this exact sequence,
        ''' because a swapped pair such as filas/columnas still compiles.
        ''' </summary>
        Public Sub New(codigo As String, nombreetiqueta As String, nombre As Boolean, nombre_negrita As Boolean, nombre_centrado As Boolean, talla As Boolean, talla_negrita As Boolean, talla_centrado As Boolean, color As Boolean, color_negrita As Boolean, color_centrado As Boolean, pvp As Boolean, pvp_negrita As Boolean, pvp_centrado As Boolean, codigobarras As Boolean, codigobarras_negrita As Boolean, codigobarras_centrado As Boolean, offsetX As Integer, offsetY As Integer, gapX As Integer, gapY As Integer, paddingX As Integer, paddingY As Integer, filas As Integer, columnas As Integer, altoetiqueta As Integer, anchoetiqueta As Integer, altopapel As Integer, anchopapel As Integer, impresora As String, fecha As Date)
            _codigo = codigo
            _nombreEtiqueta = nombreetiqueta
            _nombre = nombre
            _nombreNegrita = nombre_negrita
            _nombreCentrado = nombre_centrado
            _talla = talla
            _tallaNegrita = talla_negrita
            _tallaCentrado = talla_centrado
            _color = color
            _colorNegrita = color_negrita
            _colorCentrado = color_centrado
            _pvp = pvp
            _pvpNegrita = pvp_negrita
            _pvpCentrado = pvp_centrado
            _codigoBarras = codigobarras
            _codigoBarrasNegrita = codigobarras_negrita
            _codigoBarrasCentrado = codigobarras_centrado
            _offsetX = offsetX
            _offsetY = offsetY
            _gapX = gapX
            _gapY = gapY
            _paddingX = paddingX
            _paddingY = paddingY
            _filas = filas
            _columnas = columnas
            _altoEtiqueta = altoetiqueta
            _anchoEtiqueta = anchoetiqueta
            _altoPapel = altopapel
            _anchoPapel = anchopapel
            _impresora = impresora
            _fecha = fecha
        End Sub

        ''' <summary>
        ''' This and every property below read or write their backing field directly, with no
        ''' validation or change notification, so a value set after construction replaces the
        ''' constructor's value.
        ''' </summary>
        Public Property Codigo As String
            Get
                Return _codigo
            End Get
            Set(value As String)
                _codigo = value
            End Set
        End Property

        Public Property Nombreetiqueta As String
            Get
                Return _nombreEtiqueta
            End Get
            Set(value As String)
                _nombreEtiqueta = value
            End Set
        End Property

        Public Property Nombre As Boolean
            Get
                Return _nombre
            End Get
            Set(value As Boolean)
                _nombre = value
            End Set
        End Property
        Public Property Nombre_negrita As Boolean
            Get
                Return _nombreNegrita
            End Get
            Set(value As Boolean)
                _nombreNegrita = value
            End Set
        End Property
        Public Property Nombre_centrado As Boolean
            Get
                Return _nombreCentrado
            End Get
            Set(value As Boolean)
                _nombreCentrado = value
            End Set
        End Property

        Public Property Talla As Boolean
            Get
                Return _talla
            End Get
            Set(value As Boolean)
                _talla = value
            End Set
        End Property
        Public Property Talla_negrita As Boolean
            Get
                Return _tallaNegrita
            End Get
            Set(value As Boolean)
                _tallaNegrita = value
            End Set
        End Property
        Public Property Talla_centrado As Boolean
            Get
                Return _tallaCentrado
            End Get
            Set(value As Boolean)
                _tallaCentrado = value
            End Set
        End Property

        Public Property Color As Boolean
            Get
                Return _color
            End Get
            Set(value As Boolean)
                _color = value
            End Set
        End Property
        Public Property Color_negrita As Boolean
            Get
                Return _colorNegrita
            End Get
            Set(value As Boolean)
                _colorNegrita = value
            End Set
        End Property
        Public Property Color_centrado As Boolean
            Get
                Return _colorCentrado
            End Get
            Set(value As Boolean)
                _colorCentrado = value
            End Set
        End Property

        Public Property Pvp As Boolean
            Get
                Return _pvp
            End Get
            Set(value As Boolean)
                _pvp = value
            End Set
        End Property
        Public Property Pvp_negrita As Boolean
            Get
                Return _pvpNegrita
            End Get
            Set(value As Boolean)
                _pvpNegrita = value
            End Set
        End Property
        Public Property Pvp_centrado As Boolean
            Get
                Return _pvpCentrado
            End Get
            Set(value As Boolean)
                _pvpCentrado = value
            End Set
        End Property

        Public Property Codigobarras As Boolean
            Get
                Return _codigoBarras
            End Get
            Set(value As Boolean)
                _codigoBarras = value
            End Set
        End Property
        Public Property Codigobarras_negrita As Boolean
            Get
                Return _codigoBarrasNegrita
            End Get
            Set(value As Boolean)
                _codigoBarrasNegrita = value
            End Set
        End Property
        Public Property Codigobarras_centrado As Boolean
            Get
                Return _codigoBarrasCentrado
            End Get
            Set(value As Boolean)
                _codigoBarrasCentrado = value
            End Set
        End Property

        Public Property OffsetX As Integer
            Get
                Return _offsetX
            End Get
            Set(value As Integer)
                _offsetX = value
            End Set
        End Property
        Public Property OffsetY As Integer
            Get
                Return _offsetY
            End Get
            Set(value As Integer)
                _offsetY = value
            End Set
        End Property
        Public Property GapX As Integer
            Get
                Return _gapX
            End Get
            Set(value As Integer)
                _gapX = value
            End Set
        End Property
        Public Property GapY As Integer
            Get
                Return _gapY
            End Get
            Set(value As Integer)
                _gapY = value
            End Set
        End Property
        Public Property PaddingX As Integer
            Get
                Return _paddingX
            End Get
            Set(value As Integer)
                _paddingX = value
            End Set
        End Property
        Public Property PaddingY As Integer
            Get
                Return _paddingY
            End Get
            Set(value As Integer)
                _paddingY = value
            End Set
        End Property

        ''' <summary>
        ''' Filas and Columnas are stored independently of Altopapel and Anchopapel. Nothing here
        ''' checks that the grid of labels fits the paper.
        ''' </summary>
        Public Property Filas As Integer
            Get
                Return _filas
            End Get
            Set(value As Integer)
                _filas = value
            End Set
        End Property
        Public Property Columnas As Integer
            Get
                Return _columnas
            End Get
            Set(value As Integer)
                _columnas = value
            End Set
        End Property
        Public Property Altoetiqueta As Integer
            Get
                Return _altoEtiqueta
            End Get
            Set(value As Integer)
                _altoEtiqueta = value
            End Set
        End Property
        Public Property Anchoetiqueta As Integer
            Get
                Return _anchoEtiqueta
            End Get
            Set(value As Integer)
                _anchoEtiqueta = value
            End Set
        End Property
        Public Property Altopapel As Integer
            Get
                Return _altoPapel
            End Get
            Set(value As Integer)
                _altoPapel = value
            End Set
        End Property
        Public Property Anchopapel As Integer
            Get
                Return _anchoPapel
            End Get
            Set(value As Integer)
                _anchoPapel = value
            End Set
        End Property

        Public Property Impresora As String
            Get
                Return _impresora
            End Get
            Set(value As String)
                _impresora = value
            End Set
        End Property
        ''' <summary>
        ''' Fecha is a Date value, so the constructor always gives it a value and reading it never
        ''' returns Nothing.
        ''' </summary>
        Public Property Fecha As Date
            Get
                Return _fecha
            End Get
            Set(value As Date)
                _fecha = value
            End Set
        End Property

    End Class


End Class
