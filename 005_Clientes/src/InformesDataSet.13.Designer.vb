Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ListadoAnalisisCorporalRow
        Inherits Global.System.Data.DataRow
        
        Private _listadoAnalisisCorporalTable As ListadoAnalisisCorporalDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Cliente() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.ClienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(84283), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.ClienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CTcompacta() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CTcompactaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(84447), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CTcompactaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CTrelajada() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CTrelajadaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(84617), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CTrelajadaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CTdesigual() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CTdesigualColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(84787), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CTdesigualColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CTedema() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CTedemaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(84957), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CTedemaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Adiposidad() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.AdiposidadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(85121), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.AdiposidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CEedematosa() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CEedematosaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(85291), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CEedematosaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CEfibrosa() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CEfibrosaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(85463), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CEfibrosaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CEesderotica() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CEesderoticaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(85631), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CEesderoticaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CelulitisLoc() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CelulitisLocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(85805), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CelulitisLocColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RTligera() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.RTligeraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(85979), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.RTligeraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RTmedia() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.RTmediaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(86145), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.RTmediaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RTfuerte() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.RTfuerteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(86309), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.RTfuerteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RTmuscular() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.RTmuscularColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(86475), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.RTmuscularColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RelajacionLoc() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.RelajacionLocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(86645), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.RelajacionLocColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ETblancas() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.ETblancasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(86821), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.ETblancasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ETrosadas() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.ETrosadasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(86989), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.ETrosadasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property EstriasLoc() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.EstriasLocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(87157), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.EstriasLocColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Peso() As Short
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.PesoColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(87327), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.PesoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PesoIdeal() As Short
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.PesoIdealColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(87485), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.PesoIdealColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PesoDeseado() As Short
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.PesoDeseadoColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(87653), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.PesoDeseadoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CinturaInicio() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CinturaInicioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(87825), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CinturaInicioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CinturaFin() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CinturaFinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(88001), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CinturaFinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CinturaCn() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CinturaCnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(88171), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CinturaCnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CaderasInicio() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CaderasInicioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(88339), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CaderasInicioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CaderasFin() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CaderasFinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(88515), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CaderasFinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CaderasCn() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.CaderasCnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(88685), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.CaderasCnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NalgasInicio() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.NalgasInicioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(88853), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.NalgasInicioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NalgasFin() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.NalgasFinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(89027), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.NalgasFinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NalgasCn() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.NalgasCnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(89195), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.NalgasCnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GluteoInicio() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.GluteoInicioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(89361), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.GluteoInicioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GluteoFin() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.GluteoFinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(89535), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.GluteoFinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GluteoCn() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.GluteoCnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(89703), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.GluteoCnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MuslosInicio() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisCorporalTable.MuslosInicioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.App.StringTable.ResolveString(89869), e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisCorporalTable.MuslosInicioColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
