Namespace My

    ''' <summary>
    ''' The part's settings (read through BarcodeApp.Settings): only the entries its code reads.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>Completions service the AI assistant window posts to.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8077/v1/engines/text-davinci-003/completions")>
        Public ReadOnly Property UrlAsistenteIA() As String
            Get
                Return CType(Me("UrlAsistenteIA"), String)
            End Get
        End Property
    End Class

End Namespace
