Namespace My

    ' The ROM read speed and the EEPROM write speed chosen in EEP書込み設定, kept per user.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings の自動保存"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ROM低速() As Boolean
            Get
                Return CType(Me("ROM低速"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ROM低速") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ROM中速() As Boolean
            Get
                Return CType(Me("ROM中速"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ROM中速") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ROM高速() As Boolean
            Get
                Return CType(Me("ROM高速"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ROM高速") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property EEP低速() As Boolean
            Get
                Return CType(Me("EEP低速"), Boolean)
            End Get
            Set(value As Boolean)
                Me("EEP低速") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property EEP中速() As Boolean
            Get
                Return CType(Me("EEP中速"), Boolean)
            End Get
            Set(value As Boolean)
                Me("EEP中速") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property EEP高速() As Boolean
            Get
                Return CType(Me("EEP高速"), Boolean)
            End Get
            Set(value As Boolean)
                Me("EEP高速") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.WS吸い出し2_カメレオン.My.MySettings
            Get
                Return Global.WS吸い出し2_カメレオン.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
