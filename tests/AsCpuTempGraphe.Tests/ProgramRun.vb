''' <summary>
''' Starts the built program through run.sh, as a user does, under a HOME of its own with a
''' thermal-zone folder for the WMI stand-in, and reads the files that the program writes there.
''' </summary>
Friend Class ProgramRun
    Implements IDisposable

    Friend ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "AsCpuTempGraphe.Tests." & Guid.NewGuid().ToString("N"))
    Private ReadOnly ZoneTemp As String = Path.Combine(Home, "thermal", "thermal_zone0", "temp")
    Friend ReadOnly Desktop As String = Path.Combine(Home, "Desktop")
    Private ReadOnly Programs As New List(Of Process)
    ''' <summary>More environment for the next start, such as faketime's.</summary>
    Friend ReadOnly Variables As New Dictionary(Of String, String)

    ''' <summary>The channel 2 debug log: one line a reading.</summary>
    Friend Const TempDataLog As String = "*DebugOut_2 TempData.txt"
    ''' <summary>The title of the program's MsgBox, FormWait and FormWaitMultipleStartups: DialogTitle alone.</summary>
    Friend Const DialogTitle As String = "^AsCpuTempGraphe\.exe  Ver [0-9.]+ $"
    ''' <summary>The folder that run.sh starts the program from.</summary>
    Friend Shared ReadOnly Output As String = Path.GetFullPath(Path.Combine(TestContext.CurrentContext.TestDirectory, "../../../../../src/bin/Debug/net48"))

    Friend Sub New(MilliCelsius As Integer)
        Directory.CreateDirectory(Path.GetDirectoryName(ZoneTemp))
        SetTemperature(MilliCelsius)
    End Sub

    Friend Sub SetTemperature(MilliCelsius As Integer)
        File.WriteAllText(ZoneTemp, MilliCelsius.ToString() & vbLf)
    End Sub

    Friend Sub Start(ParamArray Switches As String())
        Dim RunScript As String = Path.GetFullPath(Path.Combine(Output, "../../../../run.sh"))
        Dim Info As New ProcessStartInfo("bash", """" & RunScript & """ " & String.Join(" ", Switches)) With {.UseShellExecute = False}
        Info.EnvironmentVariables("HOME") = Home
        Info.EnvironmentVariables("THERMAL_ROOT") = Path.GetDirectoryName(Path.GetDirectoryName(ZoneTemp))
        For Each Variable As KeyValuePair(Of String, String) In Variables
            Info.EnvironmentVariables(Variable.Key) = Variable.Value
        Next
        Programs.Add(Process.Start(Info))
    End Sub

    ''' <summary>Ends every copy of the program under this HOME, those that Application.Restart started included.</summary>
    Friend Sub [Stop]()
        For Each Copy As Integer In Copies()
            Process.Start("kill", "-9 " & Copy).WaitForExit()
        Next
        For Each Program As Process In Programs
            If Not Program.WaitForExit(1000) Then Program.Kill()
            Program.WaitForExit()
        Next
        WaitUntil(Function() Copies().Length = 0, 10, "end of the program")
    End Sub

    ''' <summary>Whether the copy that the last Start started ends within the time.</summary>
    Friend Function Ends(Optional Seconds As Integer = 10) As Boolean
        Return Programs.Last().WaitForExit(Seconds * 1000)
    End Function

    ''' <summary>The process ids of the running copies of the program whose HOME is this one.</summary>
    Friend Function Copies() As Integer()
        Dim Found As New List(Of Integer)
        For Each Folder As String In Directory.GetDirectories("/proc")
            Dim Id As Integer
            If Not Integer.TryParse(Path.GetFileName(Folder), Id) Then Continue For
            ' Ended copies, and kernel threads, have an empty command line.
            If Not ReadProc(Folder & "/cmdline").Contains("AsCpuTempGraphe.exe") Then Continue For
            If ReadProc(Folder & "/environ").Split(ControlChars.NullChar).Contains("HOME=" & Home) Then Found.Add(Id)
        Next
        Return Found.ToArray()
    End Function

    ''' <summary>A file of /proc, which shows no length until it is read; empty when the process is gone.</summary>
    Private Shared Function ReadProc(FilePath As String) As String
        Try
            Using Reader As New StreamReader(New FileStream(FilePath, FileMode.Open, FileAccess.Read))
                Return Reader.ReadToEnd()
            End Using
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Return ""
        End Try
    End Function

    ''' <summary>The user.config that Mono keeps for the built program: its folder carries the SHA-1 of the exe's URL.</summary>
    Friend ReadOnly Property UserConfig As String
        Get
            Dim Url As Byte() = Text.Encoding.UTF8.GetBytes("file://" & Path.Combine(Output, "AsCpuTempGraphe.exe"))
            Dim Hash As String = String.Concat(Security.Cryptography.SHA1.Create().ComputeHash(Url).Select(Function(B) B.ToString("x2")))
            Return Path.Combine(Home, ".local/share/AsCpuTempGraphe", "AsCpuTempGraphe.exe_Url_" & Hash, "user.config")
        End Get
    End Property

    ''' <summary>Writes user.config before a start, from names and values in turn.</summary>
    Friend Sub Preset(ParamArray NamesAndValues As String())
        Dim Settings As String = ""
        For Index As Integer = 0 To NamesAndValues.Length - 1 Step 2
            Settings &= "<setting name=""" & NamesAndValues(Index) & """ serializeAs=""String""><value>" & NamesAndValues(Index + 1) & "</value></setting>"
        Next
        Dim Section As String = "System.Configuration.{0}, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"
        Directory.CreateDirectory(Path.GetDirectoryName(UserConfig))
        File.WriteAllText(UserConfig, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><configSections>" &
            "<sectionGroup name=""userSettings"" type=""" & String.Format(Section, "UserSettingsGroup") & """>" &
            "<section name=""AsCpuTempGraphe.My.MySettings"" type=""" & String.Format(Section, "ClientSettingsSection") & """ requirePermission=""false"" />" &
            "</sectionGroup></configSections><userSettings><AsCpuTempGraphe.My.MySettings>" & Settings & "</AsCpuTempGraphe.My.MySettings></userSettings></configuration>")
    End Sub

    ''' <summary>A setting's value in user.config, or Nothing.</summary>
    Friend Function Setting(Name As String) As String
        If Not File.Exists(UserConfig) Then Return Nothing
        Dim Found = Text.RegularExpressions.Regex.Match(File.ReadAllText(UserConfig), "name=""" & Name & """[^>]*>\s*<value>([^<]*)<")
        Return If(Found.Success, Found.Groups(1).Value, Nothing)
    End Function

    ''' <summary>The files on the desktop folder whose names fit the pattern, oldest first.</summary>
    Friend Function DesktopFiles(FilePattern As String) As String()
        Dim Files As String() = If(Directory.Exists(Desktop), Directory.GetFiles(Desktop, FilePattern), New String() {})
        Array.Sort(Files)
        Return Files
    End Function

    ''' <summary>
    ''' The lines of the newest file on the desktop folder whose name fits the pattern, once it has
    ''' at least Count lines that contain Text. Fails after Seconds.
    ''' </summary>
    Friend Function WaitForLines(FilePattern As String, Text As String, Count As Integer, Optional Seconds As Integer = 30) As String()
        Dim Lines As String() = {}
        WaitUntil(Function()
                      Lines = NewestLines(FilePattern)
                      Return Lines.Count(Function(Line) Line.Contains(Text)) >= Count
                  End Function, Seconds, Count & " lines with '" & Text & "' in " & FilePattern)
        Return Lines
    End Function

    ''' <summary>The lines of the newest file on the desktop folder whose name fits the pattern; none while there is no such file.</summary>
    Private Function NewestLines(FilePattern As String) As String()
        Dim Files As String() = DesktopFiles(FilePattern)
        Return If(Files.Length = 0, New String() {}, File.ReadAllLines(Files.Last(), System.Text.Encoding.GetEncoding("Shift_JIS")))
    End Function

    ''' <summary>How many readings of this value the channel 2 log holds so far, such as " 52.0".</summary>
    Friend Function Samples(Reading As String) As Integer
        Return NewestLines(TempDataLog).Count(Function(Line) Line.Contains(Reading))
    End Function

    ''' <summary>The saved images, oldest first, once there are at least Count.</summary>
    Friend Function WaitForImages(Count As Integer) As String()
        WaitUntil(Function() DesktopFiles("*.png").Length >= Count, 20, Count & " saved images")
        Return DesktopFiles("*.png")
    End Function

    Friend Shared Sub WaitUntil(Condition As Func(Of Boolean), Seconds As Integer, What As String)
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > Until Then Assert.Fail("No " & What & " within " & Seconds & " s.")
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>
    ''' Clicks at a point of FormMain, which opens at 300,300 with the default settings. Points
    ''' are those of the layout that run.sh's fonts give. Shift+Ctrl+Alt are held a second after
    ''' the click, as a hand holds them: released while the window that the click opens still
    ''' loads, Mono at times leaves that window on screen, dead, when it closes.
    ''' </summary>
    Friend Sub Click(X As Integer, Y As Integer, Optional ShiftCtrlAlt As Boolean = False, Optional Clicks As Integer = 1)
        Dim Keys As String = If(ShiftCtrlAlt, "keydown shift keydown ctrl keydown alt ", "")
        Dim KeysUp As String = If(ShiftCtrlAlt, " sleep 1 keyup alt keyup ctrl keyup shift", "")
        Xdotool("mousemove " & (300 + X) & " " & (300 + Y) & " " & Keys & "click --repeat " & Clicks & " --delay 100 1" & KeysUp)
    End Sub

    ''' <summary>Clicks the camera, which saves the window as a PNG.</summary>
    Friend Sub ClickCamera()
        Click(1157, 167)
    End Sub

    ''' <summary>Types a value into a row of FormSetting's grid, which opens at 300,300 too.</summary>
    Friend Sub TypeIntoSettingGrid(RowY As Integer, Value As String)
        Click(230, RowY)
        Xdotool("key ctrl+a")
        Xdotool("type " & Value)
        Xdotool("key Return")
    End Sub

    ''' <summary>Runs xdotool and returns what it prints.</summary>
    Friend Shared Function Xdotool(Arguments As String) As String
        Using Run As Process = Process.Start(New ProcessStartInfo("xdotool", Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim Printed As String = Run.StandardOutput.ReadToEnd()
            Run.WaitForExit()
            Return Printed
        End Using
    End Function

    ''' <summary>The shown windows whose title fits the pattern.</summary>
    Friend Shared Function Windows(TitlePattern As String) As String()
        Return Xdotool("search --onlyvisible --name """ & TitlePattern & """").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>Clicks at a point of the first shown window whose title fits the pattern.</summary>
    Friend Shared Sub ClickIn(TitlePattern As String, X As Integer, Y As Integer)
        WaitUntil(Function() Windows(TitlePattern).Length > 0, 20, "window '" & TitlePattern & "'")
        Xdotool("mousemove --window " & Windows(TitlePattern)(0) & " " & X & " " & Y & " click 1")
    End Sub

    ''' <summary>Waits for a shown window whose title fits the pattern, and presses a key in it.</summary>
    Friend Shared Sub Answer(Key As String, Optional TitlePattern As String = DialogTitle)
        WaitUntil(Function() Windows(TitlePattern).Length > 0, 20, "window '" & TitlePattern & "'")
        Threading.Thread.Sleep(500)
        Xdotool("windowfocus --sync " & Windows(TitlePattern)(0) & " key " & Key)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
        Directory.Delete(Home, True)
    End Sub

End Class
