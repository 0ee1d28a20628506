Option Strict Off
Option Explicit On

Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ListadoAnalisisFacial2DataTable
        Inherits Global.System.Data.TypedTableBase(Of ListadoAnalisisFacial2Row)
        
        Private columnCliente As Global.System.Data.DataColumn
        
        Private columnGPiel As Global.System.Data.DataColumn
        
        Private columnDescamacion As Global.System.Data.DataColumn
        
        Private columnAMEnroj As Global.System.Data.DataColumn
        
        Private columnAMCdi As Global.System.Data.DataColumn
        
        Private columnAMCap As Global.System.Data.DataColumn
        
        Private columnManchaP As Global.System.Data.DataColumn
        
        Private columnFRostro As Global.System.Data.DataColumn
        
        Private columnFOvalo As Global.System.Data.DataColumn
        
        Private columnFCuello As Global.System.Data.DataColumn
        
        Private columnAGPu As Global.System.Data.DataColumn
        
        Private columnAGPa As Global.System.Data.DataColumn
        
        Private columnAGCi As Global.System.Data.DataColumn
        
        Private columnAGMa As Global.System.Data.DataColumn
        
        Private columnAGVe As Global.System.Data.DataColumn
        
        Private columnRPEnrB As Global.System.Data.DataColumn
        
        Private columnRPEnrP As Global.System.Data.DataColumn
        
        Private columnRPBr As Global.System.Data.DataColumn
        
        Private columnEVFuma As Global.System.Data.DataColumn
        
        Private columnEVSol As Global.System.Data.DataColumn
        
        Private columnEVDep As Global.System.Data.DataColumn
        
        Private columnEVCrema As Global.System.Data.DataColumn
        
        Private columnEVBebe As Global.System.Data.DataColumn
        
        Private columnEVCosm As Global.System.Data.DataColumn
        
        Private columnEVQuir As Global.System.Data.DataColumn
        
        Private columnEVMed As Global.System.Data.DataColumn
        
        Private columnTPiel As Global.System.Data.DataColumn
        
        Private columnDPoros As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub BindColumns()
            Me.columnCliente = MyBase.Columns("Cliente")
            Me.columnGPiel = MyBase.Columns("GPiel")
            Me.columnDescamacion = MyBase.Columns("Descamacion")
            Me.columnAMEnroj = MyBase.Columns("AMEnroj")
            Me.columnAMCdi = MyBase.Columns("AMCdi")
            Me.columnAMCap = MyBase.Columns("AMCap")
            Me.columnManchaP = MyBase.Columns("ManchaP")
            Me.columnFRostro = MyBase.Columns("FRostro")
            Me.columnFOvalo = MyBase.Columns("FOvalo")
            Me.columnFCuello = MyBase.Columns("FCuello")
            Me.columnAGPu = MyBase.Columns("AGPu")
            Me.columnAGPa = MyBase.Columns("AGPa")
            Me.columnAGCi = MyBase.Columns("AGCi")
            Me.columnAGMa = MyBase.Columns("AGMa")
            Me.columnAGVe = MyBase.Columns("AGVe")
            Me.columnRPEnrB = MyBase.Columns("RPEnrB")
            Me.columnRPEnrP = MyBase.Columns("RPEnrP")
            Me.columnRPBr = MyBase.Columns("RPBr")
            Me.columnEVFuma = MyBase.Columns("EVFuma")
            Me.columnEVSol = MyBase.Columns("EVSol")
            Me.columnEVDep = MyBase.Columns("EVDep")
            Me.columnEVCrema = MyBase.Columns("EVCrema")
            Me.columnEVBebe = MyBase.Columns("EVBebe")
            Me.columnEVCosm = MyBase.Columns("EVCosm")
            Me.columnEVQuir = MyBase.Columns("EVQuir")
            Me.columnEVMed = MyBase.Columns("EVMed")
            Me.columnTPiel = MyBase.Columns("TPiel")
            Me.columnDPoros = MyBase.Columns("DPoros")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub CreateColumns()
            Me.columnCliente = New Global.System.Data.DataColumn("Cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCliente)
            Me.columnGPiel = New Global.System.Data.DataColumn("GPiel", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGPiel)
            Me.columnDescamacion = New Global.System.Data.DataColumn("Descamacion", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescamacion)
            Me.columnAMEnroj = New Global.System.Data.DataColumn("AMEnroj", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAMEnroj)
            Me.columnAMCdi = New Global.System.Data.DataColumn("AMCdi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAMCdi)
            Me.columnAMCap = New Global.System.Data.DataColumn("AMCap", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAMCap)
            Me.columnManchaP = New Global.System.Data.DataColumn("ManchaP", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnManchaP)
            Me.columnFRostro = New Global.System.Data.DataColumn("FRostro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFRostro)
            Me.columnFOvalo = New Global.System.Data.DataColumn("FOvalo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFOvalo)
            Me.columnFCuello = New Global.System.Data.DataColumn("FCuello", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFCuello)
            Me.columnAGPu = New Global.System.Data.DataColumn("AGPu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAGPu)
            Me.columnAGPa = New Global.System.Data.DataColumn("AGPa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAGPa)
            Me.columnAGCi = New Global.System.Data.DataColumn("AGCi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAGCi)
            Me.columnAGMa = New Global.System.Data.DataColumn("AGMa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAGMa)
            Me.columnAGVe = New Global.System.Data.DataColumn("AGVe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAGVe)
            Me.columnRPEnrB = New Global.System.Data.DataColumn("RPEnrB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRPEnrB)
            Me.columnRPEnrP = New Global.System.Data.DataColumn("RPEnrP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRPEnrP)
            Me.columnRPBr = New Global.System.Data.DataColumn("RPBr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRPBr)
            Me.columnEVFuma = New Global.System.Data.DataColumn("EVFuma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEVFuma)
            Me.columnEVSol = New Global.System.Data.DataColumn("EVSol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEVSol)
            Me.columnEVDep = New Global.System.Data.DataColumn("EVDep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEVDep)
            Me.columnEVCrema = New Global.System.Data.DataColumn("EVCrema", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEVCrema)
            Me.columnEVBebe = New Global.System.Data.DataColumn("EVBebe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEVBebe)
            Me.columnEVCosm = New Global.System.Data.DataColumn("EVCosm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEVCosm)
            Me.columnEVQuir = New Global.System.Data.DataColumn("EVQuir", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEVQuir)
            Me.columnEVMed = New Global.System.Data.DataColumn("EVMed", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEVMed)
            Me.columnTPiel = New Global.System.Data.DataColumn("TPiel", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTPiel)
            Me.columnDPoros = New Global.System.Data.DataColumn("DPoros", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDPoros)
            Me.columnCliente.MaxLength = 255
            Me.columnAMEnroj.MaxLength = 255
            Me.columnAMCdi.MaxLength = 255
            Me.columnAMCap.MaxLength = 255
            Me.columnFRostro.MaxLength = 255
            Me.columnFOvalo.MaxLength = 255
            Me.columnFCuello.MaxLength = 255
            Me.columnAGPu.MaxLength = 255
            Me.columnAGPa.MaxLength = 255
            Me.columnAGCi.MaxLength = 255
            Me.columnAGMa.MaxLength = 255
            Me.columnAGVe.MaxLength = 255
            Me.columnRPEnrB.MaxLength = 255
            Me.columnRPEnrP.MaxLength = 255
            Me.columnRPBr.MaxLength = 255
            Me.columnEVFuma.MaxLength = 255
            Me.columnEVSol.MaxLength = 255
            Me.columnEVDep.MaxLength = 255
            Me.columnEVCrema.MaxLength = 255
            Me.columnEVBebe.MaxLength = 255
            Me.columnEVCosm.MaxLength = 255
            Me.columnEVQuir.MaxLength = 255
            Me.columnEVMed.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewListadoAnalisisFacial2Row() As ListadoAnalisisFacial2Row
            Return CType(Me.NewRow,ListadoAnalisisFacial2Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ListadoAnalisisFacial2Row(builder)
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ListadoAnalisisFacial2Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ListadoAnalisisFacial2RowChangedEvent) Is Nothing) Then
                RaiseEvent ListadoAnalisisFacial2RowChanged(Me, New ListadoAnalisisFacial2RowChangeEvent(CType(e.Row,ListadoAnalisisFacial2Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ListadoAnalisisFacial2RowChangingEvent) Is Nothing) Then
                RaiseEvent ListadoAnalisisFacial2RowChanging(Me, New ListadoAnalisisFacial2RowChangeEvent(CType(e.Row,ListadoAnalisisFacial2Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ListadoAnalisisFacial2RowDeletedEvent) Is Nothing) Then
                RaiseEvent ListadoAnalisisFacial2RowDeleted(Me, New ListadoAnalisisFacial2RowChangeEvent(CType(e.Row,ListadoAnalisisFacial2Row), e.Action))
            End If
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ListadoAnalisisFacial2RowDeletingEvent) Is Nothing) Then
                RaiseEvent ListadoAnalisisFacial2RowDeleting(Me, New ListadoAnalisisFacial2RowChangeEvent(CType(e.Row,ListadoAnalisisFacial2Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveListadoAnalisisFacial2Row(ByVal row As ListadoAnalisisFacial2Row)
            Me.Rows.Remove(row)
        End Sub
        
        Public Event ListadoAnalisisFacial2RowChanging As ListadoAnalisisFacial2RowChangeEventHandler
        
        Public Event ListadoAnalisisFacial2RowChanged As ListadoAnalisisFacial2RowChangeEventHandler
        
        Public Event ListadoAnalisisFacial2RowDeleting As ListadoAnalisisFacial2RowChangeEventHandler
        
        Public Event ListadoAnalisisFacial2RowDeleted As ListadoAnalisisFacial2RowChangeEventHandler
        
    End Class
    
End Class
