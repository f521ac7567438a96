Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings 自動保存機能"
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
        Public Property NES読込ファイル名入力() As String
            Get
                Return CType(Me("NES読込ファイル名入力"), String)
            End Get
            Set(ByVal value As String)
                Me("NES読込ファイル名入力") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property RAMカセット選択入力() As String
            Get
                Return CType(Me("RAMカセット選択入力"), String)
            End Get
            Set(ByVal value As String)
                Me("RAMカセット選択入力") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SVXモード() As Boolean
            Get
                Return CType(Me("SVXモード"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SVXモード") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property 拡張コントローラの使用() As Boolean
            Get
                Return CType(Me("拡張コントローラの使用"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("拡張コントローラの使用") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 履歴情報() As String
            Get
                Return CType(Me("履歴情報"), String)
            End Get
            Set(ByVal value As String)
                Me("履歴情報") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property サイズ１Ｍ() As String
            Get
                Return CType(Me("サイズ１Ｍ"), String)
            End Get
            Set(ByVal value As String)
                Me("サイズ１Ｍ") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 保存ファイル名入力() As String
            Get
                Return CType(Me("保存ファイル名入力"), String)
            End Get
            Set(ByVal value As String)
                Me("保存ファイル名入力") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパー番号選択() As String
            Get
                Return CType(Me("マッパー番号選択"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパー番号選択") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 結合ファイル名入力() As String
            Get
                Return CType(Me("結合ファイル名入力"), String)
            End Get
            Set(ByVal value As String)
                Me("結合ファイル名入力") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property 旧型RAMフラグ() As Boolean
            Get
                Return CType(Me("旧型RAMフラグ"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("旧型RAMフラグ") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property 面切替はAボタン() As Boolean
            Get
                Return CType(Me("面切替はAボタン"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("面切替はAボタン") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ＮＳＦモード入力() As Boolean
            Get
                Return CType(Me("ＮＳＦモード入力"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ＮＳＦモード入力") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property NSFの曲毎の最大プレイ秒入力() As String
            Get
                Return CType(Me("NSFの曲毎の最大プレイ秒入力"), String)
            End Get
            Set(ByVal value As String)
                Me("NSFの曲毎の最大プレイ秒入力") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_00() As String
            Get
                Return CType(Me("選択ファイル名_00"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_00") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_01() As String
            Get
                Return CType(Me("選択ファイル名_01"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_01") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_02() As String
            Get
                Return CType(Me("選択ファイル名_02"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_02") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_03() As String
            Get
                Return CType(Me("選択ファイル名_03"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_03") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_04() As String
            Get
                Return CType(Me("選択ファイル名_04"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_04") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_05() As String
            Get
                Return CType(Me("選択ファイル名_05"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_05") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_06() As String
            Get
                Return CType(Me("選択ファイル名_06"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_06") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_07() As String
            Get
                Return CType(Me("選択ファイル名_07"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_07") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_08() As String
            Get
                Return CType(Me("選択ファイル名_08"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_08") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_09() As String
            Get
                Return CType(Me("選択ファイル名_09"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_09") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_10() As String
            Get
                Return CType(Me("選択ファイル名_10"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_11() As String
            Get
                Return CType(Me("選択ファイル名_11"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_12() As String
            Get
                Return CType(Me("選択ファイル名_12"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_13() As String
            Get
                Return CType(Me("選択ファイル名_13"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_13") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_14() As String
            Get
                Return CType(Me("選択ファイル名_14"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_14") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_15() As String
            Get
                Return CType(Me("選択ファイル名_15"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_15") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_16() As String
            Get
                Return CType(Me("選択ファイル名_16"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_16") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_17() As String
            Get
                Return CType(Me("選択ファイル名_17"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_17") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_18() As String
            Get
                Return CType(Me("選択ファイル名_18"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_18") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_19() As String
            Get
                Return CType(Me("選択ファイル名_19"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_19") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_20() As String
            Get
                Return CType(Me("選択ファイル名_20"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_20") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_21() As String
            Get
                Return CType(Me("選択ファイル名_21"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_21") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_22() As String
            Get
                Return CType(Me("選択ファイル名_22"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_22") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_23() As String
            Get
                Return CType(Me("選択ファイル名_23"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_23") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_24() As String
            Get
                Return CType(Me("選択ファイル名_24"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_24") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_25() As String
            Get
                Return CType(Me("選択ファイル名_25"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_25") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_26() As String
            Get
                Return CType(Me("選択ファイル名_26"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_26") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_27() As String
            Get
                Return CType(Me("選択ファイル名_27"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_27") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_28() As String
            Get
                Return CType(Me("選択ファイル名_28"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_28") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_29() As String
            Get
                Return CType(Me("選択ファイル名_29"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_29") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_30() As String
            Get
                Return CType(Me("選択ファイル名_30"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_30") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_31() As String
            Get
                Return CType(Me("選択ファイル名_31"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_31") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_32() As String
            Get
                Return CType(Me("選択ファイル名_32"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_32") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_33() As String
            Get
                Return CType(Me("選択ファイル名_33"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_33") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_34() As String
            Get
                Return CType(Me("選択ファイル名_34"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_34") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_35() As String
            Get
                Return CType(Me("選択ファイル名_35"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_35") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_36() As String
            Get
                Return CType(Me("選択ファイル名_36"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_36") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_37() As String
            Get
                Return CType(Me("選択ファイル名_37"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_37") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_38() As String
            Get
                Return CType(Me("選択ファイル名_38"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_38") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_39() As String
            Get
                Return CType(Me("選択ファイル名_39"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_39") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_40() As String
            Get
                Return CType(Me("選択ファイル名_40"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_40") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_41() As String
            Get
                Return CType(Me("選択ファイル名_41"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_41") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_42() As String
            Get
                Return CType(Me("選択ファイル名_42"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_42") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_43() As String
            Get
                Return CType(Me("選択ファイル名_43"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_43") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_44() As String
            Get
                Return CType(Me("選択ファイル名_44"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_44") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_45() As String
            Get
                Return CType(Me("選択ファイル名_45"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_45") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_46() As String
            Get
                Return CType(Me("選択ファイル名_46"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_46") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_47() As String
            Get
                Return CType(Me("選択ファイル名_47"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_47") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_48() As String
            Get
                Return CType(Me("選択ファイル名_48"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_48") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_49() As String
            Get
                Return CType(Me("選択ファイル名_49"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_49") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_50() As String
            Get
                Return CType(Me("選択ファイル名_50"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_50") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_51() As String
            Get
                Return CType(Me("選択ファイル名_51"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_51") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_52() As String
            Get
                Return CType(Me("選択ファイル名_52"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_52") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_53() As String
            Get
                Return CType(Me("選択ファイル名_53"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_53") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_54() As String
            Get
                Return CType(Me("選択ファイル名_54"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_54") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_55() As String
            Get
                Return CType(Me("選択ファイル名_55"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_55") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_56() As String
            Get
                Return CType(Me("選択ファイル名_56"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_56") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_57() As String
            Get
                Return CType(Me("選択ファイル名_57"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_57") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_58() As String
            Get
                Return CType(Me("選択ファイル名_58"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_58") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_59() As String
            Get
                Return CType(Me("選択ファイル名_59"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_59") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_60() As String
            Get
                Return CType(Me("選択ファイル名_60"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_60") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_61() As String
            Get
                Return CType(Me("選択ファイル名_61"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_61") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_62() As String
            Get
                Return CType(Me("選択ファイル名_62"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_62") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 選択ファイル名_63() As String
            Get
                Return CType(Me("選択ファイル名_63"), String)
            End Get
            Set(ByVal value As String)
                Me("選択ファイル名_63") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_00() As String
            Get
                Return CType(Me("表示タイトル名_00"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_00") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_01() As String
            Get
                Return CType(Me("表示タイトル名_01"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_01") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_02() As String
            Get
                Return CType(Me("表示タイトル名_02"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_02") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_03() As String
            Get
                Return CType(Me("表示タイトル名_03"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_03") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_04() As String
            Get
                Return CType(Me("表示タイトル名_04"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_04") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_05() As String
            Get
                Return CType(Me("表示タイトル名_05"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_05") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_06() As String
            Get
                Return CType(Me("表示タイトル名_06"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_06") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_07() As String
            Get
                Return CType(Me("表示タイトル名_07"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_07") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_08() As String
            Get
                Return CType(Me("表示タイトル名_08"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_08") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_09() As String
            Get
                Return CType(Me("表示タイトル名_09"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_09") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_10() As String
            Get
                Return CType(Me("表示タイトル名_10"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_11() As String
            Get
                Return CType(Me("表示タイトル名_11"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_12() As String
            Get
                Return CType(Me("表示タイトル名_12"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_13() As String
            Get
                Return CType(Me("表示タイトル名_13"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_13") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_14() As String
            Get
                Return CType(Me("表示タイトル名_14"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_14") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_15() As String
            Get
                Return CType(Me("表示タイトル名_15"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_15") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_16() As String
            Get
                Return CType(Me("表示タイトル名_16"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_16") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_17() As String
            Get
                Return CType(Me("表示タイトル名_17"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_17") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_18() As String
            Get
                Return CType(Me("表示タイトル名_18"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_18") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_19() As String
            Get
                Return CType(Me("表示タイトル名_19"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_19") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_20() As String
            Get
                Return CType(Me("表示タイトル名_20"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_20") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_21() As String
            Get
                Return CType(Me("表示タイトル名_21"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_21") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_22() As String
            Get
                Return CType(Me("表示タイトル名_22"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_22") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_23() As String
            Get
                Return CType(Me("表示タイトル名_23"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_23") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_24() As String
            Get
                Return CType(Me("表示タイトル名_24"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_24") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_25() As String
            Get
                Return CType(Me("表示タイトル名_25"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_25") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_26() As String
            Get
                Return CType(Me("表示タイトル名_26"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_26") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_27() As String
            Get
                Return CType(Me("表示タイトル名_27"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_27") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_28() As String
            Get
                Return CType(Me("表示タイトル名_28"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_28") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_29() As String
            Get
                Return CType(Me("表示タイトル名_29"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_29") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_30() As String
            Get
                Return CType(Me("表示タイトル名_30"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_30") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_31() As String
            Get
                Return CType(Me("表示タイトル名_31"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_31") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_32() As String
            Get
                Return CType(Me("表示タイトル名_32"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_32") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_33() As String
            Get
                Return CType(Me("表示タイトル名_33"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_33") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_34() As String
            Get
                Return CType(Me("表示タイトル名_34"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_34") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_35() As String
            Get
                Return CType(Me("表示タイトル名_35"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_35") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_36() As String
            Get
                Return CType(Me("表示タイトル名_36"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_36") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_37() As String
            Get
                Return CType(Me("表示タイトル名_37"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_37") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_38() As String
            Get
                Return CType(Me("表示タイトル名_38"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_38") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_39() As String
            Get
                Return CType(Me("表示タイトル名_39"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_39") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_40() As String
            Get
                Return CType(Me("表示タイトル名_40"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_40") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_41() As String
            Get
                Return CType(Me("表示タイトル名_41"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_41") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_42() As String
            Get
                Return CType(Me("表示タイトル名_42"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_42") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_43() As String
            Get
                Return CType(Me("表示タイトル名_43"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_43") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_44() As String
            Get
                Return CType(Me("表示タイトル名_44"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_44") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_45() As String
            Get
                Return CType(Me("表示タイトル名_45"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_45") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_46() As String
            Get
                Return CType(Me("表示タイトル名_46"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_46") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_47() As String
            Get
                Return CType(Me("表示タイトル名_47"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_47") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_48() As String
            Get
                Return CType(Me("表示タイトル名_48"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_48") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_49() As String
            Get
                Return CType(Me("表示タイトル名_49"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_49") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_50() As String
            Get
                Return CType(Me("表示タイトル名_50"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_50") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_51() As String
            Get
                Return CType(Me("表示タイトル名_51"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_51") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_52() As String
            Get
                Return CType(Me("表示タイトル名_52"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_52") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_53() As String
            Get
                Return CType(Me("表示タイトル名_53"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_53") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_54() As String
            Get
                Return CType(Me("表示タイトル名_54"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_54") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_55() As String
            Get
                Return CType(Me("表示タイトル名_55"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_55") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_56() As String
            Get
                Return CType(Me("表示タイトル名_56"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_56") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_57() As String
            Get
                Return CType(Me("表示タイトル名_57"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_57") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_58() As String
            Get
                Return CType(Me("表示タイトル名_58"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_58") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_59() As String
            Get
                Return CType(Me("表示タイトル名_59"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_59") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_60() As String
            Get
                Return CType(Me("表示タイトル名_60"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_60") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_61() As String
            Get
                Return CType(Me("表示タイトル名_61"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_61") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_62() As String
            Get
                Return CType(Me("表示タイトル名_62"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_62") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 表示タイトル名_63() As String
            Get
                Return CType(Me("表示タイトル名_63"), String)
            End Get
            Set(ByVal value As String)
                Me("表示タイトル名_63") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_00() As String
            Get
                Return CType(Me("PRGページ数表示_00"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_00") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_01() As String
            Get
                Return CType(Me("PRGページ数表示_01"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_01") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_02() As String
            Get
                Return CType(Me("PRGページ数表示_02"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_02") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_03() As String
            Get
                Return CType(Me("PRGページ数表示_03"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_03") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_04() As String
            Get
                Return CType(Me("PRGページ数表示_04"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_04") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_05() As String
            Get
                Return CType(Me("PRGページ数表示_05"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_05") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_06() As String
            Get
                Return CType(Me("PRGページ数表示_06"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_06") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_07() As String
            Get
                Return CType(Me("PRGページ数表示_07"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_07") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_08() As String
            Get
                Return CType(Me("PRGページ数表示_08"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_08") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_09() As String
            Get
                Return CType(Me("PRGページ数表示_09"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_09") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_10() As String
            Get
                Return CType(Me("PRGページ数表示_10"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_11() As String
            Get
                Return CType(Me("PRGページ数表示_11"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_12() As String
            Get
                Return CType(Me("PRGページ数表示_12"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_13() As String
            Get
                Return CType(Me("PRGページ数表示_13"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_13") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_14() As String
            Get
                Return CType(Me("PRGページ数表示_14"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_14") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_15() As String
            Get
                Return CType(Me("PRGページ数表示_15"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_15") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_16() As String
            Get
                Return CType(Me("PRGページ数表示_16"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_16") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_17() As String
            Get
                Return CType(Me("PRGページ数表示_17"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_17") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_18() As String
            Get
                Return CType(Me("PRGページ数表示_18"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_18") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_19() As String
            Get
                Return CType(Me("PRGページ数表示_19"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_19") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_20() As String
            Get
                Return CType(Me("PRGページ数表示_20"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_20") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_21() As String
            Get
                Return CType(Me("PRGページ数表示_21"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_21") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_22() As String
            Get
                Return CType(Me("PRGページ数表示_22"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_22") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_23() As String
            Get
                Return CType(Me("PRGページ数表示_23"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_23") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_24() As String
            Get
                Return CType(Me("PRGページ数表示_24"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_24") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_25() As String
            Get
                Return CType(Me("PRGページ数表示_25"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_25") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_26() As String
            Get
                Return CType(Me("PRGページ数表示_26"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_26") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_27() As String
            Get
                Return CType(Me("PRGページ数表示_27"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_27") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_28() As String
            Get
                Return CType(Me("PRGページ数表示_28"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_28") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_29() As String
            Get
                Return CType(Me("PRGページ数表示_29"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_29") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_30() As String
            Get
                Return CType(Me("PRGページ数表示_30"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_30") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_31() As String
            Get
                Return CType(Me("PRGページ数表示_31"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_31") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_32() As String
            Get
                Return CType(Me("PRGページ数表示_32"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_32") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_33() As String
            Get
                Return CType(Me("PRGページ数表示_33"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_33") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_34() As String
            Get
                Return CType(Me("PRGページ数表示_34"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_34") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_35() As String
            Get
                Return CType(Me("PRGページ数表示_35"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_35") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_36() As String
            Get
                Return CType(Me("PRGページ数表示_36"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_36") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_37() As String
            Get
                Return CType(Me("PRGページ数表示_37"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_37") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_38() As String
            Get
                Return CType(Me("PRGページ数表示_38"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_38") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_39() As String
            Get
                Return CType(Me("PRGページ数表示_39"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_39") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_40() As String
            Get
                Return CType(Me("PRGページ数表示_40"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_40") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_41() As String
            Get
                Return CType(Me("PRGページ数表示_41"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_41") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_42() As String
            Get
                Return CType(Me("PRGページ数表示_42"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_42") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_43() As String
            Get
                Return CType(Me("PRGページ数表示_43"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_43") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_44() As String
            Get
                Return CType(Me("PRGページ数表示_44"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_44") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_45() As String
            Get
                Return CType(Me("PRGページ数表示_45"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_45") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_46() As String
            Get
                Return CType(Me("PRGページ数表示_46"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_46") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_47() As String
            Get
                Return CType(Me("PRGページ数表示_47"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_47") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_48() As String
            Get
                Return CType(Me("PRGページ数表示_48"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_48") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_49() As String
            Get
                Return CType(Me("PRGページ数表示_49"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_49") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_50() As String
            Get
                Return CType(Me("PRGページ数表示_50"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_50") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_51() As String
            Get
                Return CType(Me("PRGページ数表示_51"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_51") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_52() As String
            Get
                Return CType(Me("PRGページ数表示_52"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_52") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_53() As String
            Get
                Return CType(Me("PRGページ数表示_53"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_53") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_54() As String
            Get
                Return CType(Me("PRGページ数表示_54"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_54") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_55() As String
            Get
                Return CType(Me("PRGページ数表示_55"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_55") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_56() As String
            Get
                Return CType(Me("PRGページ数表示_56"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_56") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_57() As String
            Get
                Return CType(Me("PRGページ数表示_57"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_57") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_58() As String
            Get
                Return CType(Me("PRGページ数表示_58"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_58") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_59() As String
            Get
                Return CType(Me("PRGページ数表示_59"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_59") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_60() As String
            Get
                Return CType(Me("PRGページ数表示_60"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_60") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_61() As String
            Get
                Return CType(Me("PRGページ数表示_61"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_61") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_62() As String
            Get
                Return CType(Me("PRGページ数表示_62"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_62") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PRGページ数表示_63() As String
            Get
                Return CType(Me("PRGページ数表示_63"), String)
            End Get
            Set(ByVal value As String)
                Me("PRGページ数表示_63") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_00() As String
            Get
                Return CType(Me("CHRページ数表示_00"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_00") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_01() As String
            Get
                Return CType(Me("CHRページ数表示_01"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_01") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_02() As String
            Get
                Return CType(Me("CHRページ数表示_02"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_02") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_03() As String
            Get
                Return CType(Me("CHRページ数表示_03"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_03") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_04() As String
            Get
                Return CType(Me("CHRページ数表示_04"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_04") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_05() As String
            Get
                Return CType(Me("CHRページ数表示_05"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_05") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_06() As String
            Get
                Return CType(Me("CHRページ数表示_06"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_06") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_07() As String
            Get
                Return CType(Me("CHRページ数表示_07"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_07") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_08() As String
            Get
                Return CType(Me("CHRページ数表示_08"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_08") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_09() As String
            Get
                Return CType(Me("CHRページ数表示_09"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_09") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_10() As String
            Get
                Return CType(Me("CHRページ数表示_10"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_11() As String
            Get
                Return CType(Me("CHRページ数表示_11"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_12() As String
            Get
                Return CType(Me("CHRページ数表示_12"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_13() As String
            Get
                Return CType(Me("CHRページ数表示_13"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_13") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_14() As String
            Get
                Return CType(Me("CHRページ数表示_14"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_14") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_15() As String
            Get
                Return CType(Me("CHRページ数表示_15"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_15") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_16() As String
            Get
                Return CType(Me("CHRページ数表示_16"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_16") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_17() As String
            Get
                Return CType(Me("CHRページ数表示_17"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_17") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_18() As String
            Get
                Return CType(Me("CHRページ数表示_18"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_18") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_19() As String
            Get
                Return CType(Me("CHRページ数表示_19"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_19") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_20() As String
            Get
                Return CType(Me("CHRページ数表示_20"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_20") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_21() As String
            Get
                Return CType(Me("CHRページ数表示_21"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_21") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_22() As String
            Get
                Return CType(Me("CHRページ数表示_22"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_22") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_23() As String
            Get
                Return CType(Me("CHRページ数表示_23"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_23") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_24() As String
            Get
                Return CType(Me("CHRページ数表示_24"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_24") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_25() As String
            Get
                Return CType(Me("CHRページ数表示_25"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_25") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_26() As String
            Get
                Return CType(Me("CHRページ数表示_26"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_26") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_27() As String
            Get
                Return CType(Me("CHRページ数表示_27"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_27") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_28() As String
            Get
                Return CType(Me("CHRページ数表示_28"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_28") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_29() As String
            Get
                Return CType(Me("CHRページ数表示_29"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_29") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_30() As String
            Get
                Return CType(Me("CHRページ数表示_30"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_30") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_31() As String
            Get
                Return CType(Me("CHRページ数表示_31"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_31") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_32() As String
            Get
                Return CType(Me("CHRページ数表示_32"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_32") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_33() As String
            Get
                Return CType(Me("CHRページ数表示_33"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_33") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_34() As String
            Get
                Return CType(Me("CHRページ数表示_34"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_34") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_35() As String
            Get
                Return CType(Me("CHRページ数表示_35"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_35") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_36() As String
            Get
                Return CType(Me("CHRページ数表示_36"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_36") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_37() As String
            Get
                Return CType(Me("CHRページ数表示_37"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_37") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_38() As String
            Get
                Return CType(Me("CHRページ数表示_38"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_38") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_39() As String
            Get
                Return CType(Me("CHRページ数表示_39"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_39") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_40() As String
            Get
                Return CType(Me("CHRページ数表示_40"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_40") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_41() As String
            Get
                Return CType(Me("CHRページ数表示_41"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_41") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_42() As String
            Get
                Return CType(Me("CHRページ数表示_42"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_42") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_43() As String
            Get
                Return CType(Me("CHRページ数表示_43"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_43") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_44() As String
            Get
                Return CType(Me("CHRページ数表示_44"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_44") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_45() As String
            Get
                Return CType(Me("CHRページ数表示_45"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_45") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_46() As String
            Get
                Return CType(Me("CHRページ数表示_46"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_46") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_47() As String
            Get
                Return CType(Me("CHRページ数表示_47"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_47") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_48() As String
            Get
                Return CType(Me("CHRページ数表示_48"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_48") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_49() As String
            Get
                Return CType(Me("CHRページ数表示_49"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_49") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_50() As String
            Get
                Return CType(Me("CHRページ数表示_50"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_50") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_51() As String
            Get
                Return CType(Me("CHRページ数表示_51"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_51") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_52() As String
            Get
                Return CType(Me("CHRページ数表示_52"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_52") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_53() As String
            Get
                Return CType(Me("CHRページ数表示_53"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_53") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_54() As String
            Get
                Return CType(Me("CHRページ数表示_54"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_54") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_55() As String
            Get
                Return CType(Me("CHRページ数表示_55"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_55") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_56() As String
            Get
                Return CType(Me("CHRページ数表示_56"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_56") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_57() As String
            Get
                Return CType(Me("CHRページ数表示_57"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_57") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_58() As String
            Get
                Return CType(Me("CHRページ数表示_58"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_58") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_59() As String
            Get
                Return CType(Me("CHRページ数表示_59"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_59") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_60() As String
            Get
                Return CType(Me("CHRページ数表示_60"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_60") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_61() As String
            Get
                Return CType(Me("CHRページ数表示_61"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_61") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_62() As String
            Get
                Return CType(Me("CHRページ数表示_62"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_62") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CHRページ数表示_63() As String
            Get
                Return CType(Me("CHRページ数表示_63"), String)
            End Get
            Set(ByVal value As String)
                Me("CHRページ数表示_63") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_00() As String
            Get
                Return CType(Me("マッパ表示_00"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_00") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_01() As String
            Get
                Return CType(Me("マッパ表示_01"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_01") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_02() As String
            Get
                Return CType(Me("マッパ表示_02"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_02") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_03() As String
            Get
                Return CType(Me("マッパ表示_03"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_03") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_04() As String
            Get
                Return CType(Me("マッパ表示_04"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_04") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_05() As String
            Get
                Return CType(Me("マッパ表示_05"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_05") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_06() As String
            Get
                Return CType(Me("マッパ表示_06"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_06") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_07() As String
            Get
                Return CType(Me("マッパ表示_07"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_07") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_08() As String
            Get
                Return CType(Me("マッパ表示_08"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_08") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_09() As String
            Get
                Return CType(Me("マッパ表示_09"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_09") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_10() As String
            Get
                Return CType(Me("マッパ表示_10"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_11() As String
            Get
                Return CType(Me("マッパ表示_11"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_12() As String
            Get
                Return CType(Me("マッパ表示_12"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_13() As String
            Get
                Return CType(Me("マッパ表示_13"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_13") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_14() As String
            Get
                Return CType(Me("マッパ表示_14"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_14") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_15() As String
            Get
                Return CType(Me("マッパ表示_15"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_15") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_16() As String
            Get
                Return CType(Me("マッパ表示_16"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_16") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_17() As String
            Get
                Return CType(Me("マッパ表示_17"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_17") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_18() As String
            Get
                Return CType(Me("マッパ表示_18"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_18") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_19() As String
            Get
                Return CType(Me("マッパ表示_19"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_19") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_20() As String
            Get
                Return CType(Me("マッパ表示_20"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_20") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_21() As String
            Get
                Return CType(Me("マッパ表示_21"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_21") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_22() As String
            Get
                Return CType(Me("マッパ表示_22"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_22") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_23() As String
            Get
                Return CType(Me("マッパ表示_23"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_23") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_24() As String
            Get
                Return CType(Me("マッパ表示_24"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_24") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_25() As String
            Get
                Return CType(Me("マッパ表示_25"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_25") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_26() As String
            Get
                Return CType(Me("マッパ表示_26"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_26") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_27() As String
            Get
                Return CType(Me("マッパ表示_27"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_27") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_28() As String
            Get
                Return CType(Me("マッパ表示_28"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_28") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_29() As String
            Get
                Return CType(Me("マッパ表示_29"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_29") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_30() As String
            Get
                Return CType(Me("マッパ表示_30"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_30") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_31() As String
            Get
                Return CType(Me("マッパ表示_31"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_31") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_32() As String
            Get
                Return CType(Me("マッパ表示_32"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_32") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_33() As String
            Get
                Return CType(Me("マッパ表示_33"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_33") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_34() As String
            Get
                Return CType(Me("マッパ表示_34"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_34") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_35() As String
            Get
                Return CType(Me("マッパ表示_35"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_35") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_36() As String
            Get
                Return CType(Me("マッパ表示_36"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_36") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_37() As String
            Get
                Return CType(Me("マッパ表示_37"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_37") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_38() As String
            Get
                Return CType(Me("マッパ表示_38"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_38") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_39() As String
            Get
                Return CType(Me("マッパ表示_39"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_39") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_40() As String
            Get
                Return CType(Me("マッパ表示_40"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_40") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_41() As String
            Get
                Return CType(Me("マッパ表示_41"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_41") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_42() As String
            Get
                Return CType(Me("マッパ表示_42"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_42") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_43() As String
            Get
                Return CType(Me("マッパ表示_43"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_43") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_44() As String
            Get
                Return CType(Me("マッパ表示_44"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_44") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_45() As String
            Get
                Return CType(Me("マッパ表示_45"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_45") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_46() As String
            Get
                Return CType(Me("マッパ表示_46"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_46") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_47() As String
            Get
                Return CType(Me("マッパ表示_47"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_47") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_48() As String
            Get
                Return CType(Me("マッパ表示_48"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_48") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_49() As String
            Get
                Return CType(Me("マッパ表示_49"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_49") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_50() As String
            Get
                Return CType(Me("マッパ表示_50"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_50") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_51() As String
            Get
                Return CType(Me("マッパ表示_51"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_51") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_52() As String
            Get
                Return CType(Me("マッパ表示_52"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_52") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_53() As String
            Get
                Return CType(Me("マッパ表示_53"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_53") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_54() As String
            Get
                Return CType(Me("マッパ表示_54"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_54") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_55() As String
            Get
                Return CType(Me("マッパ表示_55"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_55") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_56() As String
            Get
                Return CType(Me("マッパ表示_56"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_56") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_57() As String
            Get
                Return CType(Me("マッパ表示_57"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_57") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_58() As String
            Get
                Return CType(Me("マッパ表示_58"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_58") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_59() As String
            Get
                Return CType(Me("マッパ表示_59"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_59") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_60() As String
            Get
                Return CType(Me("マッパ表示_60"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_60") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_61() As String
            Get
                Return CType(Me("マッパ表示_61"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_61") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_62() As String
            Get
                Return CType(Me("マッパ表示_62"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_62") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property マッパ表示_63() As String
            Get
                Return CType(Me("マッパ表示_63"), String)
            End Get
            Set(ByVal value As String)
                Me("マッパ表示_63") = value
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
        Friend ReadOnly Property Settings() As Global.RamCassetteWriter.My.MySettings
            Get
                Return Global.RamCassetteWriter.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
