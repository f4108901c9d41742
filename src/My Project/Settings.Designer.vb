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
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SourceDir() As String
            Get
                Return CType(Me("SourceDir"), String)
            End Get
            Set(ByVal value As String)
                Me("SourceDir") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property TargetDir() As String
            Get
                Return CType(Me("TargetDir"), String)
            End Get
            Set(ByVal value As String)
                Me("TargetDir") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property TargetDir2() As String
            Get
                Return CType(Me("TargetDir2"), String)
            End Get
            Set(ByVal value As String)
                Me("TargetDir2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property BworkerWorks() As Boolean
            Get
                Return CType(Me("BworkerWorks"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BworkerWorks") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property MinimizeAtStart() As Boolean
            Get
                Return CType(Me("MinimizeAtStart"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MinimizeAtStart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property FullMirrorStart() As Boolean
            Get
                Return CType(Me("FullMirrorStart"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FullMirrorStart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property RemindMe() As Boolean
            Get
                Return CType(Me("RemindMe"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RemindMe") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ProgressBar() As Boolean
            Get
                Return CType(Me("ProgressBar"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ProgressBar") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LastFullCopy() As Date
            Get
                Return CType(Me("LastFullCopy"), Date)
            End Get
            Set(ByVal value As Date)
                Me("LastFullCopy") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LastFullCopyT2() As Date
            Get
                Return CType(Me("LastFullCopyT2"), Date)
            End Get
            Set(ByVal value As Date)
                Me("LastFullCopyT2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("7")> _
        Public Property RemindmeAfter() As Integer
            Get
                Return CType(Me("RemindmeAfter"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RemindmeAfter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property DeltaRead() As Integer
            Get
                Return CType(Me("DeltaRead"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("DeltaRead") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property ErrorHandleDelay() As Integer
            Get
                Return CType(Me("ErrorHandleDelay"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ErrorHandleDelay") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0000000000")> _
        Public Property CodeStr1() As String
            Get
                Return CType(Me("CodeStr1"), String)
            End Get
            Set(ByVal value As String)
                Me("CodeStr1") = value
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
        Friend ReadOnly Property Settings() As Global.Data_Replicator.My.MySettings
            Get
                Return Global.Data_Replicator.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
