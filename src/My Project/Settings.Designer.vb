Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property LinguaSW() As String
            Get
                Return CType(Me("LinguaSW"),String)
            End Get
            Set
                Me("LinguaSW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DataAvvio() As String
            Get
                Return CType(Me("DataAvvio"),String)
            End Get
            Set
                Me("DataAvvio") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VersioneSW() As String
            Get
                Return CType(Me("VersioneSW"),String)
            End Get
            Set
                Me("VersioneSW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VersioneFW() As String
            Get
                Return CType(Me("VersioneFW"),String)
            End Get
            Set
                Me("VersioneFW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VersioneHW() As String
            Get
                Return CType(Me("VersioneHW"),String)
            End Get
            Set
                Me("VersioneHW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LastDualMikeUpdateFile() As String
            Get
                Return CType(Me("LastDualMikeUpdateFile"),String)
            End Get
            Set
                Me("LastDualMikeUpdateFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PSKEY_addr() As String
            Get
                Return CType(Me("PSKEY_addr"),String)
            End Get
            Set
                Me("PSKEY_addr") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PSKEY_USR1() As String
            Get
                Return CType(Me("PSKEY_USR1"),String)
            End Get
            Set
                Me("PSKEY_USR1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PSKEY_USR2() As String
            Get
                Return CType(Me("PSKEY_USR2"),String)
            End Get
            Set
                Me("PSKEY_USR2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PSKEY_OFFSET() As String
            Get
                Return CType(Me("PSKEY_OFFSET"),String)
            End Get
            Set
                Me("PSKEY_OFFSET") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Update_Chk() As String
            Get
                Return CType(Me("Update_Chk"),String)
            End Get
            Set
                Me("Update_Chk") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Model() As String
            Get
                Return CType(Me("Model"),String)
            End Get
            Set
                Me("Model") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0000")>  _
        Public Property Color_Ring() As String
            Get
                Return CType(Me("Color_Ring"),String)
            End Get
            Set
                Me("Color_Ring") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("003C")>  _
        Public Property Color_PPT_CB() As String
            Get
                Return CType(Me("Color_PPT_CB"),String)
            End Get
            Set
                Me("Color_PPT_CB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("00")>  _
        Public Property Language() As String
            Get
                Return CType(Me("Language"),String)
            End Get
            Set
                Me("Language") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property RogerBeep() As String
            Get
                Return CType(Me("RogerBeep"),String)
            End Get
            Set
                Me("RogerBeep") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property RogerBeepVol() As String
            Get
                Return CType(Me("RogerBeepVol"),String)
            End Get
            Set
                Me("RogerBeepVol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("00")>  _
        Public Property InvertedPTT() As String
            Get
                Return CType(Me("InvertedPTT"),String)
            End Get
            Set
                Me("InvertedPTT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("00")>  _
        Public Property LoopBack() As String
            Get
                Return CType(Me("LoopBack"),String)
            End Get
            Set
                Me("LoopBack") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("09")>  _
        Public Property LoopMicGain() As String
            Get
                Return CType(Me("LoopMicGain"),String)
            End Get
            Set
                Me("LoopMicGain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0E")>  _
        Public Property LoopVol() As String
            Get
                Return CType(Me("LoopVol"),String)
            End Get
            Set
                Me("LoopVol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0A")>  _
        Public Property PhoneMicGain() As String
            Get
                Return CType(Me("PhoneMicGain"),String)
            End Get
            Set
                Me("PhoneMicGain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("09")>  _
        Public Property CBTalkMicGain() As String
            Get
                Return CType(Me("CBTalkMicGain"),String)
            End Get
            Set
                Me("CBTalkMicGain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("01")>  _
        Public Property LedSatus() As String
            Get
                Return CType(Me("LedSatus"),String)
            End Get
            Set
                Me("LedSatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("00")>  _
        Public Property Wireless() As String
            Get
                Return CType(Me("Wireless"),String)
            End Get
            Set
                Me("Wireless") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("00")>  _
        Public Property Dongle() As String
            Get
                Return CType(Me("Dongle"),String)
            End Get
            Set
                Me("Dongle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("00")>  _
        Public Property EQ() As String
            Get
                Return CType(Me("EQ"),String)
            End Get
            Set
                Me("EQ") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("00")>  _
        Public Property Echo() As String
            Get
                Return CType(Me("Echo"),String)
            End Get
            Set
                Me("Echo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property PTTDualCentralUp() As String
            Get
                Return CType(Me("PTTDualCentralUp"),String)
            End Get
            Set
                Me("PTTDualCentralUp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property PTTDualCentralDown() As String
            Get
                Return CType(Me("PTTDualCentralDown"),String)
            End Get
            Set
                Me("PTTDualCentralDown") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property PTTDualAlternate() As String
            Get
                Return CType(Me("PTTDualAlternate"),String)
            End Get
            Set
                Me("PTTDualAlternate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property HandsFree() As String
            Get
                Return CType(Me("HandsFree"),String)
            End Get
            Set
                Me("HandsFree") = value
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
        Friend ReadOnly Property Settings() As Global.DualUpdater.My.MySettings
            Get
                Return Global.DualUpdater.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
