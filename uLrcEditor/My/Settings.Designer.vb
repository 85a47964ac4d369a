Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings 自动保存功能"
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

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Office2007Blue")> _
        Public Property SkinName() As String
            Get
                Return CType(Me("SkinName"), String)
            End Get
            Set(ByVal value As String)
                Me("SkinName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoAdd() As Boolean
            Get
                Return CType(Me("AutoAdd"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoAdd") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("等待添加...")> _
        Public Property ForAdding() As String
            Get
                Return CType(Me("ForAdding"), String)
            End Get
            Set(ByVal value As String)
                Me("ForAdding") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property AddingFrom() As Integer
            Get
                Return CType(Me("AddingFrom"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("AddingFrom") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("500")> _
        Public Property Offset() As Integer
            Get
                Return CType(Me("Offset"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Offset") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("TimingLyric")> _
        Public Property DefaultFolder() As String
            Get
                Return CType(Me("DefaultFolder"), String)
            End Get
            Set(ByVal value As String)
                Me("DefaultFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property DelTime() As Boolean
            Get
                Return CType(Me("DelTime"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DelTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property DelLrc() As Boolean
            Get
                Return CType(Me("DelLrc"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DelLrc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("20")> _
        Public Property MaxUndoTimes() As Integer
            Get
                Return CType(Me("MaxUndoTimes"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MaxUndoTimes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LrcRealChange() As Boolean
            Get
                Return CType(Me("LrcRealChange"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LrcRealChange") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("70")> _
        Public Property DefaultVolume() As Integer
            Get
                Return CType(Me("DefaultVolume"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("DefaultVolume") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://lyrics-updates.example/ulrcedit/What is new.txt")> _
        Public Property NewsURI() As String
            Get
                Return CType(Me("NewsURI"), String)
            End Get
            Set(ByVal value As String)
                Me("NewsURI") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://lyrics-updates.example/ulrcedit/updata.cab")> _
        Public Property upAppURI() As String
            Get
                Return CType(Me("upAppURI"), String)
            End Get
            Set(ByVal value As String)
                Me("upAppURI") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property TextEncode() As Integer
            Get
                Return CType(Me("TextEncode"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TextEncode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property AutoSaveTime() As Integer
            Get
                Return CType(Me("AutoSaveTime"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("AutoSaveTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CopyTimeFormat() As Boolean
            Get
                Return CType(Me("CopyTimeFormat"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CopyTimeFormat") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SearchMatch() As Boolean
            Get
                Return CType(Me("SearchMatch"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SearchMatch") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ",")> _
        Public Property ComboString() As String
            Get
                Return CType(Me("ComboString"), String)
            End Get
            Set(ByVal value As String)
                Me("ComboString") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("宋体, 9pt, style=Bold")> _
        Public Property SourceFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("SourceFont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("SourceFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("128, 128, 255")> _
        Public Property SourceColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("SourceColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("SourceColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("宋体, 9pt")> _
        Public Property DefaultSourceFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("DefaultSourceFont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("DefaultSourceFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property DefaultSourceColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("DefaultSourceColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("DefaultSourceColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("宋体, 9pt, style=Italic, Strikeout")> _
        Public Property sErrorFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("sErrorFont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("sErrorFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Red")> _
        Public Property sErrorColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("sErrorColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("sErrorColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property UsingCheckError() As Boolean
            Get
                Return CType(Me("UsingCheckError"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("UsingCheckError") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ignore() As Boolean
            Get
                Return CType(Me("ignore"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ignore") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property RepeatTimes() As Integer
            Get
                Return CType(Me("RepeatTimes"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RepeatTimes") = value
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
        Friend ReadOnly Property Settings() As My.MySettings
            Get
                Return My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
