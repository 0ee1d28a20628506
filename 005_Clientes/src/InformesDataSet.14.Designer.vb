Partial Public Class InformesDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ListadoAnalisisFacialRow
        Inherits Global.System.Data.DataRow
        
        Private _listadoAnalisisFacialTable As ListadoAnalisisFacialDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TPnormal() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.TPnormalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'TPnormal' en la tabla 'ListadoAnalisisFac"& _ 
                            "ial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.TPnormalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TPgruesa() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.TPgruesaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'TPgruesa' en la tabla 'ListadoAnalisisFacia"& _ 
                            "l', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.TPgruesaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TPseca() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.TPsecaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'TPseca' en la tabla 'ListadoAnalisisFacial"& _ 
                            "', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.TPsecaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TPdeshidratada() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.TPdeshidratadaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'TPdeshidratada' en la tabla 'ListadoAnalis"& _ 
                            "isFacial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.TPdeshidratadaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TPintoxicada() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.TPintoxicadaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'TPintoxicada' en la tabla 'ListadoAnalisisF"& _ 
                            "acial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.TPintoxicadaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TPgrasa() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.TPgrasaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'TPgrasa' en la tabla 'ListadoAnalisisFacial"& _ 
                            "', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.TPgrasaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ReaccionSol() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.ReaccionSolColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'ReaccionSol' en la tabla 'ListadoAnalisisFa"& _ 
                            "cial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.ReaccionSolColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFarrugas() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFarrugasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFarrugas' en la tabla 'ListadoAnalisisFaci"& _ 
                            "al', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFarrugasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFasfictica() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFasficticaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFasfictica' en la tabla 'ListadoAnalisisFa"& _ 
                            "cial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFasficticaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFporos() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFporosColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFporos' en la tabla 'ListadoAnalisisFacia"& _ 
                            "l', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFporosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFcoupe() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFcoupeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFcoupe' en la tabla 'ListadoAnalisisFacia"& _ 
                            "l', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFcoupeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFacne() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFacneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFacne' en la tabla 'ListadoAnalisisFacial"& _ 
                            "', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFacneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFrelajacion() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFrelajacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFrelajacion' en la tabla 'ListadoAnalisisF"& _ 
                            "acial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFrelajacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFdelicada() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFdelicadaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFdelicada' en la tabla 'ListadoAnalisisFac"& _ 
                            "ial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFdelicadaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFcomedones() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFcomedonesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFcomedones' en la tabla 'ListadoAnalisisF"& _ 
                            "acial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFcomedonesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFmanchas() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFmanchasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFmanchas' en la tabla 'ListadoAnalisisFac"& _ 
                            "ial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFmanchasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFsebo() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFseboColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFsebo' en la tabla 'ListadoAnalisisFacial"& _ 
                            "', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFseboColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFmiliums() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFmiliumsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFmiliums' en la tabla 'ListadoAnalisisFacia"& _ 
                            "l', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFmiliumsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IFreactiva() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.IFreactivaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'IFreactiva' en la tabla 'ListadoAnalisisFac"& _ 
                            "ial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.IFreactivaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CObolsas() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.CObolsasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'CObolsas' en la tabla 'ListadoAnalisisFacia"& _ 
                            "l', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.CObolsasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property COojeras() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.COojerasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'COojeras' en la tabla 'ListadoAnalisisFacia"& _ 
                            "l', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.COojerasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property COarrugas() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.COarrugasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'COarrugas' en la tabla 'ListadoAnalisisFaci"& _ 
                            "al', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.COarrugasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property COrelajacion() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.COrelajacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'COrelajacion' en la tabla 'ListadoAnalisisFac"& _ 
                            "ial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.COrelajacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PSnormal() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.PSnormalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'PSnormal' en la tabla 'ListadoAnalisisFacia"& _ 
                            "l', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.PSnormalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PShirsutismo() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.PShirsutismoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'PShirsutismo' en la tabla 'ListadoAnalisisFa"& _ 
                            "cial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.PShirsutismoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PShipertri() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.PShipertriColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'PShipertri' en la tabla 'ListadoAnalisisFaci"& _ 
                            "al', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.PShipertriColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Localizacion() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.LocalizacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'Localizacion' en la tabla 'ListadoAnalisisFac"& _ 
                            "ial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.LocalizacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TipoDepilacion() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.TipoDepilacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'TipoDepilacion' en la tabla 'ListadoAnalisis"& _ 
                            "Facial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.TipoDepilacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SesAlisantes() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.SesAlisantesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'SesAlisantes' en la tabla 'ListadoAnalisisFa"& _ 
                            "cial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.SesAlisantesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SesHidratantes() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.SesHidratantesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'SesHidratantes' en la tabla 'ListadoAnalisis"& _ 
                            "Facial', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.SesHidratantesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SesDepil() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.SesDepilColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'SesDepil' en la tabla 'ListadoAnalisisFacial"& _ 
                            "', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.SesDepilColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TPMixta() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.TPMixtaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'TPMixta' en la tabla 'ListadoAnalisisFacia"& _ 
                            "l', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.TPMixtaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TPDesvitalizada() As String
            Get
                Try 
                    Return CType(Me(Me._listadoAnalisisFacialTable.TPDesvitalizadaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al leer el valor de la columna 'TPDesvitalizada' en la tabla 'Listado Facial"& _ 
                            "', porque es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me._listadoAnalisisFacialTable.TPDesvitalizadaColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
