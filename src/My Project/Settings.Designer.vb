Namespace My

    ''' <summary>
    ''' ユーザー設定（Settings.settings と同じ内容）
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        ''' <summary>
        ''' 終了時に設定を保存する
        ''' </summary>
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property UpdateRequired() As Boolean
            Get
                Return CType(Me("UpdateRequired"), Boolean)
            End Get
            Set
                Me("UpdateRequired") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property Target_IE() As Boolean
            Get
                Return CType(Me("Target_IE"), Boolean)
            End Get
            Set
                Me("Target_IE") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property Target_Chrome() As Boolean
            Get
                Return CType(Me("Target_Chrome"), Boolean)
            End Get
            Set
                Me("Target_Chrome") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property Target_Firefox() As Boolean
            Get
                Return CType(Me("Target_Firefox"), Boolean)
            End Get
            Set
                Me("Target_Firefox") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property Target_Safari() As Boolean
            Get
                Return CType(Me("Target_Safari"), Boolean)
            End Get
            Set
                Me("Target_Safari") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property Target_Opera() As Boolean
            Get
                Return CType(Me("Target_Opera"), Boolean)
            End Get
            Set
                Me("Target_Opera") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property Target_Edge() As Boolean
            Get
                Return CType(Me("Target_Edge"), Boolean)
            End Get
            Set
                Me("Target_Edge") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("15 分")>
        Public Property Timer_IE() As String
            Get
                Return CType(Me("Timer_IE"), String)
            End Get
            Set
                Me("Timer_IE") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("15 分")>
        Public Property Timer_Chrome() As String
            Get
                Return CType(Me("Timer_Chrome"), String)
            End Get
            Set
                Me("Timer_Chrome") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("15 分")>
        Public Property Timer_Firefox() As String
            Get
                Return CType(Me("Timer_Firefox"), String)
            End Get
            Set
                Me("Timer_Firefox") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("15 分")>
        Public Property Timer_Safari() As String
            Get
                Return CType(Me("Timer_Safari"), String)
            End Get
            Set
                Me("Timer_Safari") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("15 分")>
        Public Property Timer_Opera() As String
            Get
                Return CType(Me("Timer_Opera"), String)
            End Get
            Set
                Me("Timer_Opera") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("15 分")>
        Public Property Timer_Edge() As String
            Get
                Return CType(Me("Timer_Edge"), String)
            End Get
            Set
                Me("Timer_Edge") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property Exit_Mode() As Boolean
            Get
                Return CType(Me("Exit_Mode"), Boolean)
            End Get
            Set
                Me("Exit_Mode") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property EndFailure() As Boolean
            Get
                Return CType(Me("EndFailure"), Boolean)
            End Get
            Set
                Me("EndFailure") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property Balloon() As Boolean
            Get
                Return CType(Me("Balloon"), Boolean)
            End Get
            Set
                Me("Balloon") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property Balloon_Type() As Integer
            Get
                Return CType(Me("Balloon_Type"), Integer)
            End Get
            Set
                Me("Balloon_Type") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property Balloon_Everytime() As Integer
            Get
                Return CType(Me("Balloon_Everytime"), Integer)
            End Get
            Set
                Me("Balloon_Everytime") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("5")>
        Public Property Balloon_Regular1() As Integer
            Get
                Return CType(Me("Balloon_Regular1"), Integer)
            End Get
            Set
                Me("Balloon_Regular1") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property Balloon_Regular2() As Integer
            Get
                Return CType(Me("Balloon_Regular2"), Integer)
            End Get
            Set
                Me("Balloon_Regular2") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property RestartLimit() As Boolean
            Get
                Return CType(Me("RestartLimit"), Boolean)
            End Get
            Set
                Me("RestartLimit") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("5")>
        Public Property RestartLimit_Time() As Integer
            Get
                Return CType(Me("RestartLimit_Time"), Integer)
            End Get
            Set
                Me("RestartLimit_Time") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property SaveTime() As Boolean
            Get
                Return CType(Me("SaveTime"), Boolean)
            End Get
            Set
                Me("SaveTime") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Show_Not_Taskbar() As Boolean
            Get
                Return CType(Me("Show_Not_Taskbar"), Boolean)
            End Get
            Set
                Me("Show_Not_Taskbar") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Auto_Start() As Boolean
            Get
                Return CType(Me("Auto_Start"), Boolean)
            End Get
            Set
                Me("Auto_Start") = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' My.Settings
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.BrowserKiller.My.MySettings
            Get
                Return Global.BrowserKiller.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
