Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.10.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("223, 239, 255")>  _
        Public Property 臨給画面背景色() As Global.System.Drawing.Color
            Get
                Return CType(Me("臨給画面背景色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("臨給画面背景色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 84, 166")>  _
        Public Property 臨給ラベル背景色() As Global.System.Drawing.Color
            Get
                Return CType(Me("臨給ラベル背景色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("臨給ラベル背景色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("77, 148, 219")>  _
        Public Property 臨給角丸画像背景色() As Global.System.Drawing.Color
            Get
                Return CType(Me("臨給角丸画像背景色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("臨給角丸画像背景色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("153, 204, 255")>  _
        Public Property 臨給検索入力欄背景色() As Global.System.Drawing.Color
            Get
                Return CType(Me("臨給検索入力欄背景色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("臨給検索入力欄背景色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("181, 214, 255")>  _
        Public Property 臨給見出し上読取専用欄背景色() As Global.System.Drawing.Color
            Get
                Return CType(Me("臨給見出し上読取専用欄背景色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("臨給見出し上読取専用欄背景色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("81, 175, 255")>  _
        Public Property 臨給一覧セル選択背景色() As Global.System.Drawing.Color
            Get
                Return CType(Me("臨給一覧セル選択背景色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("臨給一覧セル選択背景色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("240, 248, 255")>  _
        Public Property 臨給一括一覧セル通常背景色() As Global.System.Drawing.Color
            Get
                Return CType(Me("臨給一括一覧セル通常背景色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("臨給一括一覧セル通常背景色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 84, 166")>  _
        Public Property 臨給検索ボタン文字色() As Global.System.Drawing.Color
            Get
                Return CType(Me("臨給検索ボタン文字色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("臨給検索ボタン文字色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 84, 166")>  _
        Public Property 臨給受付ボタン文字色() As Global.System.Drawing.Color
            Get
                Return CType(Me("臨給受付ボタン文字色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("臨給受付ボタン文字色") = value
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
        Friend ReadOnly Property Settings() As Global.EturanKanri.My.MySettings
            Get
                Return Global.EturanKanri.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
