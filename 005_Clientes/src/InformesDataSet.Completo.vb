' Completes the typed data set InformesDataSet from its pieces (no .xsd is needed at run time): the root, the table
' constructors and column properties, the row-change events and the row classes the pieces do not hold.
Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet

    Private tableSubInformes As SubInformesDataTable
    Private tableListadoAnalisisCorporal As ListadoAnalisisCorporalDataTable
    Private tableListadoAnalisisFacial As ListadoAnalisisFacialDataTable
    Private tableListadoAnalisisFacial2 As ListadoAnalisisFacial2DataTable
    Private tableListadoCiclosEnfermedades As ListadoCiclosEnfermedadesDataTable
    Private tableListadoDiagnostico As ListadoDiagnosticoDataTable
    Private tableListadoTratamCorporal As ListadoTratamCorporalDataTable
    Private tableInformes As InformesDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.DataSetName = "InformesDataSet"
        Me.tableSubInformes = New SubInformesDataTable()
        MyBase.Tables.Add(Me.tableSubInformes)
        Me.tableListadoAnalisisCorporal = New ListadoAnalisisCorporalDataTable()
        MyBase.Tables.Add(Me.tableListadoAnalisisCorporal)
        Me.tableListadoAnalisisFacial = New ListadoAnalisisFacialDataTable()
        MyBase.Tables.Add(Me.tableListadoAnalisisFacial)
        Me.tableListadoAnalisisFacial2 = New ListadoAnalisisFacial2DataTable()
        MyBase.Tables.Add(Me.tableListadoAnalisisFacial2)
        Me.tableListadoCiclosEnfermedades = New ListadoCiclosEnfermedadesDataTable()
        MyBase.Tables.Add(Me.tableListadoCiclosEnfermedades)
        Me.tableListadoDiagnostico = New ListadoDiagnosticoDataTable()
        MyBase.Tables.Add(Me.tableListadoDiagnostico)
        Me.tableListadoTratamCorporal = New ListadoTratamCorporalDataTable()
        MyBase.Tables.Add(Me.tableListadoTratamCorporal)
        Me.tableInformes = New InformesDataTable()
        MyBase.Tables.Add(Me.tableInformes)
        Me.EndInit()
    End Sub

    Public ReadOnly Property SubInformes() As SubInformesDataTable
        Get
            Return Me.tableSubInformes
        End Get
    End Property

    Public ReadOnly Property ListadoAnalisisCorporal() As ListadoAnalisisCorporalDataTable
        Get
            Return Me.tableListadoAnalisisCorporal
        End Get
    End Property

    Public ReadOnly Property ListadoAnalisisFacial() As ListadoAnalisisFacialDataTable
        Get
            Return Me.tableListadoAnalisisFacial
        End Get
    End Property

    Public ReadOnly Property ListadoAnalisisFacial2() As ListadoAnalisisFacial2DataTable
        Get
            Return Me.tableListadoAnalisisFacial2
        End Get
    End Property

    Public ReadOnly Property ListadoCiclosEnfermedades() As ListadoCiclosEnfermedadesDataTable
        Get
            Return Me.tableListadoCiclosEnfermedades
        End Get
    End Property

    Public ReadOnly Property ListadoDiagnostico() As ListadoDiagnosticoDataTable
        Get
            Return Me.tableListadoDiagnostico
        End Get
    End Property

    Public ReadOnly Property ListadoTratamCorporal() As ListadoTratamCorporalDataTable
        Get
            Return Me.tableListadoTratamCorporal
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

    Partial Public Class ListadoAnalisisCorporalDataTable

        Public Sub New()
            MyBase.New()
            Me.TableName = "ListadoAnalisisCorporal"
            Me.BeginInit()
            Me.InitializeColumns()
            Me.EndInit()
        End Sub

        Public ReadOnly Property ClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCliente
            End Get
        End Property

        Public ReadOnly Property CTcompactaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCTcompacta
            End Get
        End Property

        Public ReadOnly Property CTrelajadaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCTrelajada
            End Get
        End Property

        Public ReadOnly Property CTdesigualColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCTdesigual
            End Get
        End Property

        Public ReadOnly Property CTedemaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCTedema
            End Get
        End Property

        Public ReadOnly Property AdiposidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdiposidad
            End Get
        End Property

        Public ReadOnly Property CEedematosaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCEedematosa
            End Get
        End Property

        Public ReadOnly Property CEfibrosaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCEfibrosa
            End Get
        End Property

        Public ReadOnly Property CEesderoticaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCEesderotica
            End Get
        End Property

        Public ReadOnly Property CelulitisLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCelulitisLoc
            End Get
        End Property

        Public ReadOnly Property RTligeraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRTligera
            End Get
        End Property

        Public ReadOnly Property RTmediaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRTmedia
            End Get
        End Property

        Public ReadOnly Property RTfuerteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRTfuerte
            End Get
        End Property

        Public ReadOnly Property RTmuscularColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRTmuscular
            End Get
        End Property

        Public ReadOnly Property RelajacionLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRelajacionLoc
            End Get
        End Property

        Public ReadOnly Property ETblancasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnETblancas
            End Get
        End Property

        Public ReadOnly Property ETrosadasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnETrosadas
            End Get
        End Property

        Public ReadOnly Property EstriasLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstriasLoc
            End Get
        End Property

        Public ReadOnly Property PesoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPeso
            End Get
        End Property

        Public ReadOnly Property PesoIdealColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPesoIdeal
            End Get
        End Property

        Public ReadOnly Property PesoDeseadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPesoDeseado
            End Get
        End Property

        Public ReadOnly Property CinturaInicioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCinturaInicio
            End Get
        End Property

        Public ReadOnly Property CinturaFinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCinturaFin
            End Get
        End Property

        Public ReadOnly Property CinturaCnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCinturaCn
            End Get
        End Property

        Public ReadOnly Property CaderasInicioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaderasInicio
            End Get
        End Property

        Public ReadOnly Property CaderasFinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaderasFin
            End Get
        End Property

        Public ReadOnly Property CaderasCnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaderasCn
            End Get
        End Property

        Public ReadOnly Property NalgasInicioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNalgasInicio
            End Get
        End Property

        Public ReadOnly Property NalgasFinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNalgasFin
            End Get
        End Property

        Public ReadOnly Property NalgasCnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNalgasCn
            End Get
        End Property

        Public ReadOnly Property GluteoInicioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGluteoInicio
            End Get
        End Property

        Public ReadOnly Property GluteoFinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGluteoFin
            End Get
        End Property

        Public ReadOnly Property GluteoCnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGluteoCn
            End Get
        End Property

        Public ReadOnly Property MuslosInicioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMuslosInicio
            End Get
        End Property

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ListadoAnalisisCorporalRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ListadoAnalisisCorporalRow)
        End Function

    End Class

    Public Delegate Sub ListadoAnalisisCorporalRowChangeEventHandler(ByVal sender As Object, ByVal e As ListadoAnalisisCorporalRowChangeEvent)

    Public Class ListadoAnalisisCorporalRowChangeEvent
        Inherits Global.System.EventArgs

        Public ReadOnly Row As ListadoAnalisisCorporalRow
        Public ReadOnly Action As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ListadoAnalisisCorporalRow, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub
    End Class

    Partial Public Class ListadoAnalisisCorporalRow
        Inherits Global.System.Data.DataRow


        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._listadoAnalisisCorporalTable = CType(Me.Table, ListadoAnalisisCorporalDataTable)
        End Sub
    End Class

    Partial Public Class ListadoAnalisisFacialDataTable

        Public Sub New()
            MyBase.New()
            Me.TableName = "ListadoAnalisisFacial"
            Me.BeginInit()
            Me.InitializeColumns()
            Me.EndInit()
        End Sub

        Public ReadOnly Property ClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCliente
            End Get
        End Property

        Public ReadOnly Property TPnormalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTPnormal
            End Get
        End Property

        Public ReadOnly Property TPgruesaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTPgruesa
            End Get
        End Property

        Public ReadOnly Property TPsecaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTPseca
            End Get
        End Property

        Public ReadOnly Property TPdeshidratadaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTPdeshidratada
            End Get
        End Property

        Public ReadOnly Property TPintoxicadaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTPintoxicada
            End Get
        End Property

        Public ReadOnly Property TPgrasaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTPgrasa
            End Get
        End Property

        Public ReadOnly Property ReaccionSolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReaccionSol
            End Get
        End Property

        Public ReadOnly Property IFarrugasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFarrugas
            End Get
        End Property

        Public ReadOnly Property IFasficticaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFasfictica
            End Get
        End Property

        Public ReadOnly Property IFporosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFporos
            End Get
        End Property

        Public ReadOnly Property IFcoupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFcoupe
            End Get
        End Property

        Public ReadOnly Property IFacneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFacne
            End Get
        End Property

        Public ReadOnly Property IFrelajacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFrelajacion
            End Get
        End Property

        Public ReadOnly Property IFdelicadaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFdelicada
            End Get
        End Property

        Public ReadOnly Property IFcomedonesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFcomedones
            End Get
        End Property

        Public ReadOnly Property IFmanchasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFmanchas
            End Get
        End Property

        Public ReadOnly Property IFseboColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFsebo
            End Get
        End Property

        Public ReadOnly Property IFmiliumsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFmiliums
            End Get
        End Property

        Public ReadOnly Property IFreactivaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIFreactiva
            End Get
        End Property

        Public ReadOnly Property CObolsasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCObolsas
            End Get
        End Property

        Public ReadOnly Property COojerasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOojeras
            End Get
        End Property

        Public ReadOnly Property COarrugasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOarrugas
            End Get
        End Property

        Public ReadOnly Property COrelajacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOrelajacion
            End Get
        End Property

        Public ReadOnly Property PSnormalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPSnormal
            End Get
        End Property

        Public ReadOnly Property PShirsutismoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPShirsutismo
            End Get
        End Property

        Public ReadOnly Property PShipertriColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPShipertri
            End Get
        End Property

        Public ReadOnly Property LocalizacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalizacion
            End Get
        End Property

        Public ReadOnly Property TipoDepilacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoDepilacion
            End Get
        End Property

        Public ReadOnly Property SesAlisantesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSesAlisantes
            End Get
        End Property

        Public ReadOnly Property SesHidratantesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSesHidratantes
            End Get
        End Property

        Public ReadOnly Property SesDepilColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSesDepil
            End Get
        End Property

        Public ReadOnly Property TPMixtaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTPMixta
            End Get
        End Property

        Public ReadOnly Property TPDesvitalizadaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTPDesvitalizada
            End Get
        End Property

        Public Event ListadoAnalisisFacialRowChanging As ListadoAnalisisFacialRowChangeEventHandler
    End Class

    Public Delegate Sub ListadoAnalisisFacialRowChangeEventHandler(ByVal sender As Object, ByVal e As ListadoAnalisisFacialRowChangeEvent)

    Public Class ListadoAnalisisFacialRowChangeEvent
        Inherits Global.System.EventArgs

        Public ReadOnly Row As ListadoAnalisisFacialRow
        Public ReadOnly Action As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ListadoAnalisisFacialRow, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub
    End Class

    Partial Public Class ListadoAnalisisFacialRow
        Inherits Global.System.Data.DataRow


        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._listadoAnalisisFacialTable = CType(Me.Table, ListadoAnalisisFacialDataTable)
        End Sub
    End Class

    Partial Public Class ListadoAnalisisFacial2DataTable

        Public Sub New()
            MyBase.New()
            Me.TableName = "ListadoAnalisisFacial2"
            Me.BeginInit()
            Me.CreateColumns()
            Me.EndInit()
        End Sub

        Public ReadOnly Property ClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCliente
            End Get
        End Property

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ListadoAnalisisFacial2DataTable()
        End Function

    End Class

    Public Delegate Sub ListadoAnalisisFacial2RowChangeEventHandler(ByVal sender As Object, ByVal e As ListadoAnalisisFacial2RowChangeEvent)

    Public Class ListadoAnalisisFacial2RowChangeEvent
        Inherits Global.System.EventArgs

        Public ReadOnly Row As ListadoAnalisisFacial2Row
        Public ReadOnly Action As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ListadoAnalisisFacial2Row, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub
    End Class

    Partial Public Class ListadoAnalisisFacial2Row
        Inherits Global.System.Data.DataRow

        Private _listadoAnalisisFacial2Table As ListadoAnalisisFacial2DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._listadoAnalisisFacial2Table = CType(Me.Table, ListadoAnalisisFacial2DataTable)
        End Sub
    End Class

    Partial Public Class ListadoCiclosEnfermedadesDataTable
        Private columnCliente As Global.System.Data.DataColumn
        Private columnNumDias As Global.System.Data.DataColumn
        Private columnCMregular As Global.System.Data.DataColumn
        Private columnCMirregular As Global.System.Data.DataColumn
        Private columnCMabundante As Global.System.Data.DataColumn
        Private columnCMnormal As Global.System.Data.DataColumn
        Private columnACpies As Global.System.Data.DataColumn
        Private columnACpesadez As Global.System.Data.DataColumn
        Private columnAChormigueos As Global.System.Data.DataColumn
        Private columnACvarices As Global.System.Data.DataColumn
        Private columnACsabanones As Global.System.Data.DataColumn
        Private columnACtobillos As Global.System.Data.DataColumn
        Private columnEcardiacas As Global.System.Data.DataColumn
        Private columnEginec As Global.System.Data.DataColumn
        Private columnEhepaticas As Global.System.Data.DataColumn
        Private columnErenales As Global.System.Data.DataColumn
        Private columnErespiratorias As Global.System.Data.DataColumn
        Private columnEalergicas As Global.System.Data.DataColumn
        Private columnAnticonceptivos As Global.System.Data.DataColumn
        Private columnMenopausia As Global.System.Data.DataColumn
        Private columnDeportes As Global.System.Data.DataColumn
        Private columnHoras As Global.System.Data.DataColumn
        Private columnTipoDeporte As Global.System.Data.DataColumn
        Private columnMedicacionTipo As Global.System.Data.DataColumn
        Private columnTenArterial As Global.System.Data.DataColumn
        Private columnIntervQuirurjicas As Global.System.Data.DataColumn
        Private columnIntervQuirEsteticas As Global.System.Data.DataColumn
        Private columnAnticoncep As Global.System.Data.DataColumn
        Private columnEdemas As Global.System.Data.DataColumn
        Private columnNerviosas As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "ListadoCiclosEnfermedades"
            Me.BeginInit()
            Me.CreateColumns()
            Me.EndInit()
        End Sub

        Public ReadOnly Property ClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCliente
            End Get
        End Property

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ListadoCiclosEnfermedadesDataTable()
        End Function

        Public Event ListadoCiclosEnfermedadesRowChanged As ListadoCiclosEnfermedadesRowChangeEventHandler
        Public Event ListadoCiclosEnfermedadesRowChanging As ListadoCiclosEnfermedadesRowChangeEventHandler
        Public Event ListadoCiclosEnfermedadesRowDeleted As ListadoCiclosEnfermedadesRowChangeEventHandler
        Public Event ListadoCiclosEnfermedadesRowDeleting As ListadoCiclosEnfermedadesRowChangeEventHandler
    End Class

    Public Delegate Sub ListadoCiclosEnfermedadesRowChangeEventHandler(ByVal sender As Object, ByVal e As ListadoCiclosEnfermedadesRowChangeEvent)

    Public Class ListadoCiclosEnfermedadesRowChangeEvent
        Inherits Global.System.EventArgs

        Public ReadOnly Row As ListadoCiclosEnfermedadesRow
        Public ReadOnly Action As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ListadoCiclosEnfermedadesRow, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub
    End Class

    Partial Public Class ListadoCiclosEnfermedadesRow
        Inherits Global.System.Data.DataRow

        Private _listadoCiclosEnfermedadesTable As ListadoCiclosEnfermedadesDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._listadoCiclosEnfermedadesTable = CType(Me.Table, ListadoCiclosEnfermedadesDataTable)
        End Sub
    End Class

    Partial Public Class ListadoDiagnosticoDataTable
        Private columnCliente As Global.System.Data.DataColumn
        Private columnCentro As Global.System.Data.DataColumn
        Private columnCodigo As Global.System.Data.DataColumn
        Private columnFecha As Global.System.Data.DataColumn
        Private columnNombre As Global.System.Data.DataColumn
        Private columnDireccion As Global.System.Data.DataColumn
        Private columnCiudad As Global.System.Data.DataColumn
        Private columnTelPersonal As Global.System.Data.DataColumn
        Private columnTelProfesional As Global.System.Data.DataColumn
        Private columnFechaNacimiento As Global.System.Data.DataColumn
        Private columnTrabajo As Global.System.Data.DataColumn
        Private columnDesayuno As Global.System.Data.DataColumn
        Private columnComida As Global.System.Data.DataColumn
        Private columnCena As Global.System.Data.DataColumn
        Private columnMediaManiana As Global.System.Data.DataColumn
        Private columnMerienda As Global.System.Data.DataColumn
        Private columnAguaCantidad As Global.System.Data.DataColumn
        Private columnAguaLitros As Global.System.Data.DataColumn
        Private columnCafe As Global.System.Data.DataColumn
        Private columnComentario1 As Global.System.Data.DataColumn
        Private columnTabaco As Global.System.Data.DataColumn
        Private columnAlcohol As Global.System.Data.DataColumn
        Private columnComentario2 As Global.System.Data.DataColumn
        Private columnHabitoIntestinal As Global.System.Data.DataColumn
        Private columnHabMitadManiana As Global.System.Data.DataColumn
        Private columnDigestiones As Global.System.Data.DataColumn
        Private columnte As Global.System.Data.DataColumn
        Private columnControlado As Global.System.Data.DataColumn
        Private columnComplemento As Global.System.Data.DataColumn
        Private columnMotivo As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "ListadoDiagnostico"
            Me.BeginInit()
            Me.CreateColumns()
            Me.EndInit()
        End Sub

        Public ReadOnly Property ClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCliente
            End Get
        End Property

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ListadoDiagnosticoDataTable()
        End Function

        Public Event ListadoDiagnosticoRowChanged As ListadoDiagnosticoRowChangeEventHandler
        Public Event ListadoDiagnosticoRowChanging As ListadoDiagnosticoRowChangeEventHandler
        Public Event ListadoDiagnosticoRowDeleted As ListadoDiagnosticoRowChangeEventHandler
        Public Event ListadoDiagnosticoRowDeleting As ListadoDiagnosticoRowChangeEventHandler
    End Class

    Public Delegate Sub ListadoDiagnosticoRowChangeEventHandler(ByVal sender As Object, ByVal e As ListadoDiagnosticoRowChangeEvent)

    Public Class ListadoDiagnosticoRowChangeEvent
        Inherits Global.System.EventArgs

        Public ReadOnly Row As ListadoDiagnosticoRow
        Public ReadOnly Action As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ListadoDiagnosticoRow, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub
    End Class

    Partial Public Class ListadoDiagnosticoRow
        Inherits Global.System.Data.DataRow

        Private _listadoDiagnosticoTable As ListadoDiagnosticoDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._listadoDiagnosticoTable = CType(Me.Table, ListadoDiagnosticoDataTable)
        End Sub
    End Class

    Partial Public Class ListadoTratamCorporalDataTable

        Public Sub New()
            MyBase.New()
            Me.TableName = "ListadoTratamCorporal"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property ClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCliente
            End Get
        End Property

    End Class

    Public Delegate Sub ListadoTratamCorporalRowChangeEventHandler(ByVal sender As Object, ByVal e As ListadoTratamCorporalRowChangeEvent)

    Public Class ListadoTratamCorporalRowChangeEvent
        Inherits Global.System.EventArgs

        Public ReadOnly Row As ListadoTratamCorporalRow
        Public ReadOnly Action As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ListadoTratamCorporalRow, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub
    End Class

    Partial Public Class ListadoTratamCorporalRow
        Inherits Global.System.Data.DataRow

        Private _listadoTratamCorporalTable As ListadoTratamCorporalDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._listadoTratamCorporalTable = CType(Me.Table, ListadoTratamCorporalDataTable)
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
