''' <summary>
''' The ReStart buttons, the second copy's wait form and the admin countdown on the turquoise corner.
''' </summary>
<TestFixture>
Public Class RestartAndCopyTests

    Private Const StartLog As String = "*DebugOut_0 Environment_Setting.txt"
    Private Const SettingForm As String = "\[ Setting"

    <Test>
    Public Sub ReStart_OfCloseAndOfFormSetting_StartsTheProgramAgainWithItsSwitches()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut0")
            Run.WaitForLines(StartLog, "    End.", 1)
            Run.Click(1351, 44) ' RadioButtonTemp95 turns Close into ReStart.
            Run.Click(1151, 213)
            Assert.That(Run.Ends(), [Is].True, "The first process did not end.")
            ProgramRun.WaitUntil(Function() Run.DesktopFiles(StartLog).Length = 2, 20, "second start on channel 0")
            Dim Lines As String() = Run.WaitForLines(StartLog, "    End.", 1)
            Assert.That(Lines, Has.Some.Contains("CommandLineArgument = '/DebugOut0'"))
            Assert.That(Lines, Has.Some.Contains("WarningTemp = '95'"))

            ' In FormSetting, a change saved turns End into ReStart.
            Run.Click(1090, 213)
            ProgramRun.WaitUntil(Function() ProgramRun.Windows(SettingForm).Length = 1, 10, "FormSetting")
            Run.TypeIntoSettingGrid(97, "300") ' Beep2Interval
            Run.Click(262, 525) ' Save
            ProgramRun.WaitUntil(Function() Run.Setting("Beep2Interval") = "300", 10, "saved Beep2Interval")
            Run.Click(394, 525) ' ReStart
            ProgramRun.WaitUntil(Function() Run.DesktopFiles(StartLog).Length = 3, 20, "third start on channel 0")
            Run.WaitForLines(StartLog, "    End.", 1)
            Assert.That(Run.Copies().Length, [Is].EqualTo(1))
        End Using
    End Sub

    <Test>
    Public Sub SecondCopy_ShowsItsWaitFormAndEnds_WhileTheFirstRunsOn()
        Using Run As New ProgramRun(52000), WindowManager As Process = Process.Start("openbox")
            Try
                Run.Start("/DebugOut2")
                Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
                Run.Start()
                ProgramRun.WaitUntil(Function() ProgramRun.Windows(ProgramRun.DialogTitle).Length = 1, 20, "FormWaitMultipleStartups")
                ' The second copy's own main form takes the focus as it opens: a click on the wait form activates it.
                ProgramRun.Xdotool("windowactivate " & ProgramRun.Windows(ProgramRun.DialogTitle)(0))
                Assert.That(Run.Ends(15), [Is].True, "The second copy did not end.")
                Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", Run.Samples(" 52.0") + 2)
                Assert.That(Run.Copies().Length, [Is].EqualTo(1))
            Finally
                WindowManager.Kill()
            End Try
        End Using
    End Sub

    <Test>
    Public Sub TurquoiseDoubleClick_CountsDownEachTime_ThenSettingOpensFormSetting()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut2")
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            Run.Click(1100, 30) ' The first click after a start only focuses the window.
            For Round As Integer = 1 To 2
                Run.Click(1433, 210, Clicks:=2)
                Threading.Thread.Sleep(4500)
                ' With AdminFlag cleared, Shift+Ctrl+Alt makes no debug panel: the click opens FormSetting.
                Run.Click(1090, 213, ShiftCtrlAlt:=True)
                ProgramRun.WaitUntil(Function() ProgramRun.Windows(SettingForm).Length = 1, 10, "FormSetting after countdown " & Round)
                Run.Click(328, 525) ' Return
                ProgramRun.WaitUntil(Function() ProgramRun.Windows(SettingForm).Length = 0, 10, "return from FormSetting")
            Next
        End Using
    End Sub

End Class
