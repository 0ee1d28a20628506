Option Strict Off
Option Explicit On

Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class InformesDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnTexto1 = New Global.System.Data.DataColumn("Texto1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto1)
            Me.columnTexto2 = New Global.System.Data.DataColumn("Texto2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto2)
            Me.columnTexto3 = New Global.System.Data.DataColumn("Texto3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto3)
            Me.columnTexto4 = New Global.System.Data.DataColumn("Texto4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto4)
            Me.columnTexto5 = New Global.System.Data.DataColumn("Texto5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto5)
            Me.columnTexto6 = New Global.System.Data.DataColumn("Texto6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto6)
            Me.columnTexto7 = New Global.System.Data.DataColumn("Texto7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto7)
            Me.columnTexto8 = New Global.System.Data.DataColumn("Texto8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto8)
            Me.columnTexto9 = New Global.System.Data.DataColumn("Texto9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto9)
            Me.columnTexto10 = New Global.System.Data.DataColumn("Texto10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto10)
            Me.columnTexto11 = New Global.System.Data.DataColumn("Texto11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto11)
            Me.columnTexto12 = New Global.System.Data.DataColumn("Texto12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto12)
            Me.columnTexto13 = New Global.System.Data.DataColumn("Texto13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto13)
            Me.columnTexto14 = New Global.System.Data.DataColumn("Texto14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto14)
            Me.columnTexto15 = New Global.System.Data.DataColumn("Texto15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto15)
            Me.columnTexto16 = New Global.System.Data.DataColumn("Texto16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto16)
            Me.columnTexto17 = New Global.System.Data.DataColumn("Texto17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto17)
            Me.columnTexto18 = New Global.System.Data.DataColumn("Texto18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto18)
            Me.columnTexto19 = New Global.System.Data.DataColumn("Texto19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto19)
            Me.columnTexto20 = New Global.System.Data.DataColumn("Texto20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto20)
            Me.columnNumerico1 = New Global.System.Data.DataColumn("Numerico1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico1)
            Me.columnNumerico2 = New Global.System.Data.DataColumn("Numerico2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico2)
            Me.columnNumerico3 = New Global.System.Data.DataColumn("Numerico3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico3)
            Me.columnNumerico4 = New Global.System.Data.DataColumn("Numerico4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico4)
            Me.columnNumerico5 = New Global.System.Data.DataColumn("Numerico5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico5)
            Me.columnNumerico6 = New Global.System.Data.DataColumn("Numerico6", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico6)
            Me.columnNumerico7 = New Global.System.Data.DataColumn("Numerico7", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico7)
            Me.columnNumerico8 = New Global.System.Data.DataColumn("Numerico8", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico8)
            Me.columnNumerico9 = New Global.System.Data.DataColumn("Numerico9", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico9)
            Me.columnNumerico10 = New Global.System.Data.DataColumn("Numerico10", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico10)
            Me.columnNumerico11 = New Global.System.Data.DataColumn("Numerico11", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico11)
            Me.columnNumerico12 = New Global.System.Data.DataColumn("Numerico12", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico12)
            Me.columnNumerico13 = New Global.System.Data.DataColumn("Numerico13", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico13)
            Me.columnNumerico14 = New Global.System.Data.DataColumn("Numerico14", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico14)
            Me.columnNumerico15 = New Global.System.Data.DataColumn("Numerico15", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico15)
            Me.columnNumerico16 = New Global.System.Data.DataColumn("Numerico16", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico16)
            Me.columnNumerico17 = New Global.System.Data.DataColumn("Numerico17", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico17)
            Me.columnNumerico18 = New Global.System.Data.DataColumn("Numerico18", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico18)
            Me.columnNumerico19 = New Global.System.Data.DataColumn("Numerico19", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico19)
            Me.columnNumerico20 = New Global.System.Data.DataColumn("Numerico20", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico20)
            Me.columnMemo1 = New Global.System.Data.DataColumn("Memo1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMemo1)
            Me.columnFecha1 = New Global.System.Data.DataColumn("Fecha1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha1)
            Me.columnFecha2 = New Global.System.Data.DataColumn("Fecha2", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha2)
            Me.columnFecha3 = New Global.System.Data.DataColumn("Fecha3", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha3)
            Me.columnFecha4 = New Global.System.Data.DataColumn("Fecha4", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha4)
            Me.columnFecha5 = New Global.System.Data.DataColumn("Fecha5", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha5)
            Me.columnNumerico21 = New Global.System.Data.DataColumn("Numerico21", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico21)
            Me.columnNumerico22 = New Global.System.Data.DataColumn("Numerico22", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumerico22)
            Me.columnTexto21 = New Global.System.Data.DataColumn("Texto21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto21)
            Me.columnTexto22 = New Global.System.Data.DataColumn("Texto22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto22)
            Me.columnTexto23 = New Global.System.Data.DataColumn("Texto23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto23)
            Me.columnTexto24 = New Global.System.Data.DataColumn("Texto24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto24)
            Me.columnTexto25 = New Global.System.Data.DataColumn("Texto25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto25)
            Me.columnTexto26 = New Global.System.Data.DataColumn("Texto26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto26)
            Me.columnTexto27 = New Global.System.Data.DataColumn("Texto27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto27)
            Me.columnTexto28 = New Global.System.Data.DataColumn("Texto28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto28)
            Me.columnTexto29 = New Global.System.Data.DataColumn("Texto29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto29)
            Me.columnTexto30 = New Global.System.Data.DataColumn("Texto30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto30)
            Me.columnTexto31 = New Global.System.Data.DataColumn("Texto31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto31)
            Me.columnTexto32 = New Global.System.Data.DataColumn("Texto32", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto32)
            Me.columnTexto33 = New Global.System.Data.DataColumn("Texto33", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto33)
            Me.columnTexto34 = New Global.System.Data.DataColumn("Texto34", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto34)
            Me.columnTexto35 = New Global.System.Data.DataColumn("Texto35", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexto35)
            Me.columnMemo2 = New Global.System.Data.DataColumn("Memo2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMemo2)
            Me.columnMemo3 = New Global.System.Data.DataColumn("Memo3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMemo3)
            Me.columnMemo4 = New Global.System.Data.DataColumn("Memo4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMemo4)
            Me.columnMemo5 = New Global.System.Data.DataColumn("Memo5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMemo5)
            Me.columnEntero1 = New Global.System.Data.DataColumn("Entero1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEntero1)
            Me.columnEntero2 = New Global.System.Data.DataColumn("Entero2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEntero2)
            Me.columnEntero3 = New Global.System.Data.DataColumn("Entero3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEntero3)
            Me.columnDoble1 = New Global.System.Data.DataColumn("Doble1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoble1)
            Me.columnDoble2 = New Global.System.Data.DataColumn("Doble2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoble2)
            Me.columnTexto1.MaxLength = 255
            Me.columnTexto2.MaxLength = 255
            Me.columnTexto3.MaxLength = 255
            Me.columnTexto4.MaxLength = 255
            Me.columnTexto5.MaxLength = 255
            Me.columnTexto6.MaxLength = 255
            Me.columnTexto7.MaxLength = 255
            Me.columnTexto8.MaxLength = 255
            Me.columnTexto9.MaxLength = 255
            Me.columnTexto10.MaxLength = 255
            Me.columnTexto11.MaxLength = 255
            Me.columnTexto12.MaxLength = 255
            Me.columnTexto13.MaxLength = 255
            Me.columnTexto14.MaxLength = 255
            Me.columnTexto15.MaxLength = 255
            Me.columnTexto16.MaxLength = 255
            Me.columnTexto17.MaxLength = 255
            Me.columnTexto18.MaxLength = 255
            Me.columnTexto19.MaxLength = 255
            Me.columnTexto20.MaxLength = 255
            Me.columnMemo1.MaxLength = 250
            Me.columnTexto21.MaxLength = 255
            Me.columnTexto22.MaxLength = 255
            Me.columnTexto23.MaxLength = 255
            Me.columnTexto24.MaxLength = 255
            Me.columnTexto25.MaxLength = 255
            Me.columnTexto26.MaxLength = 255
            Me.columnTexto27.MaxLength = 255
            Me.columnTexto28.MaxLength = 255
            Me.columnTexto29.MaxLength = 255
            Me.columnTexto30.MaxLength = 255
            Me.columnTexto31.MaxLength = 255
            Me.columnTexto32.MaxLength = 255
            Me.columnTexto33.MaxLength = 255
            Me.columnTexto34.MaxLength = 255
            Me.columnTexto35.MaxLength = 255
            Me.columnMemo2.MaxLength = 536870910
            Me.columnMemo3.MaxLength = 536870910
            Me.columnMemo4.MaxLength = 536870910
            Me.columnMemo5.MaxLength = 536870910
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewInformesRow() As InformesRow
            Return CType(Me.NewRow,InformesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InformesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InformesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent InformesRowChanged(Me, New InformesRowChangeEvent(CType(e.Row,InformesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent InformesRowChanging(Me, New InformesRowChangeEvent(CType(e.Row,InformesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent InformesRowDeleted(Me, New InformesRowChangeEvent(CType(e.Row,InformesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent InformesRowDeleting(Me, New InformesRowChangeEvent(CType(e.Row,InformesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveInformesRow(ByVal row As InformesRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As InformesDataSet = New InformesDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "InformesDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ListadosTemporalDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnList1 As Global.System.Data.DataColumn
        
        Private columnList2 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ListadosTemporal"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property List1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnList1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property List2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnList2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ListadosTemporalRow
            Get
                Return CType(Me.Rows(index),ListadosTemporalRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ListadosTemporalRowChanging As ListadosTemporalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ListadosTemporalRowChanged As ListadosTemporalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ListadosTemporalRowDeleting As ListadosTemporalRowChangeEventHandler
        
    End Class
    
End Class
