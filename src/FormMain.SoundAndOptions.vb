' Handles the main form's option controls, popup sounds, debug switches and shutdown, with every
' option written to My.Settings and saved at once. Check boxes and radio buttons store their
' value, then update the labels that depend on it, and most handlers end by moving focus to
' ButtonClose. Ringing plays the sound named in the saved settings, so a handler must save before
' it calls Ringing. PopupSoundDetailShow repaints the sound detail labels after each sound change.
' ColorBunri parses color text into the shared Moji* text fields and Color* number fields, and
' closing the form always goes through ApplicationTerminationProcessing.
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Management
Imports System.Reflection

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The option is saved first and TopMost is then read back from the saved setting, so the
    ''' window matches what was stored. CheckedChanged also fires when Checked is set from code, so
    ''' assigning Checked from code writes and saves the setting here too.
    ''' </summary>
    Private Sub CheckBoxFormTopMost_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxFormTopMost.CheckedChanged
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        My.Settings("FormTopMost") = CheckBoxFormTopMost.Checked
        My.Settings.Save()
        Me.TopMost = CBool(My.Settings("FormTopMost"))
        LabelTop.Enabled = CheckBoxFormTopMost.Checked

        ' Moves focus off the toggled check box onto ButtonClose; the other option handlers here
        ' end the same way.
        ButtonClose.Select()
    End Sub
    ''' <summary>
    ''' Handles Click, not CheckedChanged, so setting Checked from code does not raise this event;
    ''' only a user click or PerformClick stores the value. PictureBoxShadow.Visible is set straight
    ''' from the stored flag.
    ''' </summary>
    Private Sub CheckBoxShadowRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxShadowRemove.Click

        My.Settings("ShadowRemove") = CheckBoxShadowRemove.Checked
        My.Settings.Save()
        PictureBoxShadow.Visible = CBool(My.Settings("ShadowRemove"))
        ButtonClose.Select()

    End Sub
    ''' <summary>
    ''' Here FormAutoHide is only stored and reflected on LabelHide; nothing else in this handler
    ''' acts on it.
    ''' </summary>
    Private Sub CheckBoxFormAutoHide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxFormAutoHide.Click

        My.Settings("FormAutoHide") = CheckBoxFormAutoHide.Checked
        My.Settings.Save()
        LabelHide.Enabled = CheckBoxFormAutoHide.Checked
        ButtonClose.Select()

    End Sub
    ''' <summary>
    ''' The setting is saved before Ringing is called, and Ringing reads PopupSoundOff again itself.
    ''' If the order were reversed, switching the sound back on would leave Ringing seeing the old
    ''' True value, and the confirming ring would stay silent.
    ''' </summary>
    Private Sub CheckBoxPopupSoundOff_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxPopupSoundOff.CheckedChanged
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        My.Settings("PopupSoundOff") = CheckBoxPopupSoundOff.Checked
        My.Settings.Save()
        ' VB reads the second "=" as a comparison, so Enabled becomes the inverse of Checked: the
        ' sound group is usable only while the sound is on.
        GroupBoxPopupSound.Enabled = CheckBoxPopupSoundOff.Checked = False
        LabelSound.Enabled = CheckBoxPopupSoundOff.Checked = False
        If CheckBoxPopupSoundOff.Checked = False Then
            Ringing(MethodName + " 5/8  Line = 2841 , " & FuncCurrentLineNumberGet(2841), 1)
        End If
        ' Runs whether the sound was turned on or off, so the red highlight moves between the OFF
        ' row and the row of the chosen sound.
        PopupSoundDetailShow(MethodName)
        ButtonClose.Select()
    End Sub
    ''' <summary>
    ''' Plays the configured sound RingingCount times, unless PopupSoundOff is set, and blocks the
    ''' calling thread while it plays. For "Beep", the first pass gives one beep and each later pass
    ''' gives two, Beep2Interval apart; a count of 3 gives 1+2+2 = 5 beeps. For "Signal1" and
    ''' "Signal2", each pass plays a tone and then pads the pass to 300 ms. Any other PopupSound
    ''' value plays nothing and writes one error log entry per pass.
    ''' </summary>
    Private Sub Ringing(ByVal CallModule As String, ByVal RingingCount As Integer)
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        Call LogDebugNumberOut(MethodName, 3, CallModule + "  Line = 2856 , " & FuncCurrentLineNumberGet(2856) & "  RingingCount = " + RingingCount.ToString + vbNewLine, False)
        ' Reads the saved flag, not the check box, so callers must save the flag before calling.
        If CBool(My.Settings("PopupSoundOff")) = False Then
            For I = 1 To RingingCount
                Select Case My.Settings("PopupSound")
                    Case "Beep"
                        Beep()
                        ' Only passes after the first add a second beep, so a single ring is one
                        ' plain beep.
                        If I <> 1 Then
                            ' The setting is converted to an Integer millisecond wait between the
                            ' two beeps.
                            Thread.Sleep(My.Settings("Beep2Interval"))
                            Beep()
                        End If
                    Case "Signal1"
                        ' Console.Beep accepts a frequency from 37 to 32767 Hz and a positive
                        ' duration; a setting outside that range throws from this call, and this
                        ' method has no handler around it.
                        Console.Beep(CInt(My.Settings("Signal1Hz")), CInt(My.Settings("Signal1Time")))
                        ' Pads each pass to 300 ms: with Signal1Time = 200 it waits 100 ms, and
                        ' with 400 the wait is negative and skipped.
                        Dim SignalWait As Integer = 300 - CInt(My.Settings("Signal1Time"))
                        If 0 < SignalWait Then
                            Thread.Sleep(SignalWait)
                        End If
                    Case "Signal2"
                        Console.Beep(CInt(My.Settings("Signal2Hz")), CInt(My.Settings("Signal2Time")))
                        Dim SignalWait As Integer = 300 - CInt(My.Settings("Signal2Time"))
                        If 0 < SignalWait Then
                            Thread.Sleep(SignalWait)
                        End If
                    ' An unrecognized name is logged with the value found, and the loop goes on to
                    ' the next pass.
                    Case Else
                        Call LogErrorOut(MethodName, "ModuleName = " + MethodName + " , My.Settings('PopupSound') = " & My.Settings("PopupSound") & "  Setting data error.")
                End Select
            Next
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both on the button that became checked and on the one that was cleared.
    ''' Only the checked button stores its name, but both call PopupSoundDetailShow, so the labels
    ''' are refreshed twice for each switch.
    ''' </summary>
    Private Sub RadioButtonPopupBeep_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonPopupBeep.CheckedChanged
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        If RadioButtonPopupBeep.Checked = True Then
            My.Settings("PopupSound") = "Beep"
            My.Settings.Save()
            LabelBeep.Enabled = True
            LabelSig1.Enabled = False
            LabelSig2.Enabled = False
            ' Until FormReadyFlag is set, choosing a sound saves it without a preview. Once it is
            ' set, one ring of the new sound plays, using the PopupSound value saved just above.
            If FormReadyFlag = True Then
                Call Ringing(MethodName + " 6/8  Line = 2940 , " & FuncCurrentLineNumberGet(2940), 1)
            End If
        End If
        PopupSoundDetailShow(MethodName)
    End Sub
    Private Sub RadioButtonPopupSignal1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonPopupSignal1.CheckedChanged
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        ' Same pattern as the Beep handler: exactly one of LabelBeep, LabelSig1 and LabelSig2
        ' stays enabled, matching the stored sound.
        If RadioButtonPopupSignal1.Checked = True Then
            My.Settings("PopupSound") = "Signal1"
            My.Settings.Save()
            LabelBeep.Enabled = False
            LabelSig1.Enabled = True
            LabelSig2.Enabled = False
            If FormReadyFlag = True Then
                Call Ringing(MethodName + " 7/8  Line = 2962 , " & FuncCurrentLineNumberGet(2962), 1)
            End If
        End If
        PopupSoundDetailShow(MethodName)
    End Sub
    Private Sub RadioButtonPopupSignal2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonPopupSignal2.CheckedChanged
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        ' Same as the other two sound handlers, for "Signal2".
        If RadioButtonPopupSignal2.Checked = True Then
            My.Settings("PopupSound") = "Signal2"
            My.Settings.Save()
            LabelBeep.Enabled = False
            LabelSig1.Enabled = False
            LabelSig2.Enabled = True
            If FormReadyFlag = True Then
                Call Ringing(MethodName + " 8/8  Line = 2984 , " & FuncCurrentLineNumberGet(2984), 1)
            End If
        End If

        PopupSoundDetailShow(MethodName)
    End Sub

    ''' <summary>
    ''' Each temperature button sets only its own TempUpper flag; no code in this file clears these
    ''' flags.
    ''' </summary>
    Private Sub ButtonTemp40_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTemp40.Click
        TempUpper40Flag = True
        ButtonClose.Select()
    End Sub
    Private Sub ButtonTemp50_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTemp50.Click
        TempUpper50Flag = True
        ButtonClose.Select()
    End Sub
    Private Sub ButtonTemp60_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTemp60.Click
        TempUpper60Flag = True
        ButtonClose.Select()
    End Sub
    Private Sub ButtonTemp70_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTemp70.Click
        TempUpper70Flag = True
        ButtonClose.Select()
    End Sub
    Private Sub ButtonTemp80_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTemp80.Click
        TempUpper80Flag = True
        ButtonClose.Select()
    End Sub
    Private Sub ButtonTemp85_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTemp85.Click
        TempUpper85Flag = True
        ButtonClose.Select()
    End Sub
    Private Sub ButtonTemp90_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTemp90.Click
        TempUpper90Flag = True
        ButtonClose.Select()
    End Sub
    Private Sub ButtonTemp95_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTemp95.Click
        TempUpper95Flag = True
        ButtonClose.Select()
    End Sub
    Private Sub ButtonTemp100_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTemp100.Click
        TempUpper100Flag = True
        ButtonClose.Select()
    End Sub
    ''' <summary>
    ''' e.Cancel is never set, so closing cannot be cancelled here; every close goes through the
    ''' termination routine.
    ''' </summary>
    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        Call ApplicationTerminationProcessing(MethodName)

    End Sub
    ''' <summary>
    ''' Timer1Sec is stopped first so it cannot tick while the form shuts down. When ReStartFlag is
    ''' False, End terminates the process at once, so nothing after this point in the closing
    ''' sequence runs.
    ''' </summary>
    Private Sub ApplicationTerminationProcessing(ByVal CallModule As String)
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        Timer1Sec.Enabled = False
        If ReStartFlag = True Then
            ' The Application.Restart that raised this closing goes on and starts the new instance.
        Else
            End
        End If
    End Sub
    ''' <summary>
    ''' Turns the button pink, writes one marker entry for each debug number from 2 through 9, then
    ''' turns it green after 200 ms. Refresh forces the pink to be drawn now; without it the UI
    ''' thread stays busy until the color is already green, and the pink would never be seen.
    ''' </summary>
    Private Sub ButtonDebugCheckMark_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDebugCheckMark.Click
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        ButtonDebugCheckMark.BackColor = Color.HotPink
        Refresh()
        Call LogDebugNumberOut("★★★★★★★★★★★", 2, "   Line = 3068 , " & FuncCurrentLineNumberGet(3068) & "  " + MethodName + "  " + FuncCharacterRepeat(MethodName, "★", 20), False)
        Call LogDebugNumberOut("★★★★★★★★★★★", 3, "   Line = 3069 , " & FuncCurrentLineNumberGet(3069) & "  " + MethodName + "  " + FuncCharacterRepeat(MethodName, "★", 20), False)
        Call LogDebugNumberOut("★★★★★★★★★★★", 4, "   Line = 3070 , " & FuncCurrentLineNumberGet(3070) & "  " + MethodName + "  " + FuncCharacterRepeat(MethodName, "★", 20), False)
        Call LogDebugNumberOut("★★★★★★★★★★★", 5, "   Line = 3071 , " & FuncCurrentLineNumberGet(3071) & "  " + MethodName + "  " + FuncCharacterRepeat(MethodName, "★", 20), False)
        Call LogDebugNumberOut("★★★★★★★★★★★", 6, "   Line = 3072 , " & FuncCurrentLineNumberGet(3072) & "  " + MethodName + "  " + FuncCharacterRepeat(MethodName, "★", 20), False)
        Call LogDebugNumberOut("★★★★★★★★★★★", 7, "   Line = 3073 , " & FuncCurrentLineNumberGet(3073) & "  " + MethodName + "  " + FuncCharacterRepeat(MethodName, "★", 20), False)
        Call LogDebugNumberOut("★★★★★★★★★★★", 8, "   Line = 3074 , " & FuncCurrentLineNumberGet(3074) & "  " + MethodName + "  " + FuncCharacterRepeat(MethodName, "★", 20), False)
        Call LogDebugNumberOut("★★★★★★★★★★★", 9, "   Line = 3075 , " & FuncCurrentLineNumberGet(3075) & "  " + MethodName + "  " + FuncCharacterRepeat(MethodName, "★", 20), False)
        Thread.Sleep(200)
        ButtonDebugCheckMark.BackColor = Color.MediumSpringGreen
    End Sub
    ''' <summary>
    ''' Splits color text into Moji* strings and Color* integers. With fewer than four
    ''' comma-separated parts, an optional leading alpha is followed by an HTML color, so
    ''' "200,#FF8000" gives A=200, R=255, G=128, B=0, and "#FF8000" alone gives A=255. With four or
    ''' more parts, the values are read in order as A, R, G, B. Empty input clears the Moji* fields
    ''' but keeps the Color* values from the previous call, and the range check then tests those old
    ''' values.
    ''' </summary>
    Public Sub ColorBunri(ByVal CallModule As String, ByVal ColorData As String)
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        MojiAlpha = ""
        MojiRed = ""
        MojiGreen = ""
        MojiBlue = ""

        Dim TextData As String = ColorData
        Dim MojiToke As String = ""

        Dim ColorValue As Integer = 0
        Dim Works As Integer = 0

        If TextData <> "" Then
            ' Fewer than three commas selects the HTML color path.
            If TextData.Split(",").Length < 4 Then
                Try
                    If InStr(TextData, ",") = 0 Then
                        ' Without a comma the whole text is treated as the color, and alpha
                        ' defaults to fully opaque.
                        MojiAlpha = 255
                        ColorAlpha = 255
                    Else
                        ' Left includes the comma itself ("200,"), and Val stops at the first
                        ' character that is not a number, so only 200 is read.
                        MojiAlpha = Val(Microsoft.VisualBasic.Left(TextData, InStr(TextData, ",")))
                        ColorAlpha = Val(Microsoft.VisualBasic.Left(TextData, InStr(TextData, ",")))
                        TextData = Microsoft.VisualBasic.Right(TextData, Microsoft.VisualBasic.Len(TextData) - InStr(TextData, ","))
                    End If

                    ' FromHtml accepts "#RRGGBB", "#RGB" and named colors. Invalid text throws and
                    ' only shows the message, which leaves MojiRed, MojiGreen and MojiBlue empty
                    ' and the Color* values from before.
                    Dim myColor As System.Drawing.Color = System.Drawing.ColorTranslator.FromHtml(TextData)
                    MojiRed = myColor.R
                    ColorRed = myColor.R
                    MojiGreen = myColor.G
                    ColorGreen = myColor.G
                    MojiBlue = myColor.B
                    ColorBlue = myColor.B

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else

                ' Adding ", " gives the last value a trailing comma, so the loop reads it like the
                ' others. For "255, 10, 20, 30" the passes read "255", " 10", " 20" and " 30", and
                ' the " " left over ends the loop. Val skips the leading spaces, but the Moji*
                ' strings keep them.
                TextData += ", "
                While InStr(TextData, ", ") <> 0
                    Works += 1
                    MojiToke = Microsoft.VisualBasic.Left(TextData, TextData.IndexOf(","))
                    ColorValue = Val(MojiToke)
                    Select Case Works
                        Case 1
                            MojiAlpha = MojiToke
                            ColorAlpha = ColorValue
                        Case 2
                            MojiRed = MojiToke
                            ColorRed = ColorValue
                        Case 3
                            MojiGreen = MojiToke
                            ColorGreen = ColorValue
                        Case 4
                            MojiBlue = MojiToke
                            ColorBlue = ColorValue
                        ' A fifth or later value is read and then ignored.
                        Case Else
                    End Select
                    TextData = Microsoft.VisualBasic.Right(TextData, Microsoft.VisualBasic.Len(TextData) - InStr(TextData, ","))
                End While

            End If
        End If

        ' This check covers both parsing paths, so an out-of-range value from either path, or one
        ' left from an earlier call, is replaced.
        If ColorAlpha < 0 Or 255 < ColorAlpha Or
            ColorRed < 0 Or 255 < ColorRed Or
            ColorGreen < 0 Or 255 < ColorGreen Or
            ColorBlue < 0 Or 255 < ColorBlue Then
            MessageBox.Show("呼び出し元:  " + CallModule + vbNewLine + vbNewLine +
                                "         データ:  " + ColorData + vbNewLine + vbNewLine +
                                "                     Alpha" + vbTab + MojiAlpha + vbNewLine +
                                        "                     Red" + vbTab + MojiRed + vbNewLine +
                                        "                     Green" + vbTab + MojiGreen + vbNewLine +
                                        "                    Blue" + vbTab + MojiBlue + vbNewLine + vbNewLine +
                                    "色の設定値が不正です。" + vbNewLine + vbNewLine +
                                        "    0 から 255 の範囲で設定してください。" + vbNewLine + vbNewLine +
                                "代替値で処理を進めます。",
                                DialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            ButtonSetting.BackColor = Color.Yellow

            ' After the warning, all four channels fall back to 128, and ButtonSetting is left
            ' yellow.
            MojiAlpha = 128
            ColorAlpha = 128
            MojiRed = 128
            ColorRed = 128
            MojiGreen = 128
            ColorGreen = 128
            MojiBlue = 128
            ColorBlue = 128
        End If

    End Sub
    ''' <summary>
    ''' Shows the sound detail labels only while SettingDetailShowFlag is set, raising them above
    ''' overlapping controls when shown. Every call first resets all rows to ControlText and
    ''' LabelBeepFlag to "False", then colors one row red: the OFF row if the sound is off,
    ''' otherwise the row matching PopupSound. The match ignores case because both sides go through
    ''' UCase.
    ''' </summary>
    Private Sub PopupSoundDetailShow(ByVal CallModule As String)
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        If SettingDetailShowFlag = True Then
            LabelBeepEq.BringToFront()
            LabelBeepFlag.BringToFront()
            LabelSignal1.BringToFront()
            LabelSignal2.BringToFront()
            LabelOFF.BringToFront()

            LabelSignal1Hz.BringToFront()
            LabelSignal2Hz.BringToFront()
            LabelOffHz.BringToFront()

            LabelSignal1Time.BringToFront()
            LabelSignal2Time.BringToFront()
            LabelOffTime.BringToFront()
        End If

        LabelBeepEq.Visible = SettingDetailShowFlag
        LabelBeepFlag.Visible = SettingDetailShowFlag
        LabelSignal1.Visible = SettingDetailShowFlag
        LabelSignal2.Visible = SettingDetailShowFlag
        LabelOFF.Visible = SettingDetailShowFlag

        LabelSignal1Hz.Visible = SettingDetailShowFlag
        LabelSignal2Hz.Visible = SettingDetailShowFlag
        LabelOffHz.Visible = SettingDetailShowFlag

        LabelSignal1Time.Visible = SettingDetailShowFlag
        LabelSignal2Time.Visible = SettingDetailShowFlag
        LabelOffTime.Visible = SettingDetailShowFlag

        ' Hz and time texts are refreshed on every call, even while hidden, so they show the saved
        ' values as soon as they become visible.
        LabelSignal1Hz.Text = My.Settings("Signal1Hz") & " Hz"
        LabelSignal2Hz.Text = My.Settings("Signal2Hz") & " Hz"

        LabelSignal1Time.Text = My.Settings("Signal1Time") & " mSec"
        LabelSignal2Time.Text = My.Settings("Signal2Time") & " mSec"

        LabelBeepEq.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        LabelBeepFlag.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        LabelSignal1.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        LabelSignal1Hz.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        LabelSignal1Time.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        LabelSignal2.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        LabelSignal2Hz.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        LabelSignal2Time.ForeColor = Color.FromKnownColor(KnownColor.ControlText)

        LabelOFF.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        LabelOffHz.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        LabelOffTime.ForeColor = Color.FromKnownColor(KnownColor.ControlText)

        LabelBeepFlag.Text = "False"

        ' Reads the check box, not the saved setting, to decide whether the OFF row is
        ' highlighted.
        If CheckBoxPopupSoundOff.Checked = True Then
            LabelOFF.ForeColor = Color.Red
            LabelOffHz.ForeColor = Color.Red
            LabelOffTime.ForeColor = Color.Red
        Else
            Select Case UCase(My.Settings("PopupSound"))
                Case UCase("Beep")
                    LabelBeepFlag.Text = " True"
                    LabelBeepEq.ForeColor = Color.Red
                    LabelBeepFlag.ForeColor = Color.Red
                Case UCase("Signal1")
                    LabelSignal1.ForeColor = Color.Red
                    LabelSignal1Hz.ForeColor = Color.Red
                    LabelSignal1Time.ForeColor = Color.Red
                Case UCase("Signal2")
                    LabelSignal2.ForeColor = Color.Red
                    LabelSignal2Hz.ForeColor = Color.Red
                    LabelSignal2Time.ForeColor = Color.Red
                ' An unknown sound name leaves every row in the default color, with LabelBeepFlag
                ' showing "False".
                Case Else
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Each tick counts TimerSettingCount down by one: odd counts paint ButtonSetting pink and even
    ''' counts restore it, so the button blinks. Starting from 6, the ticks give pink at 5, 3 and 1,
    ''' then stop at 0, which also clears DebugParameterFlag and AdminFlag. The count must start
    ''' above zero; from zero it goes negative, never equals 0, and the timer keeps running.
    ''' </summary>
    Private Sub TimerSetting_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerSetting.Tick
        TimerSettingCount -= 1
        If TimerSettingCount = 0 Then
            TimerSetting.Enabled = False
            ButtonSetting.BackColor = SystemColors.Control
            DebugParameterFlag = False
            AdminFlag = False
        Else
            If TimerSettingCount Mod 2 = 0 Then
                ButtonSetting.BackColor = SystemColors.Control
            Else
                ButtonSetting.BackColor = Color.Pink
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides its own button, so debug mode can be started only once per session; the ivory
    ''' background shows the mode is on.
    ''' </summary>
    Private Sub ButtonDebugStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDebugStart.Click
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        Me.BackColor = Color.Ivory
        ButtonDebugStart.Visible = False
        ButtonClose.Select()
        DebugTempFlag = True
    End Sub
    ''' <summary>
    ''' A minimized form is hidden completely, which also takes it off the taskbar instead of
    ''' leaving it there minimized.
    ''' </summary>
    Private Sub Formmain_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        If WindowState = FormWindowState.Minimized Then
            Me.Visible = False
        End If
    End Sub
    Private Sub CheckBoxAutoSave_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxAutoSave.CheckedChanged
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        My.Settings("AutoSave") = CheckBoxAutoSave.Checked
        My.Settings.Save()
        AutoSaveFlag = CBool(My.Settings("AutoSave"))
        LabelSave.Enabled = AutoSaveFlag
        Call PictureBoxCameraBackColor(MethodName)
    End Sub
    ''' <summary>
    ''' Records the window state each time the form is activated; an unexpected value keeps the
    ''' previous WindowStateType text.
    ''' </summary>
    Private Sub FormMain_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Dim MethodName As String = ThisFormName + "." + MethodBase.GetCurrentMethod().Name

        Select Case WindowState
            Case FormWindowState.Normal
                WindowStateType = "Normal"
            Case FormWindowState.Minimized
                WindowStateType = "Minimized"
            Case FormWindowState.Maximized
                WindowStateType = "Maximized"
            Case Else
        End Select
        LabelMeWindowState.Text = "Me.WindowState = " + WindowStateType

    End Sub
    ''' <summary>
    ''' While DebugTempSetFlag is set, clicking this label with Ctrl, Shift and Alt all held shows
    ''' ButtonTemp100 and clicks it. Each mask test checks a single key, so other keys held at the
    ''' same time do not block it. The button is made visible first because PerformClick raises
    ''' Click only when the button can be selected.
    ''' </summary>
    Private Sub Label100R_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label100R.Click
        If DebugTempSetFlag = True Then
            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And
                (Control.ModifierKeys And Keys.Control) = Keys.Control And
                (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
                ButtonTemp100.Visible = True
                ButtonTemp100.PerformClick()
            End If
        End If
    End Sub
    Private Sub Label90R_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label90R.Click
        If DebugTempSetFlag = True Then
            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And
                (Control.ModifierKeys And Keys.Control) = Keys.Control And
                (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
                ButtonTemp90.Visible = True
                ButtonTemp90.PerformClick()
            End If
        End If
    End Sub
    Private Sub Label80R_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label80R.Click
        If DebugTempSetFlag = True Then
            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And
                (Control.ModifierKeys And Keys.Control) = Keys.Control And
                (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
                ButtonTemp80.Visible = True
                ButtonTemp80.PerformClick()
            End If
        End If
    End Sub
    Private Sub Label70R_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label70R.Click
        If DebugTempSetFlag = True Then
            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And
                (Control.ModifierKeys And Keys.Control) = Keys.Control And
                (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
                ButtonTemp70.Visible = True
                ButtonTemp70.PerformClick()
            End If
        End If
    End Sub
    Private Sub Label60R_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label60R.Click
        If DebugTempSetFlag = True Then
            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And
                (Control.ModifierKeys And Keys.Control) = Keys.Control And
                (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
                ButtonTemp60.Visible = True
                ButtonTemp60.PerformClick()
            End If
        End If
    End Sub
    Private Sub Label50R_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label50R.Click
        If DebugTempSetFlag = True Then
            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And
                (Control.ModifierKeys And Keys.Control) = Keys.Control And
                (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
                ButtonTemp50.Visible = True
                ButtonTemp50.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same hidden gesture for the lowest threshold; the labels for 85 and 95 have no such handler
    ''' here.
    ''' </summary>
    Private Sub Label40R_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label40R.Click
        If DebugTempSetFlag = True Then
            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And
                (Control.ModifierKeys And Keys.Control) = Keys.Control And
                (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
                ButtonTemp40.Visible = True
                ButtonTemp40.PerformClick()
            End If
        End If
    End Sub
End Class
