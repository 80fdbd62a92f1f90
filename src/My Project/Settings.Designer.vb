Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.Configuration.SettingsProviderAttribute(GetType(Global.PlanePlotter_Report_Viewer.MonoSettingsProvider)),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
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

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ControlText")>  _
        Public Property WinText() As Global.System.Drawing.Color
            Get
                Return CType(Me("WinText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WinText") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Control")>  _
        Public Property WinBack() As Global.System.Drawing.Color
            Get
                Return CType(Me("WinBack"),Global.System.Drawing.Color)
            End Get
            Set
                Me("WinBack") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255, 255, 192")>  _
        Public Property intcolour() As Global.System.Drawing.Color
            Get
                Return CType(Me("intcolour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("intcolour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property inttextcolour() As Global.System.Drawing.Color
            Get
                Return CType(Me("inttextcolour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("inttextcolour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property emercolour() As Global.System.Drawing.Color
            Get
                Return CType(Me("emercolour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("emercolour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property emertextcolour() As Global.System.Drawing.Color
            Get
                Return CType(Me("emertextcolour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("emertextcolour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property filealert() As Boolean
            Get
                Return CType(Me("filealert"),Boolean)
            End Get
            Set
                Me("filealert") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property incops() As Boolean
            Get
                Return CType(Me("incops"),Boolean)
            End Get
            Set
                Me("incops") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property incroutes() As Boolean
            Get
                Return CType(Me("incroutes"),Boolean)
            End Get
            Set
                Me("incroutes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AMOp() As Boolean
            Get
                Return CType(Me("AMOp"),Boolean)
            End Get
            Set
                Me("AMOp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AMRoute() As Boolean
            Get
                Return CType(Me("AMRoute"),Boolean)
            End Get
            Set
                Me("AMRoute") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property mailsend() As Boolean
            Get
                Return CType(Me("mailsend"),Boolean)
            End Get
            Set
                Me("mailsend") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property bssqbexists() As Boolean
            Get
                Return CType(Me("bssqbexists"),Boolean)
            End Get
            Set
                Me("bssqbexists") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property shorttime() As Boolean
            Get
                Return CType(Me("shorttime"),Boolean)
            End Get
            Set
                Me("shorttime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property longtime() As Boolean
            Get
                Return CType(Me("longtime"),Boolean)
            End Get
            Set
                Me("longtime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FirstLastTimes() As Boolean
            Get
                Return CType(Me("FirstLastTimes"),Boolean)
            End Get
            Set
                Me("FirstLastTimes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AutoRescan() As Boolean
            Get
                Return CType(Me("AutoRescan"),Boolean)
            End Get
            Set
                Me("AutoRescan") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Rescan() As Boolean
            Get
                Return CType(Me("Rescan"),Boolean)
            End Get
            Set
                Me("Rescan") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property totray() As Boolean
            Get
                Return CType(Me("totray"),Boolean)
            End Get
            Set
                Me("totray") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property filealertdays() As Integer
            Get
                Return CType(Me("filealertdays"),Integer)
            End Get
            Set
                Me("filealertdays") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property delsqb() As Integer
            Get
                Return CType(Me("delsqb"),Integer)
            End Get
            Set
                Me("delsqb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property dellog() As Integer
            Get
                Return CType(Me("dellog"),Integer)
            End Get
            Set
                Me("dellog") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property delmulti() As Integer
            Get
                Return CType(Me("delmulti"),Integer)
            End Get
            Set
                Me("delmulti") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property delgsmu() As Integer
            Get
                Return CType(Me("delgsmu"),Integer)
            End Get
            Set
                Me("delgsmu") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property delalert() As Integer
            Get
                Return CType(Me("delalert"),Integer)
            End Get
            Set
                Me("delalert") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property pprvreportscount() As Integer
            Get
                Return CType(Me("pprvreportscount"),Integer)
            End Get
            Set
                Me("pprvreportscount") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mailserver() As String
            Get
                Return CType(Me("mailserver"),String)
            End Get
            Set
                Me("mailserver") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mailport() As String
            Get
                Return CType(Me("mailport"),String)
            End Get
            Set
                Me("mailport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mailssl() As String
            Get
                Return CType(Me("mailssl"),String)
            End Get
            Set
                Me("mailssl") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mailuser() As String
            Get
                Return CType(Me("mailuser"),String)
            End Get
            Set
                Me("mailuser") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mailpass() As String
            Get
                Return CType(Me("mailpass"),String)
            End Get
            Set
                Me("mailpass") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mailfrom() As String
            Get
                Return CType(Me("mailfrom"),String)
            End Get
            Set
                Me("mailfrom") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mailto() As String
            Get
                Return CType(Me("mailto"),String)
            End Get
            Set
                Me("mailto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property maillocation() As String
            Get
                Return CType(Me("maillocation"),String)
            End Get
            Set
                Me("maillocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mailname() As String
            Get
                Return CType(Me("mailname"),String)
            End Get
            Set
                Me("mailname") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property receiver() As String
            Get
                Return CType(Me("receiver"),String)
            End Get
            Set
                Me("receiver") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property bccemail() As String
            Get
                Return CType(Me("bccemail"),String)
            End Get
            Set
                Me("bccemail") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sendtime() As Date
            Get
                Return CType(Me("sendtime"),Date)
            End Get
            Set
                Me("sendtime") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.PlanePlotter_Report_Viewer.My.MySettings
            Get
                Return Global.PlanePlotter_Report_Viewer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
