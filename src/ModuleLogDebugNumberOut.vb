' Holds shared state for ten numbered debug log channels, 0 to 9, and writes one line to a
' channel's file per LogDebugNumberOut call. LogDebugNumberOutPreParation fills the per-channel
' settings and runs once, on first use; callers switch a channel on through DebugOutFlag. Each
' enabled write picks or renews the file name and writes the header once per new file. It then
' appends the line, timestamped unless it is blank, a marker, a separator or raw.
Imports System.Windows.Forms
Imports System.IO

Module ModuleLogDebugNumberOut


   ''' <summary>
   ''' Declared without a type, so it is an Object holding the desktop folder path that every
   ''' channel file goes into.
   ''' </summary>
   Public DebugOutPathName = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
   ''' <summary>
   ''' Used as the StreamWriter append argument, so True keeps adding to an existing file.
   ''' </summary>
   Public DebugOutOverWriteFlag As Boolean = True
   Public DebugOutFileName() As String
   Public DebugOutFlag() As Boolean
   Public HeaderOutFlag() As Boolean
   Public PartitionWidth() As Integer
   Public DebugOutCount() As Integer
   Public CallModuleOmitted() As Boolean
   Public LastCallModule() As String

   Public DebugTitle() As String
   Public FileNameComment() As String
   Public FileExtension() As String

   Private LogDebugNumberOutReadyFlag As Boolean = False

   Sub LogDebugNumberOutPreParation(CallModule As String)
       Dim ThisModule As String

       ThisModule = System.Reflection.MethodInfo.GetCurrentMethod.Name

       ' Channels set True print a repeated caller name as blanks; channels 2 and 9 always print
       ' the caller.
       ReDim CallModuleOmitted(9)

       CallModuleOmitted(0) = True
       CallModuleOmitted(1) = True
       CallModuleOmitted(2) = False
       CallModuleOmitted(3) = True
       CallModuleOmitted(4) = True
       CallModuleOmitted(5) = True
       CallModuleOmitted(6) = True
       CallModuleOmitted(7) = True
       CallModuleOmitted(8) = True
       CallModuleOmitted(9) = False

       ' Width in characters of the * start and end markers and of rebuilt separator lines, per
       ' channel.
       ReDim PartitionWidth(9)

       PartitionWidth(0) = 152
       PartitionWidth(1) = 142
       PartitionWidth(2) = 152
       PartitionWidth(3) = 160
       PartitionWidth(4) = 128
       PartitionWidth(5) = 148
       PartitionWidth(6) = 128
       PartitionWidth(7) = 128
       PartitionWidth(8) = 128
       PartitionWidth(9) = 128


       ReDim DebugTitle(9)

       DebugTitle(0) = "/DebugOut0  Log at Execution environment AND SettingData"
       DebugTitle(1) = "/DebugOut1  Log at 1-second interval correction value"
       DebugTitle(2) = "/DebugOut2  Log at TempData"
       DebugTitle(3) = "/DebugOut3  Log at Ringing"
       DebugTitle(4) = "/DebugOut4  "
       DebugTitle(5) = "/DebugOut5  "
       DebugTitle(6) = "/DebugOut6  "
       DebugTitle(7) = "/DebugOut7  "
       DebugTitle(8) = "/DebugOut8  "
       DebugTitle(9) = "/DebugOut9"


       ReDim FileNameComment(9)

       FileNameComment(0) = " Environment_Setting"
       FileNameComment(1) = " 1SecIntervalAdjust"
       FileNameComment(2) = " TempData"
       FileNameComment(3) = " Ringing"
       FileNameComment(4) = " "
       FileNameComment(5) = " "
       FileNameComment(6) = " "
       FileNameComment(7) = " "
       FileNameComment(8) = " "
       FileNameComment(9) = ""

       ReDim FileExtension(9)

       FileExtension(0) = ".txt"
       FileExtension(1) = ".txt"
       FileExtension(2) = ".txt"
       FileExtension(3) = ".txt"
       FileExtension(4) = ".txt"
       FileExtension(5) = ".txt"
       FileExtension(6) = ".txt"
       FileExtension(7) = ".txt"
       FileExtension(8) = ".txt"
       FileExtension(9) = ".txt"

       ReDim DebugOutFileName(9)
       ReDim DebugOutFlag(9)
       ReDim HeaderOutFlag(9)
       ReDim DebugOutCount(9)
       ReDim LastCallModule(9)

       ' Every channel starts disabled, with no file name and no pending header.
       For DebugLoopCount As Integer = 0 To 9
           DebugOutFileName(DebugLoopCount) = ""
           DebugOutFlag(DebugLoopCount) = False
           HeaderOutFlag(DebugLoopCount) = False
           DebugOutCount(DebugLoopCount) = 0
           LastCallModule(DebugLoopCount) = ""
       Next

       LogDebugNumberOutReadyFlag = True

   End Sub


   Sub LogDebugNumberOut(CallModule As String, DebugNumber As Integer, DebugOutData As String, Optional RawDataFlag As Boolean = False)
       Dim ThisModule As String

       ThisModule = System.Reflection.MethodInfo.GetCurrentMethod.Name


       'Initialize

       If LogDebugNumberOutReadyFlag = False Then
           Call LogDebugNumberOutPreParation(ThisModule)
       End If

       Dim FileNameDebugNumber As String = ""
       ' One to four spaces pad CallModule to the next multiple of 4, so columns after the caller
       ' name line up.
       Dim BlankLength As Integer = 4 - (Len(CallModule) Mod 4)


       If DebugOutFlag(DebugNumber) = True Then


           'Setting

           If File.Exists(DebugOutPathName & "\" & DebugOutFileName(DebugNumber)) = False Then
               ' A name whose file is gone, or that lacks today's date, is dropped so that a new
               ' file starts, which also splits the log when the day changes; for channel 2 a new
               ' day also sets ArrayIndex back to 0.
               DebugOutFileName(DebugNumber) = ""
           Else
               If InStr(DebugOutFileName(DebugNumber), Format(Now, "yyyy_MM_dd")) = 0 Then
                   DebugOutFileName(DebugNumber) = ""
                   If DebugNumber = 2 Then
                       ArrayIndex = 0
                   End If
               End If
           End If

           If DebugOutFileName(DebugNumber) = "" Then
               ' New names start with a black square and the channel number in full-width form,
               ' followed by program title, date, weekday, time, channel number, comment and
               ' extension.
               FileNameDebugNumber = "■" & StrConv(DebugNumber.ToString, vbWide) & " "

               'Setting_変則
               If DebugNumber = 2 And TempBarGrapheFlag = True Then
                   ' FileExtension(2) is not restored afterwards, so channel 2 keeps .csv for
                   ' later names as well.
                   FileExtension(DebugNumber) = ".csv"
                   DebugOutFileName(DebugNumber) = ProgramTitle & " TempBarGraphe " & Format(Now, "yyyy_MM_dd") & "  " & FuncDayOfWeek(ThisModule, Now) & "  " & Date.Now.ToString("HH_mm_ss") & FileExtension(DebugNumber)
               Else
                   DebugOutFileName(DebugNumber) = FileNameDebugNumber & ProgramTitle & " " & Format(Now, "yyyy_MM_dd") & "  " & FuncDayOfWeek(ThisModule, Now) & "  " & Date.Now.ToString("HH_mm_ss") & " DebugOut_" & DebugNumber.ToString & FileNameComment(DebugNumber) & FileExtension(DebugNumber)
               End If


               HeaderOutFlag(DebugNumber) = True

           End If

           If DebugOutFileName(DebugNumber) = "" Then
               Call LogErrorOut(ThisModule, "DebugOutFileName(" & DebugNumber.ToString & ")  Failed to generate file name.")
           End If


           If HeaderOutFlag(DebugNumber) = True Then

               ' The flag is cleared before the header is written, so the header goes out once per
               ' new file.
               HeaderOutFlag(DebugNumber) = False

               Call ModuleLogDebugNumberHeaderFooter.LogDebugNumberHeader(ThisModule, DebugNumber, "0.06", RawDataFlag)

           End If


           'Write_Data

           Dim DebugOutStreamWriter As New IO.StreamWriter(DebugOutPathName & "\" & DebugOutFileName(DebugNumber), DebugOutOverWriteFlag, System.Text.Encoding.GetEncoding("Shift_jis"))

           ' Without RawDataFlag the header has already created the file; otherwise this write
           ' creates it, and the next call finds it through File.Exists.
           If DebugOutData = "" Then
               DebugOutStreamWriter.Write(vbCrLf)
           ElseIf InStr(DebugOutData, EndOfLogData) <> 0 Then
               DebugOutStreamWriter.Write(DebugOutData & vbCrLf)
           ElseIf DebugOutData = FuncCharacterRepeat(ThisModule, Left(DebugOutData, 1), Len(DebugOutData)) Then
               ' A line made of one repeated character is rebuilt from that character at the
               ' channel's PartitionWidth.
               DebugOutStreamWriter.Write(FuncCharacterRepeat(ThisModule, Left(DebugOutData, 1), PartitionWidth(DebugNumber)) & vbCrLf)
           ElseIf CallModuleOmitted(DebugNumber) = True Then
               ' When the same caller writes twice in a row, its name is replaced by spaces of the
               ' same length to keep the data column aligned; RawDataFlag is not consulted on
               ' these channels.
               If CallModule = LastCallModule(DebugNumber) Then
                   DebugOutStreamWriter.Write(Format(Now, "yyyy/MM/dd") & "  " & FuncDayOfWeek(ThisModule, Now) & "  " & Date.Now.ToString("HH:mm:ss.fff") & "  " & Space(Len(CallModule)) & Space(BlankLength) & "  " & DebugOutData & vbCrLf)
               Else
                   DebugOutStreamWriter.Write(Format(Now, "yyyy/MM/dd") & "  " & FuncDayOfWeek(ThisModule, Now) & "  " & Date.Now.ToString("HH:mm:ss.fff") & "  " & CallModule & Space(BlankLength) & "  " & DebugOutData & vbCrLf)
               End If
               LastCallModule(DebugNumber) = CallModule
           Else
               ' Only channels 2 and 9 reach here, where RawDataFlag writes the text without
               ' timestamp or caller.
               If RawDataFlag = True Then
                   DebugOutStreamWriter.Write(DebugOutData & vbCrLf)
               Else
                   DebugOutStreamWriter.Write(Format(Now, "yyyy/MM/dd") & "  " & FuncDayOfWeek(ThisModule, Now) & "  " & Date.Now.ToString("HH:mm:ss.fff") & "  " & CallModule & Space(BlankLength) & "  " & DebugOutData & vbCrLf)

               End If
           End If


           DebugOutStreamWriter.Close()

       End If

   End Sub

End Module
