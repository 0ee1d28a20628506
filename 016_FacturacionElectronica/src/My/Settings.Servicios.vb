Namespace My
    ''' <summary>
    ''' Where the tax services are reached. The code names no address of its own; the default points
    ''' at this machine, where stubs/Hacienda answers.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8085/")>
        Public Property ServidorHacienda() As String
            Get
                Return CType(Me("ServidorHacienda"), String)
            End Get
            Set(value As String)
                Me("ServidorHacienda") = value
            End Set
        End Property
    End Class
End Namespace
