Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0"),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("20")>
        Public Property Adjustment1SecTime() As Integer
            Get
                Return CType(Me("Adjustment1SecTime"), Integer)
            End Get
            Set
                Me("Adjustment1SecTime") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property AutoSave() As Boolean
            Get
                Return CType(Me("AutoSave"), Boolean)
            End Get
            Set
                Me("AutoSave") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("200")>
        Public Property Beep2Interval() As Integer
            Get
                Return CType(Me("Beep2Interval"), Integer)
            End Get
            Set
                Me("Beep2Interval") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property CursorCustom() As Boolean
            Get
                Return CType(Me("CursorCustom"), Boolean)
            End Get
            Set
                Me("CursorCustom") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property CursorFileName() As String
            Get
                Return CType(Me("CursorFileName"), String)
            End Get
            Set
                Me("CursorFileName") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property CursorPathName() As String
            Get
                Return CType(Me("CursorPathName"), String)
            End Get
            Set
                Me("CursorPathName") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property DebugIntervalMsec() As Integer
            Get
                Return CType(Me("DebugIntervalMsec"), Integer)
            End Get
            Set
                Me("DebugIntervalMsec") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property DisplayLimitBottom0() As Integer
            Get
                Return CType(Me("DisplayLimitBottom0"), Integer)
            End Get
            Set
                Me("DisplayLimitBottom0") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property DisplayLimitBottom1() As Integer
            Get
                Return CType(Me("DisplayLimitBottom1"), Integer)
            End Get
            Set
                Me("DisplayLimitBottom1") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property DisplayLimitLeft() As Integer
            Get
                Return CType(Me("DisplayLimitLeft"), Integer)
            End Get
            Set
                Me("DisplayLimitLeft") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property DisplayLimitRight() As Integer
            Get
                Return CType(Me("DisplayLimitRight"), Integer)
            End Get
            Set
                Me("DisplayLimitRight") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property DisplayLimitTop() As Integer
            Get
                Return CType(Me("DisplayLimitTop"), Integer)
            End Get
            Set
                Me("DisplayLimitTop") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("100")>
        Public Property DrawingDurationSec() As Integer
            Get
                Return CType(Me("DrawingDurationSec"), Integer)
            End Get
            Set
                Me("DrawingDurationSec") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property FileNameAddTemp() As Boolean
            Get
                Return CType(Me("FileNameAddTemp"), Boolean)
            End Get
            Set
                Me("FileNameAddTemp") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property FormAutoHide() As Boolean
            Get
                Return CType(Me("FormAutoHide"), Boolean)
            End Get
            Set
                Me("FormAutoHide") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("300")>
        Public Property FormMain_Left() As Integer
            Get
                Return CType(Me("FormMain_Left"), Integer)
            End Get
            Set
                Me("FormMain_Left") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("300")>
        Public Property FormMain_Top() As Integer
            Get
                Return CType(Me("FormMain_Top"), Integer)
            End Get
            Set
                Me("FormMain_Top") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1450")>
        Public Property FormMain_Width() As Integer
            Get
                Return CType(Me("FormMain_Width"), Integer)
            End Get
            Set
                Me("FormMain_Width") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("260")>
        Public Property FormMain_Height() As Integer
            Get
                Return CType(Me("FormMain_Height"), Integer)
            End Get
            Set
                Me("FormMain_Height") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("300")>
        Public Property FormSetting_Left() As Integer
            Get
                Return CType(Me("FormSetting_Left"), Integer)
            End Get
            Set
                Me("FormSetting_Left") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("300")>
        Public Property FormSetting_Top() As Integer
            Get
                Return CType(Me("FormSetting_Top"), Integer)
            End Get
            Set
                Me("FormSetting_Top") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("450")>
        Public Property FormSetting_Width() As Integer
            Get
                Return CType(Me("FormSetting_Width"), Integer)
            End Get
            Set
                Me("FormSetting_Width") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("580")>
        Public Property FormSetting_Height() As Integer
            Get
                Return CType(Me("FormSetting_Height"), Integer)
            End Get
            Set
                Me("FormSetting_Height") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property FormSetting_MaximizeBox() As Boolean
            Get
                Return CType(Me("FormSetting_MaximizeBox"), Boolean)
            End Get
            Set
                Me("FormSetting_MaximizeBox") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property FormTopMost() As Boolean
            Get
                Return CType(Me("FormTopMost"), Boolean)
            End Get
            Set
                Me("FormTopMost") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ImageSaveFolder() As String
            Get
                Return CType(Me("ImageSaveFolder"), String)
            End Get
            Set
                Me("ImageSaveFolder") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ImageSaveSleepFirst() As Integer
            Get
                Return CType(Me("ImageSaveSleepFirst"), Integer)
            End Get
            Set
                Me("ImageSaveSleepFirst") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ImageSaveSleepOther() As Integer
            Get
                Return CType(Me("ImageSaveSleepOther"), Integer)
            End Get
            Set
                Me("ImageSaveSleepOther") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property InitialOneSecondIntervals() As Boolean
            Get
                Return CType(Me("InitialOneSecondIntervals"), Boolean)
            End Get
            Set
                Me("InitialOneSecondIntervals") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property MarkerCustom() As Boolean
            Get
                Return CType(Me("MarkerCustom"), Boolean)
            End Get
            Set
                Me("MarkerCustom") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MarkerFileName() As String
            Get
                Return CType(Me("MarkerFileName"), String)
            End Get
            Set
                Me("MarkerFileName") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MarkerPathName() As String
            Get
                Return CType(Me("MarkerPathName"), String)
            End Get
            Set
                Me("MarkerPathName") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property MeasurementInterval() As Integer
            Get
                Return CType(Me("MeasurementInterval"), Integer)
            End Get
            Set
                Me("MeasurementInterval") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property OverOnly() As Boolean
            Get
                Return CType(Me("OverOnly"), Boolean)
            End Get
            Set
                Me("OverOnly") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Beep")>
        Public Property PopupSound() As String
            Get
                Return CType(Me("PopupSound"), String)
            End Get
            Set
                Me("PopupSound") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property PopupSoundOff() As Boolean
            Get
                Return CType(Me("PopupSoundOff"), Boolean)
            End Get
            Set
                Me("PopupSoundOff") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("5")>
        Public Property PreSoundBeforeSec() As Integer
            Get
                Return CType(Me("PreSoundBeforeSec"), Integer)
            End Get
            Set
                Me("PreSoundBeforeSec") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("3")>
        Public Property PreSoundCount() As Integer
            Get
                Return CType(Me("PreSoundCount"), Integer)
            End Get
            Set
                Me("PreSoundCount") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property SaveSoundCount() As Integer
            Get
                Return CType(Me("SaveSoundCount"), Integer)
            End Get
            Set
                Me("SaveSoundCount") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("7")>
        Public Property ShadowDot() As Integer
            Get
                Return CType(Me("ShadowDot"), Integer)
            End Get
            Set
                Me("ShadowDot") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property ShadowRemove() As Boolean
            Get
                Return CType(Me("ShadowRemove"), Boolean)
            End Get
            Set
                Me("ShadowRemove") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("2000")>
        Public Property Signal1Hz() As Integer
            Get
                Return CType(Me("Signal1Hz"), Integer)
            End Get
            Set
                Me("Signal1Hz") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("120")>
        Public Property Signal1Time() As Integer
            Get
                Return CType(Me("Signal1Time"), Integer)
            End Get
            Set
                Me("Signal1Time") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>
        Public Property Signal2Hz() As Integer
            Get
                Return CType(Me("Signal2Hz"), Integer)
            End Get
            Set
                Me("Signal2Hz") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("300")>
        Public Property Signal2Time() As Integer
            Get
                Return CType(Me("Signal2Time"), Integer)
            End Get
            Set
                Me("Signal2Time") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property TempBarGrapheCount() As Boolean
            Get
                Return CType(Me("TempBarGrapheCount"), Boolean)
            End Get
            Set
                Me("TempBarGrapheCount") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property TempBarGrapheInformation() As Boolean
            Get
                Return CType(Me("TempBarGrapheInformation"), Boolean)
            End Get
            Set
                Me("TempBarGrapheInformation") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("40")>
        Public Property TempBarGrapheMinimumValue() As Integer
            Get
                Return CType(Me("TempBarGrapheMinimumValue"), Integer)
            End Get
            Set
                Me("TempBarGrapheMinimumValue") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property TempBarGrapheTime() As Boolean
            Get
                Return CType(Me("TempBarGrapheTime"), Boolean)
            End Get
            Set
                Me("TempBarGrapheTime") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property TempMaxColorEnabled() As Boolean
            Get
                Return CType(Me("TempMaxColorEnabled"), Boolean)
            End Get
            Set
                Me("TempMaxColorEnabled") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("255, 255, 255, 0")>
        Public Property TempMaxColorInSide() As String
            Get
                Return CType(Me("TempMaxColorInSide"), String)
            End Get
            Set
                Me("TempMaxColorInSide") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>
        Public Property TempMaxColorOutSide() As String
            Get
                Return CType(Me("TempMaxColorOutSide"), String)
            End Get
            Set
                Me("TempMaxColorOutSide") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("80")>
        Public Property WarningTemp() As String
            Get
                Return CType(Me("WarningTemp"), String)
            End Get
            Set
                Me("WarningTemp") = Value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.AsCpuTempGraphe.My.MySettings
            Get
                Return Global.AsCpuTempGraphe.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
