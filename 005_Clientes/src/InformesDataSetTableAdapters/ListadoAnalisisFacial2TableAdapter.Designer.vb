Option Strict Off
Option Explicit On

Namespace InformesDataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class ListadoAnalisisFacial2TableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.OleDb.OleDbDataAdapter
        
        Private _connection As Global.System.Data.OleDb.OleDbConnection
        
        Private _transaction As Global.System.Data.OleDb.OleDbTransaction
        
        Private _commandCollection() As Global.System.Data.OleDb.OleDbCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.OleDb.OleDbDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend ReadOnly Property Connection() As Global.System.Data.OleDb.OleDbConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend ReadOnly Property Transaction() As Global.System.Data.OleDb.OleDbTransaction
            Get
                Return Me._transaction
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.OleDb.OleDbCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.OleDb.OleDbDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "ListadoAnalisisFacial2"
            tableMapping.ColumnMappings.Add("Cliente", "Cliente")
            tableMapping.ColumnMappings.Add("Nombre", "Nombre")
            tableMapping.ColumnMappings.Add("Apellido1", "Apellido1")
            tableMapping.ColumnMappings.Add("Apellido2", "Apellido2")
            tableMapping.ColumnMappings.Add("GPiel", "GPiel")
            tableMapping.ColumnMappings.Add("Descamacion", "Descamacion")
            tableMapping.ColumnMappings.Add("AMEnroj", "AMEnroj")
            tableMapping.ColumnMappings.Add("AMCdi", "AMCdi")
            tableMapping.ColumnMappings.Add("AMCap", "AMCap")
            tableMapping.ColumnMappings.Add("ManchaP", "ManchaP")
            tableMapping.ColumnMappings.Add("FRostro", "FRostro")
            tableMapping.ColumnMappings.Add("FOvalo", "FOvalo")
            tableMapping.ColumnMappings.Add("FCuello", "FCuello")
            tableMapping.ColumnMappings.Add("AGPu", "AGPu")
            tableMapping.ColumnMappings.Add("AGPa", "AGPa")
            tableMapping.ColumnMappings.Add("AGCi", "AGCi")
            tableMapping.ColumnMappings.Add("AGMa", "AGMa")
            tableMapping.ColumnMappings.Add("AGVe", "AGVe")
            tableMapping.ColumnMappings.Add("RPEnrB", "RPEnrB")
            tableMapping.ColumnMappings.Add("RPEnrP", "RPEnrP")
            tableMapping.ColumnMappings.Add("RPBr", "RPBr")
            tableMapping.ColumnMappings.Add("EVFuma", "EVFuma")
            tableMapping.ColumnMappings.Add("EVSol", "EVSol")
            tableMapping.ColumnMappings.Add("EVDep", "EVDep")
            tableMapping.ColumnMappings.Add("EVCrema", "EVCrema")
            tableMapping.ColumnMappings.Add("EVBebe", "EVBebe")
            tableMapping.ColumnMappings.Add("EVCosm", "EVCosm")
            tableMapping.ColumnMappings.Add("EVQuir", "EVQuir")
            tableMapping.ColumnMappings.Add("EVMed", "EVMed")
            tableMapping.ColumnMappings.Add("TPiel", "TPiel")
            tableMapping.ColumnMappings.Add("DPoros", "DPoros")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.InsertCommand = New Global.System.Data.OleDb.OleDbCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [ListadoAnalisisFacial2] ([Cliente], [GPiel], [Descamacion], [AMEnroj"& _ 
                "], [AMCdi], [AMCap], [ManchaP], [FRostro], [FOvalo], [FCuello], [AGPu], [AGPa], "& _ 
                "[AGCi], [AGMa], [AGVe], [RPEnrB], [RPEnrP], [RPBr], [EVFuma], [EVSol], [EVDep], "& _ 
                "[EVCrema], [EVBebe], [EVCosm], [EVQuir], [EVMed], [TPiel], [DPoros]) VALUES (?, "& _ 
                "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Dim param As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Cliente", Global.System.Data.OleDb.OleDbType.Double, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Cliente", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("GPiel", Global.System.Data.OleDb.OleDbType.Double, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "GPiel", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param1 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Descamacion", Global.System.Data.OleDb.OleDbType.Double, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Descamacion", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param2 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("AMEnroj", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AMEnroj", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param3 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("AMCdi", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AMCdi", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param4 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("AMCap", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AMCap", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param5 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("ManchaP", Global.System.Data.OleDb.OleDbType.Double, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ManchaP", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param6 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("FRostro", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "FRostro", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param7 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("FOvalo", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "FOvalo", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param8 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("FCuello", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "FCuello", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param9 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("AGPu", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AGPu", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param10 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("AGPa", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AGPa", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param11 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("AGCi", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AGCi", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param12 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("AGMa", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AGMa", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param13 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("AGVe", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AGVe", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param14 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("RPEnrB", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "RPEnrB", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param15 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("RPEnrP", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "RPEnrP", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param16 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("RPBr", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "RPBr", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param17 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EVFuma", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EVFuma", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param18 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EVSol", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EVSol", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param19 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EVDep", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EVDep", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param20 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EVCrema", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EVCrema", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param21 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EVBebe", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EVBebe", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param22 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EVCosm", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EVCosm", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param23 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EVQuir", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EVQuir", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param24 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EVMed", Global.System.Data.OleDb.OleDbType.Char, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EVMed", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param25 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("TPiel", Global.System.Data.OleDb.OleDbType.Double, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "TPiel", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim param26 As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("DPoros", Global.System.Data.OleDb.OleDbType.Double, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DPoros", Global.System.Data.DataRowVersion.Current, false, Nothing))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.OleDb.OleDbConnection()
            Me._connection.ConnectionString = My.MySettings.Default.InformesConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT DISTINCT ListadoAnalisisFacial.Cliente, Clientes.Nombre, Clientes.Apellido"& _ 
                "1, Clientes.Apellido2, ListadoAnalisisFacial.GPiel, ListadoAnalisisFacial.Descam"& _ 
                "acion, ListadoAnalisisFacial.AMEnroj, ListadoAnalisisFacial.AMCdi, ListadoAnalis"& _ 
                "isFacial.AMCap, ListadoAnalisisFacial.ManchaP, ListadoAnalisisFacial.FRostro, Li"& _ 
                "stadoAnalisisFacial.FOvalo, ListadoAnalisisFacial.FCuello, ListadoAnalisisFacial"& _ 
                ".AGPu, ListadoAnalisisFacial.AGPa, ListadoAnalisisFacial.AGCi, ListadoAnalisisFa"& _ 
                "cial.AGMa, ListadoAnalisisFacial.AGVe, ListadoAnalisisFacial.RPEnrB, ListadoAnal"& _ 
                "isisFacial.RPEnrP, ListadoAnalisisFacial.RPBr, ListadoAnalisisFacial.EVFuma, Lis"& _ 
                "tadoAnalisisFacial.EVSol, ListadoAnalisisFacial.EVDep, ListadoAnalisisFacial.EVC"& _ 
                "rema, ListadoAnalisisFacial.EVBebe, ListadoAnalisisFacial.EVCosm, ListadoAnalisi"& _ 
                "sFacial.EVQuir, ListadoAnalisisFacial.EVMed, ListadoAnalisisFacial.TPiel, Listad"& _ 
                "oAnalisisFacial.DPoros FROM (ListadoAnalisisFacial INNER JOIN Clientes ON Listado"& _ 
                "AnalisisFacial.Cliente = Clientes.Cliente) ORDER BY ListadoAnalisisFacial.Client"& _ 
                "e"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As InformesDataSet.ListadoAnalisisFacial2DataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As InformesDataSet.ListadoAnalisisFacial2DataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As InformesDataSet.ListadoAnalisisFacial2DataTable = New InformesDataSet.ListadoAnalisisFacial2DataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As InformesDataSet.ListadoAnalisisFacial2DataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As InformesDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "ListadoAnalisisFacial2")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal Cliente As String, ByVal GPiel As Global.System.Nullable(Of Integer), ByVal Descamacion As Global.System.Nullable(Of Integer), ByVal AMEnroj As String, ByVal AMCdi As String, ByVal AMCap As String, ByVal ManchaP As Global.System.Nullable(Of Integer), ByVal FRostro As String, ByVal FOvalo As String, ByVal FCuello As String, ByVal AGPu As String, ByVal AGPa As String, ByVal AGCi As String, ByVal AGMa As String, ByVal AGVe As String, ByVal RPEnrB As String, ByVal RPEnrP As String, ByVal RPBr As String, ByVal EVFuma As String, ByVal EVSol As String, ByVal EVDep As String, ByVal EVCrema As String, ByVal EVBebe As String, ByVal EVCosm As String, ByVal EVQuir As String, ByVal EVMed As String, ByVal TPiel As Global.System.Nullable(Of Integer), ByVal DPoros As Global.System.Nullable(Of Integer)) As Integer
            If (Cliente Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(Cliente,String)
            End If
            If (GPiel.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(GPiel.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (Descamacion.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(Descamacion.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (AMEnroj Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(AMEnroj,String)
            End If
            If (AMCdi Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(AMCdi,String)
            End If
            If (AMCap Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(AMCap,String)
            End If
            If (ManchaP.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(ManchaP.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            End If
            If (FRostro Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(FRostro,String)
            End If
            If (FOvalo Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(FOvalo,String)
            End If
            If (FCuello Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(FCuello,String)
            End If
            If (AGPu Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(AGPu,String)
            End If
            If (AGPa Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(AGPa,String)
            End If
            If (AGCi Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(AGCi,String)
            End If
            If (AGMa Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(13).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(AGMa,String)
            End If
            If (AGVe Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(14).Value = CType(AGVe,String)
            End If
            If (RPEnrB Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(15).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(15).Value = CType(RPEnrB,String)
            End If
            If (RPEnrP Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(16).Value = CType(RPEnrP,String)
            End If
            If (RPBr Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(17).Value = CType(RPBr,String)
            End If
            If (EVFuma Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(18).Value = CType(EVFuma,String)
            End If
            If (EVSol Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(19).Value = CType(EVSol,String)
            End If
            If (EVDep Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(20).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(20).Value = CType(EVDep,String)
            End If
            If (EVCrema Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(21).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(21).Value = CType(EVCrema,String)
            End If
            If (EVBebe Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(22).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(22).Value = CType(EVBebe,String)
            End If
            If (EVCosm Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(23).Value = CType(EVCosm,String)
            End If
            If (EVQuir Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(24).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(24).Value = CType(EVQuir,String)
            End If
            If (EVMed Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(25).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(25).Value = CType(EVMed,String)
            End If
            If (TPiel.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(26).Value = CType(TPiel.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(26).Value = Global.System.DBNull.Value
            End If
            If (DPoros.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(27).Value = CType(DPoros.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(27).Value = Global.System.DBNull.Value
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
    End Class
    
End Namespace
