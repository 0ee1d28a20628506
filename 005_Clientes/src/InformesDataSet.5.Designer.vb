Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ListadoAnalisisFacialDataTable
        Inherits Global.System.Data.TypedTableBase(Of ListadoAnalisisFacialRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitializeColumns()
            Me.columnCliente = New Global.System.Data.DataColumn("Cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCliente)
            Me.columnTPfina = New Global.System.Data.DataColumn("TPfina", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTPfina)
            Me.columnTPnormal = New Global.System.Data.DataColumn("TPnormal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTPnormal)
            Me.columnTPgruesa = New Global.System.Data.DataColumn("TPgruesa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTPgruesa)
            Me.columnTPseca = New Global.System.Data.DataColumn("TPseca", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTPseca)
            Me.columnTPdeshidratada = New Global.System.Data.DataColumn("TPdeshidratada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTPdeshidratada)
            Me.columnTPintoxicada = New Global.System.Data.DataColumn("TPintoxicada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTPintoxicada)
            Me.columnTPgrasa = New Global.System.Data.DataColumn("TPgrasa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTPgrasa)
            Me.columnReaccionSol = New Global.System.Data.DataColumn("ReaccionSol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReaccionSol)
            Me.columnIFarrugas = New Global.System.Data.DataColumn("IFarrugas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFarrugas)
            Me.columnIFasfictica = New Global.System.Data.DataColumn("IFasfictica", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFasfictica)
            Me.columnIFporos = New Global.System.Data.DataColumn("IFporos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFporos)
            Me.columnIFcoupe = New Global.System.Data.DataColumn("IFcoupe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFcoupe)
            Me.columnIFacne = New Global.System.Data.DataColumn("IFacne", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFacne)
            Me.columnIFrelajacion = New Global.System.Data.DataColumn("IFrelajacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFrelajacion)
            Me.columnIFdelicada = New Global.System.Data.DataColumn("IFdelicada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFdelicada)
            Me.columnIFcomedones = New Global.System.Data.DataColumn("IFcomedones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFcomedones)
            Me.columnIFmanchas = New Global.System.Data.DataColumn("IFmanchas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFmanchas)
            Me.columnIFsebo = New Global.System.Data.DataColumn("IFsebo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFsebo)
            Me.columnIFmiliums = New Global.System.Data.DataColumn("IFmiliums", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFmiliums)
            Me.columnIFreactiva = New Global.System.Data.DataColumn("IFreactiva", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFreactiva)
            Me.columnCObolsas = New Global.System.Data.DataColumn("CObolsas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCObolsas)
            Me.columnCOojeras = New Global.System.Data.DataColumn("COojeras", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOojeras)
            Me.columnCOarrugas = New Global.System.Data.DataColumn("COarrugas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOarrugas)
            Me.columnCOrelajacion = New Global.System.Data.DataColumn("COrelajacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOrelajacion)
            Me.columnPSnormal = New Global.System.Data.DataColumn("PSnormal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPSnormal)
            Me.columnPShirsutismo = New Global.System.Data.DataColumn("PShirsutismo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPShirsutismo)
            Me.columnPShipertri = New Global.System.Data.DataColumn("PShipertri", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPShipertri)
            Me.columnLocalizacion = New Global.System.Data.DataColumn("Localizacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalizacion)
            Me.columnTipoDepilacion = New Global.System.Data.DataColumn("TipoDepilacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoDepilacion)
            Me.columnSesAlisantes = New Global.System.Data.DataColumn("SesAlisantes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesAlisantes)
            Me.columnSesHidratantes = New Global.System.Data.DataColumn("SesHidratantes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesHidratantes)
            Me.columnSesDepil = New Global.System.Data.DataColumn("SesDepil", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesDepil)
            Me.columnTPMixta = New Global.System.Data.DataColumn("TPMixta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTPMixta)
            Me.columnTPDesvitalizada = New Global.System.Data.DataColumn("TPDesvitalizada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTPDesvitalizada)
            Me.columnIFPtosis = New Global.System.Data.DataColumn("IFPtosis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIFPtosis)
            Me.columnCliente.MaxLength = 300
            Me.columnTPfina.MaxLength = 300
            Me.columnTPnormal.MaxLength = 300
            Me.columnTPgruesa.MaxLength = 300
            Me.columnTPseca.MaxLength = 300
            Me.columnTPdeshidratada.MaxLength = 300
            Me.columnTPintoxicada.MaxLength = 300
            Me.columnTPgrasa.MaxLength = 300
            Me.columnReaccionSol.MaxLength = 300
            Me.columnIFarrugas.MaxLength = 300
            Me.columnIFasfictica.MaxLength = 300
            Me.columnIFporos.MaxLength = 300
            Me.columnIFcoupe.MaxLength = 300
            Me.columnIFacne.MaxLength = 300
            Me.columnIFrelajacion.MaxLength = 300
            Me.columnIFdelicada.MaxLength = 300
            Me.columnIFcomedones.MaxLength = 300
            Me.columnIFmanchas.MaxLength = 300
            Me.columnIFsebo.MaxLength = 300
            Me.columnIFmiliums.MaxLength = 300
            Me.columnIFreactiva.MaxLength = 300
            Me.columnCObolsas.MaxLength = 300
            Me.columnCOojeras.MaxLength = 300
            Me.columnCOarrugas.MaxLength = 300
            Me.columnCOrelajacion.MaxLength = 300
            Me.columnPSnormal.MaxLength = 300
            Me.columnPShirsutismo.MaxLength = 300
            Me.columnPShipertri.MaxLength = 300
            Me.columnLocalizacion.MaxLength = 300
            Me.columnTipoDepilacion.MaxLength = 300
            Me.columnSesAlisantes.MaxLength = 300
            Me.columnSesHidratantes.MaxLength = 300
            Me.columnSesDepil.MaxLength = 300
            Me.columnTPMixta.MaxLength = 300
            Me.columnTPDesvitalizada.MaxLength = 300
            Me.columnIFPtosis.MaxLength = 300
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewListadoAnalisisFacialRow() As ListadoAnalisisFacialRow
            Return CType(Me.NewRow,ListadoAnalisisFacialRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ListadoAnalisisFacialRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ListadoAnalisisFacialRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ListadoAnalisisFacialRowChanged(Me, New ListadoAnalisisFacialRowChangeEvent(CType(e.Row,ListadoAnalisisFacialRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ListadoAnalisisFacialRowChanging(Me, New ListadoAnalisisFacialRowChangeEvent(CType(e.Row,ListadoAnalisisFacialRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ListadoAnalisisFacialRowDeleted(Me, New ListadoAnalisisFacialRowChangeEvent(CType(e.Row,ListadoAnalisisFacialRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ListadoAnalisisFacialRowDeleting(Me, New ListadoAnalisisFacialRowChangeEvent(CType(e.Row,ListadoAnalisisFacialRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveListadoAnalisisFacialRow(ByVal row As ListadoAnalisisFacialRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
