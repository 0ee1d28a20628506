Option Strict Off
Option Explicit On

Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ListadoCiclosEnfermedadesDataTable
        Inherits Global.System.Data.TypedTableBase(Of ListadoCiclosEnfermedadesRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitColumns()
            Me.columnCliente = MyBase.Columns("Cliente")
            Me.columnNumDias = MyBase.Columns("numDias")
            Me.columnCMregular = MyBase.Columns("CMregular")
            Me.columnCMirregular = MyBase.Columns("CMirregular")
            Me.columnCMabundante = MyBase.Columns("CMabundante")
            Me.columnCMnormal = MyBase.Columns("CMnormal")
            Me.columnACpies = MyBase.Columns("ACpies")
            Me.columnACpesadez = MyBase.Columns("ACpesadez")
            Me.columnAChormigueos = MyBase.Columns("AChormigueos")
            Me.columnACvarices = MyBase.Columns("ACvarices")
            Me.columnACsabanones = MyBase.Columns("ACsabanones")
            Me.columnACtobillos = MyBase.Columns("ACtobillos")
            Me.columnEcardiacas = MyBase.Columns("Ecardiacas")
            Me.columnEginec = MyBase.Columns("Eginec")
            Me.columnEhepaticas = MyBase.Columns("Ehepaticas")
            Me.columnErenales = MyBase.Columns("Erenales")
            Me.columnErespiratorias = MyBase.Columns("Erespiratorias")
            Me.columnEalergicas = MyBase.Columns("Ealergicas")
            Me.columnAnticonceptivos = MyBase.Columns("Anticonceptivos")
            Me.columnMenopausia = MyBase.Columns("Menopausia")
            Me.columnDeportes = MyBase.Columns("Deportes")
            Me.columnHoras = MyBase.Columns("Horas")
            Me.columnTipoDeporte = MyBase.Columns("TipoDeporte")
            Me.columnMedicacionTipo = MyBase.Columns("MedicacionTipo")
            Me.columnTenArterial = MyBase.Columns("TenArterial")
            Me.columnIntervQuirurjicas = MyBase.Columns("IntervQuirurjicas")
            Me.columnIntervQuirEsteticas = MyBase.Columns("IntervQuirEsteticas")
            Me.columnAnticoncep = MyBase.Columns("Anticoncep")
            Me.columnEdemas = MyBase.Columns("Edemas")
            Me.columnNerviosas = MyBase.Columns("Nerviosas")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub CreateColumns()
            Me.columnCliente = New Global.System.Data.DataColumn("Cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCliente)
            Me.columnNumDias = New Global.System.Data.DataColumn("numDias", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumDias)
            Me.columnCMregular = New Global.System.Data.DataColumn("CMregular", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCMregular)
            Me.columnCMirregular = New Global.System.Data.DataColumn("CMirregular", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCMirregular)
            Me.columnCMabundante = New Global.System.Data.DataColumn("CMabundante", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCMabundante)
            Me.columnCMnormal = New Global.System.Data.DataColumn("CMnormal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCMnormal)
            Me.columnACpies = New Global.System.Data.DataColumn("ACpies", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACpies)
            Me.columnACpesadez = New Global.System.Data.DataColumn("ACpesadez", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACpesadez)
            Me.columnAChormigueos = New Global.System.Data.DataColumn("AChormigueos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAChormigueos)
            Me.columnACvarices = New Global.System.Data.DataColumn("ACvarices", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACvarices)
            Me.columnACsabanones = New Global.System.Data.DataColumn("ACsabanones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACsabanones)
            Me.columnACtobillos = New Global.System.Data.DataColumn("ACtobillos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACtobillos)
            Me.columnEcardiacas = New Global.System.Data.DataColumn("Ecardiacas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEcardiacas)
            Me.columnEginec = New Global.System.Data.DataColumn("Eginec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEginec)
            Me.columnEhepaticas = New Global.System.Data.DataColumn("Ehepaticas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEhepaticas)
            Me.columnErenales = New Global.System.Data.DataColumn("Erenales", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnErenales)
            Me.columnErespiratorias = New Global.System.Data.DataColumn("Erespiratorias", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnErespiratorias)
            Me.columnEalergicas = New Global.System.Data.DataColumn("Ealergicas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEalergicas)
            Me.columnAnticonceptivos = New Global.System.Data.DataColumn("Anticonceptivos", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAnticonceptivos)
            Me.columnMenopausia = New Global.System.Data.DataColumn("Menopausia", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMenopausia)
            Me.columnDeportes = New Global.System.Data.DataColumn("Deportes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeportes)
            Me.columnHoras = New Global.System.Data.DataColumn("Horas", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoras)
            Me.columnTipoDeporte = New Global.System.Data.DataColumn("TipoDeporte", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoDeporte)
            Me.columnMedicacionTipo = New Global.System.Data.DataColumn("MedicacionTipo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMedicacionTipo)
            Me.columnTenArterial = New Global.System.Data.DataColumn("TenArterial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTenArterial)
            Me.columnIntervQuirurjicas = New Global.System.Data.DataColumn("IntervQuirurjicas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIntervQuirurjicas)
            Me.columnIntervQuirEsteticas = New Global.System.Data.DataColumn("IntervQuirEsteticas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIntervQuirEsteticas)
            Me.columnAnticoncep = New Global.System.Data.DataColumn("Anticoncep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAnticoncep)
            Me.columnEdemas = New Global.System.Data.DataColumn("Edemas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEdemas)
            Me.columnNerviosas = New Global.System.Data.DataColumn("Nerviosas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNerviosas)
            Me.columnCliente.MaxLength = 255
            Me.columnCMregular.MaxLength = 150
            Me.columnCMirregular.MaxLength = 150
            Me.columnCMabundante.MaxLength = 150
            Me.columnCMnormal.MaxLength = 150
            Me.columnACpies.MaxLength = 150
            Me.columnACpesadez.MaxLength = 150
            Me.columnAChormigueos.MaxLength = 150
            Me.columnACvarices.MaxLength = 150
            Me.columnACsabanones.MaxLength = 150
            Me.columnACtobillos.MaxLength = 150
            Me.columnEcardiacas.MaxLength = 150
            Me.columnEginec.MaxLength = 150
            Me.columnEhepaticas.MaxLength = 150
            Me.columnErenales.MaxLength = 150
            Me.columnErespiratorias.MaxLength = 150
            Me.columnEalergicas.MaxLength = 150
            Me.columnDeportes.MaxLength = 150
            Me.columnTipoDeporte.MaxLength = 150
            Me.columnMedicacionTipo.MaxLength = 150
            Me.columnTenArterial.MaxLength = 150
            Me.columnIntervQuirurjicas.MaxLength = 150
            Me.columnIntervQuirEsteticas.MaxLength = 150
            Me.columnAnticoncep.MaxLength = 150
            Me.columnEdemas.MaxLength = 150
            Me.columnNerviosas.MaxLength = 150
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewListadoCiclosEnfermedadesRow() As ListadoCiclosEnfermedadesRow
            Return CType(Me.NewRow,ListadoCiclosEnfermedadesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ListadoCiclosEnfermedadesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ListadoCiclosEnfermedadesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ListadoCiclosEnfermedadesRowChanged(Me, New ListadoCiclosEnfermedadesRowChangeEvent(CType(e.Row,ListadoCiclosEnfermedadesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ListadoCiclosEnfermedadesRowChanging(Me, New ListadoCiclosEnfermedadesRowChangeEvent(CType(e.Row,ListadoCiclosEnfermedadesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ListadoCiclosEnfermedadesRowDeleted(Me, New ListadoCiclosEnfermedadesRowChangeEvent(CType(e.Row,ListadoCiclosEnfermedadesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ListadoCiclosEnfermedadesRowDeleting(Me, New ListadoCiclosEnfermedadesRowChangeEvent(CType(e.Row,ListadoCiclosEnfermedadesRow), e.Action))
        End Sub
        
    End Class
    
End Class
