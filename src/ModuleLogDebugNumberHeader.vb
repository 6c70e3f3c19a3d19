''' <summary>
''' Writes a header block into the debug log file chosen by a debug number, after checking that the
''' caller passes the expected version string. LogDebugNumberHeader builds the block line by line
''' and hands each line to LogDebugNumberHeaderOut. LogDebugNumberHeaderOut opens the file, writes
''' one line and closes it again, so no writer is held between calls. The output path, the file-name
''' table, the overwrite flag, the program name and version, and the dialog text and title are
''' shared state that is read here but not set here.
''' </summary>
Module ModuleLogDebugNumberHeader
    ''' <summary>
    ''' The fixed en-US culture keeps the weekday abbreviation in English whatever the system
    ''' locale. It is evaluated for each line, so a line written after midnight has its own day.
    ''' </summary>
    Private ReadOnly Property DayOfWeek As String
        Get
            Return Now.ToString("ddd", Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        End Get
    End Property

    ''' <summary>
    ''' CallModule is used only in the mismatch dialog; the header lines are tagged with this
    ''' routine's own name, taken by reflection, instead.
    ''' </summary>
    Public Sub LogDebugNumberHeader(ByVal CallModule As String, ByVal DebugNumber As Integer, ByVal VersionCheck As String)

        Dim SubName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Any VersionCheck other than the exact string "0.04" beeps, shows a warning and ends the
        ' whole process through End, so no header is written for a mismatched caller.
        If VersionCheck <> "0.04" Then
            Beep()
            DialogMessage = "呼び出しモジュール " & CallModule & " と" & vbCrLf & vbCrLf _
                & "    バージョンの整合がとれていません。"
            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation, DialogTitle)
            End
        End If

        ' Every debug number gets these three lines: a blank line, the program name and version,
        ' and another blank line. This includes numbers outside 0 to 9, which match no case below
        ' and get only these lines.
        Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")
        Call LogDebugNumberHeaderOut(SubName, DebugNumber, ProgramName & "  " & ProgramVersion)
        Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")

        ' Each case from 0 to 9 adds a description line, a blank line and a row of asterisks, and
        ' the row length differs by case.
        Select Case DebugNumber

            Case 0
                ' The same literal number appears in the text and is passed to
                ' FuncCurrentLineNumberGet, and both values end up side by side on the description
                ' line.
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "Line   42 ,   " & FuncCurrentLineNumberGet(42) & "  /DebugOut0  実行環境・設定値のログ。")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, FuncCharacterRepeat(SubName, "*", 166))

            Case 1
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "Line   48 ,   " & FuncCurrentLineNumberGet(48) & "  /DebugOut1  1秒 のインターバル補正値のログ。")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, FuncCharacterRepeat(SubName, "*", 128))

            Case 2
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "Line   54 ,   " & FuncCurrentLineNumberGet(54) & "  /DebugOut2  警告温度以上のログ。（ /AutoSaveWarning を指定時 ）")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, FuncCharacterRepeat(SubName, "*", 132))

            Case 3
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "Line   60 ,   " & FuncCurrentLineNumberGet(60) & "  /DebugOut3  タイトルバー の日付更新のログ。")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, FuncCharacterRepeat(SubName, "*", 132))

            Case 4
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "Line   66 ,   " & FuncCurrentLineNumberGet(66) & "  /DebugOut4  ButtonClose の処理内容のログ。")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, FuncCharacterRepeat(SubName, "*", 124))

            Case 5
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "Line   72 ,   " & FuncCurrentLineNumberGet(72) & "  /DebugOut5  ImageSave , PopUpSound の処理内容のログ。")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, FuncCharacterRepeat(SubName, "*", 132))

            Case 6
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "Line   78 ,   " & FuncCurrentLineNumberGet(78) & "  /DebugOut6  PopupSoundRinging の処理内容のログ。")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, FuncCharacterRepeat(SubName, "*", 155))

            Case 7
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "Line   84 ,   " & FuncCurrentLineNumberGet(84) & "  /DebugOut7  LabelCaptureMark.Left の処理内容のログ。")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, FuncCharacterRepeat(SubName, "*", 132))

            Case 8
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "Line   90 ,   " & FuncCurrentLineNumberGet(90) & "  /DebugOut8  Popup_Save_Sound.")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, FuncCharacterRepeat(SubName, "*", 132))

            Case 9
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "Line   96 ,   " & FuncCurrentLineNumberGet(96) & "  /DebugOut9  Undefined.")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, "")
                Call LogDebugNumberHeaderOut(SubName, DebugNumber, FuncCharacterRepeat(SubName, "*", 132))

        End Select

    End Sub

    ''' <summary>
    ''' Each call writes a single line and reopens the file, so lines for the same file appear in
    ''' the order the calls are made.
    ''' </summary>
    Public Sub LogDebugNumberHeaderOut(ByVal CallModule As String, ByVal DebugNumber As Integer, ByVal DebugOutData As String)

        Dim SubName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try

            ' The second argument is StreamWriter's append flag: True adds to the existing file,
            ' and False truncates it before this line is written. DebugNumber indexes the
            ' file-name table, so it must be a valid index into it.
            Dim sw As New IO.StreamWriter(DebugOutPathName & "\" & DebugOutFileName(DebugNumber), _
                        DebugOutOverWriteFlag, _
                        System.Text.Encoding.GetEncoding("Shift_jis")) '// 現行のプロジェクトに影響を与えないよう、文字コードに加え、shift_jisをコード指定します。

            ' Pads the name to the next multiple of four, always adding one to four spaces. The
            ' 20-character LogDebugNumberHeader gives 20 Mod 4 = 0, so it gets four spaces; a
            ' 21-character name gets three; both end at column 24.
            Dim BlankLength As Integer = 4 - (Len(CallModule) Mod 4)

            If DebugOutData = "" Then

                ' Empty data gives a bare line break with no timestamp or name.
                sw.Write(vbCrLf)

            ElseIf DebugOutData = FuncCharacterRepeat(SubName, Left(DebugOutData, 1), Len(DebugOutData)) Then

                ' Data made only of repeats of its first character, such as the asterisk rows,
                ' matches the string FuncCharacterRepeat rebuilds from it and is written without a
                ' timestamp or name.
                sw.Write(DebugOutData & vbCrLf)

            Else

                ' All other lines carry the date, the English weekday, the time to milliseconds,
                ' the padded name and then the data.
                sw.Write(Format(Now(), "yyyy/MM/dd") & "  " & DayOfWeek & "  " & DateTime.Now.ToString("HH:mm:ss.fff") & "  " & CallModule & Space(BlankLength) & "  " & DebugOutData & vbCrLf)

            End If

            sw.Close()

        Catch ex As Exception

            ' A failed write is not rethrown: the inputs and the exception message go to the error
            ' log one per line, followed by a blank line, and the caller carries on.
            Call LogErrorOut(SubName, "         CallModule = " & CallModule)
            Call LogErrorOut(SubName, "   DebugOutPathName = " & DebugOutPathName)
            Call LogErrorOut(SubName, "DebugOutFileName(" & DebugNumber.ToString & ") = " & DebugOutFileName(DebugNumber))
            Call LogErrorOut(SubName, "        DebugNumber = " & DebugNumber.ToString)
            Call LogErrorOut(SubName, "       DebugOutData = " & DebugOutData)
            Call LogErrorOut(SubName, ex.Message)
            Call LogErrorOut(SubName, "")

        End Try

    End Sub

End Module
