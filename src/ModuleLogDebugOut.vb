' Appends debug lines in Shift_JIS to a text file on the desktop, but only while LogDebugOutFlag
' is set. A file name with the current date and time is made on the first call and again whenever
' the file has gone, and each new file starts with a header. The file is opened, written and
' closed on every call, so nothing stays open between calls.
Imports System.IO

Module ModuleLogDebugOut

    Private DebugOutPathName As Object = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
    'デバッグログの出力先       ( = DesktopDirectory )

    Private DebugOutFileName As Object = ""
    'デバッグログのファイル名

    Private HeaderOutFlag As Boolean = False


    Public Sub LogDebugOut(CallModule As String, DebugOutData As String)

        Dim PresentMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Pads the module name to the next multiple of four. A length of 10 gives 4 − 2 = 2
        ' spaces; a length of 8 gives 4, never 0.
        Dim BlankLength As Integer = 4 - (Len(CallModule) Mod 4)
        '２文字開けるため、モジュール名の長さに応じた空白の長さ

        If LogDebugOutFlag = True Then

            ' On the first call the name is empty and the path ends in "\", so the check fails and
            ' a new name is built. A deleted file also starts a fresh file with a new header.
            If System.IO.File.Exists(DebugOutPathName & "\" & DebugOutFileName) = False Then
                DebugOutFileName = ""
            End If

            If DebugOutFileName = "" Then
                DebugOutFileName = "● " & ProgramTitle & " " & Format(Now, "yyyy_MM_dd") &
                                              "  " & FuncDayOfWeek(PresentMethod, Now) &
                                              "  " & DateTime.Now.ToString("HH_mm_ss") & " " &
                                              "DebugOut.txt"
                HeaderOutFlag = True
            End If

            ' There is no Try here, so a failure to open or write passes to the caller.
            Dim sw As New StreamWriter(DebugOutPathName & "\" & DebugOutFileName, True, System.Text.Encoding.GetEncoding("Shift_jis"))

            If HeaderOutFlag = True Then
                sw.Write(vbCrLf)

                sw.Write(ProgramName & "  " & ProgramVersion & vbCrLf)
                '● AsCpuTempGraphe.exe   Ver 2.60  2026-01-11  Sun  11:19:00

                sw.Write(vbCrLf)

                sw.Write(FuncCharacterRepeat(PresentMethod, "*", 102) & vbCrLf)

                HeaderOutFlag = False
            End If

            If DebugOutData = "" Then
                sw.Write(vbCrLf)
            Else
                ' A line equal to what FuncCharacterRepeat builds from its first character and its
                ' length is written bare, with no timestamp.
                If DebugOutData = FuncCharacterRepeat(PresentMethod, Left(DebugOutData, 1), Len(DebugOutData)) Then
                    sw.Write(DebugOutData & vbCrLf)
                Else
                    sw.Write(Format(Now, "yyyy/MM/dd") & "  " & FuncDayOfWeek(PresentMethod, Now) & "  " &
                             DateTime.Now.ToString("HH:mm:ss.fff") & "  " & CallModule & Space(BlankLength) & "  " & DebugOutData & vbCrLf)
                End If
            End If
            sw.Close()
        End If

    End Sub

End Module
