''' <summary>
''' FormSetting, the closing through FormWait, the command-line switches, the debug channels and
''' the admin's debug panel.
''' </summary>
<TestFixture>
Public Class SettingAndSwitchTests

    Private Const SettingForm As String = "\[ Setting"

    ''' <summary>
    ''' Reads how many " 52.0" readings the newest channel 2 log holds now and waits up to 30 s for
    ''' two more, so the program must still be sampling after a dialog closed; with 5 readings now,
    ''' it waits until there are 7.
    ''' </summary>
    Private Shared Sub AssertSamplingGoesOn(Run As ProgramRun)
        Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", Run.Samples(" 52.0") + 2)
    End Sub

    <Test>
    Public Sub FormSetting_SaveKeepsAChange_AndReturnDropsAnUnsavedOne()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut2")
            ' The first reading shows FormMain is up, so the clicks below find its layout in
            ' place.
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            ' Click adds 300 to each coordinate, so this lands at screen point 1391,514.
            Run.Click(1091, 214) ' Setting
            ProgramRun.WaitUntil(Function() ProgramRun.Windows(SettingForm).Length = 1, 10, "FormSetting")
            Run.TypeIntoSettingGrid(97, "300") ' Beep2Interval
            Run.Click(262, 525) ' Save
            ' Setting pulls the value out of user.config with a regex, so "300" there shows that
            ' Save wrote the file, not just the grid.
            ProgramRun.WaitUntil(Function() Run.Setting("Beep2Interval") = "300", 10, "saved Beep2Interval")
            ' A move with nothing unsaved saves the place; one with an unsaved edit saves nothing.
            Dim SettingWindow As String = ProgramRun.Windows(SettingForm)(0)
            ' With the saved change and nothing unsaved, moving the form to x 290 must store
            ' FormSetting_Left.
            ProgramRun.Xdotool("windowmove " & SettingWindow & " 290 300")
            ProgramRun.WaitUntil(Function() Run.Setting("FormSetting_Left") = "290", 10, "saved FormSetting_Left")

            ' Typed into the Adjustment1SecTime row and left unsaved.
            Run.TypeIntoSettingGrid(67, "25") ' Adjustment1SecTime
            ProgramRun.Xdotool("windowmove " & SettingWindow & " 300 300")
            ' Gives a save that must not happen time to reach user.config before Return drops the
            ' edit.
            Threading.Thread.Sleep(1000)
            Run.Click(328, 525) ' Return
            ProgramRun.WaitUntil(Function() ProgramRun.Windows(SettingForm).Length = 0, 10, "return from FormSetting")
            ' The next save, by a radio in FormMain, holds no dropped value.
            Run.Click(1351, 66) ' 90℃
            ' The radio's save rewrites user.config, so the Adjustment1SecTime check below is made
            ' only once a save after Return has happened.
            ProgramRun.WaitUntil(Function() Run.Setting("WarningTemp") = "90", 10, "saved WarningTemp")
            ' The typed 25 must not be there; the test expects "20" in its place.
            Assert.That(Run.Setting("Adjustment1SecTime"), [Is].EqualTo("20"))
        End Using
    End Sub

    <Test>
    Public Sub Close_ShowsFormWait_WhoseCancelAndCountdownKeepTheProgram_AndWhoseEndEndsIt()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut2")
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            Run.Click(1151, 214) ' Close
            ' ClickIn waits up to 20 s for FormWait and clicks at a point relative to that window,
            ' here its Cancel.
            ProgramRun.ClickIn(ProgramRun.DialogTitle, 182, 107) ' Cancel
            ProgramRun.WaitUntil(Function() ProgramRun.Windows(ProgramRun.DialogTitle).Length = 0, 5, "FormWait closed by Cancel")
            AssertSamplingGoesOn(Run)
            Run.Click(1151, 214)
            ProgramRun.WaitUntil(Function() ProgramRun.Windows(ProgramRun.DialogTitle).Length = 1, 10, "FormWait")
            ' Nothing is clicked: FormWait must close itself by its countdown within 6 s of
            ' appearing.
            ProgramRun.WaitUntil(Function() ProgramRun.Windows(ProgramRun.DialogTitle).Length = 0, 6, "FormWait closed by its countdown")
            AssertSamplingGoesOn(Run)
            Run.Click(1151, 214)
            ProgramRun.ClickIn(ProgramRun.DialogTitle, 62, 107) ' End
            ' Ends waits up to 10 s for the process of the last Start to exit.
            Assert.That(Run.Ends(), [Is].True, "End did not end the program.")
        End Using
    End Sub

    <Test>
    Public Sub Switches_F_FileNameAddSleep_AndAnUnknownOne()
        Using Run As New ProgramRun(52000)
            ' The preset place 500,400 is one that /F must override.
            Run.Preset("FormMain_Left", "500", "FormMain_Top", "400", "ImageSaveSleepFirst", "7")
            Run.Start("/Bogus", "/F", "/FileNameAddSleep", "/DebugOut2")
            ' Answer waits for a window titled DialogTitle, pauses half a second, then presses the
            ' key in it.
            ProgramRun.Answer("Return") ' The unknown switch's warning
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            ' The main window is found by its title, which holds "ComputerName = "; /F puts it at
            ' 300,300 despite the preset.
            Assert.That(ProgramRun.Xdotool("getwindowgeometry " & ProgramRun.Windows("ComputerName = ")(0)), Does.Contain("Position: 300,300"))
            Run.ClickCamera()
            ' /FileNameAddSleep adds the count and the sleep to the name; the 7 comes from the
            ' preset ImageSaveSleepFirst.
            Assert.That(Run.WaitForImages(1)(0), Does.EndWith(" Count=1 Sleep=7.png"))
            AssertSamplingGoesOn(Run)
        End Using
    End Sub

    <Test>
    Public Sub SettingSwitch_SavesAnIntegerAndAString_WhenAnsweredYes()
        Using Run As New ProgramRun(52000)
            ' Each switch asks its own question, so each "y" is followed by a wait for its setting
            ' before the next is answered.
            Run.Start("/Setting=Beep2Interval,300", "/Setting=PopupSound,Signal2", "/Setting=WarningTemp,90")
            ProgramRun.Answer("y")
            ProgramRun.WaitUntil(Function() Run.Setting("Beep2Interval") = "300", 10, "saved Beep2Interval")
            ProgramRun.Answer("y")
            ProgramRun.WaitUntil(Function() Run.Setting("PopupSound") = "Signal2", 10, "saved PopupSound")
            ' A number for a String setting stays text.
            ProgramRun.Answer("y")
            ProgramRun.WaitUntil(Function() Run.Setting("WarningTemp") = "90", 10, "saved WarningTemp")
        End Using
    End Sub

    <Test>
    Public Sub Help_AndASettingSwitchWithoutAComma_EndTheProgram()
        Using Run As New ProgramRun(52000)
            Run.Start("/H")
            ProgramRun.Answer("Return")
            Assert.That(Run.Ends(), [Is].True, "/H did not end the program.")
            Run.Start("/Setting=Beep2Interval")
            ProgramRun.Answer("Return")
            Assert.That(Run.Ends(), [Is].True, "/Setting= without a comma did not end the program.")
            ' A count of 0 ends the wait at its first check, so this just reads the newest error
            ' log; Ends above has already waited for the program to exit.
            Assert.That(Run.WaitForLines("* LogErrorOut *.txt", "/Setting=", 0), Has.Some.Contains("Beep2Interval"))

            ' An error log that cannot be written is shown instead.
            Directory.Delete(Run.Desktop, True)
            ' With Desktop a link to a /proc folder, no log file can be created there; waiting for
            ' ln makes the link exist before the start.
            Process.Start("ln", "-s /proc/self " & Run.Desktop).WaitForExit()
            Run.Start("/Setting=Beep2Interval")
            ProgramRun.Answer("Return")
            Assert.That(Run.Ends(), [Is].True, "An error log that cannot be written did not end the program.")
        End Using
    End Sub

    <Test>
    Public Sub FormSettingShow_OpensFormSettingAtTheStart()
        Using Run As New ProgramRun(52000)
            Run.Start("/FormSettingShow")
            ProgramRun.WaitUntil(Function() ProgramRun.Windows(SettingForm).Length = 1, 20, "FormSetting")
        End Using
    End Sub

    <Test>
    Public Sub DebugOut_WritesChannels1And3WithTheirHeader_AndWarnsOfChannel4()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut1", "/DebugOut3")
            ' Two "Line = " lines are awaited so the file holds its header and at least one value
            ' line.
            Assert.That(Run.WaitForLines("*DebugOut_1 1SecIntervalAdjust.txt", "Line = ", 2), Has.Some.Contains("/DebugOut1  Log at 1-second interval correction value"))
            Run.Click(1352, 191) ' Signal1 rings its preview.
            Assert.That(Run.WaitForLines("*DebugOut_3 Ringing.txt", "RingingCount = 1", 1), Has.Some.Contains("/DebugOut3  Log at Ringing"))
            ' Stop ends every copy under this HOME, so the copy started next is the only one
            ' running.
            Run.Stop()

            For Each Answer As String In {"Return", "Escape"}
                Run.Start("/DebugOut4", "/DebugOut2")
                ' Return accepts the channel 4 warning and the program runs on; Escape cancels it
                ' and the program ends.
                ProgramRun.Answer(Answer)
                If Answer = "Return" Then
                    AssertSamplingGoesOn(Run)
                    Run.Stop()
                Else
                    Assert.That(Run.Ends(), [Is].True, "Cancel did not end the program.")
                End If
            Next
        End Using
    End Sub

    <Test>
    Public Sub AdminPanel_DebugCheckMarkWritesItsLineOnChannels2And3()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut2", "/DebugOut3")
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            Run.Click(1100, 30) ' The first click after a start only focuses the window.
            Run.Click(1433, 210, Clicks:=2) ' The turquoise corner
            ' Holding Shift+Ctrl+Alt on Setting while the corner's countdown runs opens the debug
            ' panel instead of FormSetting.
            Run.Click(1091, 214, ShiftCtrlAlt:=True) ' Setting, within the countdown
            Threading.Thread.Sleep(1000)
            ' The point is relative to 300,300 like every Click, on the debug panel that has just
            ' loaded.
            Run.Click(150, 34) ' DebugCheckMark, on the debug panel
            Run.WaitForLines(ProgramRun.TempDataLog, "★★★★★★★★★★★", 1)
            Run.WaitForLines("*DebugOut_3 Ringing.txt", "★★★★★★★★★★★", 1)
            ' The Setting click must not also have opened FormSetting.
            Assert.That(ProgramRun.Windows(SettingForm), [Is].Empty)
        End Using
    End Sub

End Class
