' Manages the main window's size, position and visibility, and takes screenshots of it. ResizeEnd
' snaps the width to one of three sizes, keeps the window inside display limits held in
' My.Settings, and stores its bounds under Me.Name-based keys. NotifyIcon1_Click restores the
' window from those keys, and ImageSave reads them as the FormMain_* settings to decide which
' screen rectangle to capture. As a result, a capture shows the bounds as of the last completed
' resize or move. FormPopUp records the pre-raise window state in WindowStateValue, and ImageSave
' later reads it to decide whether to minimize again. The other handlers save user choices to
' settings, relabel ButtonClose as ReStart, and refresh the camera colour.
Imports System.Management
Imports System.Reflection
Imports System.Drawing.Text

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Colours the camera picture box to show the auto-save mode. Pink means every capture is
    ''' saved, or only over-temperature captures are saved and TempOverFlag is set now. Yellow means
    ''' only over-temperature captures are saved and none is pending. The default control colour
    ''' means auto-save is off. The OverOnly checkbox is enabled only while auto-save is on.
    ''' </summary>
    Private Sub PictureBoxCameraBackColor(ByVal CallModule As String)

        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name

        Select Case True
            Case AutoSaveFlag = True
                If OverOnlyFlag = True Then
                    ' Inside this branch AutoSaveFlag and OverOnlyFlag are already True, so the
                    ' result depends on TempOverFlag alone.
                    If AutoSaveFlag = True And OverOnlyFlag = True And TempOverFlag = True Then
                        PictureBoxCamera.BackColor = Color.Pink
                    Else
                        PictureBoxCamera.BackColor = Color.Yellow
                    End If
                Else
                    PictureBoxCamera.BackColor = Color.Pink
                End If
                CheckBoxOverOnly.Enabled = True
            Case Else
                PictureBoxCamera.BackColor = Color.FromKnownColor(KnownColor.Control)
                CheckBoxOverOnly.Enabled = False
        End Select

    End Sub

    ''' <summary>
    ''' Brings the form to the front in the Normal state. Before doing so, it saves the state it had
    ''' in WindowStateValue so that ImageSave can send it back afterwards.
    ''' </summary>
    Private Sub FormPopUp(ByVal CallModule As String)

        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name

        Select Case Me.WindowState
            Case FormWindowState.Normal
                WindowStateType = "Normal"
            Case FormWindowState.Minimized
                WindowStateType = "Minimized"
            Case FormWindowState.Maximized
                WindowStateType = "Maximized"
        End Select
        ' WindowStateValue keeps the state as it was before the form was raised; WindowStateType
        ' is overwritten again below with the new state.
        WindowStateValue = WindowStateType

        LabelMeWindowState.Text = "Me.WindowState = " & WindowStateType

        ' Show, then Normal, then Activate in this order, so a hidden or minimized form is
        ' restored and gets focus. Refresh repaints it at once rather than waiting for the message
        ' loop.
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
        Me.Refresh()
        ButtonClose.Select()

        ' Reads the state again after the restore so the debug label shows the state that
        ' resulted.
        Select Case Me.WindowState
            Case FormWindowState.Normal
                WindowStateType = "Normal"
            Case FormWindowState.Minimized
                WindowStateType = "Minimized"
            Case FormWindowState.Maximized
                WindowStateType = "Maximized"
        End Select

        LabelMeWindowState.Text = "Me.WindowState = " & WindowStateType

    End Sub

    ''' <summary>
    ''' Runs when a move or resize ends. In the Normal state it snaps the width, keeps the window on
    ''' the screen area given by the DisplayLimit settings, and then saves the final bounds. The
    ''' saved bounds are read by NotifyIcon1_Click and ImageSave.
    ''' </summary>
    Private Sub FormMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

        Dim CurrentMethod As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name

        LogDebugNumberOut(CurrentMethod, 1, "Line = 2066 , " & FunctionCurrentLineNumberGet.FuncCurrentLineNumberGet(2066), False)

        Dim fLeftLimit As Integer
        Dim fRightLimit As Integer
        Dim fTopLimit As Integer
        Dim fBottomLimit0 As Integer
        Dim fBottomLimit1 As Integer

        ' The border is set back to Sizable on every resize, whatever style it had before.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Select Case Me.WindowState

            Case FormWindowState.Normal

                ' Width snapping waits until FormReadyFlag is set, so resizes during start-up are
                ' left as they are.
                If FormReadyFlag = True Then
                    ' The width snaps to the nearest of the three preset widths, using the
                    ' midpoints between them as cut-offs. With, say, 300, 500 and 800, the
                    ' cut-offs are 400 and 650: a width of 620 becomes 500 and a width of 700
                    ' becomes 800. The column labels are shown only at the normal width and hidden
                    ' at the wide width. At the narrow width their visibility is left unchanged.
                    Select Case Me.Width
                        Case Is < (WidthNarrow + WidthNormal) / 2
                            Me.Width = WidthNarrow
                        Case Is < (WidthNormal + WidthWide) / 2
                            Me.Width = WidthNormal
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
                End If

                fTopLimit = My.Settings.Item("DisplayLimitTop")
                fLeftLimit = My.Settings.Item("DisplayLimitLeft")
                fRightLimit = My.Settings.Item("DisplayLimitRight")
                fBottomLimit0 = My.Settings.Item("DisplayLimitBottom0")
                fBottomLimit1 = My.Settings.Item("DisplayLimitBottom1")

                ' Clamping is skipped whenever the left or right limit is 0, so a missing limit
                ' setting leaves the position alone.
                Select Case True
                    Case fLeftLimit = 0 Or fRightLimit = 0

                    Case Else
                        If Me.Top < 0 Then
                            Me.Top = fTopLimit
                        End If
                        ' The bottom limit depends on the side of the window: BottomLimit0 applies
                        ' when Left is negative and BottomLimit1 otherwise, so two screens with
                        ' different heights each get their own bottom edge.
                        If Me.Left < 0 Then
                            If Me.Top + Me.Height > fBottomLimit0 Then
                                Me.Top = fBottomLimit0 - Me.Height
                            End If
                        Else
                            If Me.Top + Me.Height > fBottomLimit1 Then
                                Me.Top = fBottomLimit1 - Me.Height
                            End If
                        End If
                        ' The right edge is clamped first and the left edge second, so a window
                        ' wider than the allowed span ends up aligned to the left limit.
                        If Me.Left + Me.Width > fRightLimit Then
                            Me.Left = fRightLimit - Me.Width
                        End If
                        If Me.Left < fLeftLimit Then
                            Me.Left = fLeftLimit
                        End If
                        ' Snaps the left edge after clamping. With Width 500, a Left of -50 to 50
                        ' becomes 0. A Left from -550 to -450 becomes -500, so the window sits
                        ' exactly one width to the left of 0. Any other Left is kept.
                        Select Case True
                            Case Me.Left >= -50 And Me.Left <= 50
                                Me.Left = 0
                            Case Me.Left < (Me.Width + 50) * -1 Or Me.Left > (Me.Width - 50) * -1
                            Case Else
                                Me.Left = 0 - Me.Width
                        End Select
                End Select

            ' Minimizing is turned into a hidden Normal window, so the form leaves the taskbar and
            ' is restored through the tray icon. The bounds saved below are therefore the Normal
            ' bounds.
            Case FormWindowState.Minimized
                Me.WindowState = FormWindowState.Normal
                Me.Visible = False
            Case FormWindowState.Maximized

            Case Else
                ' An unexpected state is reported and the process stops. The tray icon is hidden
                ' first so it does not stay in the tray after End.
                DialogMessage = vbCrLf & DialogTitle & vbCrLf & "ModuleName = " & CurrentMethod & vbCrLf & "      Line = 2180 , " & FunctionCurrentLineNumberGet.FuncCurrentLineNumberGet(2180) & vbCrLf & vbCrLf & "Error FormMain_Resize"
                DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation, DialogTitle)
                NotifyIcon1.Visible = False
                End
        End Select

        ' These values are saved for every state that reaches here, including a Maximized window.
        ' NotifyIcon1_Click restores from them and ImageSave captures from them.
        My.Settings.Item(Me.Name & "_Left") = Me.Left
        My.Settings.Item(Me.Name & "_Top") = Me.Top
        My.Settings.Item(Me.Name & "_Width") = Me.Width
        My.Settings.Item(Me.Name & "_Height") = Me.Height
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Restores the window from the tray using the bounds last saved by ResizeEnd.
    ''' </summary>
    Private Sub NotifyIcon1_Click(sender As Object, e As EventArgs) Handles NotifyIcon1.Click

        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name

        Me.Left = My.Settings.Item(Me.Name & "_Left")
        Me.Top = My.Settings.Item(Me.Name & "_Top")
        Me.Width = My.Settings.Item(Me.Name & "_Width")
        Me.Height = My.Settings.Item(Me.Name & "_Height")

        Me.WindowState = FormWindowState.Normal
        Me.Show()
        ' TopMost is switched on briefly so the restored form appears above other windows, then
        ' set back to the user's checkbox choice.
        Me.TopMost = True
        Me.Activate()
        Me.Refresh()
        ButtonClose.Select()
        Me.TopMost = CheckBoxFormTopMost.Checked

    End Sub

    ''' <summary>
    ''' Shows or hides the debug controls according to FlagValue, and shows the settings button
    ''' colours for the current DebugParameterFlag. Turning debug mode off also clears AdminFlag.
    ''' </summary>
    Public Sub DebugParameterFlagShow(ByVal CallModule As String, ByVal FlagValue As Boolean)

        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name

        ' Stops the TimerSetting countdown that the turquoise double-click starts.
        TimerSetting.Enabled = False

        If DebugParameterFlag = True Then
            ButtonSetting.ForeColor = Color.Blue
            ButtonSetting.BackColor = Color.HotPink
        Else
            ButtonSetting.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
            ButtonSetting.BackColor = Color.FromKnownColor(KnownColor.Control)
            AdminFlag = False
        End If

        SettingDetailShowFlag = FlagValue

        ' Any change to debug mode relabels ButtonClose as ReStart in yellow.
        ButtonClose.Text = "ReStart"
        ButtonClose.BackColor = Color.Yellow

        ButtonTemp95.Visible = FlagValue
        ButtonTemp90.Visible = FlagValue
        ButtonTemp85.Visible = FlagValue
        ButtonTemp80.Visible = FlagValue
        ButtonTemp50.Visible = FlagValue
        ButtonDebugCheckMark.Visible = FlagValue
        LabelDebugTempPathName.Visible = FlagValue
        LabelDebugTempFileName.Visible = FlagValue
        LabelDebugTempCount.Visible = FlagValue
        ButtonDebugStart.Visible = FlagValue

        ' While DebugTempStandbyFlag is set, the four debug-temperature controls stay visible and
        ' enabled even when FlagValue is False. Otherwise they follow FlagValue and are disabled.
        ' This block overrides the plain assignments just above.
        If DebugTempStandbyFlag = True Then
            LabelDebugTempPathName.Visible = True
            LabelDebugTempFileName.Visible = True
            LabelDebugTempCount.Visible = True
            ButtonDebugStart.Visible = True

            LabelDebugTempPathName.Enabled = True
            LabelDebugTempFileName.Enabled = True
            LabelDebugTempCount.Enabled = True
            ButtonDebugStart.Enabled = True

            LabelDebugTempPathName.BringToFront()
            LabelDebugTempFileName.BringToFront()
            LabelDebugTempCount.BringToFront()
            ButtonDebugStart.BringToFront()
        Else
            LabelDebugTempPathName.Visible = FlagValue
            LabelDebugTempFileName.Visible = FlagValue
            LabelDebugTempCount.Visible = FlagValue
            ButtonDebugStart.Visible = FlagValue

            LabelDebugTempPathName.Enabled = False
            LabelDebugTempFileName.Enabled = False
            LabelDebugTempCount.Enabled = False
            ButtonDebugStart.Enabled = False
        End If

        LabelIntervalCount.Visible = FlagValue
        LabelWarningCount.Visible = FlagValue
        LabelProgramVersion.Visible = FlagValue
        LabelTempIconPathName.Visible = FlagValue
        LabelDrawing100sReadyFlag.Visible = FlagValue
        LabelDrawing100sFlag.Visible = FlagValue
        LabelDrawing10mReadyFlag.Visible = FlagValue
        LabelDrawing10mFlag.Visible = FlagValue
        LabelLabelCaptureMark_Left.Visible = FlagValue
        LabelImageSaveCount.Visible = FlagValue
        LabelImageSaveSleepFirst.Visible = FlagValue
        LabelImageSaveSleepOther.Visible = FlagValue
        LabelWarningTemp.Visible = FlagValue
        LabelGrapheTempMax.Visible = FlagValue
        LabelWarningTempMax.Visible = FlagValue
        LabelMeWindowState.Visible = FlagValue
        LabelDebugParameterFlag.Visible = FlagValue
        LabelDebugIntervalFlag.Visible = FlagValue
        LabelTempOverFlag.Visible = FlagValue
        LabelImageSaveFlag.Visible = FlagValue


        ' The debug controls share space with the normal layout; BringToFront keeps them on top of
        ' the controls they overlap.
        ButtonTemp95.BringToFront()
        ButtonTemp90.BringToFront()
        ButtonTemp85.BringToFront()
        ButtonTemp80.BringToFront()
        ButtonTemp50.BringToFront()
        ButtonDebugCheckMark.BringToFront()
        LabelDebugTempPathName.BringToFront()
        LabelDebugTempFileName.BringToFront()
        LabelDebugTempCount.BringToFront()
        ButtonDebugStart.BringToFront()
        LabelWarningCount.BringToFront()
        LabelIntervalCount.BringToFront()
        LabelProgramVersion.BringToFront()
        LabelTempIconPathName.BringToFront()
        LabelDrawing100sReadyFlag.BringToFront()
        LabelDrawing100sFlag.BringToFront()
        LabelDrawing10mReadyFlag.BringToFront()
        LabelDrawing10mFlag.BringToFront()
        LabelLabelCaptureMark_Left.BringToFront()
        LabelImageSaveCount.BringToFront()
        LabelImageSaveSleepFirst.BringToFront()
        LabelImageSaveSleepOther.BringToFront()
        LabelWarningTemp.BringToFront()
        LabelGrapheTempMax.BringToFront()
        LabelWarningTempMax.BringToFront()
        LabelMeWindowState.BringToFront()
        LabelImageSaveFlag.BringToFront()
        LabelDebugParameterFlag.BringToFront()
        LabelDebugIntervalFlag.BringToFront()
        LabelTempOverFlag.BringToFront()

        ButtonClose.BackColor = Color.Yellow

        ' PopupSoundDetailShow is given this method's name as its caller, and the form is then
        ' repainted so the changes appear before Timer1Sec is switched on.
        PopupSoundDetailShow(ThisModuleName)

        Me.Refresh()

        Timer1Sec.Enabled = True

    End Sub

    ''' <summary>
    ''' Double-clicking the turquoise box toggles admin mode. Each time admin mode is turned on,
    ''' TimerSettingCount goes back to 15, and TimerSetting is disabled and re-enabled so its
    ''' interval starts again.
    ''' </summary>
    Private Sub PictureBoxSizeChangeRightTurquoise_DoubleClick(sender As Object, e As EventArgs) Handles PictureBoxSizeChangeRightTurquoise.DoubleClick

        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name
        AdminFlag = Not AdminFlag

        If AdminFlag Then
            ButtonSetting.BackColor = Color.Pink
            TimerSettingCount = 15
            TimerSetting.Enabled = False
            TimerSetting.Enabled = True
        Else
            ButtonSetting.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

    End Sub

    Private Sub ButtonSetting_Click(sender As Object, e As EventArgs) Handles ButtonSetting.Click

        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name

        ' Debug mode is toggled only when admin mode is on and Shift, Ctrl and Alt are all held
        ' during the click. A plain click opens FormSetting and minimizes this form.
        If AdminFlag = True And (Control.ModifierKeys And Keys.Shift) = Keys.Shift And (Control.ModifierKeys And Keys.Control) = Keys.Control And (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
            DebugParameterFlag = Not DebugParameterFlag

            If DebugParameterFlag Then
                ButtonSetting.ForeColor = Color.Blue
                ButtonSetting.BackColor = Color.HotPink
            Else
                ButtonSetting.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                ButtonSetting.BackColor = Color.FromKnownColor(KnownColor.Control)
                ' Leaving debug mode also ends admin mode, so toggling again needs another
                ' double-click on the turquoise box.
                AdminFlag = False
            End If

            DebugParameterFlagShow(ThisModuleName, DebugParameterFlag)
            ButtonClose.Select()
        Else
            FormSetting.Show()
            Me.WindowState = FormWindowState.Minimized
        End If

    End Sub

    ''' <summary>
    ''' A click on the camera image saves a screenshot now. Passing False means the auto-hide step
    ''' in ImageSave never re-minimizes the form after this click.
    ''' </summary>
    Private Sub PictureBoxCamera_Click(sender As Object, e As EventArgs) Handles PictureBoxCamera.Click

        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name

        ImageSave(ThisModuleName & " 6/6 " & " Line = 2450 , " & FunctionCurrentLineNumberGet.FuncCurrentLineNumberGet(2450), False)

    End Sub

    ''' <summary>
    ''' Captures the form's screen area to a PNG file in ImagePathName and also leaves the image on
    ''' the clipboard. ClickWithYourHandFlag lets the form minimize again afterwards when auto-hide
    ''' is on.
    ''' </summary>
    Private Sub ImageSave(ByVal CallModule As String, ByVal ClickWithYourHandFlag As Boolean)

        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name

        LogDebugNumberOut(ThisModuleName, 1, "Line = 2463 , " & FunctionCurrentLineNumberGet.FuncCurrentLineNumberGet(2463) & "  Start Sub " & ThisModuleName, False)
        LogDebugNumberOut(ThisModuleName, 1, "    Line = 2464 , " & FunctionCurrentLineNumberGet.FuncCurrentLineNumberGet(2464) & "        CallModule = " & CallModule & "  ClickWithYourHandFlag = " & ClickWithYourHandFlag, False)

        Dim BmpX As Integer = 0
        Dim BmpY As Integer = 0
        Dim BmpW As Integer = 0
        Dim BmpH As Integer = 0
        Dim ImageFileName As String
        Dim CaptureImage As Bitmap
        Dim CaptureGraph As Graphics

        Select Case Me.WindowState
            Case FormWindowState.Normal
                WindowStateType = "Normal"
            Case FormWindowState.Minimized
                WindowStateType = "Minimized"
            Case FormWindowState.Maximized
                WindowStateType = "Maximized"
        End Select

        LabelMeWindowState.Text = "Me.WindowState = " & WindowStateType

        ' Plays the save sound before the capture. SaveSoundCount is passed as text.
        Ringing(ThisModuleName & "       4/8 " & " Line = 2478 , " & FunctionCurrentLineNumberGet.FuncCurrentLineNumberGet(2478), SaveSoundCount.ToString)

        ' Outside debug modes, the high-temperature and one-second labels are hidden before
        ' capture, so they do not appear in the saved image.
        Select Case True
            Case DebugParameterFlag = False And DebugTempFlag = False
                LabelHighTemperature.Visible = False
                LabelInitialOneSecond.Visible = False
        End Select

        Me.Refresh()

        ' The -1 starting value is always replaced. When ShadowRemove is on, the ShadowDot width
        ' is cut from the capture on the left, right and bottom. With Left 100, Top 50, Width 500,
        ' Height 300 and ShadowDot 7, the capture starts at (107, 50) and measures 486 by 293.
        Dim ShadowDotValue As Integer = -1
        If My.Settings.Item("ShadowRemove") Then
            ShadowDotValue = My.Settings.Item("ShadowDot")
        Else
            ShadowDotValue = 0
        End If

        ' The rectangle comes from the bounds ResizeEnd last saved, not from the live Left and
        ' Top, so a move that has not yet ended is not captured.
        BmpX = My.Settings.Item("FormMain_Left") + ShadowDotValue
        BmpY = My.Settings.Item("FormMain_Top")
        BmpW = My.Settings.Item("FormMain_Width") - ShadowDotValue - ShadowDotValue
        BmpH = My.Settings.Item("FormMain_Height") - ShadowDotValue

        If FileNameAddTempFlag = True Then
            ' Pads the value to exactly four characters by keeping the rightmost four. 87 becomes
            ' "  87", and a longer value keeps only its last four characters.
            FileNameAddTemp = Strings.Right("    " & GrapheTempMax.ToString(), 4)
        Else
            FileNameAddTemp = ""
        End If

        If FileNameAddSleepFlag = True Then
            ' The first save shows the ImageSaveSleepFirst setting and later saves show
            ' ImageSaveSleepOther. The count shown is the number this save will have: " Count=1"
            ' when ImageSaveCount is still 0.
            If ImageSaveCount = 0 Then
                SleepShowData = " Count=" & (ImageSaveCount + 1).ToString & " Sleep=" & My.Settings.Item("ImageSaveSleepFirst")
            Else
                SleepShowData = " Count=" & (ImageSaveCount + 1).ToString & " Sleep=" & My.Settings.Item("ImageSaveSleepOther")
            End If
        Else
            SleepShowData = ""
        End If

        ' The name joins program, computer, date (yyyyMMdd) and time (HHmmss), then the optional
        ' temperature and sleep parts, and ends in .png.
        ImageFileName = ProgramName & " " & ComputerName & " " & Format(Now, "yyyyMMdd") & " " & Format(Now, "HHmmss") & FileNameAddTemp & SleepShowData & ".png"
        ' CopyFromScreen copies whatever pixels are on screen at that moment. The form is
        ' therefore restored, activated, made topmost and repainted first, so that it, and not a
        ' window covering it, is captured.
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
        Me.Refresh()
        CaptureImage = New Bitmap(BmpW, BmpH)
        CaptureGraph = Graphics.FromImage(CaptureImage)
        Me.Show()
        Me.TopMost = True
        Me.Activate()
        Me.Refresh()
        ButtonClose.Select()

        Try

            CaptureGraph.CopyFromScreen(New Point(BmpX, BmpY), New Point(0, 0), CaptureImage.Size)
            ' The capture goes through the clipboard: it is put there, so the user can also paste
            ' it, then read back and saved as PNG. Any failure in these steps is handled by the
            ' clipboard-error path below.
            Clipboard.SetImage(CaptureImage)
            Using ClipboardImage = Clipboard.GetImage
                ClipboardImage.Save(ImagePathName & "\" & ImageFileName, System.Drawing.Imaging.ImageFormat.Png)
            End Using

            ' The counter goes up only after the file has been written, so a failed save keeps the
            ' count and the next name's Count value unchanged.
            ImageSaveCount += 1
            LabelImageSaveCount.Text = "ImageSaveCount = " & ImageSaveCount.ToString

        Catch ex As Exception
            ' The Japanese text says an error occurred during clipboard processing. The first
            ' message, which includes the exception text, goes to the error log. The second one
            ' asks whether to try restarting the app.
            DialogMessage = "" & vbCrLf & DialogTitle & vbCrLf & "Module name : " & ThisModuleName & vbCrLf & "Source code : Line = 2580 , " & FunctionCurrentLineNumberGet.FuncCurrentLineNumberGet(2580) & vbCrLf & vbCrLf & "クリップボードの処理でエラーが発生しました。" & vbCrLf & vbCrLf & "    " & ex.Message
            LogErrorOut(ThisModuleName, DialogMessage)
            DialogMessage = "" & vbCrLf & DialogTitle & vbCrLf & "Module name : " & ThisModuleName & vbCrLf & "Source code : Line = 2589 , " & FunctionCurrentLineNumberGet.FuncCurrentLineNumberGet(2589) & vbCrLf & vbCrLf & "クリップボードの処理でエラーが発生しました。" & vbCrLf & vbCrLf & "    アプリの再起動を試してみますか？"
            DialogAnswer = MsgBox(DialogMessage, vbYesNo + vbCritical, DialogTitle)
            ' Yes sets ReStartFlag, waits 200 ms, and calls Application.Restart. No ends the
            ' process at once with End.
            If DialogAnswer = vbYes Then
                ReStartFlag = True
                Threading.Thread.Sleep(200)
                Application.Restart()
            Else
                End
            End If
        End Try
        CaptureGraph.Dispose()
        CaptureImage.Dispose()

        ' Undoes the temporary TopMost from the capture and returns to the user's checkbox choice.
        Me.TopMost = CheckBoxFormTopMost.Checked

        If ClickWithYourHandFlag = True Then
            If CheckBoxFormAutoHide.Checked = True Then
                ' WindowStateValue holds the state FormPopUp saw before raising the form. If the
                ' form was not Normal then, auto-hide minimizes it again once the capture is done.
                If WindowStateValue <> "Normal" Then
                    Me.WindowState = FormWindowState.Minimized
                End If
            End If
        End If

        Select Case Me.WindowState
            Case FormWindowState.Normal
                WindowStateType = "Normal"
            Case FormWindowState.Minimized
                WindowStateType = "Minimized"
            Case FormWindowState.Maximized
                WindowStateType = "Maximized"
        End Select

        LabelMeWindowState.Text = "Me.WindowState = " & WindowStateType
        LabelCenterMark.Visible = True
        ' Returns the capture colour and shows the shadow picture box only when ShadowRemove is
        ' on.
        PictureBoxCameraBackColor(ThisModuleName)

        PictureBoxShadow.Visible = My.Settings.Item("ShadowRemove")

    End Sub

    ''' <summary>
    ''' Selects the 100-second graph. MeasurementInterval is DrawingDurationSec / 100, so 100 gives
    ''' 1 second per step. Both values are saved to settings at once.
    ''' </summary>
    Private Sub RadioButtonDrawing100s_Click(sender As Object, e As EventArgs) Handles RadioButtonDrawing100s.Click

        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name

        DrawingDurationSec = 100
        MeasurementInterval = DrawingDurationSec / 100
        My.Settings.Item("DrawingDurationSec") = DrawingDurationSec
        My.Settings.Item("MeasurementInterval") = MeasurementInterval
        My.Settings.Save()

        TextBoxUodateInterval.Text = MeasurementInterval.ToString
        LabelUpdateIntervalUnit.Text = "Sec"

        ' Marks the 100-second mode as ready, clears the 10-minute ready flag, and enables only
        ' the 100S label.
        Drawing10mReadyFlag = False
        Drawing100sReadyFlag = True
        RadioButtonDrawing100s.Checked = True
        Label100S.Enabled = True
        Label10M.Enabled = False
        LabelInitialOneSecond.Visible = False

        ' The ReStart prompt appears only once the form is ready, so setting this button during
        ' start-up does not trigger it.
        If FormReadyFlag = True Then
            ButtonClose.Text = "ReStart"
            ButtonClose.BackColor = Color.Yellow
        End If

        PictureBoxCameraBackColor(ThisModuleName)
        ButtonClose.Select()

    End Sub

    ''' <summary>
    ''' Selects the 10-minute graph: 600 / 100 gives a 6-second interval. These values are saved to
    ''' settings before any temporary change below.
    ''' </summary>
    Private Sub RadioButtonDrawing10m_Click(sender As Object, e As EventArgs) Handles RadioButtonDrawing10m.Click

        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name

        DrawingDurationSec = 600
        MeasurementInterval = DrawingDurationSec / 100
        My.Settings.Item("DrawingDurationSec") = DrawingDurationSec
        My.Settings.Item("MeasurementInterval") = MeasurementInterval
        My.Settings.Save()

        TextBoxUodateInterval.Text = MeasurementInterval.ToString
        LabelUpdateIntervalUnit.Text = "Sec"

        ' This clears Drawing100sFlag and sets Drawing10mReadyFlag, then enables only the 10M
        ' label.
        Drawing100sFlag = False
        Drawing10mReadyFlag = True
        RadioButtonDrawing10m.Checked = True
        Label100S.Enabled = False
        Label10M.Enabled = True

        LabelInitialOneSecond.Visible = False
        If FormReadyFlag = True Then
            ButtonClose.Text = "ReStart"
            ButtonClose.BackColor = Color.Yellow
        End If

        ' During the first pass, while InitialOneSecondIntervalsFlag is set and ArrayIndex has not
        ' passed ArrayIndexMax, the running values drop back to 100 seconds and a 1-second
        ' interval. The saved settings stay at 600 and 6, and the one-second label is shown.
        If InitialOneSecondIntervalsFlag = True And ArrayIndex <= ArrayIndexMax Then
            LabelInitialOneSecond.Visible = True

            DrawingDurationSec = 100
            MeasurementInterval = DrawingDurationSec / 100
            TextBoxUodateInterval.Text = MeasurementInterval.ToString
        End If

        PictureBoxCameraBackColor(ThisModuleName)
        ButtonClose.Select()

    End Sub


    ''' <summary>
    ''' Saves the OverOnly choice and then reads it back from settings into OverOnlyFlag, so the
    ''' flag matches what was stored. The camera colour is updated to match the new choice.
    ''' </summary>
    Private Sub CheckBoxOverOnly_CheckedChanged_1(sender As Object, e As EventArgs) Handles CheckBoxOverOnly.CheckedChanged

        Dim ThisModuleName As String = ThisFormName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name

        My.Settings.Item("OverOnly") = CheckBoxOverOnly.Checked
        My.Settings.Save()
        OverOnlyFlag = My.Settings.Item("OverOnly")
        LabelOver.Enabled = OverOnlyFlag

        ' The ReStart prompt is limited to a ready form, so setting the box during loading does
        ' not trigger it.
        If FormReadyFlag Then
            ButtonClose.Text = "ReStart"
            ButtonClose.BackColor = Color.Yellow
        End If

        PictureBoxCameraBackColor(ThisModuleName)

    End Sub

    ''' <summary>
    ''' Saves 95 as text in the WarningTemp setting and enables only Label95. ButtonClose is
    ''' relabelled ReStart in yellow, whether or not the form is ready.
    ''' </summary>
    Private Sub RadioButtonTemp95_Click(sender As Object, e As EventArgs) Handles RadioButtonTemp95.Click

        My.Settings.Item("WarningTemp") = "95"
        My.Settings.Save()

        Label95.Enabled = True
        Label90.Enabled = False
        Label85.Enabled = False
        Label80.Enabled = False

        ButtonClose.Text = "ReStart"
        ButtonClose.BackColor = Color.Yellow
        ButtonClose.Select()

    End Sub

    ''' <summary>
    ''' Saves 90 as text in the WarningTemp setting and enables only Label90. ButtonClose is
    ''' relabelled ReStart in the same way as for 95.
    ''' </summary>
    Private Sub RadioButtonTemp90_Click(sender As Object, e As EventArgs) Handles RadioButtonTemp90.Click

        My.Settings.Item("WarningTemp") = "90"
        My.Settings.Save()

        Label95.Enabled = False
        Label90.Enabled = True
        Label85.Enabled = False
        Label80.Enabled = False

        ButtonClose.Text = "ReStart"
        ButtonClose.BackColor = Color.Yellow
        ButtonClose.Select()

    End Sub

    ''' <summary>
    ''' Saves 85 as text in the WarningTemp setting and enables only Label85. ButtonClose is
    ''' relabelled ReStart and focused.
    ''' </summary>
    Private Sub RadioButtonTemp85_Click(sender As Object, e As EventArgs) Handles RadioButtonTemp85.Click

        My.Settings.Item("WarningTemp") = "85"
        My.Settings.Save()

        Label95.Enabled = False
        Label90.Enabled = False
        Label85.Enabled = True
        Label80.Enabled = False

        ButtonClose.Text = "ReStart"
        ButtonClose.BackColor = Color.Yellow
        ButtonClose.Select()

    End Sub

    ''' <summary>
    ''' Saves 80 as text in the WarningTemp setting and enables only Label80. ButtonClose is
    ''' relabelled ReStart and focused.
    ''' </summary>
    Private Sub RadioButtonTemp80_Click(sender As Object, e As EventArgs) Handles RadioButtonTemp80.Click

        My.Settings.Item("WarningTemp") = "80"
        My.Settings.Save()

        Label95.Enabled = False
        Label90.Enabled = False
        Label85.Enabled = False
        Label80.Enabled = True

        ButtonClose.Text = "ReStart"
        ButtonClose.BackColor = Color.Yellow
        ButtonClose.Select()

    End Sub


End Class
