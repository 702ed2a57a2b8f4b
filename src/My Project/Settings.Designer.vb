Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                'Mono writes a setting that still holds its default as an empty value, so each is given its own value again.
                For Each Setting As Global.System.Configuration.SettingsProperty In My.Settings.Properties
                    My.Settings(Setting.Name) = My.Settings(Setting.Name)
                Next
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

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")> _
        Public Property Connect_Server() As String
            Get
                Return CType(Me("Connect_Server"), String)
            End Get
            Set(ByVal value As String)
                Me("Connect_Server") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("SQLEXPRESS")> _
        Public Property Connect_Instance() As String
            Get
                Return CType(Me("Connect_Instance"), String)
            End Get
            Set(ByVal value As String)
                Me("Connect_Instance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Connect_Auth() As Boolean
            Get
                Return CType(Me("Connect_Auth"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Connect_Auth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("sa")> _
        Public Property Connect_Username() As String
            Get
                Return CType(Me("Connect_Username"), String)
            End Get
            Set(ByVal value As String)
                Me("Connect_Username") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Connect_Password() As String
            Get
                Return CType(Me("Connect_Password"), String)
            End Get
            Set(ByVal value As String)
                Me("Connect_Password") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Startup_Connect() As Boolean
            Get
                Return CType(Me("Startup_Connect"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Startup_Connect") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Startup_Minimize() As Boolean
            Get
                Return CType(Me("Startup_Minimize"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Startup_Minimize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AdminEmail_Enabled() As Boolean
            Get
                Return CType(Me("AdminEmail_Enabled"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AdminEmail_Enabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AdminEmail_Address() As String
            Get
                Return CType(Me("AdminEmail_Address"), String)
            End Get
            Set(ByVal value As String)
                Me("AdminEmail_Address") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property AtAGlance_Grab_Size() As Integer
            Get
                Return CType(Me("AtAGlance_Grab_Size"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("AtAGlance_Grab_Size") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property HTMLImageFormat() As Integer
            Get
                Return CType(Me("HTMLImageFormat"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("HTMLImageFormat") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property Chart_3D() As Integer
            Get
                Return CType(Me("Chart_3D"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Chart_3D") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("600")> _
        Public Property ChartWidth() As Integer
            Get
                Return CType(Me("ChartWidth"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ChartWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("400")> _
        Public Property ChartHeight() As Integer
            Get
                Return CType(Me("ChartHeight"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ChartHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ChartMarkerDefault() As Boolean
            Get
                Return CType(Me("ChartMarkerDefault"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ChartMarkerDefault") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ChartMarkerFrequency() As Integer
            Get
                Return CType(Me("ChartMarkerFrequency"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ChartMarkerFrequency") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Hour")> _
        Public Property ChartMarkerUnit() As String
            Get
                Return CType(Me("ChartMarkerUnit"), String)
            End Get
            Set(ByVal value As String)
                Me("ChartMarkerUnit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoStartAvailability() As Boolean
            Get
                Return CType(Me("AutoStartAvailability"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoStartAvailability") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoStartMonitoring() As Boolean
            Get
                Return CType(Me("AutoStartMonitoring"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoStartMonitoring") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoStartEvents() As Boolean
            Get
                Return CType(Me("AutoStartEvents"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoStartEvents") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoStartDiscovery() As Boolean
            Get
                Return CType(Me("AutoStartDiscovery"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoStartDiscovery") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoStartCleanup() As Boolean
            Get
                Return CType(Me("AutoStartCleanup"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoStartCleanup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoStartReporting() As Boolean
            Get
                Return CType(Me("AutoStartReporting"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoStartReporting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("30")> _
        Public Property IntervalAvailability() As Integer
            Get
                Return CType(Me("IntervalAvailability"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("IntervalAvailability") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property IntervalMonitoring() As Integer
            Get
                Return CType(Me("IntervalMonitoring"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("IntervalMonitoring") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property IntervalEvents() As Integer
            Get
                Return CType(Me("IntervalEvents"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("IntervalEvents") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("12")> _
        Public Property IntervalDiscovery() As Integer
            Get
                Return CType(Me("IntervalDiscovery"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("IntervalDiscovery") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property IntervalCleanup() As Integer
            Get
                Return CType(Me("IntervalCleanup"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("IntervalCleanup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SmartPolling() As Boolean
            Get
                Return CType(Me("SmartPolling"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SmartPolling") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")> _
        Public Property Ping_PingTimeout() As Integer
            Get
                Return CType(Me("Ping_PingTimeout"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Ping_PingTimeout") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")> _
        Public Property Ping_SecondKnockTimeout() As Integer
            Get
                Return CType(Me("Ping_SecondKnockTimeout"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Ping_SecondKnockTimeout") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Ping_SecondKnockEnabled() As Boolean
            Get
                Return CType(Me("Ping_SecondKnockEnabled"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Ping_SecondKnockEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Monitoring_Dependency() As Boolean
            Get
                Return CType(Me("Monitoring_Dependency"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Monitoring_Dependency") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Monitoring_WorkstationsDefault() As Boolean
            Get
                Return CType(Me("Monitoring_WorkstationsDefault"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Monitoring_WorkstationsDefault") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property EventLogApplication() As Boolean
            Get
                Return CType(Me("EventLogApplication"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("EventLogApplication") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property EventLogSystem() As Boolean
            Get
                Return CType(Me("EventLogSystem"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("EventLogSystem") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property EventLogSecurity() As Boolean
            Get
                Return CType(Me("EventLogSecurity"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("EventLogSecurity") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("7")> _
        Public Property EventLogMirroring() As Integer
            Get
                Return CType(Me("EventLogMirroring"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("EventLogMirroring") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ClearAlertsOnShutdown() As Boolean
            Get
                Return CType(Me("ClearAlertsOnShutdown"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ClearAlertsOnShutdown") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ClearPurgeEnabled() As Boolean
            Get
                Return CType(Me("ClearPurgeEnabled"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ClearPurgeEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property PurgeEnabled() As Boolean
            Get
                Return CType(Me("PurgeEnabled"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("PurgeEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property ClearPurgeInterval() As Integer
            Get
                Return CType(Me("ClearPurgeInterval"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ClearPurgeInterval") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property PurgeInterval() As Integer
            Get
                Return CType(Me("PurgeInterval"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PurgeInterval") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AudibleAlerts() As Boolean
            Get
                Return CType(Me("AudibleAlerts"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AudibleAlerts") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AudibleMale() As Boolean
            Get
                Return CType(Me("AudibleMale"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AudibleMale") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.DaldaNia.My.MySettings
            Get
                Return Global.DaldaNia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
