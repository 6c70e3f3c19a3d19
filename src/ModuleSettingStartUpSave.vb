Module ModuleSettingStartUpSave

    Public Sub SettingStartUpSave(CallModule As String, SettingCommand As String)

        Dim PresentMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim SettingName As String = ""
        Dim SettingValue As String = ""

        ' Input without a comma is logged and shown, then End terminates the program.
        If InStr(SettingCommand, ",") = 0 Then
            DialogMessage = "起動パラメータ " & SettingCommand & "が不正です。" & vbCrLf &
                            "設定名と設定値を , (カンマ) で区切ってください。"

            Call LogErrorOut(PresentMethod, vbCrLf & vbCrLf & DialogMessage)
            MsgBox(DialogMessage, vbExclamation, DialogTitle)
            End

        End If

        ' Splits at the first comma. "A,B,C" gives the name "A" and the value "B,C". ",5" gives an
        ' empty name.
        SettingName = Left(SettingCommand, InStr(SettingCommand, ",") - 1)
        SettingValue = Right(SettingCommand, Len(SettingCommand) - InStr(SettingCommand, ","))
        '↑ , (カンマ) の前後に分ける

        Try
            DialogMessage = "次の 設定名・設定値 を保存します。" & vbCrLf & vbCrLf &
                            "    設定名  " & SettingName & vbCrLf &
                            "    設定値  " & SettingValue & vbCrLf
            ' vbDefaultButton3 makes Cancel the default.
            DialogAnswer = MsgBox(DialogMessage, vbYesNoCancel + vbQuestion + vbDefaultButton3, DialogTitle) '    < 3 >

            Select Case DialogAnswer
                Case vbYes        ' はい が押された
                    ' A number is converted to the setting's own type, so "95" stays text for a
                    ' String setting. IsNumeric accepts "1.5" and "1,000", which an Integer
                    ' setting rejects. That exception, like an unknown setting name or a wrong
                    ' type, goes to the Catch below and ends the program.
                    If IsNumeric(SettingValue) Then            '数値であれば
                        My.Settings(SettingName) = Convert.ChangeType(SettingValue, My.Settings(SettingName).GetType())
                    Else                        '数値でなければ
                        My.Settings(SettingName) = SettingValue
                    End If
                    ' Without Save, the value would last only for this run.
                    My.Settings.Save()      'セーブ
                Case vbNo
                    '何もしない
                Case Else     ' キャンセル が押された
                    End
            End Select

        Catch Exception As Exception
            DialogMessage = Exception.Message & vbCrLf & vbCrLf &
                            "起動パラメータ  /Setting=" & SettingCommand & vbCrLf & vbCrLf &
                            "       設定名  " & SettingName & vbCrLf &
                            "       設定値  " & SettingValue
            Call LogErrorOut(PresentMethod, vbCrLf & vbCrLf & DialogMessage)
            MsgBox(DialogMessage, vbExclamation, DialogTitle)
            End

        End Try

    End Sub

End Module
