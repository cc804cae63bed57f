Namespace My

    'User-scoped settings, empty by default, read at start and saved on closing by frmMain.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property FilePath() As String
            Get
                Return CType(Me("FilePath"), String)
            End Get
            Set(value As String)
                Me("FilePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property YourName() As String
            Get
                Return CType(Me("YourName"), String)
            End Get
            Set(value As String)
                Me("YourName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property StatFilePath() As String
            Get
                Return CType(Me("StatFilePath"), String)
            End Get
            Set(value As String)
                Me("StatFilePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property QuestionLanguage() As String
            Get
                Return CType(Me("QuestionLanguage"), String)
            End Get
            Set(value As String)
                Me("QuestionLanguage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AnswerLanguage() As String
            Get
                Return CType(Me("AnswerLanguage"), String)
            End Get
            Set(value As String)
                Me("AnswerLanguage") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Priroria.My.MySettings
            Get
                Return Global.Priroria.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
