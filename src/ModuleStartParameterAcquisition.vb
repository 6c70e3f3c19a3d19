'
'　　　　ＣＰＵ温度
'

Option Explicit On       '明示的宣言必須


''' <summary>
''' 起動パラメータを取得する
''' </summary>
''' <remarks></remarks>
Module ModuleStartParameterAcquisition


    ''' <summary>
    ''' Reads the command line in two passes. The first pass only turns on debug output 0 for
    ''' "/DebugOut0". The second pass logs each argument. It takes the program's path, names and
    ''' help text from argument 0, then matches each later switch and sets shared flags or settings.
    ''' After that it loads earlier temperature data if DebugTempFileName is set, and warns about
    ''' debug switches that have no definition. The "/H", "/Help", "/?" and "/HelpAdmin" switches
    ''' end the program, so no argument after them is handled.
    ''' </summary>
    Public Sub StartParameterAcquisition(CallModule As String)

        ' Reflection gives the name of this method, "StartParameterAcquisition". It is passed as
        ' the caller's name to the logging and helper calls.
        Dim ThisModuleName As String = System.Reflection.MethodBase.GetCurrentMethod().Name   ' 自モジュール名
        ' Counts arguments in each loop. Index 0 is always the executable path and is kept out of
        ' switch handling.
        Dim ParameterCount As Integer = 0
        Dim CommandLineArgumentArray() As String
        Dim OneCommandLineArgument As String = ""

        ' Collects the text of each debug switch whose number has a blank FileNameComment, plus
        ' "/TempBarGraphe". The check at the end of the method reads it.
        Dim CommandLineArgumentDebugOut As String = ""

        ' コマンドラインの起動パラメータをすべて取得する
        CommandLineArgumentArray = System.Environment.GetCommandLineArgs

        ' コマンドラインの各起動パラメータについて処理する
        For Each OneCommandLineArgument In CommandLineArgumentArray

            ' 0番目の起動パラメータは実行ファイルパス情報である
            If ParameterCount <> 0 Then

                ' This pass switches debug output 0 on before the second loop, whose log calls all
                ' use number 0. The match here is exact and case-sensitive.
                If OneCommandLineArgument = "/DebugOut0" Then
                    ModuleLogDebugNumberOut.DebugOutFlag(0) = True
                    If Trim(ModuleLogDebugNumberOut.FileNameComment(0)) = "" Then
                        ' "/DebugOut0" is handled again in the second loop. When
                        ' FileNameComment(0) is blank, that adds the same entry a second time.
                        CommandLineArgumentDebugOut &= "    /DebugOut0" & vbCrLf
                    End If
                End If

            End If

            ' Counts every argument, index 0 included, so the index-0 test on the next argument
            ' stays correct.
            ParameterCount += 1

        Next

        '===============================================================================================================

        ' 起動パラメータをデバッグ出力する
        ParameterCount = 0
        ' Second pass. Logging happens before handling, so every argument is recorded, including
        ' one that then ends the program.
        For Each OneCommandLineArgument In CommandLineArgumentArray

            ' Detects a drive-letter path. For "C:\Tools\App.exe", Mid gives ":\", and that value
            ' goes through FuncFolderResolution before it is logged. Other arguments are logged as
            ' given.
            If Mid(OneCommandLineArgument, 2, 2) = ":\" Then
                ModuleLogDebugNumberOut.LogDebugNumberOut(ThisModuleName, 0, "Line = 52 ,  " & FunctionCurrentLineNumberGet.FuncCurrentLineNumberGet(53) & "  ParameterCount = " & ParameterCount.ToString & "  CommandLineArgument = '" + FunctionFolderResolution.FuncFolderResolution(ThisModuleName, OneCommandLineArgument, "", 122, 2) & "'", False)
            Else
                ModuleLogDebugNumberOut.LogDebugNumberOut(ThisModuleName, 0, "Line = 57 ,  " & FunctionCurrentLineNumberGet.FuncCurrentLineNumberGet(57) & "  ParameterCount = " & ParameterCount.ToString & "  CommandLineArgument = '" & OneCommandLineArgument & "'", False)
            End If
            ' Argument 0 comes first, so ExecuteFileName and HelpMessage are set before any switch
            ' can show them.
            If ParameterCount = 0 Then
                    ' Example: "C:\Tools\App.exe" gives folder "C:\Tools", file name "App.exe" and
                    ' base name "App". A bare name, as typed in the program's own folder, is read
                    ' as ".\" and that name, and a name without a "." gets ".exe".
                    ExecutePathFileName = OneCommandLineArgument
                    ' Without the "\", InStrRev would return 0 and Left below would get a length
                    ' of -1, which raises an error. For "App.exe", the result ".\App.exe" gives
                    ' folder "." and file name "App.exe".
                    If InStrRev(ExecutePathFileName, "\") = 0 Then ExecutePathFileName = ".\" & ExecutePathFileName
                    ' 実行 フォルダー
                    ExecutePathName = Left(ExecutePathFileName, InStrRev(ExecutePathFileName, "\") - 1)
                    ' 実行 ファイル名
                    ExecuteFileName = Right(ExecutePathFileName, Len(ExecutePathFileName) - InStrRev(ExecutePathFileName, "\"))
                    ' Stops the next Left from getting -1 when the name has no "."; for example,
                    ' "App" becomes "App.exe" with base name "App".
                    If InStrRev(ExecuteFileName, ".") = 0 Then ExecuteFileName &= ".exe"
                    ' 実行 拡張子を除く ファイル名
                    ExecuteBaseName = Left(ExecuteFileName, InStrRev(ExecuteFileName, ".") - 1)

                    ' The help text names the actual executable file. It is shown for "/H" and
                    ' added to the message for an unrecognized argument, until "/HelpAdmin"
                    ' replaces it.
                    HelpMessage = "CPU温度をグラフにして表示します。" & vbCrLf & vbCrLf _
                                & ExecuteFileName & "  [ /F  /H   ]" & vbCrLf & vbCrLf _
                                & "    /F    または  /FormPositionReset" & vbCrLf & vbCrLf _
                                & "          フォームの表示位置をリセットします。" & vbCrLf & vbCrLf _
                                & "    /H    または  /Help  /?" & vbCrLf & vbCrLf _
                                & "          簡易説明を表示します。（この画面）" & vbCrLf & vbCrLf _
                                & "          詳細な説明は " + ManualFileName + " を見てください。"
                Else

                    ' The argument is upper-cased, so these switches match in any case; for
                    ' example, "/help", "/Help" and "/HELP" all match.
                    Select Case UCase(OneCommandLineArgument)

                        ' Sets the left and top position settings of both forms to 300. Other
                        ' arguments are still handled afterwards.
                        Case "/F", UCase("/FormPositionReset")
                            ' フォームの表示位置をリセットする
                            My.Settings.Item("FormMain_Left") = 300
                            My.Settings.Item("FormMain_Top") = 300
                            My.Settings.Item("FormSetting_Left") = 300
                            My.Settings.Item("FormSetting_Top") = 300

                        Case "/?", "/H", UCase("/Help")
                            ' フォームのインスタンス生成が必要
                            FormMain.NotifyIcon1.Visible = False
                            ' The tray icon is hidden first because End stops the program at once
                            ' without closing the form. Arguments after this one are never
                            ' handled.
                            MsgBox(HelpMessage, vbInformation + vbOKOnly, DialogTitle)
                            End

                        Case UCase("/FormSettingShow")
                            FormSettingShowFlag = True

                        Case UCase("/FileNameAddTemp")
                            ' 保存ファイル名の先頭にテンプを付け加える
                            FileNameAddTempFlag = True

                        Case UCase("/FileNameAddSleep")
                            ' 保存ファイル名に睡眠時間を付け加える
                            FileNameAddSleepFlag = True

                        ' The short forms are written in capitals because they are compared with
                        ' upper-cased text, so "/dp" matches too.
                        Case UCase("/DebugParameter"), "/DP"
                            ' デバッグ出力パラメータ
                            DebugParameterFlag = True

                        Case UCase("/DebugInterval"), "/DI"
                            ' デバッグ出力インターバル = TRUE
                            DebugIntervalFlag = True
                            ' The same interval as ButtonClose's debug branch: the setting, or 70 when it is 0.
                            DebugIntervalMsec = CInt(My.Settings("DebugIntervalMsec"))
                            If DebugIntervalMsec = 0 Then DebugIntervalMsec = 70

                        Case UCase("/DebugTempSet"), "/DTS"
                            ' デバッグ出力テンプ ( TempSet )
                            DebugTempSetFlag = True

                        ' Sets debug output 2 without checking FileNameComment(2). It always adds
                        ' "/TempBarGraphe" to the collected text, which turns off the whole
                        ' warning at the end.
                        Case UCase("/TempBarGraphe"), "/TBG"
                            ' 試作ドックテンプ棒グラフを表示する
                            TempBarGrapheFlag = True
                            ModuleLogDebugNumberOut.DebugOutFlag(2) = True
                            CommandLineArgumentDebugOut &= "    /TempBarGraphe" & vbCrLf

                        Case Else

                            ' This inner Select uses the argument as typed, so these switches are
                            ' case-sensitive. "/logout", for example, falls to Case Else and is
                            ' reported as unrecognized.
                            Select Case OneCommandLineArgument
                                ' Replaces HelpMessage with the list of administrator switches,
                                ' shows it, and ends the program.
                                Case "/HelpAdmin"
                                    ' 管理者向け（役に立つとは限らないメッセージ）
                                    HelpMessage = "StartParameter" & vbCrLf & vbCrLf _
                                        & "    /DebugParameter  , / DP" & vbCrLf _
                                        & "    /DebugInterval       , / DI" & vbCrLf _
                                        & "    /DebugTempSet     , / DTS" & vbCrLf _
                                        & "    /TempBarGraphe    , / TBG" & vbCrLf & vbCrLf _
                                        & "    /FormSettingShow" & vbCrLf _
                                        & "    /FileNameAddTemp" & vbCrLf _
                                        & "    /FileNameAddSleep" & vbCrLf & vbCrLf _
                                        & "    /IconTest" & vbCrLf _
                                        & "    /LogOut" & vbCrLf _
                                        & "    /LogDebugOut" & vbCrLf _
                                        & "    /DebugOut0  ( Environment_Setting )" & vbCrLf _
                                        & "    /DebugOut1  ( 1SecIntervalAdjust )" & vbCrLf _
                                        & "    /DebugOut2  ( TempData )" & vbCrLf _
                                        & "    /DebugOut3  ( Ringing )"
                                    ' フォームのインスタンス生成が必要
                                    FormMain.NotifyIcon1.Visible = False
                                    MsgBox(HelpMessage, vbInformation + vbOKOnly, DialogTitle)
                                    End
                                Case "/LogOut"
                                    ' ログファイル名にパラメーターを付ける
                                    LogOutFlag = True
                                Case "/LogDebugOut"
                                    ' デバッグ・ログファイル名にパラメーターを付ける
                                    LogDebugOutFlag = True
                                Case "/DebugOut0"
                                    ' ParameterDebugOut( 実行環境の設定 )
                                    ModuleLogDebugNumberOut.DebugOutFlag(0) = True
                                    ' A blank FileNameComment(n) means number n has no definition.
                                    ' The switch is then recorded for the warning at the end,
                                    ' though its flag stays on.
                                    If Trim(ModuleLogDebugNumberOut.FileNameComment(0)) = "" Then
                                        CommandLineArgumentDebugOut &= "    /DebugOut0" & vbCrLf
                                    End If

                                Case "/DebugOut1"
                                    ' ParameterDebugOut( 1SecIntervalAdjust )
                                    ModuleLogDebugNumberOut.DebugOutFlag(1) = True
                                    If Trim(ModuleLogDebugNumberOut.FileNameComment(1)) = "" Then
                                        CommandLineArgumentDebugOut &= "    /DebugOut1" & vbCrLf
                                    End If

                                Case "/DebugOut2"
                                    ' ParameterDebugOut( 温度データ )
                                    ModuleLogDebugNumberOut.DebugOutFlag(2) = True
                                    If Trim(ModuleLogDebugNumberOut.FileNameComment(2)) = "" Then
                                        CommandLineArgumentDebugOut &= "    /DebugOut2" & vbCrLf
                                    End If

                                Case "/DebugOut3"
                                    ' ParameterDebugOut( サウンド出力 )
                                    ModuleLogDebugNumberOut.DebugOutFlag(3) = True
                                    If Trim(ModuleLogDebugNumberOut.FileNameComment(3)) = "" Then
                                        CommandLineArgumentDebugOut &= "    /DebugOut3" & vbCrLf
                                    End If

                                ' Numbers 4 to 9 follow the same steps: flag n is set, and the
                                ' switch is listed for the warning only when FileNameComment(n) is
                                ' blank.
                                Case "/DebugOut4"
                                    ModuleLogDebugNumberOut.DebugOutFlag(4) = True
                                    If Trim(ModuleLogDebugNumberOut.FileNameComment(4)) = "" Then
                                        CommandLineArgumentDebugOut &= "    /DebugOut4" & vbCrLf
                                    End If

                                Case "/DebugOut5"
                                    ModuleLogDebugNumberOut.DebugOutFlag(5) = True
                                    If Trim(ModuleLogDebugNumberOut.FileNameComment(5)) = "" Then
                                        CommandLineArgumentDebugOut &= "    /DebugOut5" & vbCrLf
                                    End If

                                Case "/DebugOut6"
                                    ModuleLogDebugNumberOut.DebugOutFlag(6) = True
                                    If Trim(ModuleLogDebugNumberOut.FileNameComment(6)) = "" Then
                                        CommandLineArgumentDebugOut &= "    /DebugOut6" & vbCrLf
                                    End If

                                Case "/DebugOut7"
                                    ModuleLogDebugNumberOut.DebugOutFlag(7) = True
                                    If Trim(ModuleLogDebugNumberOut.FileNameComment(7)) = "" Then
                                        CommandLineArgumentDebugOut &= "    /DebugOut7" & vbCrLf
                                    End If

                                Case "/DebugOut8"
                                    ModuleLogDebugNumberOut.DebugOutFlag(8) = True
                                    If Trim(ModuleLogDebugNumberOut.FileNameComment(8)) = "" Then
                                        CommandLineArgumentDebugOut &= "    /DebugOut8" & vbCrLf
                                    End If

                                Case "/DebugOut9"
                                    ModuleLogDebugNumberOut.DebugOutFlag(9) = True
                                    If Trim(ModuleLogDebugNumberOut.FileNameComment(9)) = "" Then
                                        CommandLineArgumentDebugOut &= "    /DebugOut9" & vbCrLf
                                    End If

                                Case "/IconTest"
                                    ' アイコンが変わることを確認するテスト
                                    IconTestFlag = True

                                Case Else

                                ' The prefix match ignores case, and 9 is the length of
                                ' "/Setting=". For example, "/setting=abc" passes "abc", and a
                                ' bare "/Setting=" passes an empty string.
                                If Left(UCase(OneCommandLineArgument), 9) = UCase("/Setting=") Then
                                        ' /Setting=Value の定型パラメーターを起動時用の設定に保存する
                                        SettingStartUpSave(ThisModuleName, Right(OneCommandLineArgument, Len(OneCommandLineArgument) - 9))
                                    Else
                                        ' An unrecognized argument only produces a warning.
                                        ' Handling continues with the next argument, and this one
                                        ' is still added to CommandLineArgumentAll.
                                        MsgBox("起動パラメータ " & vbCrLf _
                                           & vbCrLf & "    '" & OneCommandLineArgument & "'" & vbCrLf _
                                           & vbCrLf & "        が判別できません。" & vbCrLf _
                                           & vbCrLf & "無視して続行します。" & vbCrLf _
                                           & vbCrLf & HelpMessage, vbExclamation + vbOKOnly, DialogTitle)
                                    End If

                            End Select
                    End Select
                    ' Every handled argument after index 0 is added with a trailing space, the
                    ' unrecognized ones included. For example, "/F /DP" gives "/F /DP ".
                    CommandLineArgumentAll &= OneCommandLineArgument & " "

            End If
            ' Counted after handling, so argument 0 alone sees a count of 0 in the test above.
            ParameterCount += 1
        Next

        ' Runs only after every argument has been handled, so anything set while handling them is
        ' already in place.
        If DebugTempFileName <> "" Then
            ' 前回実行時の温度データがあれば読む
            ModuleDebugTempDataArrayRead.DebugTempDataArrayRead(ThisModuleName)

        End If

        ' If "/TempBarGraphe" was given, this check skips the whole warning, even when other debug
        ' switches have no definition.
        If InStr(CommandLineArgumentDebugOut, "/TempBarGraphe") = 0 Then
            If CommandLineArgumentDebugOut <> "" Then
                DialogMessage = "次の 起動パラメータ は未定義のため何も出力されません。" & vbCrLf & "    " & Trim(CommandLineArgumentDebugOut) & vbCrLf & "ModuleLogDebugNumberOut で次の定義が必要です。" & vbCrLf & "    DebugTitle(n)" & " " & vbCrLf & "    FileNameComment(n)" & vbCrLf & vbCrLf & "無視して継続します。"
                ' Cancel ends the program; OK goes on with startup.
                DialogAnswer = MsgBox(DialogMessage, vbCritical + vbOKCancel, DialogTitle)
                If DialogAnswer = vbCancel Then
                    End
                End If
            End If
        End If

    End Sub

End Module
