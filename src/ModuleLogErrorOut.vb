' Writes error lines in Shift_JIS to a desktop text file, whether or not any log flag is set. The
' file name is fixed on the first call and reused for the rest of the run. A title header is
' written once. If the file cannot be written, the error is shown in a box and the program ends.
Imports System.IO

Module ModuleLogErrorOut

    ''' <summary>
    ''' The weekday is computed once, in en-US form such as "Sun", and reused in the file name.
    ''' </summary>
    Private DayOfWeek As String = (DateAndTime.Now).ToString("ddd",
                    System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
    Private LogErrorOutPathName As String = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
    'エラーログの出力先( = DesktopDirectory )

    Private LogErrorOutFileName As String = ""
    'エラーログのファイル名

    Private HeaderOutFlag As Boolean = False


    Public Sub LogErrorOut(CallModule As String, LogErrorOutData As String)

        Dim PresentMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '初回のみ、ログファイル名をセット
        If LogErrorOutFileName = "" Then
            ' PresentMethod is "LogErrorOut" here, so that word is part of every error-log file
            ' name.
            LogErrorOutFileName = DialogTitlePrefix & ProgramTitle & " " & PresentMethod & " " & ComputerName & " " & UserName & " " & Format(DateAndTime.Now, "yyyy_MM_dd") & " " & DayOfWeek & " " & Format(DateAndTime.Now, "HH_mm_ss") & ".txt"
        End If

        Try
            Dim sw As New StreamWriter(LogErrorOutPathName & "\" & LogErrorOutFileName, True, System.Text.Encoding.GetEncoding("Shift_JIS"))
            'シフト jis 文字 コード に対応する文字セットを取得します。
            If HeaderOutFlag = False Then
                HeaderOutFlag = True
                sw.Write(DialogTitle & vbCrLf)
                sw.Write(vbCrLf)
            End If

            ' Lines starting with six dashes are written unchanged as separators; all other lines
            ' get a date and millisecond timestamp.
            If Left(LogErrorOutData, 6) = "------" Then
                sw.Write(LogErrorOutData & vbCrLf)
            Else
                sw.Write(Format(Now, "yyyy/MM/dd") & "  " & DateTime.Now.ToString("HH:mm:ss.fff") & "  " &
                         LogErrorOutData & vbCrLf)
            End If

            sw.Close()
        Catch Exception As Exception
            ' LineNumber is fixed text, not computed. The log cannot be written, so the error is
            ' shown instead of logged.
            DialogMessage = " ■ ModuleName = " & PresentMethod & " LineNumber = 59" & vbCrLf &
                            Exception.Message
            MsgBox(DialogMessage, vbExclamation, DialogTitle)
            End

        End Try

    End Sub

End Module
