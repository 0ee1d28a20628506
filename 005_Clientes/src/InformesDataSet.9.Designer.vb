Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ListadoTratamCorporalDataTable
        Inherits Global.System.Data.TypedTableBase(Of ListadoTratamCorporalRow)
        
        Private columnCliente As Global.System.Data.DataColumn
        
        Private columnNumSesiones As Global.System.Data.DataColumn
        
        Private columnFrecuencia As Global.System.Data.DataColumn
        
        Private columnFecInicio As Global.System.Data.DataColumn
        
        Private columnFecFin As Global.System.Data.DataColumn
        
        Private columnSesion1 As Global.System.Data.DataColumn
        
        Private columnSesion2 As Global.System.Data.DataColumn
        
        Private columnSesion3 As Global.System.Data.DataColumn
        
        Private columnSesion4 As Global.System.Data.DataColumn
        
        Private columnSesion5 As Global.System.Data.DataColumn
        
        Private columnSesion6 As Global.System.Data.DataColumn
        
        Private columnSesion7 As Global.System.Data.DataColumn
        
        Private columnSesion8 As Global.System.Data.DataColumn
        
        Private columnSesion9 As Global.System.Data.DataColumn
        
        Private columnSesion10 As Global.System.Data.DataColumn
        
        Private columnMantMan As Global.System.Data.DataColumn
        
        Private columnMantNoc As Global.System.Data.DataColumn
        
        Private columncellipex As Global.System.Data.DataColumn
        
        Private columnrelajante As Global.System.Data.DataColumn
        
        Private columnpurificante As Global.System.Data.DataColumn
        
        Private columnreducente As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event ListadoTratamCorporalRowChanged As ListadoTratamCorporalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event ListadoTratamCorporalRowDeleting As ListadoTratamCorporalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event ListadoTratamCorporalRowDeleted As ListadoTratamCorporalRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddListadoTratamCorporalRow(ByVal row As ListadoTratamCorporalRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddListadoTratamCorporalRow( _
                    ByVal Cliente As String,  _
                    ByVal NumSesiones As Integer,  _
                    ByVal Frecuencia As Integer,  _
                    ByVal FecInicio As Date,  _
                    ByVal FecFin As Date,  _
                    ByVal Sesion1 As String,  _
                    ByVal Sesion2 As String,  _
                    ByVal Sesion3 As String,  _
                    ByVal Sesion4 As String,  _
                    ByVal Sesion5 As String,  _
                    ByVal Sesion6 As String,  _
                    ByVal Sesion7 As String,  _
                    ByVal Sesion8 As String,  _
                    ByVal Sesion9 As String,  _
                    ByVal Sesion10 As String,  _
                    ByVal MantMan As String,  _
                    ByVal MantNoc As String,  _
                    ByVal cellipex As Boolean,  _
                    ByVal relajante As Boolean,  _
                    ByVal purificante As Boolean,  _
                    ByVal reducente As Boolean) As ListadoTratamCorporalRow
            Dim rowListadoTratamCorporalRow As ListadoTratamCorporalRow = CType(Me.NewRow,ListadoTratamCorporalRow)
            Dim columnValuesArray() As Object = New Object() {Cliente, NumSesiones, Frecuencia, FecInicio, FecFin, Sesion1, Sesion2, Sesion3, Sesion4, Sesion5, Sesion6, Sesion7, Sesion8, Sesion9, Sesion10, MantMan, MantNoc, cellipex, relajante, purificante, reducente}
            rowListadoTratamCorporalRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowListadoTratamCorporalRow)
            Return rowListadoTratamCorporalRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ListadoTratamCorporalDataTable = CType(MyBase.Clone,ListadoTratamCorporalDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ListadoTratamCorporalDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCliente = MyBase.Columns("Cliente")
            Me.columnNumSesiones = MyBase.Columns("NumSesiones")
            Me.columnFrecuencia = MyBase.Columns("Frecuencia")
            Me.columnFecInicio = MyBase.Columns("FecInicio")
            Me.columnFecFin = MyBase.Columns("FecFin")
            Me.columnSesion1 = MyBase.Columns("Sesion1")
            Me.columnSesion2 = MyBase.Columns("Sesion2")
            Me.columnSesion3 = MyBase.Columns("Sesion3")
            Me.columnSesion4 = MyBase.Columns("Sesion4")
            Me.columnSesion5 = MyBase.Columns("Sesion5")
            Me.columnSesion6 = MyBase.Columns("Sesion6")
            Me.columnSesion7 = MyBase.Columns("Sesion7")
            Me.columnSesion8 = MyBase.Columns("Sesion8")
            Me.columnSesion9 = MyBase.Columns("Sesion9")
            Me.columnSesion10 = MyBase.Columns("Sesion10")
            Me.columnMantMan = MyBase.Columns("MantMan")
            Me.columnMantNoc = MyBase.Columns("MantNoc")
            Me.columncellipex = MyBase.Columns("cellipex")
            Me.columnrelajante = MyBase.Columns("relajante")
            Me.columnpurificante = MyBase.Columns("purificante")
            Me.columnreducente = MyBase.Columns("reducente")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCliente = New Global.System.Data.DataColumn("Cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCliente)
            Me.columnNumSesiones = New Global.System.Data.DataColumn("NumSesiones", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumSesiones)
            Me.columnFrecuencia = New Global.System.Data.DataColumn("Frecuencia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFrecuencia)
            Me.columnFecInicio = New Global.System.Data.DataColumn("FecInicio", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecInicio)
            Me.columnFecFin = New Global.System.Data.DataColumn("FecFin", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecFin)
            Me.columnSesion1 = New Global.System.Data.DataColumn("Sesion1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesion1)
            Me.columnSesion2 = New Global.System.Data.DataColumn("Sesion2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesion2)
            Me.columnSesion3 = New Global.System.Data.DataColumn("Sesion3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesion3)
            Me.columnSesion4 = New Global.System.Data.DataColumn("Sesion4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesion4)
            Me.columnSesion5 = New Global.System.Data.DataColumn("Sesion5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesion5)
            Me.columnSesion6 = New Global.System.Data.DataColumn("Sesion6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesion6)
            Me.columnSesion7 = New Global.System.Data.DataColumn("Sesion7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesion7)
            Me.columnSesion8 = New Global.System.Data.DataColumn("Sesion8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesion8)
            Me.columnSesion9 = New Global.System.Data.DataColumn("Sesion9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesion9)
            Me.columnSesion10 = New Global.System.Data.DataColumn("Sesion10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSesion10)
            Me.columnMantMan = New Global.System.Data.DataColumn("MantMan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMantMan)
            Me.columnMantNoc = New Global.System.Data.DataColumn("MantNoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMantNoc)
            Me.columncellipex = New Global.System.Data.DataColumn("cellipex", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncellipex)
            Me.columnrelajante = New Global.System.Data.DataColumn("relajante", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrelajante)
            Me.columnpurificante = New Global.System.Data.DataColumn("purificante", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpurificante)
            Me.columnreducente = New Global.System.Data.DataColumn("reducente", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreducente)
            Me.columnCliente.MaxLength = 100
            Me.columnSesion1.MaxLength = 50
            Me.columnSesion2.MaxLength = 50
            Me.columnSesion3.MaxLength = 50
            Me.columnSesion4.MaxLength = 50
            Me.columnSesion5.MaxLength = 50
            Me.columnSesion6.MaxLength = 50
            Me.columnSesion7.MaxLength = 50
            Me.columnSesion8.MaxLength = 50
            Me.columnSesion9.MaxLength = 50
            Me.columnSesion10.MaxLength = 50
            Me.columnMantMan.MaxLength = 50
            Me.columnMantNoc.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewListadoTratamCorporalRow() As ListadoTratamCorporalRow
            Return CType(Me.NewRow,ListadoTratamCorporalRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ListadoTratamCorporalRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ListadoTratamCorporalRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ListadoTratamCorporalRowChanged(Me, New ListadoTratamCorporalRowChangeEvent(CType(e.Row,ListadoTratamCorporalRow), e.Action))
        End Sub
        
    End Class
    
End Class
