' Completes the typed data set InformesDataSet from its pieces (no .xsd is needed at run time): the root, the table
' constructors and column properties, the row-change events and the row classes the pieces do not hold.
Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet

    Private tableSubInformes As SubInformesDataTable
    Private tableInformes As InformesDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "InformesDataSet"
        Me.tableSubInformes = New SubInformesDataTable()
        MyBase.Tables.Add(Me.tableSubInformes)
        Me.tableInformes = New InformesDataTable()
        MyBase.Tables.Add(Me.tableInformes)
        Me.EndInit()
    End Sub

    Public ReadOnly Property SubInformes() As SubInformesDataTable
        Get
            Return Me.tableSubInformes
        End Get
    End Property

    Public ReadOnly Property Informes() As InformesDataTable
        Get
            Return Me.tableInformes
        End Get
    End Property

    Partial Public Class SubInformesDataTable

        Public Sub New()
            MyBase.New()
            Me.TableName = "SubInformes"
            Me.BeginInit()
            Me.InitializeColumns()
            Me.EndInit()
        End Sub

        Public ReadOnly Property Numerico7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico7
            End Get
        End Property

        Public ReadOnly Property Numerico8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico8
            End Get
        End Property

        Public ReadOnly Property Numerico9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico9
            End Get
        End Property

        Public ReadOnly Property Numerico10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico10
            End Get
        End Property

        Public ReadOnly Property Numerico11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico11
            End Get
        End Property

        Public ReadOnly Property Numerico12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico12
            End Get
        End Property

        Public ReadOnly Property Numerico13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico13
            End Get
        End Property

        Public ReadOnly Property Numerico14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico14
            End Get
        End Property

        Public ReadOnly Property Numerico15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico15
            End Get
        End Property

        Public ReadOnly Property Numerico16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico16
            End Get
        End Property

        Public ReadOnly Property Numerico17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico17
            End Get
        End Property

        Public ReadOnly Property Numerico18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico18
            End Get
        End Property

        Public ReadOnly Property Numerico19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico19
            End Get
        End Property

        Public ReadOnly Property Numerico20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico20
            End Get
        End Property

        Public ReadOnly Property Memo1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMemo1
            End Get
        End Property

        Public ReadOnly Property Fecha1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha1
            End Get
        End Property

        Public ReadOnly Property Fecha2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha2
            End Get
        End Property

        Public ReadOnly Property Fecha3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha3
            End Get
        End Property

        Public ReadOnly Property Fecha4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha4
            End Get
        End Property

        Public ReadOnly Property Fecha5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha5
            End Get
        End Property

        Public ReadOnly Property Numerico21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico21
            End Get
        End Property

        Public ReadOnly Property Numerico22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico22
            End Get
        End Property

        Public ReadOnly Property Texto21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto21
            End Get
        End Property

        Public ReadOnly Property Texto22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto22
            End Get
        End Property

        Public ReadOnly Property Texto23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto23
            End Get
        End Property

        Public ReadOnly Property Texto24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto24
            End Get
        End Property

        Public ReadOnly Property Texto25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto25
            End Get
        End Property

        Public ReadOnly Property Texto26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto26
            End Get
        End Property

        Public ReadOnly Property Texto27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto27
            End Get
        End Property

        Public ReadOnly Property Texto28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto28
            End Get
        End Property

        Public ReadOnly Property Texto29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto29
            End Get
        End Property

        Public ReadOnly Property Texto30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto30
            End Get
        End Property

        Public ReadOnly Property Texto31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto31
            End Get
        End Property

        Public ReadOnly Property Texto32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto32
            End Get
        End Property

        Public ReadOnly Property Texto33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto33
            End Get
        End Property

        Public ReadOnly Property Texto34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto34
            End Get
        End Property

        Public ReadOnly Property Texto35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto35
            End Get
        End Property

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SubInformesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SubInformesRow)
        End Function

    End Class

    Public Delegate Sub SubInformesRowChangeEventHandler(ByVal sender As Object, ByVal e As SubInformesRowChangeEvent)

    Public Class SubInformesRowChangeEvent
        Inherits Global.System.EventArgs

        Public ReadOnly Row As SubInformesRow
        Public ReadOnly Action As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As SubInformesRow, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub
    End Class

    Partial Public Class SubInformesRow
        Inherits Global.System.Data.DataRow


        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._subInformesTable = CType(Me.Table, SubInformesDataTable)
        End Sub
    End Class

    Partial Public Class InformesDataTable
        Private columnTexto1 As Global.System.Data.DataColumn
        Private columnTexto2 As Global.System.Data.DataColumn
        Private columnTexto3 As Global.System.Data.DataColumn
        Private columnTexto4 As Global.System.Data.DataColumn
        Private columnTexto5 As Global.System.Data.DataColumn
        Private columnTexto6 As Global.System.Data.DataColumn
        Private columnTexto7 As Global.System.Data.DataColumn
        Private columnTexto8 As Global.System.Data.DataColumn
        Private columnTexto9 As Global.System.Data.DataColumn
        Private columnTexto10 As Global.System.Data.DataColumn
        Private columnTexto11 As Global.System.Data.DataColumn
        Private columnTexto12 As Global.System.Data.DataColumn
        Private columnTexto13 As Global.System.Data.DataColumn
        Private columnTexto14 As Global.System.Data.DataColumn
        Private columnTexto15 As Global.System.Data.DataColumn
        Private columnTexto16 As Global.System.Data.DataColumn
        Private columnTexto17 As Global.System.Data.DataColumn
        Private columnTexto18 As Global.System.Data.DataColumn
        Private columnTexto19 As Global.System.Data.DataColumn
        Private columnTexto20 As Global.System.Data.DataColumn
        Private columnNumerico1 As Global.System.Data.DataColumn
        Private columnNumerico2 As Global.System.Data.DataColumn
        Private columnNumerico3 As Global.System.Data.DataColumn
        Private columnNumerico4 As Global.System.Data.DataColumn
        Private columnNumerico5 As Global.System.Data.DataColumn
        Private columnNumerico6 As Global.System.Data.DataColumn
        Private columnNumerico7 As Global.System.Data.DataColumn
        Private columnNumerico8 As Global.System.Data.DataColumn
        Private columnNumerico9 As Global.System.Data.DataColumn
        Private columnNumerico10 As Global.System.Data.DataColumn
        Private columnNumerico11 As Global.System.Data.DataColumn
        Private columnNumerico12 As Global.System.Data.DataColumn
        Private columnNumerico13 As Global.System.Data.DataColumn
        Private columnNumerico14 As Global.System.Data.DataColumn
        Private columnNumerico15 As Global.System.Data.DataColumn
        Private columnNumerico16 As Global.System.Data.DataColumn
        Private columnNumerico17 As Global.System.Data.DataColumn
        Private columnNumerico18 As Global.System.Data.DataColumn
        Private columnNumerico19 As Global.System.Data.DataColumn
        Private columnNumerico20 As Global.System.Data.DataColumn
        Private columnMemo1 As Global.System.Data.DataColumn
        Private columnFecha1 As Global.System.Data.DataColumn
        Private columnFecha2 As Global.System.Data.DataColumn
        Private columnFecha3 As Global.System.Data.DataColumn
        Private columnFecha4 As Global.System.Data.DataColumn
        Private columnFecha5 As Global.System.Data.DataColumn
        Private columnNumerico21 As Global.System.Data.DataColumn
        Private columnNumerico22 As Global.System.Data.DataColumn
        Private columnTexto21 As Global.System.Data.DataColumn
        Private columnTexto22 As Global.System.Data.DataColumn
        Private columnTexto23 As Global.System.Data.DataColumn
        Private columnTexto24 As Global.System.Data.DataColumn
        Private columnTexto25 As Global.System.Data.DataColumn
        Private columnTexto26 As Global.System.Data.DataColumn
        Private columnTexto27 As Global.System.Data.DataColumn
        Private columnTexto28 As Global.System.Data.DataColumn
        Private columnTexto29 As Global.System.Data.DataColumn
        Private columnTexto30 As Global.System.Data.DataColumn
        Private columnTexto31 As Global.System.Data.DataColumn
        Private columnTexto32 As Global.System.Data.DataColumn
        Private columnTexto33 As Global.System.Data.DataColumn
        Private columnTexto34 As Global.System.Data.DataColumn
        Private columnTexto35 As Global.System.Data.DataColumn
        Private columnMemo2 As Global.System.Data.DataColumn
        Private columnMemo3 As Global.System.Data.DataColumn
        Private columnMemo4 As Global.System.Data.DataColumn
        Private columnMemo5 As Global.System.Data.DataColumn
        Private columnEntero1 As Global.System.Data.DataColumn
        Private columnEntero2 As Global.System.Data.DataColumn
        Private columnEntero3 As Global.System.Data.DataColumn
        Private columnDoble1 As Global.System.Data.DataColumn
        Private columnDoble2 As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "Informes"
            Me.BeginInit()
            Me.InitializeColumns()
            Me.EndInit()
        End Sub

        Public ReadOnly Property Numerico7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico7
            End Get
        End Property

        Public ReadOnly Property Numerico8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico8
            End Get
        End Property

        Public ReadOnly Property Numerico9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico9
            End Get
        End Property

        Public ReadOnly Property Numerico10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico10
            End Get
        End Property

        Public ReadOnly Property Numerico11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico11
            End Get
        End Property

        Public ReadOnly Property Numerico12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico12
            End Get
        End Property

        Public ReadOnly Property Numerico13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico13
            End Get
        End Property

        Public ReadOnly Property Numerico14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico14
            End Get
        End Property

        Public ReadOnly Property Numerico15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico15
            End Get
        End Property

        Public ReadOnly Property Numerico16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico16
            End Get
        End Property

        Public ReadOnly Property Numerico17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico17
            End Get
        End Property

        Public ReadOnly Property Numerico18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico18
            End Get
        End Property

        Public ReadOnly Property Numerico19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico19
            End Get
        End Property

        Public ReadOnly Property Numerico20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico20
            End Get
        End Property

        Public ReadOnly Property Memo1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMemo1
            End Get
        End Property

        Public ReadOnly Property Fecha1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha1
            End Get
        End Property

        Public ReadOnly Property Fecha2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha2
            End Get
        End Property

        Public ReadOnly Property Fecha3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha3
            End Get
        End Property

        Public ReadOnly Property Fecha4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha4
            End Get
        End Property

        Public ReadOnly Property Fecha5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha5
            End Get
        End Property

        Public ReadOnly Property Numerico21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico21
            End Get
        End Property

        Public ReadOnly Property Numerico22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico22
            End Get
        End Property

        Public ReadOnly Property Texto21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto21
            End Get
        End Property

        Public ReadOnly Property Texto22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto22
            End Get
        End Property

        Public ReadOnly Property Texto23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto23
            End Get
        End Property

        Public ReadOnly Property Texto24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto24
            End Get
        End Property

        Public ReadOnly Property Texto25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto25
            End Get
        End Property

        Public ReadOnly Property Texto26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto26
            End Get
        End Property

        Public ReadOnly Property Texto27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto27
            End Get
        End Property

        Public ReadOnly Property Texto28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto28
            End Get
        End Property

        Public ReadOnly Property Texto29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto29
            End Get
        End Property

        Public ReadOnly Property Texto30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto30
            End Get
        End Property

        Public ReadOnly Property Texto31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto31
            End Get
        End Property

        Public ReadOnly Property Texto32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto32
            End Get
        End Property

        Public ReadOnly Property Texto33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto33
            End Get
        End Property

        Public ReadOnly Property Texto34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto34
            End Get
        End Property

        Public ReadOnly Property Texto35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto35
            End Get
        End Property

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InformesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InformesRow)
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New InformesDataTable()
        End Function

    End Class

    Public Delegate Sub InformesRowChangeEventHandler(ByVal sender As Object, ByVal e As InformesRowChangeEvent)

    Public Class InformesRowChangeEvent
        Inherits Global.System.EventArgs

        Public ReadOnly Row As InformesRow
        Public ReadOnly Action As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As InformesRow, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub
    End Class

    Partial Public Class InformesRow
        Inherits Global.System.Data.DataRow


        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._informesTable = CType(Me.Table, InformesDataTable)
        End Sub
    End Class

End Class
