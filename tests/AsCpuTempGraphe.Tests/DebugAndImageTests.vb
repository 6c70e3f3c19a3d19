''' <summary>
''' The graph image save and the debug switches /DebugTempSet and /DebugInterval.
''' </summary>
<TestFixture>
Public Class DebugAndImageTests

    ''' <summary>
    ''' The sleep of 1100 ms puts the second click in a later second, so the two file names, which
    ''' end in a six-digit time, differ and two images can be counted.
    ''' </summary>
    <Test>
    Public Sub CameraClick_SavesTheWindowAsAPng_AgainInAnotherSecond()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut2")
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 2)
            Run.ClickCamera()
            Run.WaitForImages(1)
            Threading.Thread.Sleep(1100)
            Run.ClickCamera()
            For Each Image As String In Run.WaitForImages(2)
                ' Each name is the program's name, one word with no spaces, eight digits, six
                ' digits, then .png.
                Assert.That(Path.GetFileName(Image), Does.Match("^AsCpuTempGraphe\.exe \S+ \d{8} \d{6}\.png$"))
                Using Saved As New Bitmap(Image)
                    ' Both images must be 1450 by 260 pixels.
                    Assert.That(Saved.Size, [Is].EqualTo(New Size(1450, 260)))
                End Using
            Next
        End Using
    End Sub

    <Test>
    Public Sub DebugTempSet_Label60RClickWithShiftCtrlAlt_PutsSixtyOnTheGraph()
        Using Run As New ProgramRun(45000)
            Run.Start("/DTS", "/FileNameAddTemp", "/DebugOut2")
            Run.WaitForLines(ProgramRun.TempDataLog, " 45.0", 2)
            Run.Click(1046, 148, ShiftCtrlAlt:=True)
            ' Two more 45.0 samples past the current count give the click time to take effect
            ' before the camera saves the graph.
            Run.WaitForLines(ProgramRun.TempDataLog, " 45.0", Run.Samples(" 45.0") + 2)
            Run.ClickCamera()
            ' The file name carries the graph's highest temperature.
            Assert.That(Run.WaitForImages(1)(0), Does.EndWith("  60.png"))
        End Using
    End Sub

    <Test>
    Public Sub DebugInterval_KeepsSamplingAtTheDebugInterval()
        Using Run As New ProgramRun(52000)
            Run.Start("/DI", "/DebugOut2")
            ' The 6-second limit for thirty samples starts only once the first sample is logged.
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            ' 70 ms a tick: 30 samples take about 2 s, against 30 s at one a second.
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 30, Seconds:=6)
        End Using
    End Sub

End Class
