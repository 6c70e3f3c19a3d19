''' <summary>
''' The ReStart buttons, Yes in the image-save error, the second copy's wait form and the admin countdown on the turquoise corner.
''' </summary>
<TestFixture>
Public Class RestartAndCopyTests

    Private Const StartLog As String = "*DebugOut_0 Environment_Setting.txt"
    Private Const SettingForm As String = "\[ Setting"

    ''' <summary>
    ''' Waits until channel 0 holds Count starts, each to its "End.", and returns the last copy's own lines.
    ''' A copy that starts within the same clock second as the last one appends to that one's file,
    ''' so starts are counted by their lines over all the files.
    ''' </summary>
    Private Shared Function WaitForStart(Run As ProgramRun, Count As Integer) As String()
        Dim Own As String() = {}
        ProgramRun.WaitUntil(Function()
                                 Dim Lines As String() = Run.DesktopFiles(StartLog).SelectMany(Function(Log) File.ReadAllLines(Log, System.Text.Encoding.GetEncoding("Shift_JIS"))).ToArray()
                                 Dim Ends As Integer() = Enumerable.Range(0, Lines.Length).Where(Function(Index) Lines(Index).Contains("    End.")).ToArray()
                                 If Lines.Count(Function(Line) Line.Contains("    Start.")) <> Count OrElse Ends.Length <> Count Then Return False
                                 Own = Lines.Skip(If(Count = 1, 0, Ends(Count - 2) + 1)).ToArray()
                                 Return True
                             End Function, 20, Count & " starts on channel 0, each to its End.")
        Return Own
    End Function

    <Test>
    Public Sub ReStart_OfCloseAndOfFormSetting_StartsTheProgramAgainWithItsSwitches()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut0")
            WaitForStart(Run, 1)
            Run.Click(1351, 44) ' RadioButtonTemp95 turns Close into ReStart.
            Run.Click(1151, 213)
            Assert.That(Run.Ends(), [Is].True, "The first process did not end.")
            Dim Lines As String() = WaitForStart(Run, 2)
            Assert.That(Lines, Has.Some.Contains("CommandLineArgument = '/DebugOut0'"))
            Assert.That(Lines, Has.Some.Contains("WarningTemp = '95'"))

            ' In FormSetting, a change saved turns End into ReStart.
            Run.Click(1090, 213)
            ProgramRun.WaitUntil(Function() ProgramRun.Windows(SettingForm).Length = 1, 10, "FormSetting")
            Run.TypeIntoSettingGrid(97, "300") ' Beep2Interval
            Run.Click(262, 525) ' Save
            ProgramRun.WaitUntil(Function() Run.Setting("Beep2Interval") = "300", 10, "saved Beep2Interval")
            Run.Click(394, 525) ' ReStart
            WaitForStart(Run, 3)
            ProgramRun.WaitUntil(Function() Run.Copies().Length = 1, 10, "one copy left")
        End Using
    End Sub

    <Test>
    Public Sub ImageSaveError_Yes_StartsTheProgramAgain()
        Using Run As New ProgramRun(52000)
            Run.Preset("ImageSaveFolder", Path.Combine(Run.Home, "Missing"))
            Run.Start("/DebugOut0")
            WaitForStart(Run, 1)
            Run.ClickCamera()
            ProgramRun.Answer("Return") ' Yes to "アプリの再起動を試してみますか？"
            Assert.That(Run.Ends(), [Is].True, "The first process did not end.")
            WaitForStart(Run, 2)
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
