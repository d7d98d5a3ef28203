Namespace My

    ' The user settings that the forms read, write and bind.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Private Shared addedHandler As Boolean
        Private Shared addedHandlerLockObject As New Object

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

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property AutoTransfer() As Boolean
            Get
                Return CType(Me("AutoTransfer"), Boolean)
            End Get
            Set
                Me("AutoTransfer") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property hisName() As Boolean
            Get
                Return CType(Me("hisName"), Boolean)
            End Get
            Set
                Me("hisName") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property hisQTH() As Boolean
            Get
                Return CType(Me("hisQTH"), Boolean)
            End Get
            Set
                Me("hisQTH") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property USState() As Boolean
            Get
                Return CType(Me("USState"), Boolean)
            End Get
            Set
                Me("USState") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property USCounty() As Boolean
            Get
                Return CType(Me("USCounty"), Boolean)
            End Get
            Set
                Me("USCounty") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Gridsquare() As Boolean
            Get
                Return CType(Me("Gridsquare"), Boolean)
            End Get
            Set
                Me("Gridsquare") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property IOTA() As Boolean
            Get
                Return CType(Me("IOTA"), Boolean)
            End Get
            Set
                Me("IOTA") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property OverWrite() As Boolean
            Get
                Return CType(Me("OverWrite"), Boolean)
            End Get
            Set
                Me("OverWrite") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property AlwaysShowLookupWindow() As Boolean
            Get
                Return CType(Me("AlwaysShowLookupWindow"), Boolean)
            End Get
            Set
                Me("AlwaysShowLookupWindow") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>
        Public Property Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("Location"), Global.System.Drawing.Point)
            End Get
            Set
                Me("Location") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property HamCallCallsign() As String
            Get
                Return CType(Me("HamCallCallsign"), String)
            End Get
            Set
                Me("HamCallCallsign") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property HamCallPassword() As String
            Get
                Return CType(Me("HamCallPassword"), String)
            End Get
            Set
                Me("HamCallPassword") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.LookupHamCall.My.MySettings
            Get
                Return Global.LookupHamCall.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
