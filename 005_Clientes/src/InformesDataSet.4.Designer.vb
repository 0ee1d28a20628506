Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ListadoAnalisisFacialDataTable
        Inherits Global.System.Data.TypedTableBase(Of ListadoAnalisisFacialRow)
        
        Private columnCliente As Global.System.Data.DataColumn
        
        Private columnTPfina As Global.System.Data.DataColumn
        
        Private columnTPnormal As Global.System.Data.DataColumn
        
        Private columnTPgruesa As Global.System.Data.DataColumn
        
        Private columnTPseca As Global.System.Data.DataColumn
        
        Private columnTPdeshidratada As Global.System.Data.DataColumn
        
        Private columnTPintoxicada As Global.System.Data.DataColumn
        
        Private columnTPgrasa As Global.System.Data.DataColumn
        
        Private columnReaccionSol As Global.System.Data.DataColumn
        
        Private columnIFarrugas As Global.System.Data.DataColumn
        
        Private columnIFasfictica As Global.System.Data.DataColumn
        
        Private columnIFporos As Global.System.Data.DataColumn
        
        Private columnIFcoupe As Global.System.Data.DataColumn
        
        Private columnIFacne As Global.System.Data.DataColumn
        
        Private columnIFrelajacion As Global.System.Data.DataColumn
        
        Private columnIFdelicada As Global.System.Data.DataColumn
        
        Private columnIFcomedones As Global.System.Data.DataColumn
        
        Private columnIFmanchas As Global.System.Data.DataColumn
        
        Private columnIFsebo As Global.System.Data.DataColumn
        
        Private columnIFmiliums As Global.System.Data.DataColumn
        
        Private columnIFreactiva As Global.System.Data.DataColumn
        
        Private columnCObolsas As Global.System.Data.DataColumn
        
        Private columnCOojeras As Global.System.Data.DataColumn
        
        Private columnCOarrugas As Global.System.Data.DataColumn
        
        Private columnCOrelajacion As Global.System.Data.DataColumn
        
        Private columnPSnormal As Global.System.Data.DataColumn
        
        Private columnPShirsutismo As Global.System.Data.DataColumn
        
        Private columnPShipertri As Global.System.Data.DataColumn
        
        Private columnLocalizacion As Global.System.Data.DataColumn
        
        Private columnTipoDepilacion As Global.System.Data.DataColumn
        
        Private columnSesAlisantes As Global.System.Data.DataColumn
        
        Private columnSesHidratantes As Global.System.Data.DataColumn
        
        Private columnSesDepil As Global.System.Data.DataColumn
        
        Private columnTPMixta As Global.System.Data.DataColumn
        
        Private columnTPDesvitalizada As Global.System.Data.DataColumn
        
        Private columnIFPtosis As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event ListadoAnalisisFacialRowChanged As ListadoAnalisisFacialRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event ListadoAnalisisFacialRowDeleting As ListadoAnalisisFacialRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event ListadoAnalisisFacialRowDeleted As ListadoAnalisisFacialRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddListadoAnalisisFacialRow(ByVal row As ListadoAnalisisFacialRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddListadoAnalisisFacialRow( _
                    ByVal Cliente As String,  _
                    ByVal TPfina As String,  _
                    ByVal TPnormal As String,  _
                    ByVal TPgruesa As String,  _
                    ByVal TPseca As String,  _
                    ByVal TPdeshidratada As String,  _
                    ByVal TPintoxicada As String,  _
                    ByVal TPgrasa As String,  _
                    ByVal ReaccionSol As String,  _
                    ByVal IFarrugas As String,  _
                    ByVal IFasfictica As String,  _
                    ByVal IFporos As String,  _
                    ByVal IFcoupe As String,  _
                    ByVal IFacne As String,  _
                    ByVal IFrelajacion As String,  _
                    ByVal IFdelicada As String,  _
                    ByVal IFcomedones As String,  _
                    ByVal IFmanchas As String,  _
                    ByVal IFsebo As String,  _
                    ByVal IFmiliums As String,  _
                    ByVal IFreactiva As String,  _
                    ByVal CObolsas As String,  _
                    ByVal COojeras As String,  _
                    ByVal COarrugas As String,  _
                    ByVal COrelajacion As String,  _
                    ByVal PSnormal As String,  _
                    ByVal PShirsutismo As String,  _
                    ByVal PShipertri As String,  _
                    ByVal Localizacion As String,  _
                    ByVal TipoDepilacion As String,  _
                    ByVal SesAlisantes As String,  _
                    ByVal SesHidratantes As String,  _
                    ByVal SesDepil As String,  _
                    ByVal TPMixta As String,  _
                    ByVal TPDesvitalizada As String,  _
                    ByVal IFPtosis As String) As ListadoAnalisisFacialRow
            Dim rowListadoAnalisisFacialRow As ListadoAnalisisFacialRow = CType(Me.NewRow,ListadoAnalisisFacialRow)
            Dim columnValuesArray() As Object = New Object() {Cliente, TPfina, TPnormal, TPgruesa, TPseca, TPdeshidratada, TPintoxicada, TPgrasa, ReaccionSol, IFarrugas, IFasfictica, IFporos, IFcoupe, IFacne, IFrelajacion, IFdelicada, IFcomedones, IFmanchas, IFsebo, IFmiliums, IFreactiva, CObolsas, COojeras, COarrugas, COrelajacion, PSnormal, PShirsutismo, PShipertri, Localizacion, TipoDepilacion, SesAlisantes, SesHidratantes, SesDepil, TPMixta, TPDesvitalizada, IFPtosis}
            rowListadoAnalisisFacialRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowListadoAnalisisFacialRow)
            Return rowListadoAnalisisFacialRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ListadoAnalisisFacialDataTable = CType(MyBase.Clone,ListadoAnalisisFacialDataTable)
            cln.InitColumns
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ListadoAnalisisFacialDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitColumns()
            Me.columnCliente = MyBase.Columns("Cliente")
            Me.columnTPfina = MyBase.Columns("TPfina")
            Me.columnTPnormal = MyBase.Columns("TPnormal")
            Me.columnTPgruesa = MyBase.Columns("TPgruesa")
            Me.columnTPseca = MyBase.Columns("TPseca")
            Me.columnTPdeshidratada = MyBase.Columns("TPdeshidratada")
            Me.columnTPintoxicada = MyBase.Columns("TPintoxicada")
            Me.columnTPgrasa = MyBase.Columns("TPgrasa")
            Me.columnReaccionSol = MyBase.Columns("ReaccionSol")
            Me.columnIFarrugas = MyBase.Columns("IFarrugas")
            Me.columnIFasfictica = MyBase.Columns("IFasfictica")
            Me.columnIFporos = MyBase.Columns("IFporos")
            Me.columnIFcoupe = MyBase.Columns("IFcoupe")
            Me.columnIFacne = MyBase.Columns("IFacne")
            Me.columnIFrelajacion = MyBase.Columns("IFrelajacion")
            Me.columnIFdelicada = MyBase.Columns("IFdelicada")
            Me.columnIFcomedones = MyBase.Columns("IFcomedones")
            Me.columnIFmanchas = MyBase.Columns("IFmanchas")
            Me.columnIFsebo = MyBase.Columns("IFsebo")
            Me.columnIFmiliums = MyBase.Columns("IFmiliums")
            Me.columnIFreactiva = MyBase.Columns("IFreactiva")
            Me.columnCObolsas = MyBase.Columns("CObolsas")
            Me.columnCOojeras = MyBase.Columns("COojeras")
            Me.columnCOarrugas = MyBase.Columns("COarrugas")
            Me.columnCOrelajacion = MyBase.Columns("COrelajacion")
            Me.columnPSnormal = MyBase.Columns("PSnormal")
            Me.columnPShirsutismo = MyBase.Columns("PShirsutismo")
            Me.columnPShipertri = MyBase.Columns("PShipertri")
            Me.columnLocalizacion = MyBase.Columns("Localizacion")
            Me.columnTipoDepilacion = MyBase.Columns("TipoDepilacion")
            Me.columnSesAlisantes = MyBase.Columns("SesAlisantes")
            Me.columnSesHidratantes = MyBase.Columns("SesHidratantes")
            Me.columnSesDepil = MyBase.Columns("SesDepil")
            Me.columnTPMixta = MyBase.Columns("TPMixta")
            Me.columnTPDesvitalizada = MyBase.Columns("TPDesvitalizada")
            Me.columnIFPtosis = MyBase.Columns("IFPtosis")
        End Sub
        
    End Class
    
End Class
