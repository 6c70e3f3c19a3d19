Imports System.Reflection

''' <summary>
''' The start, the settings and the temperature readings (each tick's WMI query, /TempBarGraphe).
''' </summary>
<TestFixture>
Public Class StartTests

    <Test>
    Public Sub Start_LogsItsEnvironmentOnChannel0()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut0")
            Run.WaitForLines("*DebugOut_0 Environment_Setting.txt", "    End.", 1)
            ' Leaves time for a second load of FormMain to log its own Start and End before the
            ' lines are read again.
            Threading.Thread.Sleep(2000)
            ' FormMain loads once: one start and one end on channel 0, and one main window.
            Dim Lines As String() = Run.WaitForLines("*DebugOut_0 Environment_Setting.txt", "    End.", 1)
            Assert.That(Lines.Count(Function(Line) Line.EndsWith("    Start.")), [Is].EqualTo(1))
            Assert.That(Lines.Count(Function(Line) Line.EndsWith("    End.")), [Is].EqualTo(1))
            Assert.That(ProgramRun.Windows("ComputerName = "), Has.Length.EqualTo(1))
            Assert.That(Lines, Has.Some.Contains("ProgramName = 'AsCpuTempGraphe.exe'"))
            Assert.That(Lines, Has.Some.Contains("DebugOutFlag(0) = 'True'"))
            Assert.That(Lines, Has.Some.Contains("TempMaxColorOutSide = 'Red'"))
            ' Without /LogOut and /LogDebugOut, neither of their logs.
            Assert.That(Run.DesktopFiles("*.txt"), Has.Length.EqualTo(1))
        End Using
    End Sub

    <Test>
    Public Sub LogOutAndLogDebugOut_EachLogTheStartWithTheSwitches()
        Using Run As New ProgramRun(52000)
            Run.Start("/LogOut", "/LogDebugOut")
            ' The newest LogOut file must hold exactly one line, the start with its switches.
            Assert.That(Run.WaitForLines("AsCpuTempGraphe * LogOut.txt", "Start.  /LogOut /LogDebugOut", 1), Has.Length.EqualTo(1))
            Dim Lines As String() = Run.WaitForLines("● AsCpuTempGraphe * DebugOut.txt", "FormMain.FormMain_Load    Start.  /LogOut /LogDebugOut", 1)
            Assert.That(Lines, Has.Some.Contains("AsCpuTempGraphe.exe  Ver "))
        End Using
    End Sub

    <Test>
    Public Sub WarningTempChosenInTheWindow_IsThereAfterRestart_WithStringDefaultsKept()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut2")
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            Run.Click(1351, 44) ' RadioButtonTemp95
            ' Stop kills with -9, so the radio's save must reach user.config before then.
            Threading.Thread.Sleep(1000)
            Run.Stop()

            Run.Start("/DebugOut0")
            Dim Lines As String() = Run.WaitForLines("*DebugOut_0 Environment_Setting.txt", "    End.", 1)
            Assert.That(Lines, Has.Some.Contains("WarningTemp = '95'"))
            ' The String setting PopupSound must keep its default, Beep, after the save of
            ' WarningTemp.
            Assert.That(Lines, Has.Some.Contains("PopupSound  = 'Beep'"))
        End Using
    End Sub

    <Test>
    Public Sub ColorBunri_ReadsTheHtmlAndTheArgbForms()
        Using Form As New FormMain()
            ' The form of alpha then an HTML color: #FF8000 gives red 255, green 128 and blue 0,
            ' with alpha 128.
            Form.ColorBunri("Test", "128,#FF8000")
            Assert.That(ColorOf(Form), [Is].EqualTo({128, 255, 128, 0}))
            Form.ColorBunri("Test", "255, 10, 20, 30")
            Assert.That(ColorOf(Form), [Is].EqualTo({255, 10, 20, 30}))
        End Using
    End Sub

    Private Shared Function ColorOf(Form As FormMain) As Integer()
        ' Reads FormMain's private instance fields by reflection, in the order alpha, red, green,
        ' blue that the expected arrays use.
        Return {"ColorAlpha", "ColorRed", "ColorGreen", "ColorBlue"}.Select(
            Function(Name) CInt(GetType(FormMain).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form))).ToArray()
    End Function

    <Test>
    Public Sub EachTick_ReadsTheThermalZoneAgain()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut2")
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            Run.SetTemperature(61500)
            Run.WaitForLines(ProgramRun.TempDataLog, " 61.5", 1)
        End Using
    End Sub

    <Test>
    Public Sub TempBarGraphe_WritesACsvLineAReading_WithTheBarAboveTheMinimum()
        Using Run As New ProgramRun(52500)
            Run.Start("/TBG")
            Dim Lines As String() = Run.WaitForLines("AsCpuTempGraphe TempBarGraphe *.csv", ",52.5,", 3)
            For Index As Integer = 0 To Lines.Length - 1
                ' Lines are checked from the file's first line, so the file must hold no header:
                ' each line is its number from 1, the time, 52.5 and twelve stars.
                Assert.That(Lines(Index), Does.Match("^" & (Index + 1).ToString() & ",\d\d:\d\d:\d\d,52\.5,\*{12}$"))
            Next
            Run.Stop()

            ' With count, time and value off, the bar alone must not become a separator line.
            Dim UserConfig As String = Directory.GetFiles(Path.Combine(Run.Home, ".local/share/AsCpuTempGraphe"), "user.config", SearchOption.AllDirectories)(0)
            ' Turns only the three TempBarGraphe switches from True to False in the saved file,
            ' leaving every other setting as it was.
            File.WriteAllText(UserConfig, Text.RegularExpressions.Regex.Replace(File.ReadAllText(UserConfig),
                "(""TempBarGraphe(Count|Time|Information)""[^>]*>\s*<value>)True", "$1False"))
            ' Removing the old CSV files makes the next file found the one from this run.
            For Each Csv As String In Directory.GetFiles(Run.Desktop, "*.csv")
                File.Delete(Csv)
            Next
            Run.Start("/TBG")
            ' Each line of the new file must be exactly a comma and twelve stars.
            Assert.That(Run.WaitForLines("AsCpuTempGraphe TempBarGraphe *.csv", ",*", 2), Has.All.EqualTo("," & New String("*"c, 12)))
        End Using
    End Sub

End Class
