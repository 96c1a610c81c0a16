' The settings that the screens read and write (My.Settings), kept per user by ApplicationSettingsBase.
Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property byungsil_PrintGubun() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("byungsil_PrintGubun"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("byungsil_PrintGubun") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property byungsil_ControlsSize() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("byungsil_ControlsSize"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("byungsil_ControlsSize") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("20"),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property byungsil_sprDefaultHeight() As Integer
            Get
                Return CType(Me("byungsil_sprDefaultHeight"), Integer)
            End Get
            Set
                Me("byungsil_sprDefaultHeight") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False"),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property byungsil_AllPrintLastCell() As Boolean
            Get
                Return CType(Me("byungsil_AllPrintLastCell"), Boolean)
            End Get
            Set
                Me("byungsil_AllPrintLastCell") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("9"),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property byungsil_FontSize() As Single
            Get
                Return CType(Me("byungsil_FontSize"), Single)
            End Get
            Set
                Me("byungsil_FontSize") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute(""),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property Renratia_DayColor() As String
            Get
                Return CType(Me("Renratia_DayColor"), String)
            End Get
            Set
                Me("Renratia_DayColor") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property sn_printSet1() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("sn_printSet1"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("sn_printSet1") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property sn_printSet2() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("sn_printSet2"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("sn_printSet2") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property sn_printSet3() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("sn_printSet3"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("sn_printSet3") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("9"),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property reserveList_FontSize() As Integer
            Get
                Return CType(Me("reserveList_FontSize"), Integer)
            End Get
            Set
                Me("reserveList_FontSize") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0"),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property ReserveList_Cancel() As Integer
            Get
                Return CType(Me("ReserveList_Cancel"), Integer)
            End Get
            Set
                Me("ReserveList_Cancel") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property ReserveList_DispSetting() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ReserveList_DispSetting"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("ReserveList_DispSetting") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.welvaVik.My.MySettings
            Get
                Return Global.welvaVik.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
