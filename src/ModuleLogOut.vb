' Appends date- and time-stamped lines in Shift_JIS to a desktop log while LogOutFlag is true. The
' file name is made on the first call and kept for the run. The file is opened and closed on each
' call.
Imports System.IO

Module ModuleLogOut

    Private LogOutPathName As String = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
    'ログの出力先( = DesktopDirectory )

    Private LogOutFileName As String = ""
    'ログのファイル名


    Public Sub LogOut(CallModule As String, LogData As String)

        Dim PresentMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        If LogOutFlag = True Then

            ' Unlike the debug log, this does not check whether the file still exists. If it was
            ' deleted, append mode recreates it under the same name, without a header.
            If LogOutFileName = "" Then

                LogOutFileName = ProgramTitle & " " & Format(Now, "yyyy_MM_dd") & "  " &
                                                       FuncDayOfWeek(PresentMethod, Now) & "  " &
                                                       DateTime.Now.ToString("HH_mm_ss") & " " &
                                                       "LogOut.txt"
            End If

            Dim sw As New StreamWriter(LogOutPathName & "\" & LogOutFileName, True, System.Text.Encoding.GetEncoding("Shift_JIS"))
            'シフト jis 文字 コード に対応する文字セットを取得します。

            sw.Write(Format(Now, "yyyy/MM/dd") & "  " & FuncDayOfWeek(PresentMethod, Now) & "  " &
                     DateTime.Now.ToString("HH:mm:ss.fff") & "  " & LogData & vbCrLf)
            sw.Close()

        End If

    End Sub

End Module
