Option Strict Off

Imports System.IO
Imports System.Reflection

Partial Public Class FormMain
    Inherits Form

    ''' <summary>
    ''' Handles the form's Load event. The order of steps matters because later steps read fields
    ''' set by earlier ones; for example, the marker and cursor lookups fall back to
    ''' TempIconPathName, which is only assigned partway through.
    ''' </summary>
    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ThisFormName = MyBase.Name
        ' ModuleName tags every log entry and error dialog from this handler; if the form's Name
        ' is "FormMain", it becomes "FormMain.FormMain_Load".
        Dim ModuleName As String = ThisFormName & "." & MethodBase.GetCurrentMethod().Name
        LogDebugNumberOutPreParation(ModuleName)

        ' The values logged below are read after this Initialize call has run with the same
        ' ModuleName.
        Initialize(ModuleName)

        Dim CurrentProcessName As String = Process.GetCurrentProcess().ProcessName
        ' The returned array includes this process, so a length above 1 means at least one other
        ' instance with the same process name is already running.
        If Process.GetProcessesByName(CurrentProcessName).Length > 1 Then
            ' Show is non-modal, so loading continues while the wait form is on screen.
            FormWaitMultipleStartups.Show()
        End If

        ' The entries from here down form a startup dump of paths, identity and settings in the
        ' debug log. Each entry passes 0 and False to LogDebugNumberOut and changes no state, so
        ' an entry can be added or removed without affecting the form.
        LogDebugNumberOut(ModuleName, 0, "Line = 273 ,  " & FuncCurrentLineNumberGet(273) &
                           "    Start.", False)
        ' The full command line is recorded in both the normal log and the debug log, so either
        ' log alone shows how the program was started.
        LogOut(ModuleName, "Start.  " & CommandLineArgumentAll)
        LogDebugOut(ModuleName, "Start.  " & CommandLineArgumentAll)
        ' FuncFolderResolution is applied here only to build the logged text; the raw
        ' ExecutePathName is what later builds TempIconPathName.
        LogDebugNumberOut(ModuleName, 0, "Line = 275 ,  " & FuncCurrentLineNumberGet(275) &
                                         "          ExecutePathName = '" & FuncFolderResolution(ModuleName, ExecutePathName, "", 105, 2) & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 278 ,  " & FuncCurrentLineNumberGet(278) &
                                         "          ExecuteFileName = '" & ExecuteFileName & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 279 ,  " & FuncCurrentLineNumberGet(279) &
                                         "          ExecuteBaseName = '" & ExecuteBaseName & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 280 ,  " & FuncCurrentLineNumberGet(280) &
                                         "              ProgramName = '" & ProgramName & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 281 ,  " & FuncCurrentLineNumberGet(281) &
                                         "             ProgramTitle = '" & ProgramTitle & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 282 ,  " & FuncCurrentLineNumberGet(282) &
                                         "           ProgramVersion = '" & ProgramVersion & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 283 ,  " & FuncCurrentLineNumberGet(283) &
                                         "             ComputerName = '" & ComputerName & "' ( Dns.GetHostName )", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 284 ,  " & FuncCurrentLineNumberGet(284) &
                                         "                 UserName = '" & UserName & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 285 ,  " & FuncCurrentLineNumberGet(285) &
                                         "      ------------------- - -------------------------------------", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 287 ,  " & FuncCurrentLineNumberGet(287) &
                                         "       Adjustment1SecTime = '" & Adjustment1SecTime.ToString & "' ( mSec )", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 288 ,  " & FuncCurrentLineNumberGet(288) &
                                         "       DebugIntervalMsec  = '" & DebugIntervalMsec & "' ( mSec )", False)
        ' Settings are looked up by string key, so a misspelled or missing key throws at run time
        ' instead of failing to compile.
        LogDebugNumberOut(ModuleName, 0, "Line = 289 ,  " & FuncCurrentLineNumberGet(289) &
                                         "       Measure.Interval   = '" & My.Settings.Item("MeasurementInterval") & "'" &
                                                " ( Sec )", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 290 ,  " & FuncCurrentLineNumberGet(290) &
                                         "             FormTopMost  = '" & My.Settings.Item("FormTopMost") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 291 ,  " & FuncCurrentLineNumberGet(291) &
                                         "             FormAutoHide = '" & My.Settings.Item("FormAutoHide") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 293 ,  " & FuncCurrentLineNumberGet(293) &
                                         "      DisplayLimitTop     = '" & My.Settings.Item("DisplayLimitTop") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 294 ,  " & FuncCurrentLineNumberGet(294) &
                                         "      DisplayLimitLeft    = '" & My.Settings.Item("DisplayLimitLeft") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 295 ,  " & FuncCurrentLineNumberGet(295) &
                                         "      DisplayLimitRight   = '" & My.Settings.Item("DisplayLimitRight") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 296 ,  " & FuncCurrentLineNumberGet(296) &
                                         "      DisplayLimitBottom0 = '" & My.Settings.Item("DisplayLimitBottom0") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 297 ,  " & FuncCurrentLineNumberGet(297) &
                                         "      DisplayLimitBottom1 = '" & My.Settings.Item("DisplayLimitBottom1") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 299 ,  " & FuncCurrentLineNumberGet(299) &
                                         "                 OverOnly = '" & My.Settings.Item("OverOnly") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 301 ,  " & FuncCurrentLineNumberGet(301) &
                                         "          LogOut          = '" & LogOutFlag & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 302 ,  " & FuncCurrentLineNumberGet(302) &
                                         "          LogDebugOut     = '" & LogDebugOutFlag & "'", False)
        ' DebugOutFlag is logged for indices 0 through 9, the same range the title-building loop
        ' further down scans.
        LogDebugNumberOut(ModuleName, 0, "Line = 303 ,  " & FuncCurrentLineNumberGet(303) &
                                         "          DebugOutFlag(0) = '" & DebugOutFlag(0) & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 304 ,  " & FuncCurrentLineNumberGet(304) &
                                         "          DebugOutFlag(1) = '" & DebugOutFlag(1) & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 305 ,  " & FuncCurrentLineNumberGet(305) &
                                         "          DebugOutFlag(2) = '" & DebugOutFlag(2) & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 306 ,  " & FuncCurrentLineNumberGet(306) &
                                         "          DebugOutFlag(3) = '" & DebugOutFlag(3) & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 307 ,  " & FuncCurrentLineNumberGet(307) &
                                         "          DebugOutFlag(4) = '" & DebugOutFlag(4) & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 308 ,  " & FuncCurrentLineNumberGet(308) &
                                         "          DebugOutFlag(5) = '" & DebugOutFlag(5) & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 309 ,  " & FuncCurrentLineNumberGet(309) &
                                         "          DebugOutFlag(6) = '" & DebugOutFlag(6) & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 310 ,  " & FuncCurrentLineNumberGet(310) &
                                         "          DebugOutFlag(7) = '" & DebugOutFlag(7) & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 311 ,  " & FuncCurrentLineNumberGet(311) &
                                         "          DebugOutFlag(8) = '" & DebugOutFlag(8) & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 312 ,  " & FuncCurrentLineNumberGet(312) &
                                         "          DebugOutFlag(9) = '" & DebugOutFlag(9) & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 314 ,  " & FuncCurrentLineNumberGet(314) &
                                         "      TempMaxColorEnabled = '" & My.Settings.Item("TempMaxColorEnabled") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 315 ,  " & FuncCurrentLineNumberGet(315) &
                                         "      TempMaxColorOutSide = '" & My.Settings.Item("TempMaxColorOutSide") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 316 ,  " & FuncCurrentLineNumberGet(316) &
                                         "      TempMaxColorInSide  = '" & My.Settings.Item("TempMaxColorInSide") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 317 ,  " & FuncCurrentLineNumberGet(317) &
                                         "                 IconTest = '" & IconTestFlag & "'", False)

        ' The ImageSaveFolder logged here is whatever it holds before it is reread from
        ' My.Settings further down. When it is empty, the default ImagePathName is shown alongside
        ' it instead of a resolved folder.
        If ImageSaveFolder = "" Then
            LogDebugNumberOut(ModuleName, 0, "Line = 320 ,  " & FuncCurrentLineNumberGet(320) &
                                             "          ImageSaveFolder = '" & ImageSaveFolder & "' ( Default = '" & ImagePathName & "' )", False)
        Else
            LogDebugNumberOut(ModuleName, 0, "Line = 322 ,  " & FuncCurrentLineNumberGet(322) &
                                             "          ImageSaveFolder = '" & FuncFolderResolution(ModuleName, ImageSaveFolder, "", 121, 2) & "'", False)
        End If
        LogDebugNumberOut(ModuleName, 0, "Line = 326 ,  " & FuncCurrentLineNumberGet(326) &
                                         "             ShadowRemove = '" & My.Settings.Item("ShadowRemove") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 327 ,  " & FuncCurrentLineNumberGet(327) &
                                         "             ShadowDot    = '" & My.Settings.Item("ShadowDot") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 328 ,  " & FuncCurrentLineNumberGet(328) &
                                         "              PopupSound  = '" & My.Settings.Item("PopupSound") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 329 ,  " & FuncCurrentLineNumberGet(329) &
                                         "              Signal1Hz   = '" & My.Settings.Item("Signal1Hz") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 330 ,  " & FuncCurrentLineNumberGet(330) &
                                         "              Signal1Time = '" & My.Settings.Item("Signal1Time") & "'" &
                                                " ( mSec )", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 331 ,  " & FuncCurrentLineNumberGet(331) &
                                         "              Signal2Hz   = '" & My.Settings.Item("Signal2Hz") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 332 ,  " & FuncCurrentLineNumberGet(332) &
                                         "              Signal2Time = '" & My.Settings.Item("Signal2Time") & "'" &
                                                " ( mSec )", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 333 ,  " & FuncCurrentLineNumberGet(333) &
                                         "            PopupSoundOff = '" & My.Settings.Item("PopupSoundOff") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 334 ,  " & FuncCurrentLineNumberGet(334) &
                                         "              WarningTemp = '" & My.Settings.Item("WarningTemp") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 335 ,  " & FuncCurrentLineNumberGet(335) &
                                         "      ImageSaveSleepFirst = '" & My.Settings.Item("ImageSaveSleepFirst") & "'" &
                                                " ( mSec )", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 336 ,  " & FuncCurrentLineNumberGet(336) &
                                         "      ImageSaveSleepOther = '" & My.Settings.Item("ImageSaveSleepOther") & "'" &
                                                " ( mSec )", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 337 ,  " & FuncCurrentLineNumberGet(337) &
                                         "      ------------------ - --------------------------------------------------------", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 340 ,  " & FuncCurrentLineNumberGet(340) &
                                         "        TempBarGrapheMinimumValue = '" & My.Settings.Item("TempBarGrapheMinimumValue") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 341 ,  " & FuncCurrentLineNumberGet(341) &
                                         "        TempBarGrapheFlag = '" & TempBarGrapheFlag & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 342 ,  " & FuncCurrentLineNumberGet(342) &
                                         "       TempBarGrapheCount = '" & My.Settings.Item("TempBarGrapheCount") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 343 ,  " & FuncCurrentLineNumberGet(343) &
                                         "        TempBarGrapheTime = '" & My.Settings.Item("TempBarGrapheTime") & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 344 ,  " & FuncCurrentLineNumberGet(344) &
                                         "      ------------------ - --------------------------------------------------------", False)
        ' Geometry keys are built from the form's Name, for example "FormMain_Left". The Object
        ' from My.Settings is converted implicitly to the Integer properties.
        Me.Left = My.Settings.Item(MyBase.Name & "_Left")
        Me.Top = My.Settings.Item(MyBase.Name & "_Top")
        Me.Width = My.Settings.Item(MyBase.Name & "_Width")
        Me.Height = My.Settings.Item(MyBase.Name & "_Height")

        Dim monitor As Screen

        '    フォームの幅のパラメータを設定する。
        Select Case Me.Width
            ' A saved width is snapped to one of three presets by the midpoints between them. For
            ' example, with presets of 400, 800 and 1200 the cut-offs are 600 and 1000, so a
            ' stored width of 700 becomes 800 and a width of 1000 becomes 1200.
            Case < (WidthNarrow + WidthNormal) / 2
                Me.Width = WidthNarrow
            Case < (WidthNormal + WidthWide) / 2
                Me.Width = WidthNormal
                ' At normal width the fourteen helper labels are shown; the narrow case leaves
                ' their visibility as the designer set it.
                Label100S.Visible = True
                Label10M.Visible = True
                LabelSave.Visible = True
                LabelOver.Visible = True
                Label95.Visible = True
                Label90.Visible = True
                Label85.Visible = True
                Label80.Visible = True
                LabelTop.Visible = True
                LabelSound.Visible = True
                LabelHide.Visible = True
                LabelBeep.Visible = True
                LabelSig1.Visible = True
                LabelSig2.Visible = True
            Case Else
                Me.Width = WidthWide
                ' At wide width the same fourteen labels that the normal width shows are hidden.
                Label100S.Visible = False
                Label10M.Visible = False
                LabelSave.Visible = False
                LabelOver.Visible = False
                Label95.Visible = False
                Label90.Visible = False
                Label85.Visible = False
                Label80.Visible = False
                LabelTop.Visible = False
                LabelSound.Visible = False
                LabelHide.Visible = False
                LabelBeep.Visible = False
                LabelSig1.Visible = False
                LabelSig2.Visible = False
        End Select

        '    フォームの原点のパラメータを設定する。
        DialogMessage = ""
        ' Besides building a text listing of every monitor, the loop lowers WindowLimitX to the
        ' smallest left edge found among the screens, but only if that edge is below its current
        ' value.
        For Each monitor In Screen.AllScreens
            DialogMessage = DialogMessage & "デバイス名  :  " & monitor.DeviceName &
                             vbCrLf & "        X , Y  :  " & monitor.Bounds.X & " , " & monitor.Bounds.Y &
                             vbCrLf & " 高さ x 幅  :  " & monitor.Bounds.Height & " x " & monitor.Bounds.Width &
                             vbCrLf & vbCrLf
            If monitor.Bounds.X < WindowLimitX Then
                WindowLimitX = monitor.Bounds.X
            End If
            ' WindowMainWidth is taken only while it is still -1, so it records the width of the
            ' first screen enumerated and ignores the rest.
            If WindowMainWidth = -1 Then
                WindowMainWidth = monitor.Bounds.Width
            End If
        Next
        DialogMessage = DialogMessage & "    x Limit  :  " & WindowLimitX

        ' Or evaluates both sides, and either one triggers the prompt. On a single monitor at 0,0,
        ' a form at Left 0 or Top 0 is prompted, while a form at 10,10 is not. The monitor listing
        ' built above is replaced by this prompt text.
        If (Me.Left <= WindowLimitX) Or (Me.Top <= 0) Then
            DialogMessage = "フォームの表示位置は次のとおりです。" & vbCrLf & vbCrLf &
                "    FoemMain.Left,Top = " & Me.Left & "," & Me.Top & vbCrLf & vbCrLf &
                "     はい(Y)" & vbTab & " 300,300 にします。" & vbCrLf &
                "  いいえ(N)" & vbTab & " このまま続行します。"
            ' DefaultButton2 makes No the default, so pressing Enter keeps the stored position.
            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, DialogTitle)
            If DialogAnswer = MsgBoxResult.Yes Then
                Me.Left = 300
                Me.Top = 300
            End If
        End If

        '    FormSetteiを表示します。
        If FormSettingShowFlag Then
            ' The settings form is opened with its Return button greyed out and Restart
            ' highlighted in red, and the main form is then minimised and hidden. The rest of this
            ' handler still runs, so the main form is fully configured behind it.
            FormSetting.ButtonReturn.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            FormSetting.ButtonReturn.Enabled = False
            FormSetting.ButtonReStart.ForeColor = System.Drawing.Color.White
            FormSetting.ButtonReStart.BackColor = System.Drawing.Color.Red
            FormSetting.Show()
            Me.WindowState = FormWindowState.Minimized
            Me.Hide()
        End If

        '    Pramater を読み込む。
        Adjustment1SecTime = My.Settings.Item("Adjustment1SecTime")

        '    ポップアップ設定ラジオボタンを設定する。
        LabelBeep.Enabled = False
        ' All three sound labels start disabled, and only the one matching the stored choice is
        ' re-enabled.
        LabelSig1.Enabled = False
        LabelSig2.Enabled = False
        ' UCase on both sides makes the match case-insensitive, so "beep" and "BEEP" both select
        ' the Beep button.
        Select Case UCase(My.Settings.Item("PopupSound"))
            Case UCase("Beep")
                RadioButtonPopupBeep.Checked = True
                LabelBeep.Enabled = True
            Case UCase("Signal1")
                RadioButtonPopupSignal1.Checked = True
                LabelSig1.Enabled = True
            Case UCase("Signal2")
                RadioButtonPopupSignal2.Checked = True
                LabelSig2.Enabled = True
            ' An unrecognised value checks the Beep button but leaves LabelBeep disabled, unlike
            ' an explicit "Beep".
            Case Else
                RadioButtonPopupBeep.Checked = True
        End Select

        '    最前面に表示のチェックボックスを設定する。
        CheckBoxFormTopMost.Checked = My.Settings.Item("FormTopMost")

        '    ▼ ポップアップの背景色 がタカだ、こが一番落ち着く。
        PictureBoxCameraBackColor(ModuleName)

        '    「温度取得」状態を設定する。
        AutoSaveFlag = My.Settings.Item("AutoSave")
        ' The check box is only written when the setting is True; otherwise it keeps its designer
        ' state. The OverOnly block below follows the same pattern.
        If AutoSaveFlag Then
            CheckBoxAutoSave.Checked = AutoSaveFlag
        End If

        '    「警告温度超えのみ」状態を設定する。
        OverOnlyFlag = My.Settings.Item("OverOnly")
        If OverOnlyFlag Then
            CheckBoxOverOnly.Checked = OverOnlyFlag
        End If

        '    警告温度ラジオボタンを設定する。
        WarningTemp = Val(My.Settings.Item("WarningTemp"))
        ' Val reads the leading number of the setting text, so "85" gives 85 and non-numeric text
        ' gives 0, which falls through to the out-of-range case. WarningTempMax starts equal to
        ' WarningTemp.
        WarningTempMax = WarningTemp
        Label95.Enabled = False
        Label90.Enabled = False
        Label85.Enabled = False
        Label80.Enabled = False
        ' The exact values 80, 85, 90 and 95 are tested before the range, so they select their own
        ' buttons even though they also lie inside 41 to ArrayIndexMax.
        Select Case WarningTemp
            Case 80
                RadioButtonTemp80.Checked = True
                Label80.Enabled = True
            Case 85
                RadioButtonTemp85.Checked = True
                Label85.Enabled = True
            Case 90
                RadioButtonTemp90.Checked = True
                Label90.Enabled = True
            Case 95
                RadioButtonTemp95.Checked = True
                Label95.Enabled = True
            ' Any other value in the range reuses the 95 button and label, retitled with the
            ' actual value. For example, 72 shows as "72℃" on RadioButtonTemp95 and "72" on
            ' Label95.
            Case 41 To ArrayIndexMax
                RadioButtonTemp95.Checked = True
                Label95.Enabled = True
                RadioButtonTemp95.Text = WarningTemp.ToString & "℃"
                Label95.Text = WarningTemp.ToString
            Case Else
                ' Values below 41 or above ArrayIndexMax show this dialog. OK continues with 80,
                ' and Cancel terminates the program.
                DialogMessage = vbCrLf & DialogTitle & vbCrLf &
                                "Module name : " & ModuleName & vbCrLf &
                                "Source code : Line = 523 , " & FuncCurrentLineNumberGet(523) & vbCrLf & vbCrLf &
                                "警告温度 " & My.Settings.Item("WarningTemp") & " が範囲外です。" & vbCrLf & vbCrLf &
                                "    80℃ に設定して処理します。"
                DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, DialogTitle)
                If DialogAnswer = MsgBoxResult.Cancel Then
                    ' End stops the process without normal form shutdown, so the tray icon is
                    ' hidden first to keep it from lingering in the notification area.
                    NotifyIcon1.Visible = False
                    End
                End If
                ' The fallback is written to My.Settings and saved before being read back, so
                ' WarningTemp, WarningTempMax and the stored setting agree from here on.
                My.Settings.Item("WarningTemp") = "80"
                My.Settings.Save()
                RadioButtonTemp80.Checked = True
                WarningTemp = Val(My.Settings.Item("WarningTemp"))
                WarningTempMax = WarningTemp
        End Select

        '    「床の影を消す」のチェックボックスの状態を設定する。
        If My.Settings.Item("ShadowRemove") Then
            ' Removing the floor shadow is implemented by making PictureBoxShadow visible.
            PictureBoxShadow.Visible = True
            CheckBoxShadowRemove.Checked = True
        End If

        '    「ふだんは隠れる」のチェックボックスの状態を設定する。
        If My.Settings.Item("FormAutoHide") Then
            CheckBoxFormAutoHide.Checked = True
            LabelHide.Enabled = True
        End If

        ' The logic is inverted: LabelSound is enabled only when popup sound is not switched off.
        If My.Settings.Item("PopupSoundOff") Then
            CheckBoxPopupSoundOff.Checked = True
        Else
            LabelSound.Enabled = True
        End If
        ' PerformClick raises each radio button's Click event, so that button's own handler runs
        ' now with the current form state.
        Select Case My.Settings.Item("DrawingDurationSec")
            Case 100
                RadioButtonDrawing100s.PerformClick()
            Case 600
                RadioButtonDrawing10m.PerformClick()
            Case Else
                ' There is no fallback for the drawing duration. Any value other than 100 or 600
                ' beeps, reports the value and ends the program immediately.
                Beep()
                DialogMessage = "My.Settings('DrawingDurationSec') = '" & My.Settings.Item("DrawingDurationSec") & "'" & vbCrLf & vbCrLf &
                                "Line = 569 , " & FuncCurrentLineNumberGet(569) & "  AbNormal End."
                DialogAnswer = MsgBox(DialogMessage, vbExclamation, DialogTitle)
                End
        End Select

        ' IconTest mode is made visible by an ivory form background.
        If IconTestFlag Then
            Me.BackColor = System.Drawing.Color.Ivory
        End If

        '    表示用のメッセージをクリアする。
        LabelArray = {LabelTime0, LabelTime1, LabelTime2, LabelTime3, LabelTime4, LabelTime5,
                      LabelTime6, LabelTime7, LabelTime8, LabelTime9, LabelTime10}
        ' The array holds eleven labels, LabelTime0 through LabelTime10; the loop blanks those up
        ' to LabelArrayIndexMax before the status lines are written below.
        For LabelArrayCount = 0 To LabelArrayIndexMax
            LabelArray(LabelArrayCount).Text = ""
        Next LabelArrayCount

        ' The tray icon's tooltip is the process name, the same name used in the
        ' duplicate-instance check.
        NotifyIcon1.Text = CurrentProcessName
        NotifyIcon1.Visible = True
        '    負荷率が100%を超えるとデスクトップから見えなくなる。回避策としてふだんはタスクバーに置く。
        Me.ShowInTaskbar = False

        ' The icon folder is a fixed subfolder beside the executable, and TempIconFileFlag records
        ' only whether the icon file existed at this moment.
        TempIconPathName = ExecutePathName & "\AsCpuTempGraphe_IconImage"
        TempIconFileName = ProgramTitle & ".ico"
        TempIconFileFlag = File.Exists(TempIconPathName & "\" & TempIconFileName)
        LabelTempIconPathName.Text = "TempIconPathName = " & TempIconPathName
        If TempIconPathName = "" Then
            LogDebugNumberOut(ModuleName, 0, "Line = 599 ,  " & FuncCurrentLineNumberGet(599) &
                                             "        TempIconPathName = '" & TempIconPathName & "'", False)
        Else
            LogDebugNumberOut(ModuleName, 0, "Line = 601 ,  " & FuncCurrentLineNumberGet(601) &
                                             "        TempIconPathName = '" & FuncFolderResolution(ModuleName, TempIconPathName, "", 104, 2) & "'", False)
        End If
        LogDebugNumberOut(ModuleName, 0, "Line = 605 ,  " & FuncCurrentLineNumberGet(605) &
                                         "        TempIconFileName = '" & TempIconFileName & "'", False)
        LogDebugNumberOut(ModuleName, 0, "Line = 606 ,  " & FuncCurrentLineNumberGet(606) &
                                         "        TempIconFileFlag = '" & TempIconFileFlag & "'", False)

        ' ReDim without Preserve discards any earlier contents. Both arrays get ArrayAllocation +
        ' 1 elements because VB array bounds are inclusive.
        ReDim CpuTempArray(ArrayAllocation)
        ReDim TimeArray(ArrayAllocation)

        ' The timer is enabled and then its interval is changed to 1000; setting Interval on an
        ' enabled Timer restarts its count, so one-second ticks are measured from here.
        ' IntervalCount is reset in between.
        Timer1Sec.Interval = 100
        Me.Refresh()
        Timer1Sec.Enabled = True
        IntervalCount = 0
        Timer1Sec.Interval = 1000

        LabelTime10.Text = "agency FENTEVAN"
        ' Shows the active threshold, for example "  Warning = 80℃".
        LabelTime9.Text = "  Warning = " & WarningTemp.ToString & "℃"

        ImageSaveFolder = My.Settings.Item("ImageSaveFolder")
        ' The stored folder replaces the default ImagePathName only when the stored value is
        ' non-empty.
        If ImageSaveFolder <> "" Then
            ImagePathName = ImageSaveFolder
        End If
        ' Booleans concatenate as "True" and "False", giving eight possible keys. Each enabled
        ' flag takes a status label from LabelTime8 downward, and the folder line lands on the
        ' next free label. For example, LogOut and IconTest on gives "True,False,True": LogOut on
        ' LabelTime8, IconTest on LabelTime7 and the folder on LabelTime6.
        Select Case LogOutFlag & "," & LogDebugOutFlag & "," & IconTestFlag
            Case "False,False,False"
                LabelTime8.Text = "ImageSaveFolder = " & ImagePathName
            Case "False,False,True"
                LabelTime8.Text = "IconTest"
                LabelTime7.Text = "ImageSaveFolder = " & ImagePathName
            Case "False,True,False"
                LabelTime8.Text = "LogDebugOut"
                LabelTime7.Text = "ImageSaveFolder = " & ImagePathName
            Case "False,True,True"
                LabelTime8.Text = "LogDebugOut"
                LabelTime7.Text = "IconTest"
                LabelTime6.Text = "ImageSaveFolder = " & ImagePathName
            Case "True,False,False"
                LabelTime8.Text = "LogOut"
                LabelTime7.Text = "ImageSaveFolder = " & ImagePathName
            Case "True,False,True"
                LabelTime8.Text = "LogOut"
                LabelTime7.Text = "IconTest"
                LabelTime6.Text = "ImageSaveFolder = " & ImagePathName
            Case "True,True,False"
                LabelTime8.Text = "LogOut"
                LabelTime7.Text = "LogDebugOut"
                LabelTime6.Text = "ImageSaveFolder = " & ImagePathName
            Case "True,True,True"
                LabelTime8.Text = "LogOut"
                LabelTime7.Text = "LogDebugOut"
                LabelTime6.Text = "IconTest"
                LabelTime5.Text = "ImageSaveFolder = " & ImagePathName
        End Select

        ' The title shows the dialog title, the computer name and today's date as yyyy/MM/dd; log
        ' flags are appended only when they are on.
        Me.Text = DialogTitle & "    ComputerName = " & ComputerName & "    Date = " & Format(Now, "yyyy/MM/dd")
        If LogOutFlag Then
            Me.Text = Me.Text & "    LogOut=" & LogOutFlag
        End If
        If LogDebugOutFlag Then
            Me.Text = Me.Text & "    LogDebugOut=" & LogDebugOutFlag
        End If

        '    デバッグ出力：DebugOut = 1 ～ 9 表示用
        DebugOutValue = ""
        ' Builds a comma list of the debug indices that are on. Index 2 is skipped while
        ' TempBarGrapheFlag is set. For example, flags 1 and 3 on give "DebugOut=1 , 3";
        ' DebugOutValue collects the same indices with a "DebugOut_" prefix.
        For DebugOutIndex As Integer = 0 To 9
            If Not (DebugOutIndex = 2 And TempBarGrapheFlag) AndAlso DebugOutFlag(DebugOutIndex) Then
                If DebugOutValue = "" Then
                    DebugOutValue = "DebugOut_" & DebugOutIndex.ToString
                    DebugOutNumber = "DebugOut=" & DebugOutIndex.ToString
                Else
                    DebugOutValue = DebugOutValue & " , " & DebugOutIndex.ToString
                    DebugOutNumber = DebugOutNumber & " , " & DebugOutIndex.ToString
                End If
            End If
        Next DebugOutIndex

        ' DebugOutNumber is appended only when at least one index was collected, which
        ' DebugOutValue being non-empty signals.
        If DebugOutValue <> "" Then
            Me.Text = Me.Text & "    " & DebugOutNumber
        End If

        If TempBarGrapheFlag Then
            Me.Text = Me.Text & "    TempBarGraphe"
        End If

        If IconTestFlag Then
            Me.Text = Me.Text & "    IconTest=True"
        End If

        Me.Refresh()

        ' A WinForms Transparent background paints its parent's content, so the label is
        ' reparented into PictureBox1 to let the graph show through behind it.
        PictureBox1.Controls.Add(LabelHighTemperature)
        LabelHighTemperature.BackColor = System.Drawing.Color.Transparent
        LabelHighTemperature.Text = "Wait a moment..."
        LabelHighTemperature.ForeColor = System.Drawing.Color.Lime
        LabelHighTemperature.Visible = True
        LabelHighTemperature.BringToFront()

        ' The grid is drawn once into a bitmap sized to PictureBox1 and set as its Image.
        Dim GraphPanelWidth As Integer = PictureBox1.Width
        Dim canvas As Bitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim gra As Graphics = Graphics.FromImage(canvas)

        ' Seven horizontal lines are drawn hLineBase + k × hLineStep down for k = 0 to 6, each
        ' with its own pen, from HorizonLineColot100 on the first line to HorizonLineColor40 on
        ' the last. Each line runs from vLineBase to 5 pixels short of the right edge.
        gra.DrawLine(HorizonLineColot100, vLineBase, hLineBase, GraphPanelWidth - 5, hLineBase)
        gra.DrawLine(HorizonLineColot90, vLineBase, hLineBase + hLineStep * 1, GraphPanelWidth - 5, hLineBase + hLineStep * 1)
        gra.DrawLine(HorizonLineColot80, vLineBase, hLineBase + hLineStep * 2, GraphPanelWidth - 5, hLineBase + hLineStep * 2)
        gra.DrawLine(HorizonLineColot70, vLineBase, hLineBase + hLineStep * 3, GraphPanelWidth - 5, hLineBase + hLineStep * 3)
        gra.DrawLine(HorizonLineColot60, vLineBase, hLineBase + hLineStep * 4, GraphPanelWidth - 5, hLineBase + hLineStep * 4)
        gra.DrawLine(HorizonLineColot50, vLineBase, hLineBase + hLineStep * 5, GraphPanelWidth - 5, hLineBase + hLineStep * 5)
        gra.DrawLine(HorizonLineColor40, vLineBase, hLineBase + hLineStep * 6, GraphPanelWidth - 5, hLineBase + hLineStep * 6)

        ' Vertical lines are drawn every 100 pixels from vLineBase, spanning from the first to the
        ' last horizontal line. A width of 1000 gives eleven offsets, 0 to 1000, and GDI+ clips
        ' any that fall past the bitmap.
        For TateSen = 0 To GraphPanelWidth Step 100
            gra.DrawLine(System.Drawing.Pens.Silver, vLineBase + TateSen, hLineBase, vLineBase + TateSen, hLineBase + hLineStep * 6)
        Next TateSen

        ' Only the Graphics object is disposed; the bitmap stays alive as PictureBox1's image.
        gra.Dispose() ' graの破棄
        PictureBox1.Image = canvas

        ' Each BringToFront puts its control on top of the ones before it, so LabelCenterMark ends
        ' uppermost and PictureBox1 lowest of these four.
        PictureBox1.BringToFront()
        LabelCaptureMark.BringToFront()
        PictureBoxMarker.BringToFront()
        LabelCenterMark.BringToFront()

        Try
            ' The marker is used only if MarkerFlag is already on. A blank path setting falls back
            ' to the icon folder.
            If MarkerFlag Then
                Dim MarkerPathName As String = My.Settings.Item("MarkerPathName")
                Dim MarkerFileName As String = My.Settings.Item("MarkerFileName")

                If MarkerPathName = "" Then
                    MarkerPathName = TempIconPathName
                End If
                If MarkerPathName <> "" And MarkerFileName <> "" Then
                    ' MarkerFlag is overwritten with the file's existence, so later code sees it
                    ' off when the file is missing. If either name is blank, the flag is left
                    ' unchanged. When the file exists, the marker image replaces the capture-mark
                    ' label.
                    MarkerFlag = File.Exists(MarkerPathName & "\" & MarkerFileName)

                    If MarkerFlag Then
                        PictureBoxMarker.ImageLocation = MarkerPathName & "\" & MarkerFileName
                        PictureBoxMarker.Visible = True
                        LabelCaptureMark.Visible = False
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any exception during the marker lookup is reported with its message, and loading
            ' then continues without the marker.
            DialogMessage = "モジュール名 = " & ModuleName & vbCrLf &
                                "      行番号 = 810" & vbCrLf & vbCrLf &
                                "   処理内容 : MarkerPathName , MarkerFIleName" & vbCrLf &
                                "                      の存在確認・マーカー割り当て" & vbCrLf & vbCrLf &
                                ex.Message & vbCrLf & vbCrLf &
                                "無視して継続します。"
            DialogAnswer = MsgBox(DialogMessage, vbExclamation, DialogTitle)
        End Try

        Try
            ' The cursor lookup mirrors the marker one: it uses the same blank-path fallback to
            ' the icon folder and overwrites CursorFlag with the file's existence.
            If CursorFlag Then
                Dim CursorPathName As String = My.Settings.Item("CursorPathName")
                Dim CursorFileName As String = My.Settings.Item("CursorFileName")

                If CursorPathName = "" Then
                    CursorPathName = TempIconPathName
                End If
                If CursorPathName <> "" And CursorFileName <> "" Then
                    CursorFlag = File.Exists(CursorPathName & "\" & CursorFileName)

                    If CursorFlag Then
                        ' The Cursor constructor loads the file from disk; a file it cannot read
                        ' throws into the Catch below, which reports the error and continues.
                        Me.Cursor = New Cursor(CursorPathName & "\" & CursorFileName)
                    End If
                End If

            End If
        Catch ex As Exception
            DialogMessage = "モジュール名 = " & ModuleName & vbCrLf &
                                "      行番号 = 866" & vbCrLf & vbCrLf &
                                "   処理内容" & vbCrLf &
                                "                CursorPathName , CursorFileName" & vbCrLf &
                                "                      の存在確認・アイコン割り当て" & vbCrLf & vbCrLf &
                                ex.Message & vbCrLf & vbCrLf &
                                "無視して継続します。"
            DialogAnswer = MsgBox(DialogMessage, vbExclamation, DialogTitle)
        End Try

        ' ColorBunri is expected to fill the shared fields ColorAlpha, ColorRed, ColorGreen and
        ' ColorBlue from the setting. Each brush must be built straight after its own call because
        ' the next call overwrites those fields.
        ColorBunri(ModuleName, My.Settings.Item("TempMaxColorOutSide"))
        TempMaxColorOutSide = New SolidBrush(Color.FromArgb(ColorAlpha, ColorRed, ColorGreen, ColorBlue))
        ColorBunri(ModuleName, My.Settings.Item("TempMaxColorInSide"))
        TempMaxColorInSide = New SolidBrush(Color.FromArgb(ColorAlpha, ColorRed, ColorGreen, ColorBlue))

        ' FormReadyFlag is set only after the brushes, grid and labels exist.
        FormReadyFlag = True
        LabelImageSaveCount.Text = "ImageSaveCount = " & ImageSaveCount.ToString
        LabelImageSaveSleepFirst.Text = "ImageSaveSleepFirst = " & My.Settings.Item("ImageSaveSleepFirst").ToString & " mSec"
        LabelImageSaveSleepOther.Text = "ImageSaveSleepOther = " & My.Settings.Item("ImageSaveSleepOther").ToString & " mSec"

        '    My.Settings を表示する。
        If DebugParameterFlag Then
            ' With DebugParameterFlag on, DebugParameterFlagShow is called with True once the form
            ' is set up.
            DebugParameterFlagShow(ModuleName, True)
        End If

        '    デバック用の待機実行オブジェクトを表示する。
        If DebugTempStandbyFlag Then
            ' The debug standby controls are enabled, made visible and raised above the other
            ' controls only when DebugTempStandbyFlag is on.
            ButtonDebugStart.Enabled = True
            LabelDebugTempPathName.Enabled = True
            LabelDebugTempFileName.Enabled = True
            LabelDebugTempCount.Enabled = True
            ButtonDebugStart.Visible = True
            LabelDebugTempPathName.Visible = True
            LabelDebugTempFileName.Visible = True
            LabelDebugTempCount.Visible = True
            LabelDebugTempPathName.BringToFront()
            LabelDebugTempFileName.BringToFront()
            LabelDebugTempCount.BringToFront()
            ButtonDebugStart.BringToFront()
        End If

        ' These two labels are placed at fixed pixel coordinates within their container,
        ' independent of the width preset chosen above.
        LabelInitialOneSecond.Left = 1068
        LabelInitialOneSecond.Top = 98
        LabelHighTemp.Left = 1100
        LabelHighTemp.Top = 140

        LogDebugNumberOut(ModuleName, 0, "Line = 910 ,  " & FuncCurrentLineNumberGet(910) &
                                         "    End.", False)
        ' The end marker is padded so the whole entry spans PartitionWidth(0) characters; for
        ' example, a width of 80 and a 20-character EndOfLogData add 60 asterisks.
        LogDebugNumberOut(ModuleName, 0, EndOfLogData & FuncCharacterRepeat(ModuleName, "*",
                      PartitionWidth(0) - Len(EndOfLogData)), False)


    End Sub

End Class
