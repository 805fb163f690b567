'------------------------------------------------------------------------------
' 強型別設定類別，如同 Visual Studio 為 My Project\Settings.settings 所產生；值由 app.config 提供。
'------------------------------------------------------------------------------
Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1,14330;Initial Catalog=LabPrintNet;User ID=sa;Password=sa")> _
        Public ReadOnly Property SqlConnectionString() As String
            Get
                Return CType(Me("SqlConnectionString"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public ReadOnly Property SqlVerFlag() As Boolean
            Get
                Return CType(Me("SqlVerFlag"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("admin")> _
        Public ReadOnly Property UserName() As String
            Get
                Return CType(Me("UserName"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public ReadOnly Property LanguageID() As String
            Get
                Return CType(Me("LanguageID"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("示範股份有限公司")> _
        Public ReadOnly Property CompanyName() As String
            Get
                Return CType(Me("CompanyName"), String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("刀模號")> _
        Public Property TM_ListSort() As String
            Get
                Return CType(Me("TM_ListSort"), String)
            End Get
            Set(ByVal value As String)
                Me("TM_ListSort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("350")> _
        Public Property TM_SplitterDistance() As Integer
            Get
                Return CType(Me("TM_SplitterDistance"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TM_SplitterDistance") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.LabPrintNet.My.MySettings
            Get
                Return Global.LabPrintNet.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
