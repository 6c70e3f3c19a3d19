' Drives one cycle of a CPU temperature monitor on each timer tick, keeping its state in shared
' form fields between ticks. It refreshes the diagnostic labels, and when the title no longer
' holds today's date it clears the sample buffers. While a 100-second or 10-minute drawing mode is
' on, it moves the capture mark and may sound a pre-save alert. On seconds that are a multiple of
' MeasurementInterval it reads ACPI thermal zones through WMI into CpuTempArray and TimeArray,
' then redraws the newest 101 samples onto a new bitmap, decides on image saves and mode switches,
' and sets the next interval so ticks stay near whole seconds. The timer is disabled on entry and
' re-enabled as the last statement.
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Timer1Sec"
    Private Sub Timer1Sec_Tick(sender As Object, e As EventArgs) Handles Timer1Sec.Tick
        ' Used as the caller tag in every log call below, so each log line names this form and
        ' method.
        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim DebugOutIndex As Integer
        ' Because of this, the Interval assigned near the end takes effect when Enabled is set
        ' back to True as the last step.
        Timer1Sec.Enabled = False 'Prevents the timer from being activated concurrently
        ' Counts ticks, not samples, and goes back to 0 at each date change below.
        IntervalCount += 1
        ' Counts down the high-temperature banner period and stops at 0. It is set to 600 when the
        ' banner is shown, which is about ten minutes at the normal one-second tick.
        If WarningCount > 0 Then WarningCount -= 1
        ' These labels show the flags as they stand at the start of this tick, so changes made
        ' later in the tick appear on the next one. LabelTempOverFlag and LabelGrapheTempMax are
        ' the exceptions, since they are also updated further down.
        LabelProgramVersion.Text = "ProgramVersin = " & ProgramVersion
        LabelIntervalCount.Text = "IntervalCount = " & IntervalCount.ToString
        LabelWarningCount.Text = "WarningCount = " & WarningCount.ToString
        LabelDrawing100sReadyFlag.Text = "Drawing100sReadyFlag = " & Drawing100sReadyFlag
        LabelDrawing100sFlag.Text = "Drawing100sFlag = " & Drawing100sFlag
        LabelDrawing10mReadyFlag.Text = "Drawing10mReadyFlag = " & Drawing10mReadyFlag
        LabelDrawing10mFlag.Text = "Drawing10mFlag = " & Drawing10mFlag
        LabelWarningTemp.Text = "WarningTemp = " & WarningTemp.ToString & " ℃"
        LabelGrapheTempMax.Text = "GrapheTempMax = " & GrapheTempMax & " ℃"
        LabelWarningTempMax.Text = "WarningTempMax = " & WarningTempMax.ToString & " ℃"
        LabelImageSaveFlag.Text = "ImageSaveFlag = " & ImageSaveFlag
        LabelDebugParameterFlag.Text = "DebugParameterFlag = " & DebugParameterFlag
        LabelDebugIntervalFlag.Text = "DebugIntervalFlag = " & DebugIntervalFlag
        LabelTempOverFlag.Text = "TempOverFlag = " & TempOverFlag
        ' Forces a repaint now, because the rest of the handler, the WMI query included, runs on
        ' the UI thread before it returns.
        Me.Refresh()

        ' The title holds the date it was built on. When today's date is not in it (on the first
        ' tick, or after midnight), every sample is discarded and the day starts over.
        If InStr(Me.Text, Format(Now, "yyyy/MM/dd")) = 0 Then
            ' ReDim without Preserve gives zero-filled arrays, so slot 0 stays 0 and the first
            ' real sample goes into slot 1.
            ReDim CpuTempArray(ArrayAllocation)
            ReDim TimeArray(ArrayAllocation)
            ' Clears the time-axis labels so no times from the previous day are left showing.
            For LabelArrayCount = 0 To LabelArrayIndexMax
                LabelArray(LabelArrayCount).Text = ""
            Next
            ' ArrayIndex is increased before each sample is stored, so the next sample goes into
            ' index 1.
            ArrayIndex = 0
            IntervalCount = 0 'Initialization of Interval count
            ' Rebuilding the title with today's date is what stops this block from running again
            ' on the same day.
            Me.Text = DialogTitle & "    ComputerName = " & ComputerName & "    Date = " & Format(Now, "yyyy/MM/dd")
            If LogOutFlag = True Then Me.Text += "    LogOut=" & LogOutFlag
            If LogDebugOutFlag = True Then Me.Text += "    LogDebugOut=" & LogDebugOutFlag
            DebugOutValue = ""
            ' Builds the list of enabled debug outputs 0 to 9. With flags 2 and 5 set,
            ' DebugOutValue becomes "DebugOut_2 , 5" and DebugOutNumber becomes "DebugOut=2 , 5".
            For DebugOutIndex = 0 To 9
                If DebugOutFlag(DebugOutIndex) = True Then
                    If DebugOutValue = "" Then
                        DebugOutValue = "DebugOut_" & DebugOutIndex.ToString
                        DebugOutNumber = "DebugOut=" & DebugOutIndex.ToString
                    Else
                        DebugOutValue = DebugOutValue & " , " & DebugOutIndex.ToString
                        DebugOutNumber = DebugOutNumber & " , " & DebugOutIndex.ToString
                    End If
                End If
            Next
            If TempBarGrapheFlag = True Then
                DebugOutNumber = DebugOutNumber & " , TempBarGraphe"
            End If
            If DebugOutValue <> "" Then
                Me.Text = Me.Text & "    " & DebugOutNumber
            End If
            Me.Refresh()
        End If

        ' The InStr test keeps the reminder from being appended on every tick. After a date change
        ' rebuilds the title, the reminder is added again on the next tick.
        If ButtonClose.Text = "ReStart" Then
            If InStr(Me.Text, "ReStart") = 0 Then
                Me.Text = Me.Text & "    ■ Click the ReStart button."
            End If
        End If

        If Drawing100sReadyFlag Or Drawing100sFlag Or Drawing10mReadyFlag Or Drawing10mFlag Then
            ' Keeps the last digit of the minute plus both seconds digits. At minute 12, second
            ' 34, "1234" becomes "234", which is the position inside the current ten-minute
            ' window.
            RealTimeMSs = Microsoft.VisualBasic.Right(Format(Now, "mmss"), 3)
            ' Seconds into the ten-minute window, modulo 100. For "234" that is 2*60+34 = 154,
            ' giving 54, the position inside the current 100-second cycle.
            RealTime1S = (Val(Mid(RealTimeMSs, 1, 1)) * 60 + Val(Microsoft.VisualBasic.Right(RealTimeMSs, 2))) Mod 100
            ' The number of whole 6-second steps into the ten-minute window, from 0 to 99. For
            ' "234", Int(154/6) gives 25.
            RealTime6S = Int((Val(Mid(RealTimeMSs, 1, 1)) * 60 + Val(Microsoft.VisualBasic.Right(RealTimeMSs, 2))) / 6)
            If Drawing100sFlag = True Then
                ' The mark moves 10 pixels left for each elapsed second of the 100-second cycle,
                ' which matches the 10 pixels per sample used by the graph. A result of exactly 0
                ' is moved to 1030.
                cPoint = 10 * (ArrayIndexMax - RealTime1S - 2) - 5 - vLineBase + 38
                Select Case cPoint
                    Case 0
                        cPoint = 1030
                End Select
                ' The +12 offset applies only in 100-second mode. The 10-minute branch uses +1 and
                ' the ready phases use no extra offset.
                CaptureMarkLeft = cPoint + WarningMarkAdjustment + 12
                LabelLabelCaptureMark_Left.Text = "LabelCaptureMark.Left = " & CaptureMarkLeft.ToString

                ' MarkerFlag decides which control acts as the capture mark. Only that one is
                ' moved, and the other is left where it was.
                If MarkerFlag = True Then
                    PictureBoxMarker.Left = CaptureMarkLeft + MarkerLeftHosei
                Else
                    LabelCaptureMark.Left = CaptureMarkLeft
                End If
                ' Cleared on every tick in this mode, so a save is requested only on the tick
                ' whose mss value matches a boundary.
                ImageSaveFlag = False
                ' The matches 0, 140, 320, 500, 640 and 820 are seconds 0, 100, 200, 300, 400 and
                ' 500 of the ten-minute window, one save every 100 seconds.
                Select Case Val(RealTimeMSs)
                    Case 0, 140, 320, 500, 640, 820
                        ImageSaveFlag = True
                    ' These matches sound the alert ahead of each save boundary. The subtraction
                    ' is on the mss number, not on seconds. The 0:00 boundary is written as 960
                    ' (9:60) and the 5:00 boundary as 460 (4:60), so with PBBS = 5 the value 955
                    ' matches 9:55 and 455 matches 4:55.
                    Case 960 - PBBS, 140 - PBBS, 320 - PBBS, 460 - PBBS, 640 - PBBS, 820 - PBBS
                        ' The flags are logged before the decision so the debug log shows why the
                        ' alert did or did not sound.
                        LogDebugNumberOut(ThisMethodName, 3, "Line = 1120 , " & FuncCurrentLineNumberGet(1120) & "  AutoSaveFlag = " & AutoSaveFlag & "  OverOnlyFlag = " & OverOnlyFlag & "  TempOverFlag = " & TempOverFlag, False)
                        Try
                            ' And binds tighter than Or, so this reads as (auto-save on and not
                            ' over-only) or (auto-save on, over-only on and an over-temperature
                            ' latched). The same test appears in the other alert blocks.
                            If AutoSaveFlag = True And OverOnlyFlag = False Or AutoSaveFlag = True And OverOnlyFlag = True And TempOverFlag = True Then
                                LogDebugNumberOut(ThisMethodName, 3, "Line = 1126 , " & FuncCurrentLineNumberGet(1126) & "  Sound Activated" & vbCrLf, False)
                                Call Ringing(ThisMethodName & "  1/8" & "Line = 1127 , " & FuncCurrentLineNumberGet(1127), PreSoundCount)
                            Else
                                LogDebugNumberOut(ThisMethodName, 3, "Line = 1131 , " & FuncCurrentLineNumberGet(1131) & "  Sound Not Activated" & vbCrLf, False)
                            End If
                        Catch ex As Exception
                            ' Errors from the alert are only logged, and the tick goes on to the
                            ' sampling step.
                            LogErrorOut(ThisMethodName, "Line = 1137 , " & FuncCurrentLineNumberGet(1137) & "  " & ex.Message)
                        End Try
                End Select
            ElseIf Drawing10mFlag = True Then
                ' In 10-minute mode one sample spans 6 seconds, so the mark moves 10 pixels per
                ' 6-second step. The offsets -1 and -4 differ from the 100-second branch.
                cPoint = 10 * (ArrayIndexMax - RealTime6S - 1) - 4 - vLineBase + 38
                Select Case cPoint
                    Case 0
                        cPoint = 1030
                End Select
                CaptureMarkLeft = cPoint + WarningMarkAdjustment + 1
                LabelLabelCaptureMark_Left.Text = "LabelCaptureMark.Left = " & CaptureMarkLeft.ToString

                If MarkerFlag = True Then
                    PictureBoxMarker.Left = CaptureMarkLeft + MarkerLeftHosei
                Else
                    LabelCaptureMark.Left = CaptureMarkLeft
                End If
                ImageSaveFlag = False
                ' Only the ten-minute mark (mss 000) requests a save here, so this mode saves once
                ' per ten-minute window and alerts only before that mark.
                Select Case Val(RealTimeMSs)
                    Case 0
                        ImageSaveFlag = True
                    Case 960 - PBBS
                        LogDebugNumberOut(ThisMethodName, 3, "Line = 1173 , " & FuncCurrentLineNumberGet(1173) & "  AutoSaveFlag = " & AutoSaveFlag & "  OverOnlyFlag = " & OverOnlyFlag & "  TempOverFlag = " & TempOverFlag, False)
                        Try
                            If AutoSaveFlag = True And OverOnlyFlag = False Or AutoSaveFlag = True And OverOnlyFlag = True And TempOverFlag = True Then
                                LogDebugNumberOut(ThisMethodName, 3, "Line = 1179 , " & FuncCurrentLineNumberGet(1179) & "  Sound Activated" & vbCrLf, False)
                                Call Ringing(ThisMethodName & "  2/8" & "  Line = 1180 , " & FuncCurrentLineNumberGet(1180), PreSoundCount)
                            Else
                                LogDebugNumberOut(ThisMethodName, 3, "Line = 1184 , " & FuncCurrentLineNumberGet(1184) & "  Sound Not Activated" & vbCrLf, False)
                            End If
                        Catch ex As Exception
                            LogErrorOut(ThisMethodName, "Line = 1190 , " & FuncCurrentLineNumberGet(1190) & "  " & ex.Message)
                        End Try
                End Select
            End If
        End If

        ' A sample is taken only on a tick whose current second divides evenly by
        ' MeasurementInterval. With 6, those are seconds 0, 6, ..., 54. A tick that falls in a
        ' second outside that set takes no sample.
        If Val(Format(Now, "ss")) Mod MeasurementInterval = 0 Then 'Certain seconds

#Region "CPU Temperature Acquisition Routine"
            LogDebugNumberOut(ThisMethodName, 1, "Line = 1207 , " & FuncCurrentLineNumberGet(1207) & "  If Val(Format(Now, 'ss')) Mod MeasurementInterval:" & MeasurementInterval.ToString & " = 0 Then", False)
            LogDebugNumberOut(ThisMethodName, 1, "Line = 1210 , " & FuncCurrentLineNumberGet(1210) & "  Start CPU temperature acquisition", False)
            ' The index advances before the query, so a query that fails into the generic error
            ' case leaves this slot holding whatever it already held.
            ArrayIndex += 1

            Try
                ' MSAcpi_ThermalZoneTemperature in the root\WMI namespace returns one object for
                ' each ACPI thermal zone the firmware reports.
                Dim objOSInfo As New System.Management.ManagementObjectSearcher("root\WMI", "SELECT * FROM MSAcpi_ThermalZoneTemperature")

                Dim ThermalZones As System.Management.ManagementObjectCollection = objOSInfo.Get
                ' Every zone goes through the full body below. With more than one zone, each
                ' writes to the same CpuTempArray(ArrayIndex), so the last zone's value is kept,
                ' and the repeat counter compares one zone with the next.
                For Each obj As Management.ManagementObject In ThermalZones
                    Dim TempValue As Double
                    TempValue = CDbl(obj("CurrentTemperature"))
                    ' CurrentTemperature is in tenths of a kelvin. A raw 3232 becomes
                    ' (3232-2732)/10 = 50.0 °C.
                    TempValue = (TempValue - 2732) / 10
                    If TempBarGrapheFlag = True Then
                        TempBarGraphe(ThisMethodName, TempValue, ArrayIndex)
                    Else
                        ' Logs the raw reading right-aligned in 5 characters, so 50 becomes "
                        ' 50.0".
                        LogDebugNumberOut(ThisMethodName, 2, Microsoft.VisualBasic.Right(Space(5) & Format(TempValue, "##0.0"), 5), False)
                    End If

                    'Test code to confirm the operation of icon change color------------------------------------------
                    If IconTestFlag = True Then
                        ' Test mode replaces the reading with a counter running from 40 up to
                        ' ArrayIndexMax and then wrapping. Starting from 0 it first becomes 39,
                        ' which the clamp below turns into 40.
                        If IconTestCount = 0 Or IconTestCount = ArrayIndexMax Then
                            IconTestCount = 39
                        Else
                            IconTestCount += 1
                        End If
                        TempValue = IconTestCount
                    End If
                    'Test code to confirm the operation of icon change color------------------------------------------

                    Select Case TempValue
                        ' Keeps readings in the graph's 40-100 band: 35 becomes 40 and 105 becomes
                        ' 100. Fractional values between 39 and 40 or between 100 and 101 match
                        ' neither case and pass unchanged.
                        Case Is <= 39
                            TempValue = 40
                        Case Is >= 101
                            TempValue = 100
                    End Select
                    ' The tray icon uses the clamped measured value, taken before the TempUpper
                    ' overrides and the debug playback below change TempValue.
                    IconTemp = TempValue

                    ' Select Case True picks the first flag that is set, injects its fixed value
                    ' into this one sample and clears it. Any other flags that are set wait for
                    ' later samples and are used in ascending order.
                    Select Case True
                        Case TempUpper40Flag
                            TempValue = 40
                            TempUpper40Flag = False
                        Case TempUpper50Flag
                            TempValue = 50
                            TempUpper50Flag = False
                        Case TempUpper60Flag
                            TempValue = 60
                            TempUpper60Flag = False
                        Case TempUpper70Flag
                            TempValue = 70
                            TempUpper70Flag = False
                        Case TempUpper80Flag
                            TempValue = 80
                            TempUpper80Flag = False
                        Case TempUpper85Flag
                            TempValue = 85
                            TempUpper85Flag = False
                        Case TempUpper90Flag
                            TempValue = 90
                            TempUpper90Flag = False
                        Case TempUpper95Flag
                            TempValue = 95
                            TempUpper95Flag = False
                        Case TempUpper100Flag
                            TempValue = 100
                            TempUpper100Flag = False
                    End Select


                    ' Playback advances one entry per sample until DebugTempArrayMax. Only
                    ' positive entries replace the reading, so 0 or negative entries keep the
                    ' measured value.
                    If DebugTempFlag = True Then
                        If DebugTempArrayCount < DebugTempArrayMax Then
                            DebugTempArrayCount += 1
                            If DebugTempDataArray(DebugTempArrayCount) > 0 Then
                                TempValue = DebugTempDataArray(DebugTempArrayCount)
                            End If
                            ' The label shows the entries used, the total, and how many remain.
                            LabelDebugTempCount.Text = "DebugTempCount    = " & DebugTempArrayCount.ToString & " / " & DebugTempArrayMax.ToString & " / " & (DebugTempArrayMax - DebugTempArrayCount).ToString
                        End If
                    End If

                    ' The banner stays for the 600 ticks set below, which count down once per tick
                    ' at the top of this method. Once they have run out, it is hidden at a sample,
                    ' and shown again with a new count while the reading is high.
                    If WarningCount <= 0 Then LabelHighTemperature.Visible = False
                    ' The comparison is inclusive, so a reading equal to WarningTemp counts as
                    ' high.
                    If WarningTemp <= TempValue Then
                        WarningTempFlag = True
                        LabelHighTemp.Visible = True
                        ' The Beep/Sig labels are shown or hidden only at normal form width. At
                        ' other widths they are left as they are.
                        If Me.Width = WidthNormal Then
                            LabelBeep.Visible = False
                            LabelSig1.Visible = False
                            LabelSig2.Visible = False
                        End If
                        'Display a warning for a certain period of time after a high temperature occurs for the first time
                        If WarningCount <= 0 Then
                            ' BringToFront keeps the banner above the graph and the other labels
                            ' it overlaps.
                            LabelHighTemperature.Visible = True
                            LabelHighTemperature.BringToFront()
                            WarningCount = 600
                        End If
                    Else
                        LabelHighTemp.Visible = False
                        If Me.Width = WidthNormal Then
                            LabelBeep.Visible = True
                            LabelSig1.Visible = True
                            LabelSig2.Visible = True
                        End If
                    End If

                    ' The icon file name comes from IconTemp. Str(50.5) trimmed gives "50.5", so a
                    ' fractional reading looks for TempValue_50.5.ico and falls back to the
                    ' ProgramTitle icon if that file is missing.
                    If TempIconFileFlag = True Then
                        If AutoSaveFlag = True And OverOnlyFlag = True And TempOverFlag = True Then
                            ' The _Over variant is used only once an over-temperature has been
                            ' latched in over-only auto-save mode. If that file is missing, the
                            ' plain icon for the same value is tried.
                            TempIconFileName = "TempValue_" & Trim(Str(IconTemp)) & "_Over.ico"
                            If System.IO.File.Exists(TempIconPathName & "\" & TempIconFileName) = False Then
                                TempIconFileName = "TempValue_" & Trim(Str(IconTemp)) & ".ico"
                            End If
                        Else
                            TempIconFileName = "TempValue_" & Trim(Str(IconTemp)) & ".ico"
                        End If
                        ' The icon that is replaced is disposed, so no icon handles pile up.
                        Dim ReplacedIcon As Icon = NotifyIcon1.Icon
                        If System.IO.File.Exists(TempIconPathName & "\" & TempIconFileName) = True Then
                            NotifyIcon1.Icon = New System.Drawing.Icon(TempIconPathName & "\" & TempIconFileName)
                        Else
                            NotifyIcon1.Icon = New System.Drawing.Icon(TempIconPathName & "\" & ProgramTitle & ".ico")
                        End If
                        ReplacedIcon.Dispose()
                    End If
                    ' The stored value is the final one after clamping, the overrides and
                    ' playback, so the graph shows exactly what was decided here.
                    CpuTempArray(ArrayIndex) = TempValue
                    ' The time is kept as text so the axis labels can copy it directly. A leading
                    ' zero is blanked, so "09:15:30" becomes " 9:15:30".
                    TimeArray(ArrayIndex) = Format(TimeOfDay, "HH:mm:ss")
                    If Microsoft.VisualBasic.Left(TimeArray(ArrayIndex), 1) = "0" Then
                        Mid$(TimeArray(ArrayIndex), 1, 1) = " "
                    End If
                    LabelTime0.Text = TimeArray(ArrayIndex)

                    ' KyuTemp holds the previous value. RenzokuCount counts identical readings in
                    ' a row, and while they continue DataCount2 tracks the current index. The
                    ' graph marks runs of 100 or more.
                    If KyuTemp = TempValue Then
                        RenzokuCount += 1
                        DataCount2 = ArrayIndex
                    Else
                        RenzokuCount = 0
                        DataCount2 = 1
                    End If

                    ' Latches the over-temperature in over-only auto-save mode. Only a save tick
                    ' clears it, near the end of this method.
                    If AutoSaveFlag = True And OverOnlyFlag = True And WarningTemp <= TempValue Then
                        TempOverFlag = True
                        LabelTempOverFlag.Text = "TempOverFlag = " & TempOverFlag
                    End If
                    KyuTemp = TempValue
                Next
                ' The query's objects are released here, not left to the finalizer.
                ThermalZones.Dispose()
                objOSInfo.Dispose()

            Catch vbError As System.Management.ManagementException
                ' For two specific message texts a dialog is shown and End terminates the program
                ' at once. Any other WMI error shows a generic box, the tick continues, and the
                ' tray icon stays hidden here.
                NotifyIcon1.Visible = False
                Select Case Trim(vbError.Message)
                    Case "アクセスは拒否されました"
                        NotifyIcon1.Visible = False
                        DialogMessage = "CPU温度を取得するためのアクセスが拒否されました。" & vbCrLf & vbCrLf & "    管理者として実行してください。"
                        DialogAnswer = MsgBox(DialogMessage, vbExclamation, DialogTitle)
                        End
                    Case "サポートされていません"
                        NotifyIcon1.Visible = False
                        DialogMessage = "CPU温度を取得する命令がサポートされていません。" & vbCrLf & vbCrLf & "    このコンピューターでは実行できません。"
                        DialogAnswer = MsgBox(DialogMessage, vbExclamation, DialogTitle)
                        End
                    Case Else
                        MessageBox.Show("An error occurred while querying for WMI data: " & vbError.Message)
                End Select
            End Try
#End Region

        End If

        ' This log line is written on every tick, including ticks that took no sample.
        LogDebugNumberOut(ThisMethodName, 1, "Line = 1425 , " & FuncCurrentLineNumberGet(1425) & "  End   CPU temperature acquisition", False)

        ' Unlike the label texts at the top, these colors reflect the flags after this tick's mode
        ' and sampling logic.
        If Drawing100sReadyFlag = True Then
            LabelDrawing100sReadyFlag.ForeColor = Color.Red
        Else
            LabelDrawing100sReadyFlag.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
        End If
        If Drawing100sFlag = True Then
            LabelDrawing100sFlag.ForeColor = Color.Red
        Else
            LabelDrawing100sFlag.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
        End If

        If Drawing10mReadyFlag = True Then
            LabelDrawing10mReadyFlag.ForeColor = Color.Red
        Else
            LabelDrawing10mReadyFlag.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
        End If
        If Drawing10mFlag = True Then
            LabelDrawing10mFlag.ForeColor = Color.Red
        Else
            LabelDrawing10mFlag.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
        End If

        If TempOverFlag = True Then
            LabelTempOverFlag.ForeColor = Color.Red
        Else
            LabelTempOverFlag.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
        End If

        If ImageSaveFlag = True Then
            LabelImageSaveFlag.ForeColor = Color.Red
        Else
            LabelImageSaveFlag.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
        End If


#Region "Graph Drawing Processing"
        LogDebugNumberOut(ThisMethodName, 1, "Line = 1464 , " & FuncCurrentLineNumberGet(1464) & "  Start Graph Drawing", False)

        ' The first sample after a reset sets up the banner hidden in red, so the warning logic
        ' can show it later.
        If ArrayIndex = 1 Then
            LabelHighTemperature.Text = "High temperature"
            LabelHighTemperature.ForeColor = Color.Red
            LabelHighTemperature.Visible = False
        End If
        ' A new bitmap is drawn on every tick instead of changing the displayed one, and it
        ' replaces the PictureBox image at the end of this region.
        Dim ImgWidth As Integer = PictureBox1.Width
        Dim ImgBase As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim g As Graphics = Graphics.FromImage(ImgBase)

        ' Seven gridlines for 100 °C down to 40 °C, hLineStep pixels apart, starting at hLineBase.
        g.DrawLine(HorizonLineColot100, vLineBase, hLineBase, ImgWidth - 5, hLineBase)
        g.DrawLine(HorizonLineColot90, vLineBase, hLineBase + (hLineStep * 1), ImgWidth - 5, hLineBase + (hLineStep * 1))
        g.DrawLine(HorizonLineColot80, vLineBase, hLineBase + (hLineStep * 2), ImgWidth - 5, hLineBase + (hLineStep * 2))
        g.DrawLine(HorizonLineColot70, vLineBase, hLineBase + (hLineStep * 3), ImgWidth - 5, hLineBase + (hLineStep * 3))
        g.DrawLine(HorizonLineColot60, vLineBase, hLineBase + (hLineStep * 4), ImgWidth - 5, hLineBase + (hLineStep * 4))
        g.DrawLine(HorizonLineColot50, vLineBase, hLineBase + (hLineStep * 5), ImgWidth - 5, hLineBase + (hLineStep * 5))
        g.DrawLine(HorizonLineColor40, vLineBase, hLineBase + (hLineStep * 6), ImgWidth - 5, hLineBase + (hLineStep * 6))

        ' Vertical gridlines every 100 pixels, which is every 10 samples at 10 pixels per sample.
        For TateSen = 0 To ImgWidth Step 100
            g.DrawLine(System.Drawing.Pens.Silver, vLineBase + TateSen, hLineBase, vLineBase + TateSen, hLineBase + (hLineStep * 6))
        Next

        TextBoxDataCount.Text = ArrayIndex.ToString & " "
        TextBoxLastTemp.Text = CpuTempArray(ArrayIndex).ToString
        ' Reset before scanning the window, so the maximum covers only the samples now on screen.
        GrapheTempMax = Nothing

        'The maximum temperature in the graph is calculated.
        For ByougaIchi = 100 To 0 Step -1
            ' The window runs from ArrayIndex-100 to ArrayIndex, up to 101 samples. At ArrayIndex
            ' 30 only indexes 0 to 30 are scanned.
            If ArrayIndex - ByougaIchi >= 0 Then
                CpuTempValue = CpuTempArray(ArrayIndex - ByougaIchi)
                If GrapheTempMax < CpuTempValue Then GrapheTempMax = CpuTempValue
            End If
        Next
        LabelGrapheTempMax.Text = "GrapheTempMax = " & GrapheTempMax & " ℃"


        ' First pass: the line segments. The dots are drawn in a second pass so they lie on top.
        xLast = 0
        yLast = 0
        For ByougaIchi = 100 To 0 Step -1
            If ArrayIndex - ByougaIchi >= 0 Then

                CpuTempValue = CpuTempArray(ArrayIndex - ByougaIchi)
                ' The newest sample (ByougaIchi 0) is furthest right, and each older one is 10
                ' pixels further left. The y position is 3 pixels per degree down from 7 at 100
                ' °C, so 70 °C gives (30*3)+7 = 97 and 40 °C gives 187.
                xPoint = 10 * (ArrayIndexMax - ByougaIchi) - 3 - vLineBase '10 points per array
                yPoint = ((100 - CpuTempValue) * 3) + 7

                ' With no drawing mode active, cPoint follows the newest sample whose index is a
                ' multiple of 100. At ArrayIndex 230, ByougaIchi 30 matches, which is sample 200.
                ' When ArrayIndex is itself a multiple of 100, the fixed value 40 is used.
                If Drawing100sFlag = False And Drawing10mFlag = False Then
                    If ArrayIndex Mod 100 = ByougaIchi Then
                        If ByougaIchi = 0 Then
                            cPoint = 40
                        Else
                            cPoint = xPoint + 38
                        End If
                    End If
                End If
                ' The segment from the previous point is skipped when either end is at or below
                ' yLineLimit, and for the oldest point, which has no predecessor in the window.
                If yPoint < yLineLimit And yLast < yLineLimit And ByougaIchi <> 100 Then
                    ' The segment color comes from the newer end's temperature band.
                    Select Case CpuTempValue
                        Case Is <= 40
                            g.DrawLine(TempLineColor40, xLast, yLast + yLineHosei1, xPoint + xLineHosei2, yPoint + yLineHosei2)
                        Case Is <= 50
                            g.DrawLine(TempLineColot41to49, xLast, yLast + yLineHosei1, xPoint + xLineHosei2, yPoint + yLineHosei2)
                        Case Is <= 60
                            g.DrawLine(TempLineColot50to59, xLast, yLast + yLineHosei1, xPoint + xLineHosei2, yPoint + yLineHosei2)
                        Case Is <= 70
                            g.DrawLine(TempLineColot60to69, xLast, yLast + yLineHosei1, xPoint + xLineHosei2, yPoint + yLineHosei2)
                        Case Is <= 80
                            g.DrawLine(TempLineColot70to79, xLast, yLast + yLineHosei1, xPoint + xLineHosei2, yPoint + yLineHosei2)
                        Case Is <= 90
                            g.DrawLine(TempLineColot80to89, xLast, yLast + yLineHosei1, xPoint + xLineHosei2, yPoint + yLineHosei2)
                        Case Is <= 99
                            g.DrawLine(TempLineColot90to99, xLast, yLast + yLineHosei1, xPoint + xLineHosei2, yPoint + yLineHosei2)
                        Case Else
                            g.DrawLine(TempLineColot100, xLast, yLast + yLineHosei1, xPoint + xLineHosei2, yPoint + yLineHosei2)
                    End Select
                End If

                ' The previous point moves on even when its segment was skipped, so a point beyond
                ' yLineLimit leaves a gap in the line.
                xLast = xPoint + xLineHosei2
                yLast = yPoint + yLineHosei2
                ' Axis labels every 10 samples. ByougaIchi 30 sets LabelArray(3) to the time of
                ' sample ArrayIndex-30, and the newest time goes to LabelTime0 instead.
                If ByougaIchi <> 0 And ByougaIchi Mod 10 = 0 Then
                    LabelArrayCount = Int(ByougaIchi / 10)
                    LabelArray(LabelArrayCount).Text = TimeArray(ArrayIndex - ByougaIchi)
                End If

            End If
        Next


        'The temperature points are drawn at the end, and are therefore drawn in the uppermost level.
        xLast = 0
        yLast = 0
        For ByougaIchi = 100 To 0 Step -1
            If ArrayIndex - ByougaIchi >= 0 Then

                CpuTempValue = CpuTempArray(ArrayIndex - ByougaIchi)
                xPoint = 10 * (ArrayIndexMax - ByougaIchi) - 3 - vLineBase '10 points per array
                yPoint = ((100 - CpuTempValue) * 3) + 7

                ' Unlike the first pass, cPoint is recomputed here in every mode, but the capture
                ' mark moves only during the ready phases.
                If ArrayIndex Mod 100 = ByougaIchi Then
                    If ByougaIchi = 0 Then
                        cPoint = 40
                    Else
                        cPoint = xPoint + 38
                    End If
                    ' During a ready phase the mark follows the newest multiple-of-100 sample. The
                    ' position label is updated only when that sample is not the newest one.
                    If Drawing100sReadyFlag = True Or Drawing10mReadyFlag = True Then
                        If ByougaIchi = 0 Then
                            CaptureMarkLeft = cPoint + WarningMarkAdjustment
                            If MarkerFlag = True Then
                                PictureBoxMarker.Left = CaptureMarkLeft + MarkerLeftHosei
                            Else
                                LabelCaptureMark.Left = CaptureMarkLeft
                            End If
                        Else
                            CaptureMarkLeft = cPoint + WarningMarkAdjustment
                            LabelLabelCaptureMark_Left.Text = "LabelCaptureMark.Left = " & CaptureMarkLeft.ToString

                            If MarkerFlag = True Then
                                PictureBoxMarker.Left = CaptureMarkLeft + MarkerLeftHosei
                            Else
                                LabelCaptureMark.Left = CaptureMarkLeft
                            End If
                        End If
                    End If
                End If

                '-----------------------------------------------------
                'Repeat
                If 100 <= RenzokuCount And DataCount2 Mod 100 = ByougaIchi Then
                    ' While a run continues, DataCount2 equals ArrayIndex, so this matches the
                    ' newest multiple-of-100 sample. At ArrayIndex 260 with 100 or more repeats,
                    ' 260 Mod 100 = 60 picks sample 200 and draws an enlarged black dot.
                    g.FillEllipse(System.Drawing.Brushes.Black, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                Else
                    ' The dot color comes from the temperature band: blue, dodger blue, lime, hot
                    ' pink up to 79, and red above that. Readings at or above WarningTemp are
                    ' drawn 2 pixels larger.
                    Select Case CpuTempValue
                        Case Is <= 40
                            If CpuTempValue < WarningTemp Then
                                g.FillEllipse(System.Drawing.Brushes.Blue, xPoint, yPoint, xDot, yDot)
                            Else
                                g.FillEllipse(System.Drawing.Brushes.Blue, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                            End If
                        Case Is <= 50
                            If CpuTempValue < WarningTemp Then
                                g.FillEllipse(System.Drawing.Brushes.DodgerBlue, xPoint, yPoint, xDot, yDot)
                            Else
                                g.FillEllipse(System.Drawing.Brushes.DodgerBlue, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                            End If
                        Case Is <= 60
                            If CpuTempValue < WarningTemp Then
                                g.FillEllipse(System.Drawing.Brushes.Lime, xPoint, yPoint, xDot, yDot)
                            Else
                                g.FillEllipse(System.Drawing.Brushes.Lime, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                            End If
                        Case Is <= 69
                            If CpuTempValue < WarningTemp Then
                                g.FillEllipse(System.Drawing.Brushes.HotPink, xPoint, yPoint, xDot, yDot)
                            Else
                                g.FillEllipse(System.Drawing.Brushes.HotPink, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                            End If
                        Case Is <= 79
                            If CpuTempValue < WarningTemp Then
                                g.FillEllipse(System.Drawing.Brushes.HotPink, xPoint, yPoint, xDot, yDot)
                            Else
                                g.FillEllipse(System.Drawing.Brushes.HotPink, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                            End If
                        Case Is <= 89
                            If CpuTempValue < WarningTemp Then
                                g.FillEllipse(System.Drawing.Brushes.Red, xPoint, yPoint, xDot, yDot)
                            Else
                                ' Any sample that equals the window maximum and is at or above
                                ' WarningTemp gets the two-layer max-color dot when
                                ' TempMaxColorEnabled is on. Ties all get it.
                                If CpuTempValue < GrapheTempMax Or TempMaxColorEnabled = False Then
                                    g.FillEllipse(System.Drawing.Brushes.Red, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                                Else
                                    g.FillEllipse(TempMaxColorOutSide, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                                    g.FillEllipse(TempMaxColorInSide, xPoint + 1, yPoint + 1, xDot - 2, yDot - 2)
                                End If
                            End If
                        Case Is <= 99
                            If CpuTempValue < WarningTemp Then
                                g.FillEllipse(System.Drawing.Brushes.Red, xPoint, yPoint, xDot, yDot)
                            Else
                                If CpuTempValue < GrapheTempMax Or TempMaxColorEnabled = False Then
                                    g.FillEllipse(System.Drawing.Brushes.Red, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                                Else
                                    g.FillEllipse(TempMaxColorOutSide, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                                    g.FillEllipse(TempMaxColorInSide, xPoint + 1, yPoint + 1, xDot - 2, yDot - 2)
                                End If
                            End If
                        Case Else
                            If CpuTempValue < WarningTemp Then
                                g.FillEllipse(System.Drawing.Brushes.Red, xPoint, yPoint, xDot, yDot)
                            Else
                                If CpuTempValue < GrapheTempMax Or TempMaxColorEnabled = False Then
                                    g.FillEllipse(System.Drawing.Brushes.Red, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                                Else
                                    g.FillEllipse(TempMaxColorOutSide, xPoint - 1, yPoint - 1, xDot + 2, yDot + 2)
                                    g.FillEllipse(TempMaxColorInSide, xPoint + 1, yPoint + 1, xDot - 2, yDot - 2)
                                End If
                            End If
                    End Select
                End If


                If ByougaIchi <> 0 And ByougaIchi Mod 10 = 0 Then
                    LabelArrayCount = Int(ByougaIchi / 10)
                    LabelArray(LabelArrayCount).Text = TimeArray(ArrayIndex - ByougaIchi)
                End If

            End If
        Next

        LogDebugNumberOut(ThisMethodName, 1, "Line = 1758 , " & FuncCurrentLineNumberGet(1758) & "  End   Graph Drawing", False)
        ' Writes a separator line of asterisks to close this tick's debug log block.
        LogDebugNumberOut(ThisMethodName, 1, FuncCharacterRepeat(ThisMethodName, "*", PartitionWidth(1)), False)

        ' The bitmap itself stays alive because the PictureBox goes on displaying it. The one it
        ' replaces is disposed.
        g.Dispose() 'A graphics object that references the image resource is created and released.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = ImgBase
#End Region

        ' A "Save" action at the current playback entry forces a popup and a save, whether or not
        ' auto-save is on.
        If DebugTempFlag = True Then
            If DebugTempActionArray(DebugTempArrayCount) = "Save" Then
                Call FormPopUp(ThisMethodName & " 11/27  " & "Line = 1774 , " & FuncCurrentLineNumberGet(1774))
                ImageSaveFlag = True
                Call ImageSave(ThisMethodName & "  1/6" & "  Line = 1776 , " & FuncCurrentLineNumberGet(1776), True)
            End If
        End If

        ' A save needs auto-save. In over-only mode the window maximum must also reach
        ' WarningTempMax, which is a separate threshold from WarningTemp. WarningTempFlag is
        ' cleared in either case.
        If ImageSaveFlag = True Then
            If AutoSaveFlag = True Then
                If OverOnlyFlag = True Then
                    If GrapheTempMax >= WarningTempMax Then
                        Call FormPopUp(ThisMethodName & " 11/27  " & "Line = 1788 , " & FuncCurrentLineNumberGet(1788))
                        ImageSaveFlag = True
                        Call ImageSave(ThisMethodName & "  2/6" & "  Line = 1790 , " & FuncCurrentLineNumberGet(1790), True)
                    End If
                Else
                    Call FormPopUp(ThisMethodName & " 13/27  " & "Line = 1796 , " & FuncCurrentLineNumberGet(1796))
                    ImageSaveFlag = True
                    Call ImageSave(ThisMethodName & "  3/6" & "  Line = 1798 , " & FuncCurrentLineNumberGet(1798), True)
                End If
            End If
            WarningTempFlag = False
        Else
            ' During a ready phase, sample 100 sounds the pre-alert, and filling the buffer to
            ' ArrayIndexMax triggers the save and the switch to the running mode.
            If Drawing100sReadyFlag = True Or Drawing10mReadyFlag = True Then
                If ArrayIndex = 100 Then
                    LogDebugNumberOut(ThisMethodName, 3, "Line = 1812 , " & FuncCurrentLineNumberGet(1812) & "  AutoSaveFlag = " & AutoSaveFlag & "  OverOnlyFlag = " & OverOnlyFlag & "  TempOverFlag = " & TempOverFlag, False)
                    If AutoSaveFlag = True And OverOnlyFlag = False Or AutoSaveFlag = True And OverOnlyFlag = True And TempOverFlag = True Then
                        Call Ringing(ThisMethodName & "  3/8" & "  Line = 1816 , " & FuncCurrentLineNumberGet(1816), PreSoundCount)
                        LogDebugNumberOut(ThisMethodName, 3, "Line = 1817 , " & FuncCurrentLineNumberGet(1817) & "    Sound Activated" & vbCrLf, False)
                    Else
                        LogDebugNumberOut(ThisMethodName, 3, "Line = 1821 , " & FuncCurrentLineNumberGet(1821) & "  Sound Not Activated" & vbCrLf, False)
                    End If
                End If

                ' When the buffer is full, the ready phase becomes the running mode: 1-second
                ' samples for 100 seconds, or 6-second samples for 10 minutes (600 s over 100
                ' samples).
                If ArrayIndex = ArrayIndexMax Then
                    If AutoSaveFlag = True Then
                        If OverOnlyFlag = True Then
                            If GrapheTempMax >= WarningTempMax Then
                                If GrapheTempMax >= WarningTempMax Then
                                    Call FormPopUp(ThisMethodName & " 21/27  " & "Line = 1837 , " & FuncCurrentLineNumberGet(1837))
                                    ImageSaveFlag = True
                                    Call ImageSave(ThisMethodName & "  4/6" & "  Line = 1839 , " & FuncCurrentLineNumberGet(1839), True)
                                End If
                            End If
                        Else
                            Call FormPopUp(ThisMethodName & " 23/27  " & "Line = 1847 , " & FuncCurrentLineNumberGet(1847))
                            ImageSaveFlag = True
                            Call ImageSave(ThisMethodName & "  5/6" & "  Line = 1849 , " & FuncCurrentLineNumberGet(1849), True)
                        End If
                    End If
                    WarningTempFlag = False
                    If Drawing100sReadyFlag = True Then
                        Drawing100sReadyFlag = False
                        Drawing100sFlag = True
                        TextBoxUodateInterval.Text = "1"
                        ' The interval is parsed back from the text box just set, so the box and
                        ' MeasurementInterval stay equal.
                        MeasurementInterval = Integer.Parse(TextBoxUodateInterval.Text)
                        LabelUpdateIntervalUnit.Text = "Sec"
                        If DebugIntervalFlag = False Then
                            TextBoxUodateInterval.Text = "1"
                            MeasurementInterval = Integer.Parse(TextBoxUodateInterval.Text)
                            LabelUpdateIntervalUnit.Text = "Sec"
                        End If
                    End If
                    If Drawing10mReadyFlag = True Then
                        Drawing10mReadyFlag = False
                        Drawing10mFlag = True
                        TextBoxUodateInterval.Text = "6"
                        MeasurementInterval = Integer.Parse(TextBoxUodateInterval.Text)
                        LabelUpdateIntervalUnit.Text = "Sec"
                        If DebugIntervalFlag = False Then
                            TextBoxUodateInterval.Text = "6"
                            MeasurementInterval = Integer.Parse(TextBoxUodateInterval.Text)
                            LabelUpdateIntervalUnit.Text = "Sec"
                        End If
                    End If
                End If
            End If
        End If

        ' The camera background color is refreshed on every tick, and again after a save near the
        ' end.
        Call PictureBoxCameraBackColor(ThisMethodName & " 4/4")

        If DebugTempFlag = True Then
            ' When playback runs out, the debug display is kept for ArrayIndexMax more samples so
            ' the played data scrolls across the whole graph before the normal look returns.
            If DebugTempArrayCount = DebugTempArrayMax And DebugTempScreenOutCount = 0 Then
                DebugTempScreenOutCount = ArrayIndex + ArrayIndexMax
            End If
            ' ArrayIndex changes only on sampling ticks, so this equality holds on the first tick
            ' that reaches the scheduled sample.
            If ArrayIndex = DebugTempScreenOutCount Then
                Me.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                LabelDebugTempPathName.Visible = False
                LabelDebugTempFileName.Visible = False
                LabelDebugTempCount.Visible = False
                DebugTempFlag = False
            End If
        End If

        If DebugIntervalFlag = True Then
            ' The millisecond part of the current time is read here, at the end of the work, so
            ' the next interval can absorb however long this tick took.
            fff = CInt(Format(Now, "fff"))
            NextAdj = DebugIntervalMsec
            LogDebugNumberOut(ThisMethodName, 1, "Line = 1913 , " & FuncCurrentLineNumberGet(1913) & "  If DebugIntervalFlag Then", False)
            LogDebugNumberOut(ThisMethodName, 1, "Line = 1914 , " & FuncCurrentLineNumberGet(1914) & "  ● Next Adjustment = " & NextAdj.ToString, False)
            LogDebugNumberOut(ThisMethodName, 1, "Line = 1915 , " & FuncCurrentLineNumberGet(1915) & "  Before Timer1Sec.Interval = DebugInterval:" & DebugIntervalMsec.ToString, False)
            LogDebugNumberOut(ThisMethodName, 1, FuncCharacterRepeat(ThisMethodName, "*", PartitionWidth(1)), False)
            ' Debug mode uses a fixed interval with no alignment to whole seconds.
            Timer1Sec.Interval = DebugIntervalMsec
        Else
            fff = CInt(Format(Now, "fff"))
            ' Aims the next tick just after the next whole second. A tick ending at .230 with an
            ' adjustment of 20 gets 1000-230+20 = 790 ms.
            NextAdj = 1000 - fff + Adjustment1SecTime
            LogDebugNumberOut(ThisMethodName, 1, "Line = 1924 , " & FuncCurrentLineNumberGet(1924) & "  ● Next Adjustment = " & Microsoft.VisualBasic.Right("    " & NextAdj.ToString, 4) & " mSec ( 1000 -" & Microsoft.VisualBasic.Right("    " & fff.ToString, 4) & " + " & Adjustment1SecTime.ToString & " )", False)
            Timer1Sec.Interval = NextAdj
        End If

        ' In 10-minute mode the first full buffer is collected at 1-second steps. Once it fills,
        ' the interval becomes 600/100 = 6 seconds and the blinking notice stops.
        If RadioButtonDrawing10m.Checked = True And InitialOneSecondIntervalsFlag = True And ArrayIndex = ArrayIndexMax Then
            DrawingDurationSec = 600
            MeasurementInterval = DrawingDurationSec / 100
            TextBoxUodateInterval.Text = MeasurementInterval.ToString
            InitialOneSecondIntervalsFlag = False
            LabelInitialOneSecond.Visible = False
        End If

        ' Flips between the mode labels (even ArrayIndex) and the initial one-second notice (odd).
        ' Since ArrayIndex changes only when sampling, the state holds across ticks between
        ' samples.
        If Me.Width = WidthNormal And InitialOneSecondIntervalsFlag = True And ArrayIndex <= ArrayIndexMax Then
            If ArrayIndex Mod 2 = 0 Then
                LabelInitialOneSecond.Visible = False
                Label100S.Visible = True
                Label10M.Visible = True
                LabelSave.Visible = True
                LabelOver.Visible = True
                Label80.Visible = True
                Label85.Visible = True
                Label90.Visible = True
                Label95.Visible = True
            Else
                Label100S.Visible = False
                Label10M.Visible = False
                LabelSave.Visible = False
                LabelOver.Visible = False
                Label80.Visible = False
                Label85.Visible = False
                Label90.Visible = False
                Label95.Visible = False
                LabelInitialOneSecond.Visible = True
            End If
        End If

        ' After a save tick the over-temperature latch is cleared, so in over-only mode later
        ' alerts and saves need a new over-temperature.
        If ImageSaveFlag = True Then
            TempOverFlag = False
            Call PictureBoxCameraBackColor(ThisMethodName)
        End If

        ' Restarts the timer with the interval chosen above, which ends the guard against
        ' overlapping ticks set at the top of this method.
        Timer1Sec.Enabled = True
    End Sub
#End Region


End Class
