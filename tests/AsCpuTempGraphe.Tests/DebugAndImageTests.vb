''' <summary>
''' The graph image save and the debug switches /DebugTempSet and /DebugInterval.
''' </summary>
<TestFixture>
Public Class DebugAndImageTests

    Private Const CameraX As Integer = 1157, CameraY As Integer = 167

    Private Shared Function WaitForImages(Run As ProgramRun, Count As Integer) As String()
        Dim Until As Date = Now.AddSeconds(20)
        Do
            Dim Images As String() = Directory.GetFiles(Run.Desktop, "*.png")
            If Images.Length >= Count Then Return Images
            If Now > Until Then Assert.Fail(Count & " images were not saved.")
            Threading.Thread.Sleep(200)
        Loop
    End Function

    <Test>
    Public Sub CameraClick_SavesTheWindowAsAPng_AgainInAnotherSecond()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut2")
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 2)
            Run.Click(CameraX, CameraY)
            WaitForImages(Run, 1)
            Threading.Thread.Sleep(1100)
            Run.Click(CameraX, CameraY)
            For Each Image As String In WaitForImages(Run, 2)
                Assert.That(Path.GetFileName(Image), Does.Match("^AsCpuTempGraphe\.exe \S+ \d{8} \d{6}\.png$"))
                Using Saved As New Bitmap(Image)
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
            Dim Samples As Integer = Run.WaitForLines(ProgramRun.TempDataLog, " 45.0", 1).Count(Function(Line) Line.Contains(" 45.0"))
            Run.WaitForLines(ProgramRun.TempDataLog, " 45.0", Samples + 2)
            Run.Click(CameraX, CameraY)
            ' The file name carries the graph's highest temperature.
            Assert.That(WaitForImages(Run, 1)(0), Does.EndWith("  60.png"))
        End Using
    End Sub

    <Test>
    Public Sub DebugInterval_KeepsSamplingAtTheDebugInterval()
        Using Run As New ProgramRun(52000)
            Run.Start("/DI", "/DebugOut2")
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            ' 70 ms a tick: 30 samples take about 2 s, against 30 s at one a second.
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 30, Seconds:=6)
        End Using
    End Sub

End Class
