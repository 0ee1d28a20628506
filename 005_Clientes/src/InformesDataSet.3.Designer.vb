Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class ListadoAnalisisCorporalDataTable
        Inherits Global.System.Data.TypedTableBase(Of ListadoAnalisisCorporalRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitializeColumns()
            Me.columnCliente = New Global.System.Data.DataColumn("Cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCliente)
            Me.columnCTcompacta = New Global.System.Data.DataColumn("CTcompacta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCTcompacta)
            Me.columnCTrelajada = New Global.System.Data.DataColumn("CTrelajada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCTrelajada)
            Me.columnCTdesigual = New Global.System.Data.DataColumn("CTdesigual", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCTdesigual)
            Me.columnCTedema = New Global.System.Data.DataColumn("CTedema", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCTedema)
            Me.columnAdiposidad = New Global.System.Data.DataColumn("Adiposidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdiposidad)
            Me.columnCEedematosa = New Global.System.Data.DataColumn("CEedematosa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCEedematosa)
            Me.columnCEfibrosa = New Global.System.Data.DataColumn("CEfibrosa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCEfibrosa)
            Me.columnCEesderotica = New Global.System.Data.DataColumn("CEesderotica", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCEesderotica)
            Me.columnCelulitisLoc = New Global.System.Data.DataColumn("CelulitisLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCelulitisLoc)
            Me.columnRTligera = New Global.System.Data.DataColumn("RTligera", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTligera)
            Me.columnRTmedia = New Global.System.Data.DataColumn("RTmedia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTmedia)
            Me.columnRTfuerte = New Global.System.Data.DataColumn("RTfuerte", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTfuerte)
            Me.columnRTmuscular = New Global.System.Data.DataColumn("RTmuscular", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTmuscular)
            Me.columnRelajacionLoc = New Global.System.Data.DataColumn("RelajacionLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRelajacionLoc)
            Me.columnETblancas = New Global.System.Data.DataColumn("ETblancas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnETblancas)
            Me.columnETrosadas = New Global.System.Data.DataColumn("ETrosadas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnETrosadas)
            Me.columnEstriasLoc = New Global.System.Data.DataColumn("EstriasLoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstriasLoc)
            Me.columnPeso = New Global.System.Data.DataColumn("Peso", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPeso)
            Me.columnPesoIdeal = New Global.System.Data.DataColumn("PesoIdeal", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPesoIdeal)
            Me.columnPesoDeseado = New Global.System.Data.DataColumn("PesoDeseado", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPesoDeseado)
            Me.columnCinturaInicio = New Global.System.Data.DataColumn("CinturaInicio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCinturaInicio)
            Me.columnCinturaFin = New Global.System.Data.DataColumn("CinturaFin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCinturaFin)
            Me.columnCinturaCn = New Global.System.Data.DataColumn("CinturaCn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCinturaCn)
            Me.columnCaderasInicio = New Global.System.Data.DataColumn("CaderasInicio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaderasInicio)
            Me.columnCaderasFin = New Global.System.Data.DataColumn("CaderasFin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaderasFin)
            Me.columnCaderasCn = New Global.System.Data.DataColumn("CaderasCn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaderasCn)
            Me.columnNalgasInicio = New Global.System.Data.DataColumn("NalgasInicio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNalgasInicio)
            Me.columnNalgasFin = New Global.System.Data.DataColumn("NalgasFin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNalgasFin)
            Me.columnNalgasCn = New Global.System.Data.DataColumn("NalgasCn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNalgasCn)
            Me.columnGluteoInicio = New Global.System.Data.DataColumn("GluteoInicio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGluteoInicio)
            Me.columnGluteoFin = New Global.System.Data.DataColumn("GluteoFin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGluteoFin)
            Me.columnGluteoCn = New Global.System.Data.DataColumn("GluteoCn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGluteoCn)
            Me.columnMuslosInicio = New Global.System.Data.DataColumn("MuslosInicio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMuslosInicio)
            Me.columnMuslosFin = New Global.System.Data.DataColumn("MuslosFin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMuslosFin)
            Me.columnMuslosCn = New Global.System.Data.DataColumn("MuslosCn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMuslosCn)
            Me.columnRodillasInicio = New Global.System.Data.DataColumn("RodillasInicio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRodillasInicio)
            Me.columnRodillasFin = New Global.System.Data.DataColumn("RodillasFin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRodillasFin)
            Me.columnRodillasCn = New Global.System.Data.DataColumn("RodillasCn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRodillasCn)
            Me.columnPantorrillasInicio = New Global.System.Data.DataColumn("PantorrillasInicio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPantorrillasInicio)
            Me.columnPantorrillasFin = New Global.System.Data.DataColumn("PantorrillasFin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPantorrillasFin)
            Me.columnPantorrillasCn = New Global.System.Data.DataColumn("PantorrillasCn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPantorrillasCn)
            Me.columnTobillosInicio = New Global.System.Data.DataColumn("TobillosInicio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTobillosInicio)
            Me.columnTobillosFin = New Global.System.Data.DataColumn("TobillosFin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTobillosFin)
            Me.columnTobillosCn = New Global.System.Data.DataColumn("TobillosCn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTobillosCn)
            Me.columnTejido = New Global.System.Data.DataColumn("Tejido", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTejido)
            Me.columnCliente.MaxLength = 100
            Me.columnCTcompacta.MaxLength = 100
            Me.columnCTrelajada.MaxLength = 100
            Me.columnCTdesigual.MaxLength = 100
            Me.columnCTedema.MaxLength = 100
            Me.columnAdiposidad.MaxLength = 100
            Me.columnCEedematosa.MaxLength = 100
            Me.columnCEfibrosa.MaxLength = 100
            Me.columnCEesderotica.MaxLength = 100
            Me.columnCelulitisLoc.MaxLength = 100
            Me.columnRTligera.MaxLength = 100
            Me.columnRTmedia.MaxLength = 100
            Me.columnRTfuerte.MaxLength = 100
            Me.columnRTmuscular.MaxLength = 100
            Me.columnRelajacionLoc.MaxLength = 100
            Me.columnETblancas.MaxLength = 100
            Me.columnETrosadas.MaxLength = 100
            Me.columnEstriasLoc.MaxLength = 100
            Me.columnCinturaInicio.MaxLength = 100
            Me.columnCinturaFin.MaxLength = 100
            Me.columnCinturaCn.MaxLength = 100
            Me.columnCaderasInicio.MaxLength = 100
            Me.columnCaderasFin.MaxLength = 100
            Me.columnCaderasCn.MaxLength = 100
            Me.columnNalgasInicio.MaxLength = 100
            Me.columnNalgasFin.MaxLength = 100
            Me.columnNalgasCn.MaxLength = 100
            Me.columnGluteoInicio.MaxLength = 100
            Me.columnGluteoFin.MaxLength = 100
            Me.columnGluteoCn.MaxLength = 100
            Me.columnMuslosInicio.MaxLength = 100
            Me.columnMuslosFin.MaxLength = 100
            Me.columnMuslosCn.MaxLength = 100
            Me.columnRodillasInicio.MaxLength = 100
            Me.columnRodillasFin.MaxLength = 100
            Me.columnRodillasCn.MaxLength = 100
            Me.columnPantorrillasInicio.MaxLength = 100
            Me.columnPantorrillasFin.MaxLength = 100
            Me.columnPantorrillasCn.MaxLength = 100
            Me.columnTobillosInicio.MaxLength = 100
            Me.columnTobillosFin.MaxLength = 100
            Me.columnTobillosCn.MaxLength = 100
            Me.columnTejido.MaxLength = 100
        End Sub
        
    End Class
    
End Class
