' Writes the framing lines of a numbered debug log: a header with program and title lines and a
' start marker, and a footer with an end marker that also closes the channel. Header lines go
' through LogDebugNumberHeaderFooterOut. It appends one line to the channel's file, adding a
' timestamp unless the line is blank, contains BeginningOfLogData or equals a run of its own first
' character. The header expects DebugOutFlag on and DebugOutFileName set, which LogDebugNumberOut
' arranges before calling it.
Imports System.Windows.Forms

Module ModuleLogDebugNumberHeaderFooter


   Sub LogDebugNumberHeader(CallModule As String, DebugNumber As Integer, VersionCheck As String, RawDataFlag As Boolean)
       Dim ThisModule As String

       ThisModule = System.Reflection.MethodInfo.GetCurrentMethod.Name


       'Version_Check

       If VersionCheck <> "0.06" Then

           ' Any version text other than "0.06" beeps, warns and ends the application.
           Beep()

           DialogMessage _
           = "呼び出しモジュール " & CallModule & " と" & vbCrLf _
           & vbCrLf _
           & "    バージョンの整合がとれていません。"

           DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, DialogTitle)

           End

       End If


       'Line 001-004

       If RawDataFlag = False Then
           ' With RawDataFlag set, no header is written, so a raw file starts directly with data.
           Call LogDebugNumberHeaderFooterOut(ThisModule & " 1/6", DebugNumber, "")
           Call LogDebugNumberHeaderFooterOut(ThisModule & " 2/6", DebugNumber, "Line = 35 , " & FuncCurrentLineNumberGet(35) & "  " & ProgramName & "  " & ProgramVersion)
           Call LogDebugNumberHeaderFooterOut(ThisModule & " 3/6", DebugNumber, "")
           Call LogDebugNumberHeaderFooterOut(ThisModule & " 4/6", DebugNumber, "Line = 38 , " & FuncCurrentLineNumberGet(38) & "  " & DebugTitle(DebugNumber))
           Call LogDebugNumberHeaderFooterOut(ThisModule & " 5/6", DebugNumber, "")
           ' The start marker is padded with * to the channel's PartitionWidth, and the extra line
           ' break leaves a blank line before the data.
           Call LogDebugNumberHeaderFooterOut(ThisModule & " 6/6", DebugNumber, BeginningOfLogData & FuncCharacterRepeat(ThisModule, "*", PartitionWidth(DebugNumber) - Len(BeginningOfLogData)) & vbCrLf)
       End If

   End Sub



   Sub LogDebugNumberFooter(CallModule As String, DebugNumber As Integer)
       Dim ThisModule As String

       ThisModule = System.Reflection.MethodInfo.GetCurrentMethod.Name


       'Line 005

       If DebugOutFlag(DebugNumber) = True And DebugOutFileName(DebugNumber) <> "" Then

           ' The end marker is padded with "*" to exactly PartitionWidth characters.
           Call LogDebugNumberOut(ThisModule, DebugNumber, EndOfLogData & FuncCharacterRepeat(ThisModule, "*", PartitionWidth(DebugNumber) - Len(EndOfLogData)), False)

       End If

       '@下記処理は変則中最後に置けない

       DebugOutFlag(DebugNumber) = False

       ' Together with the flag above, clearing the name closes the channel, so later
       ' LogDebugNumberOut calls for it write nothing until DebugOutFlag is set again.
       DebugOutFileName(DebugNumber) = ""

   End Sub


   Sub LogDebugNumberHeaderFooterOut(CallModule As String, DebugNumber As Integer, DebugOutData As String)
       Dim ThisModule As String

       ThisModule = System.Reflection.MethodInfo.GetCurrentMethod.Name

       'ModuleLogDebugNumberHeader_Out

       If DebugOutFlag(DebugNumber) = True Then

           'Set_DebugOutFileName

           If DebugOutFileName(DebugNumber) = "" Then

               ' Writing without a file name is fatal: the message goes to the error log, is
               ' shown, and the application ends.
               DialogMessage _
               = "CallModule = " & CallModule & vbCrLf _
               & vbCrLf _
               & "ThisModule = " & ThisModule & vbCrLf _
               & vbCrLf _
               & "デバッグアウト用" & vbCrLf _
               & vbCrLf _
               & "      DebugOutFileName(" & DebugNumber & ")" & vbCrLf _
               & vbCrLf _
               & "        のファイル名が生成されていません。" & vbCrLf _
               & vbCrLf _
               & "異状終了です。"

               Call LogErrorOut(ThisModule, vbCrLf & vbCrLf & DialogMessage)

               DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, DialogTitle)

               End

               Return
           End If


           'Write_Data

           Try

               ' DebugOutOverWriteFlag is passed as the StreamWriter append argument, so True adds
               ' to the existing file; the file is opened and closed for every line.
               Dim DebugOutStreamWriter As New IO.StreamWriter(DebugOutPathName & "\" & DebugOutFileName(DebugNumber), DebugOutOverWriteFlag, System.Text.Encoding.GetEncoding("Shift_jis"))

               ' Pads CallModule to the next multiple of 4 with one to four spaces, so a
               ' 24-character name gets 4 and a 22-character one gets 2.
               Dim BlankLength As Integer = 4 - (Len(CallModule) Mod 4)

               If DebugOutData = "" Then
                   DebugOutStreamWriter.Write(vbCrLf)
               ElseIf InStr(DebugOutData, BeginningOfLogData) <> 0 Then
                   DebugOutStreamWriter.Write(DebugOutData & vbCrLf)
               ElseIf DebugOutData = FuncCharacterRepeat(ThisModule, Left(DebugOutData, 1), Len(DebugOutData)) Then
                   DebugOutStreamWriter.Write(DebugOutData & vbCrLf)
               Else
                   DebugOutStreamWriter.Write(Format(Now, "yyyy/MM/dd") & "  " & FuncDayOfWeek(ThisModule, Now) & "  " & Date.Now.ToString("HH:mm:ss.fff") & "  " & CallModule & Space(BlankLength) & "  " & DebugOutData & vbCrLf)
               End If

               DebugOutStreamWriter.Close()

           Catch ex As Exception

               ' A write failure is only recorded in the error log along with the inputs, and the
               ' caller carries on with its next line.
               Call LogErrorOut(ThisModule, ThisModule & "           CallModule = '" & CallModule & "'")
               Call LogErrorOut(ThisModule, ThisModule & "     DebugOutPathName = '" & DebugOutPathName & "'")
               Call LogErrorOut(ThisModule, ThisModule & "  DebugOutFileName(" & DebugNumber.ToString & ") = '" & DebugOutFileName(DebugNumber) & "'")
               Call LogErrorOut(ThisModule, ThisModule & "          DebugNumber = '" & DebugNumber.ToString & "'")
               Call LogErrorOut(ThisModule, ThisModule & "         DebugOutData = '" & DebugOutData & "'")
               Call LogErrorOut(ThisModule, ThisModule & "  " & ex.Message)
               Call LogErrorOut(ThisModule, "")

           End Try

       End If

   End Sub

End Module
