Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class InformesRow
        Inherits Global.System.Data.DataRow
        
        Private tableInformes As InformesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetEntero3Null()
            Me(Me.tableInformes.Entero3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDoble1Null() As Boolean
            Return Me.IsNull(Me.tableInformes.Doble1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDoble1Null()
            Me(Me.tableInformes.Doble1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDoble2Null() As Boolean
            Return Me.IsNull(Me.tableInformes.Doble2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDoble2Null()
            Me(Me.tableInformes.Doble2Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class ListadosTemporalRow
        Inherits Global.System.Data.DataRow
        
        Private tableListadosTemporal As ListadosTemporalDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableListadosTemporal = CType(Me.Table,ListadosTemporalDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property List1() As String
            Get
                Try 
                    Return CType(Me(Me.tableListadosTemporal.List1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'List1' de la tabla 'ListadosTemporal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListadosTemporal.List1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property List2() As String
            Get
                Try 
                    Return CType(Me(Me.tableListadosTemporal.List2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'List2' de la tabla 'ListadosTemporal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListadosTemporal.List2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsList1Null() As Boolean
            Return Me.IsNull(Me.tableListadosTemporal.List1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetList1Null()
            Me(Me.tableListadosTemporal.List1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsList2Null() As Boolean
            Return Me.IsNull(Me.tableListadosTemporal.List2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetList2Null()
            Me(Me.tableListadosTemporal.List2Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SubInformesRow
        Inherits Global.System.Data.DataRow
        
        Private tableSubInformes As SubInformesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSubInformes = CType(Me.Table,SubInformesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto1' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto2' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto3' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto4' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto5' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto6' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto7' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto8' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto9' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto10' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto11' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto12' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto13() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto13' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto14() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto14' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto15() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto15' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto16() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto16' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto17() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto17' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto18() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto18' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto19() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto19' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Texto20() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Texto20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Texto20' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Texto20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico1' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico2' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico3' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico4' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico5' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico6() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico6Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico6' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico7() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico7Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico7' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico8() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico8Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico8' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico9() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico9Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico9' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico10() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico10Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico10' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico11() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico11Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico11' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Numerico12() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSubInformes.Numerico12Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Numerico12' de la tabla 'SubInformes' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubInformes.Numerico12Column) = value
            End Set
        End Property
        
    End Class
    
End Class
