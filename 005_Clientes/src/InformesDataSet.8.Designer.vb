Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ListadoDiagnosticoDataTable
        Inherits Global.System.Data.TypedTableBase(Of ListadoDiagnosticoRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub BindColumns()
            Me.columnCliente = MyBase.Columns("Cliente")
            Me.columnCentro = MyBase.Columns("Centro")
            Me.columnCodigo = MyBase.Columns("Codigo")
            Me.columnFecha = MyBase.Columns("Fecha")
            Me.columnNombre = MyBase.Columns("Nombre")
            Me.columnDireccion = MyBase.Columns("Direccion")
            Me.columnCiudad = MyBase.Columns("Ciudad")
            Me.columnTelPersonal = MyBase.Columns("TelPersonal")
            Me.columnTelProfesional = MyBase.Columns("TelProfesional")
            Me.columnFechaNacimiento = MyBase.Columns("FechaNacimiento")
            Me.columnTrabajo = MyBase.Columns("Trabajo")
            Me.columnDesayuno = MyBase.Columns("Desayuno")
            Me.columnComida = MyBase.Columns("Comida")
            Me.columnCena = MyBase.Columns("Cena")
            Me.columnMediaManiana = MyBase.Columns("MediaManiana")
            Me.columnMerienda = MyBase.Columns("Merienda")
            Me.columnAguaCantidad = MyBase.Columns("AguaCantidad")
            Me.columnAguaLitros = MyBase.Columns("AguaLitros")
            Me.columnCafe = MyBase.Columns("Cafe")
            Me.columnComentario1 = MyBase.Columns("Comentario1")
            Me.columnTabaco = MyBase.Columns("Tabaco")
            Me.columnAlcohol = MyBase.Columns("Alcohol")
            Me.columnComentario2 = MyBase.Columns("Comentario2")
            Me.columnHabitoIntestinal = MyBase.Columns("HabitoIntestinal")
            Me.columnHabMitadManiana = MyBase.Columns("HabMitadManiana")
            Me.columnDigestiones = MyBase.Columns("Digestiones")
            Me.columnte = MyBase.Columns("te")
            Me.columnControlado = MyBase.Columns("Controlado")
            Me.columnComplemento = MyBase.Columns("Complemento")
            Me.columnMotivo = MyBase.Columns("Motivo")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub CreateColumns()
            Me.columnCliente = New Global.System.Data.DataColumn("Cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCliente)
            Me.columnCentro = New Global.System.Data.DataColumn("Centro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCentro)
            Me.columnCodigo = New Global.System.Data.DataColumn("Codigo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigo)
            Me.columnFecha = New Global.System.Data.DataColumn("Fecha", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha)
            Me.columnNombre = New Global.System.Data.DataColumn("Nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombre)
            Me.columnDireccion = New Global.System.Data.DataColumn("Direccion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDireccion)
            Me.columnCiudad = New Global.System.Data.DataColumn("Ciudad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCiudad)
            Me.columnTelPersonal = New Global.System.Data.DataColumn("TelPersonal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelPersonal)
            Me.columnTelProfesional = New Global.System.Data.DataColumn("TelProfesional", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelProfesional)
            Me.columnFechaNacimiento = New Global.System.Data.DataColumn("FechaNacimiento", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFechaNacimiento)
            Me.columnTrabajo = New Global.System.Data.DataColumn("Trabajo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrabajo)
            Me.columnDesayuno = New Global.System.Data.DataColumn("Desayuno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesayuno)
            Me.columnComida = New Global.System.Data.DataColumn("Comida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComida)
            Me.columnCena = New Global.System.Data.DataColumn("Cena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCena)
            Me.columnMediaManiana = New Global.System.Data.DataColumn("MediaManiana", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMediaManiana)
            Me.columnMerienda = New Global.System.Data.DataColumn("Merienda", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMerienda)
            Me.columnAguaCantidad = New Global.System.Data.DataColumn("AguaCantidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAguaCantidad)
            Me.columnAguaLitros = New Global.System.Data.DataColumn("AguaLitros", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAguaLitros)
            Me.columnCafe = New Global.System.Data.DataColumn("Cafe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCafe)
            Me.columnComentario1 = New Global.System.Data.DataColumn("Comentario1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComentario1)
            Me.columnTabaco = New Global.System.Data.DataColumn("Tabaco", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTabaco)
            Me.columnAlcohol = New Global.System.Data.DataColumn("Alcohol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAlcohol)
            Me.columnComentario2 = New Global.System.Data.DataColumn("Comentario2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComentario2)
            Me.columnHabitoIntestinal = New Global.System.Data.DataColumn("HabitoIntestinal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHabitoIntestinal)
            Me.columnHabMitadManiana = New Global.System.Data.DataColumn("HabMitadManiana", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHabMitadManiana)
            Me.columnDigestiones = New Global.System.Data.DataColumn("Digestiones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDigestiones)
            Me.columnte = New Global.System.Data.DataColumn("te", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnte)
            Me.columnControlado = New Global.System.Data.DataColumn("Controlado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnControlado)
            Me.columnComplemento = New Global.System.Data.DataColumn("Complemento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComplemento)
            Me.columnMotivo = New Global.System.Data.DataColumn("Motivo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMotivo)
            Me.columnCliente.MaxLength = 5
            Me.columnCentro.MaxLength = 3
            Me.columnCodigo.MaxLength = 3
            Me.columnNombre.MaxLength = 25
            Me.columnDireccion.MaxLength = 72
            Me.columnCiudad.MaxLength = 30
            Me.columnTelPersonal.MaxLength = 13
            Me.columnTelProfesional.MaxLength = 13
            Me.columnTrabajo.MaxLength = 50
            Me.columnDesayuno.MaxLength = 100
            Me.columnComida.MaxLength = 100
            Me.columnCena.MaxLength = 100
            Me.columnMediaManiana.MaxLength = 100
            Me.columnMerienda.MaxLength = 100
            Me.columnAguaCantidad.MaxLength = 6
            Me.columnCafe.MaxLength = 50
            Me.columnComentario1.MaxLength = 25
            Me.columnTabaco.MaxLength = 20
            Me.columnAlcohol.MaxLength = 2
            Me.columnComentario2.MaxLength = 25
            Me.columnHabitoIntestinal.MaxLength = 50
            Me.columnHabMitadManiana.MaxLength = 50
            Me.columnDigestiones.MaxLength = 75
            Me.columnte.MaxLength = 20
            Me.columnControlado.MaxLength = 2
            Me.columnComplemento.MaxLength = 50
            Me.columnMotivo.MaxLength = 70
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewListadoDiagnosticoRow() As ListadoDiagnosticoRow
            Return CType(Me.NewRow,ListadoDiagnosticoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ListadoDiagnosticoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ListadoDiagnosticoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ListadoDiagnosticoRowChanged(Me, New ListadoDiagnosticoRowChangeEvent(CType(e.Row,ListadoDiagnosticoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ListadoDiagnosticoRowChanging(Me, New ListadoDiagnosticoRowChangeEvent(CType(e.Row,ListadoDiagnosticoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ListadoDiagnosticoRowDeleted(Me, New ListadoDiagnosticoRowChangeEvent(CType(e.Row,ListadoDiagnosticoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ListadoDiagnosticoRowDeleting(Me, New ListadoDiagnosticoRowChangeEvent(CType(e.Row,ListadoDiagnosticoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveListadoDiagnosticoRow(ByVal row As ListadoDiagnosticoRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
