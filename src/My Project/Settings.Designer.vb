Namespace My

    ''' <summary>
    ''' The user settings that PlayTrackWithPlayerForm reads at start and writes as it goes.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastVolume() As String
            Get
                Return CType(Me("LastVolume"), String)
            End Get
            Set(ByVal value As String)
                Me("LastVolume") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property FadeOutSecs() As String
            Get
                Return CType(Me("FadeOutSecs"), String)
            End Get
            Set(ByVal value As String)
                Me("FadeOutSecs") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastPlayList() As String
            Get
                Return CType(Me("LastPlayList"), String)
            End Get
            Set(ByVal value As String)
                Me("LastPlayList") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & vbCrLf & _
            "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")> _
        Public Property MostRecentPlayListCollection() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("MostRecentPlayListCollection"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("MostRecentPlayListCollection") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.LivePerformanceTrackPlayer.My.MySettings
            Get
                Return Global.LivePerformanceTrackPlayer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
