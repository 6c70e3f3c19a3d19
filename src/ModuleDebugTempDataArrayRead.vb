' Loads the debug temp file named by DebugTempPathName and DebugTempFileName into
' DebugTempDataArray and DebugTempActionArray, then shows and labels the debug controls on
' FormMain. The file is read twice in Shift_JIS. The first pass counts lines into
' DebugTempArrayMax, and the second parses each "step[,action]" line into slots 1 up to that
' count. It ends by clearing DebugTempReadyFlag and DebugTempFlag and setting
' DebugTempStandbyFlag.
Imports System.Object
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO

Module ModuleDebugTempDataArrayRead


   Sub DebugTempDataArrayRead(CallModule As String)
       Dim ThisModule As String

       ThisModule = System.Reflection.MethodInfo.GetCurrentMethod.Name


       '■存在 Folder_Check

       '_Check

       If Directory.Exists(DebugTempPathName) = False Then
           ' A missing folder or file only warns and returns, leaving the arrays, controls and
           ' flags as they were.
           DialogMessage _
            = "パスが見つかりません。" & vbCrLf _
            & vbCrLf _
            & FuncFolderResolution(ThisModule, DebugTempPathName, "", 3, 2) & vbCrLf _
            & vbCrLf _
            & "DebugTemp を取り消して継続します。"
           DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, DialogTitle)

           Exit Sub
       End If

       '_Check OK


       '■存在 File_Check

       '_Check

       If File.Exists(DebugTempPathName & "\" & DebugTempFileName) = False Then
           DialogMessage _
            = "ファイルが見つかりません。" & vbCrLf _
            & vbCrLf _
            & "パス名" & vbCrLf _
            & FuncFolderResolution(ThisModule, DebugTempPathName, "", 3, 2) & vbCrLf _
            & vbCrLf _
            & "ファイル名" & vbCrLf _
            & DebugTempFileName & vbCrLf _
            & vbCrLf _
            & "DebugTemp を取り消して継続します。"
           DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, DialogTitle)

           Exit Sub
       End If

       '_Check OK


       '■データ件数読み込み (Count)

       Dim StreamReadCount As IO.StreamReader

       Try
           StreamReadCount = New IO.StreamReader(DebugTempPathName & "\" & DebugTempFileName, System.Text.Encoding.GetEncoding("Shift_JIS"))
           DebugTempArrayMax = 0

           While StreamReadCount.Peek() > -1
               ' Each line is echoed to the console while counting, and blank lines count too.
               Console.WriteLine(StreamReadCount.ReadLine())
               DebugTempArrayMax = DebugTempArrayMax + 1

           End While

           StreamReadCount.Close()

       Catch E As Exception

           ' A read failure in the counting pass shows the exception text and then ends the
           ' application.
           DialogMessage = E.Message
           DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, DialogTitle)

           End

       End Try


       '■内容読み込み

       Dim StreamReadContents As IO.StreamReader

       ' An empty file skips parsing and keeps the arrays from before; the button is disabled
       ' further down.
       If DebugTempArrayMax >= 1 Then

           StreamReadContents = New IO.StreamReader(DebugTempPathName & "\" & DebugTempFileName, System.Text.Encoding.GetEncoding("Shift_JIS"))


           'メモリ再定義

           ReDim DebugTempDataArray(DebugTempArrayMax)
           ' Both arrays get DebugTempArrayMax + 1 slots; index 0 stays unused and line n lands in
           ' slot n.
           ReDim DebugTempActionArray(DebugTempArrayMax)


           'データ格納

           While StreamReadContents.Peek() > -1

               ' The index is not reset here, so it must be 0 on entry for lines to land from slot
               ' 1 upward; it is set back to 0 after loading.
               DebugTempArrayCount = DebugTempArrayCount + 1

               ' Upper-casing the whole line lets any spelling of save match the SAVE case below.
               Dim DataLogText As String = UCase(StreamReadContents.ReadLine())

               Dim ActionData As String

               Dim StepData As Integer

               'Initialize

               DebugTempDataArray(DebugTempArrayCount) = 0
               DebugTempActionArray(DebugTempArrayCount) = ""

               'Setting TempData

               If InStr(UCase(DataLogText), ",") = 0 Then
                   ' Val reads only a leading number, so a blank or non-numeric line gives step 0.
                   StepData = CInt(Val(DataLogText))
                   ActionData = ""
               Else
                   StepData = CInt(Val(Left(DataLogText, InStr(DataLogText, ",") - 1)))
                   ActionData = Right(DataLogText, Len(DataLogText) - InStr(DataLogText, ","))

                   Select Case UCase(ActionData)
                       Case "SAVE"
                           DebugTempActionArray(DebugTempArrayCount) = "Save"
                       Case Else
                           ' An action starting with an apostrophe is a comment and is taken
                           ' silently with an empty action; any other unknown action shows a
                           ' warning and also leaves the action empty.
                           If Left(ActionData, 1) <> "'" Then
                               DialogMessage _
                               = "         Count = " & DebugTempArrayCount.ToString() & vbCrLf _
                               & "  ReadData = '" & DataLogText & "'" & vbCrLf _
                               & "  TempData = '" & DebugTempDataArray(DebugTempArrayCount).ToString() & "'" & vbCrLf _
                               & "ActionData = '" & ActionData & "'" & vbCrLf _
                               & vbCrLf _
                               & "    Action が未定義です。" & vbCrLf _
                               & "        無視して継続します。"
                               MsgBox(DialogMessage, MsgBoxStyle.OkOnly)
                               DialogMessage = ""
                           End If
                   End Select

               End If

               ' Steps are clamped: 0 stays 0, anything up to 39 (negatives included) becomes 40,
               ' 101 and above become 100, and 40 to 100 pass through; for example, 25 gives 40
               ' and 120 gives 100.
               Select Case StepData
                   Case 0
                       StepData = 0
                   Case Is <= 39
                       StepData = 40
                   Case Is >= 101
                       StepData = 100
               End Select

               DebugTempDataArray(DebugTempArrayCount) = StepData
           End While

           StreamReadContents.Close()

       End If

       '■ボタン

       With FormMain

           '表示状態

           .ButtonDebugStart.BringToFront()
           .LabelDebugTempFileName.BringToFront()
           .LabelDebugTempCount.BringToFront()

           .ButtonDebugStart.Visible = True
           .LabelDebugTempFileName.Visible = True
           .LabelDebugTempCount.Visible = True


           '再初期化

           DebugTempArrayCount = 0


           '文字列変更

           .LabelDebugTempPathName.Text = "DebugTempPathName = " & DebugTempPathName
           .LabelDebugTempFileName.Text = "DebugTempFileName = " & DebugTempFileName
           ' With 12 lines loaded, this label reads "DebugTempCount    = 0 / 12".
           .LabelDebugTempCount.Text = "DebugTempCount    = " & DebugTempArrayCount.ToString() & " / " & DebugTempArrayMax


           '使用不能時

           If DebugTempArrayMax < 1 Then
               ' With no lines, the button and labels stay visible but are disabled.
               .ButtonDebugStart.BackColor = Color.FromKnownColor(KnownColor.Control)
               .ButtonDebugStart.Enabled = False
               .LabelDebugTempFileName.Enabled = False
               .LabelDebugTempCount.Enabled = False
           End If

       End With

       'フラグオフ

       DebugTempReadyFlag = False
       DebugTempFlag = False
       DebugTempStandbyFlag = True

   End Sub

End Module
