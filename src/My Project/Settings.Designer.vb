Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' ユーザー設定
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' 最後に指定したフォルダ
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DataPath() As String
            Get
                Return CType(Me("DataPath"), String)
            End Get
            Set(ByVal value As String)
                Me("DataPath") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.CalsEC2017.My.MySettings
            Get
                Return Global.CalsEC2017.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
