''' <summary>
''' Starts the built program through run.sh, as a user does, under a HOME of its own with a
''' thermal-zone folder for the WMI stand-in, and reads the files that the program writes there.
''' </summary>
Friend Class ProgramRun
    Implements IDisposable

    Friend ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "AsCpuTempGraphe.Tests." & Guid.NewGuid().ToString("N"))
    Private ReadOnly ZoneTemp As String = Path.Combine(Home, "thermal", "thermal_zone0", "temp")
    Friend ReadOnly Desktop As String = Path.Combine(Home, "Desktop")
    Private Program As Process

    ''' <summary>The channel 2 debug log: one line a reading.</summary>
    Friend Const TempDataLog As String = "*DebugOut_2 TempData.txt"

    Friend Sub New(MilliCelsius As Integer)
        Directory.CreateDirectory(Path.GetDirectoryName(ZoneTemp))
        SetTemperature(MilliCelsius)
    End Sub

    Friend Sub SetTemperature(MilliCelsius As Integer)
        File.WriteAllText(ZoneTemp, MilliCelsius.ToString() & vbLf)
    End Sub

    Friend Sub Start(ParamArray Switches As String())
        Dim RunScript As String = Path.GetFullPath(Path.Combine(TestContext.CurrentContext.TestDirectory, "../../../../../run.sh"))
        Dim Info As New ProcessStartInfo("bash", """" & RunScript & """ " & String.Join(" ", Switches)) With {.UseShellExecute = False}
        Info.EnvironmentVariables("HOME") = Home
        Info.EnvironmentVariables("THERMAL_ROOT") = Path.GetDirectoryName(Path.GetDirectoryName(ZoneTemp))
        Program = Process.Start(Info)
    End Sub

    Friend Sub [Stop]()
        If Program IsNot Nothing AndAlso Not Program.HasExited Then
            Program.Kill()
            Program.WaitForExit()
        End If
    End Sub

    ''' <summary>
    ''' The lines of the newest file on the desktop folder whose name fits the pattern, once it has
    ''' at least Count lines that contain Text. Fails after Seconds.
    ''' </summary>
    Friend Function WaitForLines(FilePattern As String, Text As String, Count As Integer, Optional Seconds As Integer = 30) As String()
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do
            Dim Files As String() = If(Directory.Exists(Desktop), Directory.GetFiles(Desktop, FilePattern), New String() {})
            If Files.Length > 0 Then
                Array.Sort(Files)
                Dim Lines As String() = File.ReadAllLines(Files(Files.Length - 1), System.Text.Encoding.GetEncoding("Shift_JIS"))
                If Lines.Count(Function(Line) Line.Contains(Text)) >= Count Then Return Lines
            End If
            If Now > Until Then Assert.Fail("No " & Count & " lines with '" & Text & "' in " & FilePattern & " within " & Seconds & " s.")
            Threading.Thread.Sleep(200)
        Loop
    End Function

    ''' <summary>
    ''' Clicks at a point of FormMain, which opens at 300,300 with the default settings. Points
    ''' are those of the layout that run.sh's fonts give.
    ''' </summary>
    Friend Sub Click(X As Integer, Y As Integer, Optional ShiftCtrlAlt As Boolean = False)
        Dim Keys As String = If(ShiftCtrlAlt, "keydown shift keydown ctrl keydown alt ", "")
        Dim KeysUp As String = If(ShiftCtrlAlt, " keyup alt keyup ctrl keyup shift", "")
        Process.Start("xdotool", "mousemove " & (300 + X) & " " & (300 + Y) & " " & Keys & "click 1" & KeysUp).WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
        Directory.Delete(Home, True)
    End Sub

End Class
