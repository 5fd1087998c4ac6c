Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        ''' <summary>
        ''' Saves the settings when the application shuts down, while SaveMySettingsOnExit is on.
        ''' </summary>
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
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

        ''' <summary>
        ''' Mono's provider writes a setting that still holds its default as an empty value, so each
        ''' setting is assigned its own value before the save.
        ''' </summary>
        Public Overrides Sub Save()
            For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("www.google.com")> _
        Public Property GoogleDatacenter() As String
            Get
                Return CType(Me("GoogleDatacenter"), String)
            End Get
            Set(ByVal value As String)
                Me("GoogleDatacenter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property USOnly() As Boolean
            Get
                Return CType(Me("USOnly"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("USOnly") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property MyCountry() As Boolean
            Get
                Return CType(Me("MyCountry"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MyCountry") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SpecificCountry() As Boolean
            Get
                Return CType(Me("SpecificCountry"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SpecificCountry") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property SearchTimeout() As Integer
            Get
                Return CType(Me("SearchTimeout"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SearchTimeout") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property MaxSearchPages() As Integer
            Get
                Return CType(Me("MaxSearchPages"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MaxSearchPages") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 5.1)")> _
        Public Property UserAgent() As String
            Get
                Return CType(Me("UserAgent"), String)
            End Get
            Set(ByVal value As String)
                Me("UserAgent") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property UseQuotes() As Boolean
            Get
                Return CType(Me("UseQuotes"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("UseQuotes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property KWSavingNoQuotes() As Boolean
            Get
                Return CType(Me("KWSavingNoQuotes"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("KWSavingNoQuotes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property KWSavingQuotes() As Boolean
            Get
                Return CType(Me("KWSavingQuotes"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("KWSavingQuotes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property KWSavingBrackets() As Boolean
            Get
                Return CType(Me("KWSavingBrackets"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("KWSavingBrackets") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AutoScroll() As Boolean
            Get
                Return CType(Me("AutoScroll"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoScroll") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property PlaySound() As Boolean
            Get
                Return CType(Me("PlaySound"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("PlaySound") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SoundFile() As String
            Get
                Return CType(Me("SoundFile"), String)
            End Get
            Set(ByVal value As String)
                Me("SoundFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property GoogleAdCount() As Boolean
            Get
                Return CType(Me("GoogleAdCount"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("GoogleAdCount") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property MSNAdCount() As Boolean
            Get
                Return CType(Me("MSNAdCount"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MSNAdCount") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WordTrackerLevel() As Integer
            Get
                Return CType(Me("WordTrackerLevel"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("WordTrackerLevel") = value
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
        Friend ReadOnly Property Settings() As Global.AdWord_Analyzer.My.MySettings
            Get
                Return Global.AdWord_Analyzer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
