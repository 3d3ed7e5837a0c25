Option Strict On
Option Explicit On


Namespace My

<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "Funcionalidad para autoguardar de My.Settings"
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
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property ShouldUpgrade() As Boolean
        Get
            Return CType(Me("ShouldUpgrade"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("ShouldUpgrade") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property Button1Text() As String
        Get
            Return CType(Me("Button1Text"), String)
        End Get
        Set(ByVal value As String)
            Me("Button1Text") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property Button2Text() As String
        Get
            Return CType(Me("Button2Text"), String)
        End Get
        Set(ByVal value As String)
            Me("Button2Text") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property Button3Text() As String
        Get
            Return CType(Me("Button3Text"), String)
        End Get
        Set(ByVal value As String)
            Me("Button3Text") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property TextForeColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("TextForeColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("TextForeColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("OK")> _
    Public Property Button1Result() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("Button1Result"), Global.System.Windows.Forms.DialogResult)
        End Get
        Set(ByVal value As Global.System.Windows.Forms.DialogResult)
            Me("Button1Result") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("None")> _
    Public Property Button2Result() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("Button2Result"), Global.System.Windows.Forms.DialogResult)
        End Get
        Set(ByVal value As Global.System.Windows.Forms.DialogResult)
            Me("Button2Result") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("None")> _
    Public Property Button3Result() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("Button3Result"), Global.System.Windows.Forms.DialogResult)
        End Get
        Set(ByVal value As Global.System.Windows.Forms.DialogResult)
            Me("Button3Result") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property DialogMessage1() As String
        Get
            Return CType(Me("DialogMessage1"), String)
        End Get
        Set(ByVal value As String)
            Me("DialogMessage1") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property DialogMessage2() As String
        Get
            Return CType(Me("DialogMessage2"), String)
        End Get
        Set(ByVal value As String)
            Me("DialogMessage2") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property DoNotPersist() As Boolean
        Get
            Return CType(Me("DoNotPersist"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("DoNotPersist") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property ImagesList() As Global.System.Windows.Forms.ImageList
        Get
            Return CType(Me("ImagesList"), Global.System.Windows.Forms.ImageList)
        End Get
        Set(ByVal value As Global.System.Windows.Forms.ImageList)
            Me("ImagesList") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Don't ask me this again")> _
    Public Property CheckboxText() As String
        Get
            Return CType(Me("CheckboxText"), String)
        End Get
        Set(ByVal value As String)
            Me("CheckboxText") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property DialogText() As String
        Get
            Return CType(Me("DialogText"), String)
        End Get
        Set(ByVal value As String)
            Me("DialogText") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Zoom")> _
    Public Property DialogImageLayout() As Global.System.Windows.Forms.ImageLayout
        Get
            Return CType(Me("DialogImageLayout"), Global.System.Windows.Forms.ImageLayout)
        End Get
        Set(ByVal value As Global.System.Windows.Forms.ImageLayout)
            Me("DialogImageLayout") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ShowCheckbox() As Boolean
        Get
            Return CType(Me("ShowCheckbox"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("ShowCheckbox") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property TextBackgroundTransparent() As Boolean
        Get
            Return CType(Me("TextBackgroundTransparent"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("TextBackgroundTransparent") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("10")> _
    Public Property MessageFontSize() As Integer
        Get
            Return CType(Me("MessageFontSize"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MessageFontSize") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Control")> _
    Public Property DialogBackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("DialogBackColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("DialogBackColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Transparent")> _
    Public Property TextBackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("TextBackColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("TextBackColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Regular")> _
    Public Property MessageFontStyle() As Global.System.Drawing.FontStyle
        Get
            Return CType(Me("MessageFontStyle"), Global.System.Drawing.FontStyle)
        End Get
        Set(ByVal value As Global.System.Drawing.FontStyle)
            Me("MessageFontStyle") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif")> _
    Public Property MessageFontName() As String
        Get
            Return CType(Me("MessageFontName"), String)
        End Get
        Set(ByVal value As String)
            Me("MessageFontName") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("10")> _
    Public Property ButtonFontSize() As Integer
        Get
            Return CType(Me("ButtonFontSize"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("ButtonFontSize") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Regular")> _
    Public Property ButtonFontStyle() As Global.System.Drawing.FontStyle
        Get
            Return CType(Me("ButtonFontStyle"), Global.System.Drawing.FontStyle)
        End Get
        Set(ByVal value As Global.System.Drawing.FontStyle)
            Me("ButtonFontStyle") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif")> _
    Public Property ButtonFontName() As String
        Get
            Return CType(Me("ButtonFontName"), String)
        End Get
        Set(ByVal value As String)
            Me("ButtonFontName") = value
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
        Friend ReadOnly Property Settings() As Global.DASMsgDialog.My.MySettings
            Get
                Return Global.DASMsgDialog.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
