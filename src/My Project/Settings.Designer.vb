Namespace My
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property txtMainFolder() As String
            Get
                Return CType(Me("txtMainFolder"), String)
            End Get
            Set
                Me("txtMainFolder") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property txtMainFile() As String
            Get
                Return CType(Me("txtMainFile"), String)
            End Get
            Set
                Me("txtMainFile") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property txtStartClipLength() As String
            Get
                Return CType(Me("txtStartClipLength"), String)
            End Get
            Set
                Me("txtStartClipLength") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property txtEndClipLength() As String
            Get
                Return CType(Me("txtEndClipLength"), String)
            End Get
            Set
                Me("txtEndClipLength") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property txtAddFileToStart() As String
            Get
                Return CType(Me("txtAddFileToStart"), String)
            End Get
            Set
                Me("txtAddFileToStart") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property txtAddFileToEnd() As String
            Get
                Return CType(Me("txtAddFileToEnd"), String)
            End Get
            Set
                Me("txtAddFileToEnd") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property txtMergedLocation() As String
            Get
                Return CType(Me("txtMergedLocation"), String)
            End Get
            Set
                Me("txtMergedLocation") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property txtTrimSecondsMainVideo() As String
            Get
                Return CType(Me("txtTrimSecondsMainVideo"), String)
            End Get
            Set
                Me("txtTrimSecondsMainVideo") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property radIntroOutroFile() As Boolean
            Get
                Return CType(Me("radIntroOutroFile"), Boolean)
            End Get
            Set
                Me("radIntroOutroFile") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property radIntroOutroFolder() As Boolean
            Get
                Return CType(Me("radIntroOutroFolder"), Boolean)
            End Get
            Set
                Me("radIntroOutroFolder") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property chkAddToStart() As Boolean
            Get
                Return CType(Me("chkAddToStart"), Boolean)
            End Get
            Set
                Me("chkAddToStart") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property chkAddToEnd() As Boolean
            Get
                Return CType(Me("chkAddToEnd"), Boolean)
            End Get
            Set
                Me("chkAddToEnd") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.Video_Duplicator.My.MySettings
            Get
                Return Global.Video_Duplicator.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
