''' <summary>
''' The graph's choices in FormMain: drawing duration, auto save, over only, warning temperature,
''' popup sound, the check boxes, the window's size and place, and the marker.
''' </summary>
<TestFixture>
Public Class GraphTests

    ''' <summary>Whether some pixel of the rectangle is near the colour.</summary>
    Private Shared Function Shows(Image As String, Area As Rectangle, Colour As Color) As Boolean
        ' A pixel is near when its red, green and blue differences add up to under 90. Against
        ' pure red, (220, 20, 10) gives 35 + 20 + 10 = 65, which is near, while (200, 30, 10)
        ' gives 95, which is not. Right and Bottom are exclusive, hence the minus one.
        Using Saved As New Bitmap(Image)
            For X As Integer = Area.Left To Area.Right - 1
                For Y As Integer = Area.Top To Area.Bottom - 1
                    Dim Pixel As Color = Saved.GetPixel(X, Y)
                    If Math.Abs(CInt(Pixel.R) - Colour.R) + Math.Abs(CInt(Pixel.G) - Colour.G) + Math.Abs(CInt(Pixel.B) - Colour.B) < 90 Then Return True
                Next
            Next
        End Using
        ' No near pixel, or an empty rectangle, gives False.
        Return False
    End Function

    Private Shared Function CameraImage(Run As ProgramRun) As String
        ' Counting the images first lets the wait ask for one more than were already there, so
        ' earlier images do not end it at once.
        Dim Before As Integer = Run.DesktopFiles("*.png").Length
        Run.ClickCamera()
        Run.WaitForImages(Before + 1)
        Threading.Thread.Sleep(500)
        ' The new image is taken to be the last entry that DesktopFiles returns.
        Return Run.DesktopFiles("*.png").Last()
    End Function

    <Test>
    Public Sub DrawingDurationRadios_SaveTheDurationAndTheInterval()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut2")
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            Run.Click(1218, 65) ' 10 Minutes
            ' 600 seconds at one sample every 6 seconds is 100 samples, the same count as 100
            ' seconds at one a second below.
            ProgramRun.WaitUntil(Function() Run.Setting("DrawingDurationSec") = "600" AndAlso Run.Setting("MeasurementInterval") = "6", 10, "10 minutes saved")
            Run.Click(1218, 43) ' 100 Seconds
            ProgramRun.WaitUntil(Function() Run.Setting("DrawingDurationSec") = "100" AndAlso Run.Setting("MeasurementInterval") = "1", 10, "100 seconds saved")
        End Using
    End Sub

    <Test>
    Public Sub AutoSave_SavesTheGraphAtSample101()
        Using Run As New ProgramRun(52000)
            Run.Preset("AutoSave", "True")
            Run.Start("/DI", "/DebugOut2")
            ' The second condition ends the wait well past sample 101, so a missing image fails
            ' the assert below with the count instead of running on.
            ProgramRun.WaitUntil(Function() Run.DesktopFiles("*.png").Length > 0 OrElse Run.Samples(" 52.0") > 140, 40, "sample 101")
            Dim AtImage As Integer = Run.Samples(" 52.0")
            Assert.That(Run.DesktopFiles("*.png"), Has.Length.GreaterThan(0), "No image by sample " & AtImage)
            ' The range leaves room for samples logged between the save and the reading of the
            ' count.
            Assert.That(AtImage, [Is].InRange(100, 130))
        End Using
    End Sub

    <Test>
    Public Sub OverOnly_SavesAtSample101_OnlyWhenAReadingReachedTheWarningTemp()
        ' 52000 is below the warning temperature and 85000 above it, so only the second run should
        ' save.
        For Each Reading As Integer In {52000, 85000}
            Using Run As New ProgramRun(Reading)
                Run.Preset("AutoSave", "True", "OverOnly", "True")
                Run.Start("/DI", "/DebugOut2")
                ' 85000 \ 1000 gives 85, so the wait looks for lines holding " 85.0".
                ProgramRun.WaitUntil(Function() Run.Samples(" " & Reading \ 1000 & ".0") >= 120, 40, "120 samples")
                ' Images are expected exactly when the reading is at least 80000.
                Assert.That(Run.DesktopFiles("*.png").Length > 0, [Is].EqualTo(Reading >= 80000), "Images at " & Reading)
            End Using
        Next
    End Sub

    <Test>
    Public Sub HighTemp_AndTheBanner_ShowAtTheWarningTemp_AndHighTempGoesBelowIt()
        ' The High Temp. label's place in the camera image.
        Dim HighTempLabel As New Rectangle(1095, 140, 45, 30)
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut2")
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            ' The reading changes while the program runs, from 52 to 80 degrees.
            Run.SetTemperature(80000)
            Run.WaitForLines(ProgramRun.TempDataLog, " 80.0", 3)
            ' The "High temperature" banner across the graph stays over the samples after the first
            ' at 80. The camera hides it, so it is read off the screen, between the graph's lines.
            Dim Banner As String = Path.Combine(Run.Home, "banner.png")
            ' A 600 by 20 strip is copied from the screen at (600, 380) and saved, so Shows can
            ' read it like a camera image.
            Using Screen As New Bitmap(600, 20), Copier As Graphics = Graphics.FromImage(Screen)
                Copier.CopyFromScreen(600, 380, 0, 0, Screen.Size)
                Screen.Save(Banner)
            End Using
            Assert.That(Shows(Banner, New Rectangle(0, 0, 600, 20), Color.Red), [Is].True, "No banner at the third 80")
            Assert.That(Shows(CameraImage(Run), HighTempLabel, Color.Red), [Is].True, "No High Temp. at 80")
            Run.SetTemperature(79000)
            Run.WaitForLines(ProgramRun.TempDataLog, " 79.0", 2)
            ' The second of waiting lets the label catch up with the 79 readings before the
            ' picture is taken.
            Threading.Thread.Sleep(1000)
            Assert.That(Shows(CameraImage(Run), HighTempLabel, Color.Red), [Is].False, "High Temp. at 79")
        End Using
    End Sub

    <Test>
    Public Sub PopupSound_Signal1RingsItsPreview_AndSoundOffRingsNone()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut3")
            Threading.Thread.Sleep(3000)
            Run.Click(1352, 191) ' Signal1
            Run.WaitForLines("*DebugOut_3 Ringing.txt", "RingingCount = 1", 1)
            Assert.That(Run.Setting("PopupSound"), [Is].EqualTo("Signal1"))
            Run.Click(1218, 214) ' Popup sound OFF
            ProgramRun.WaitUntil(Function() Run.Setting("PopupSoundOff") = "True", 10, "sound off saved")
            Threading.Thread.Sleep(1000)
            ' After the sound is turned off, the ringing log still holds only one "RingingCount =
            ' 1" line, so turning it off rang nothing.
            Assert.That(Run.WaitForLines("*DebugOut_3 Ringing.txt", "RingingCount = 1", 1).Count(Function(Line) Line.Contains("RingingCount = 1")), [Is].EqualTo(1))
            ' Turning the sound on again rings the preview a second time.
            Run.Click(1218, 214)
            Run.WaitForLines("*DebugOut_3 Ringing.txt", "RingingCount = 1", 2)
            Assert.That(Run.Setting("PopupSoundOff"), [Is].EqualTo("False"))
        End Using
    End Sub

    <Test>
    Public Sub CheckBoxes_AreSaved_AndTickedAgainAfterARestart()
        ' Each box sits at x 1218 and the y stored with its setting name.
        Dim Boxes As New Dictionary(Of String, Integer) From {{"FormTopMost", 149}, {"FormAutoHide", 170}, {"ShadowRemove", 192}}
        Using Run As New ProgramRun(52000)
            ' Each click toggles a box. The first pass must tick all three. The second pass can
            ' only bring each one to False if the restart ticked it again.
            For Each Ticked As String In {"True", "False"}
                Array.ForEach(Run.DesktopFiles("*"), AddressOf File.Delete)
                Run.Start("/DebugOut2")
                Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
                For Each Box As KeyValuePair(Of String, Integer) In Boxes
                    Run.Click(1218, Box.Value)
                    ProgramRun.WaitUntil(Function() Run.Setting(Box.Key) = Ticked, 10, Box.Key & " = " & Ticked)
                Next
                ' Stopping between passes makes the second pass start from the saved settings.
                Run.Stop()
            Next
        End Using
    End Sub

    <Test>
    Public Sub ResizeEnd_SnapsTheWidth_AndSavesThePlace()
        Using Run As New ProgramRun(52000)
            Run.Start("/DebugOut2")
            Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 1)
            Dim Window As String = ProgramRun.Windows("ComputerName = ")(0)
            ' The window is asked for 1260 by 233. The width saved is 1210 and the height 260.
            ProgramRun.Xdotool("windowsize " & Window & " 1260 233")
            ProgramRun.WaitUntil(Function() Run.Setting("FormMain_Width") = "1210", 10, "width 1210 saved")
            ProgramRun.Xdotool("windowmove " & Window & " 200 150")
            ProgramRun.WaitUntil(Function() Run.Setting("FormMain_Left") = "200" AndAlso Run.Setting("FormMain_Top") = "150", 10, "place saved")
            Assert.That(Run.Setting("FormMain_Width"), [Is].EqualTo("1210"))
            Assert.That(Run.Setting("FormMain_Height"), [Is].EqualTo("260"))
        End Using
    End Sub

    <Test>
    Public Sub Marker_ReplacesTheRedMark_AndAMissingFileKeepsIt()
        Dim Folder As String = Path.Combine(ProgramRun.Output, "AsCpuTempGraphe_IconImage")
        ' A new GUID in the name keeps it apart from any other file in the shared folder.
        Dim Marker As String = "Marker " & Guid.NewGuid().ToString("N") & ".png"
        ' MarkBand is the top 12 rows of the band where the blue marker is looked for.
        Dim MarkerBand As New Rectangle(30, 0, 1000, 45), MarkBand As New Rectangle(30, 0, 1000, 12)
        Directory.CreateDirectory(Folder)
        Using Blue As New Bitmap(16, 16), Paint As Graphics = Graphics.FromImage(Blue)
            Paint.Clear(Color.Blue)
            Blue.Save(Path.Combine(Folder, Marker), Imaging.ImageFormat.Png)
        End Using
        Try
            Using Run As New ProgramRun(52000)
                Run.Preset("MarkerCustom", "True", "MarkerFileName", Marker)
                Run.Start("/DebugOut2")
                Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 2)
                Dim Image As String = CameraImage(Run)
                Assert.That(Shows(Image, MarkerBand, Color.Blue), [Is].True, "No marker")
                Assert.That(Shows(Image, MarkBand, Color.Red), [Is].False, "The red mark is still there")
            End Using
            Using Run As New ProgramRun(52000)
                ' A marker name with no file behind it must leave the red mark in place.
                Run.Preset("MarkerCustom", "True", "MarkerFileName", "Missing " & Marker)
                Run.Start("/DebugOut2")
                Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 2)
                Assert.That(Shows(CameraImage(Run), MarkBand, Color.Red), [Is].True, "No red mark")
                ' Reaching four samples shows the program still samples after the missing marker
                ' file.
                Run.WaitForLines(ProgramRun.TempDataLog, " 52.0", 4)
            End Using
        Finally
            ' The blue marker file is deleted even when an assert fails.
            File.Delete(Path.Combine(Folder, Marker))
        End Try
    End Sub

    <Test>
    Public Sub AutoSaveAlert_SoundsFiveSecondsBeforeTheX500Save()
        Dim FakeTime As String = Directory.GetDirectories("/usr/lib", "*-linux-gnu").Select(Function(Folder) Path.Combine(Folder, "faketime/libfaketime.so.1")).First(AddressOf File.Exists)
        Using Run As New ProgramRun(52000)
            Run.Preset("AutoSave", "True")
            Run.Variables("LD_PRELOAD") = FakeTime
            ' The program's clock starts at 21:04:35 today.
            Run.Variables("FAKETIME") = "@" & Date.Today.ToString("yyyy-MM-dd") & " 21:04:35"
            Run.Start("/DI", "/DebugOut3")
            Dim Lines As String() = Run.WaitForLines("*DebugOut_3 Ringing.txt", "Line = 1126 ", 1, Seconds:=40)
            ' The line holding "Line = 1120 " must carry 21:04:55, 20 seconds after the faked
            ' start.
            Assert.That(Lines.First(Function(Line) Line.Contains("Line = 1120 ")), Does.Contain(" 21:04:55."))
        End Using
    End Sub

End Class
