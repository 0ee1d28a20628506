Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ListadoAnalisisCorporalDataTable
        Inherits Global.System.Data.TypedTableBase(Of ListadoAnalisisCorporalRow)
        
        Private columnCliente As Global.System.Data.DataColumn
        
        Private columnCTcompacta As Global.System.Data.DataColumn
        
        Private columnCTrelajada As Global.System.Data.DataColumn
        
        Private columnCTdesigual As Global.System.Data.DataColumn
        
        Private columnCTedema As Global.System.Data.DataColumn
        
        Private columnAdiposidad As Global.System.Data.DataColumn
        
        Private columnCEedematosa As Global.System.Data.DataColumn
        
        Private columnCEfibrosa As Global.System.Data.DataColumn
        
        Private columnCEesderotica As Global.System.Data.DataColumn
        
        Private columnCelulitisLoc As Global.System.Data.DataColumn
        
        Private columnRTligera As Global.System.Data.DataColumn
        
        Private columnRTmedia As Global.System.Data.DataColumn
        
        Private columnRTfuerte As Global.System.Data.DataColumn
        
        Private columnRTmuscular As Global.System.Data.DataColumn
        
        Private columnRelajacionLoc As Global.System.Data.DataColumn
        
        Private columnETblancas As Global.System.Data.DataColumn
        
        Private columnETrosadas As Global.System.Data.DataColumn
        
        Private columnEstriasLoc As Global.System.Data.DataColumn
        
        Private columnPeso As Global.System.Data.DataColumn
        
        Private columnPesoIdeal As Global.System.Data.DataColumn
        
        Private columnPesoDeseado As Global.System.Data.DataColumn
        
        Private columnCinturaInicio As Global.System.Data.DataColumn
        
        Private columnCinturaFin As Global.System.Data.DataColumn
        
        Private columnCinturaCn As Global.System.Data.DataColumn
        
        Private columnCaderasInicio As Global.System.Data.DataColumn
        
        Private columnCaderasFin As Global.System.Data.DataColumn
        
        Private columnCaderasCn As Global.System.Data.DataColumn
        
        Private columnNalgasInicio As Global.System.Data.DataColumn
        
        Private columnNalgasFin As Global.System.Data.DataColumn
        
        Private columnNalgasCn As Global.System.Data.DataColumn
        
        Private columnGluteoInicio As Global.System.Data.DataColumn
        
        Private columnGluteoFin As Global.System.Data.DataColumn
        
        Private columnGluteoCn As Global.System.Data.DataColumn
        
        Private columnMuslosInicio As Global.System.Data.DataColumn
        
        Private columnMuslosFin As Global.System.Data.DataColumn
        
        Private columnMuslosCn As Global.System.Data.DataColumn
        
        Private columnRodillasInicio As Global.System.Data.DataColumn
        
        Private columnRodillasFin As Global.System.Data.DataColumn
        
        Private columnRodillasCn As Global.System.Data.DataColumn
        
        Private columnPantorrillasInicio As Global.System.Data.DataColumn
        
        Private columnPantorrillasFin As Global.System.Data.DataColumn
        
        Private columnPantorrillasCn As Global.System.Data.DataColumn
        
        Private columnTobillosInicio As Global.System.Data.DataColumn
        
        Private columnTobillosFin As Global.System.Data.DataColumn
        
        Private columnTobillosCn As Global.System.Data.DataColumn
        
        Private columnTejido As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event ListadoAnalisisCorporalRowDeleted As ListadoAnalisisCorporalRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddListadoAnalisisCorporalRow(ByVal row As ListadoAnalisisCorporalRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddListadoAnalisisCorporalRow( _
                    ByVal Cliente As String,  _
                    ByVal CTcompacta As String,  _
                    ByVal CTrelajada As String,  _
                    ByVal CTdesigual As String,  _
                    ByVal CTedema As String,  _
                    ByVal Adiposidad As String,  _
                    ByVal CEedematosa As String,  _
                    ByVal CEfibrosa As String,  _
                    ByVal CEesderotica As String,  _
                    ByVal CelulitisLoc As String,  _
                    ByVal RTligera As String,  _
                    ByVal RTmedia As String,  _
                    ByVal RTfuerte As String,  _
                    ByVal RTmuscular As String,  _
                    ByVal RelajacionLoc As String,  _
                    ByVal ETblancas As String,  _
                    ByVal ETrosadas As String,  _
                    ByVal EstriasLoc As String,  _
                    ByVal Peso As Short,  _
                    ByVal PesoIdeal As Short,  _
                    ByVal PesoDeseado As Short,  _
                    ByVal CinturaInicio As String,  _
                    ByVal CinturaFin As String,  _
                    ByVal CinturaCn As String,  _
                    ByVal CaderasInicio As String,  _
                    ByVal CaderasFin As String,  _
                    ByVal CaderasCn As String,  _
                    ByVal NalgasInicio As String,  _
                    ByVal NalgasFin As String,  _
                    ByVal NalgasCn As String,  _
                    ByVal GluteoInicio As String,  _
                    ByVal GluteoFin As String,  _
                    ByVal GluteoCn As String,  _
                    ByVal MuslosInicio As String,  _
                    ByVal MuslosFin As String,  _
                    ByVal MuslosCn As String,  _
                    ByVal RodillasInicio As String,  _
                    ByVal RodillasFin As String,  _
                    ByVal RodillasCn As String,  _
                    ByVal PantorrillasInicio As String,  _
                    ByVal PantorrillasFin As String,  _
                    ByVal PantorrillasCn As String,  _
                    ByVal TobillosInicio As String,  _
                    ByVal TobillosFin As String,  _
                    ByVal TobillosCn As String,  _
                    ByVal Tejido As String) As ListadoAnalisisCorporalRow
            Dim rowListadoAnalisisCorporalRow As ListadoAnalisisCorporalRow = CType(Me.NewRow,ListadoAnalisisCorporalRow)
            Dim columnValuesArray(45) As Object
            columnValuesArray(0) = Cliente
            columnValuesArray(1) = CTcompacta
            columnValuesArray(2) = CTrelajada
            columnValuesArray(3) = CTdesigual
            columnValuesArray(4) = CTedema
            columnValuesArray(5) = Adiposidad
            columnValuesArray(6) = CEedematosa
            columnValuesArray(7) = CEfibrosa
            columnValuesArray(8) = CEesderotica
            columnValuesArray(9) = CelulitisLoc
            columnValuesArray(10) = RTligera
            columnValuesArray(11) = RTmedia
            columnValuesArray(12) = RTfuerte
            columnValuesArray(13) = RTmuscular
            columnValuesArray(14) = RelajacionLoc
            columnValuesArray(15) = ETblancas
            columnValuesArray(16) = ETrosadas
            columnValuesArray(17) = EstriasLoc
            columnValuesArray(18) = Peso
            columnValuesArray(19) = PesoIdeal
            columnValuesArray(20) = PesoDeseado
            columnValuesArray(21) = CinturaInicio
            columnValuesArray(22) = CinturaFin
            columnValuesArray(23) = CinturaCn
            columnValuesArray(24) = CaderasInicio
            columnValuesArray(25) = CaderasFin
            columnValuesArray(26) = CaderasCn
            columnValuesArray(27) = NalgasInicio
            columnValuesArray(28) = NalgasFin
            columnValuesArray(29) = NalgasCn
            columnValuesArray(30) = GluteoInicio
            columnValuesArray(31) = GluteoFin
            columnValuesArray(32) = GluteoCn
            columnValuesArray(33) = MuslosInicio
            columnValuesArray(34) = MuslosFin
            columnValuesArray(35) = MuslosCn
            columnValuesArray(36) = RodillasInicio
            columnValuesArray(37) = RodillasFin
            columnValuesArray(38) = RodillasCn
            columnValuesArray(39) = PantorrillasInicio
            columnValuesArray(40) = PantorrillasFin
            columnValuesArray(41) = PantorrillasCn
            columnValuesArray(42) = TobillosInicio
            columnValuesArray(43) = TobillosFin
            columnValuesArray(44) = TobillosCn
            columnValuesArray(45) = Tejido
            rowListadoAnalisisCorporalRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowListadoAnalisisCorporalRow)
            Return rowListadoAnalisisCorporalRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ListadoAnalisisCorporalDataTable = CType(MyBase.Clone,ListadoAnalisisCorporalDataTable)
            cln.InitializeColumns2
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ListadoAnalisisCorporalDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitializeColumns2()
            Me.columnCliente = MyBase.Columns("Cliente")
            Me.columnCTcompacta = MyBase.Columns("CTcompacta")
            Me.columnCTrelajada = MyBase.Columns("CTrelajada")
            Me.columnCTdesigual = MyBase.Columns("CTdesigual")
            Me.columnCTedema = MyBase.Columns("CTedema")
            Me.columnAdiposidad = MyBase.Columns("Adiposidad")
            Me.columnCEedematosa = MyBase.Columns("CEedematosa")
            Me.columnCEfibrosa = MyBase.Columns("CEfibrosa")
            Me.columnCEesderotica = MyBase.Columns("CEesderotica")
            Me.columnCelulitisLoc = MyBase.Columns("CelulitisLoc")
            Me.columnRTligera = MyBase.Columns("RTligera")
            Me.columnRTmedia = MyBase.Columns("RTmedia")
            Me.columnRTfuerte = MyBase.Columns("RTfuerte")
            Me.columnRTmuscular = MyBase.Columns("RTmuscular")
            Me.columnRelajacionLoc = MyBase.Columns("RelajacionLoc")
            Me.columnETblancas = MyBase.Columns("ETblancas")
            Me.columnETrosadas = MyBase.Columns("ETrosadas")
            Me.columnEstriasLoc = MyBase.Columns("EstriasLoc")
            Me.columnPeso = MyBase.Columns("Peso")
            Me.columnPesoIdeal = MyBase.Columns("PesoIdeal")
            Me.columnPesoDeseado = MyBase.Columns("PesoDeseado")
            Me.columnCinturaInicio = MyBase.Columns("CinturaInicio")
            Me.columnCinturaFin = MyBase.Columns("CinturaFin")
            Me.columnCinturaCn = MyBase.Columns("CinturaCn")
            Me.columnCaderasInicio = MyBase.Columns("CaderasInicio")
            Me.columnCaderasFin = MyBase.Columns("CaderasFin")
            Me.columnCaderasCn = MyBase.Columns("CaderasCn")
            Me.columnNalgasInicio = MyBase.Columns("NalgasInicio")
            Me.columnNalgasFin = MyBase.Columns("NalgasFin")
            Me.columnNalgasCn = MyBase.Columns("NalgasCn")
            Me.columnGluteoInicio = MyBase.Columns("GluteoInicio")
            Me.columnGluteoFin = MyBase.Columns("GluteoFin")
            Me.columnGluteoCn = MyBase.Columns("GluteoCn")
            Me.columnMuslosInicio = MyBase.Columns("MuslosInicio")
            Me.columnMuslosFin = MyBase.Columns("MuslosFin")
            Me.columnMuslosCn = MyBase.Columns("MuslosCn")
            Me.columnRodillasInicio = MyBase.Columns("RodillasInicio")
            Me.columnRodillasFin = MyBase.Columns("RodillasFin")
            Me.columnRodillasCn = MyBase.Columns("RodillasCn")
            Me.columnPantorrillasInicio = MyBase.Columns("PantorrillasInicio")
            Me.columnPantorrillasFin = MyBase.Columns("PantorrillasFin")
            Me.columnPantorrillasCn = MyBase.Columns("PantorrillasCn")
            Me.columnTobillosInicio = MyBase.Columns("TobillosInicio")
            Me.columnTobillosFin = MyBase.Columns("TobillosFin")
            Me.columnTobillosCn = MyBase.Columns("TobillosCn")
            Me.columnTejido = MyBase.Columns("Tejido")
        End Sub
        
    End Class
    
End Class
