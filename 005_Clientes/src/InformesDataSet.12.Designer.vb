Option Strict Off
Option Explicit On

Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class InformesRow
        Inherits Global.System.Data.DataRow
        
        Private _informesTable As InformesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico10() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico10Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(78477), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico11() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico11Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(78617), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico12() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico12Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(78757), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico13() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico13Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(78897), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico14() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico14Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(79037), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico15() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico15Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(79177), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico16() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico16Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(79317), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico17() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico17Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(79457), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico18() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico18Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(79597), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico19() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico19Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(79737), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico20() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico20Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(79877), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Memo1() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Memo1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(80017), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Memo1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Fecha1() As Date
            Get
                Try 
                    Return CType(Me(Me._informesTable.Fecha1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(80147), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Fecha1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Fecha2() As Date
            Get
                Try 
                    Return CType(Me(Me._informesTable.Fecha2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(80279), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Fecha2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Fecha3() As Date
            Get
                Try 
                    Return CType(Me(Me._informesTable.Fecha3Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(80411), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Fecha3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Fecha4() As Date
            Get
                Try 
                    Return CType(Me(Me._informesTable.Fecha4Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(80543), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Fecha4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Fecha5() As Date
            Get
                Try 
                    Return CType(Me(Me._informesTable.Fecha5Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(80675), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Fecha5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico21() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico21Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(80807), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Numerico22() As Double
            Get
                Try 
                    Return CType(Me(Me._informesTable.Numerico22Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(80947), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Numerico22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto21() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(81087), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto22() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(81221), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto23() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(81355), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto24() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(81489), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto25() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(81623), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto26() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(81757), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto27() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(81891), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto28() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(82025), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto29() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(82159), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto30() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(82293), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto31() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(82427), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto32() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto32Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(82561), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto33() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto33Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(82695), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto33Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto34() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto34Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(82829), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto34Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Texto35() As String
            Get
                Try 
                    Return CType(Me(Me._informesTable.Texto35Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(82963), e)
                End Try
            End Get
            Set
                Me(Me._informesTable.Texto35Column) = value
            End Set
        End Property
        
    End Class
    
End Class
