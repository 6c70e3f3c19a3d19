''' <summary>
''' Converts a date to its three-letter English day name and logs an unexpected result as an error.
''' </summary>
Module FunctionDayOfWeek

    ''' <summary>
    ''' Set once an error has been logged, so repeated failures are not logged again; a valid result
    ''' clears it.
    ''' </summary>
    Dim DayOfWeekErrorFlag As Boolean = False   ' ループ防止
    Public Function FuncDayOfWeek(CallModule As String, TargetDate As Date) As String
        Dim ThisModuleName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' The en-US culture fixes the abbreviations to Mon through Sun whatever the machine's
        ' locale is.
        Dim DayOfWeek As String = TargetDate.ToString("ddd", Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        If DayOfWeek = "Mon" Or DayOfWeek = "Tue" Or DayOfWeek = "Wed" Or DayOfWeek = "Thu" Or DayOfWeek = "Fri" _
                                                Or DayOfWeek = "Sat" Or DayOfWeek = "Sun" Then
            DayOfWeekErrorFlag = False                  ' ループ防止解除
        Else
            ' Only the first failure in a run is replaced by "Err" and logged; while the flag
            ' stays set, later failures return the raw formatted text.
            If DayOfWeekErrorFlag = False Then
                ' Left takes the first 10 characters of the date converted to text.
                DialogMessage = "'" + Left(TargetDate, 10) + "' の曜日変換" + _
                                                            "が '" + DayOfWeek + "' になりました。" + vbCrLf
                DayOfWeek = "Err"
                LogErrorOut(ThisModuleName, _
                          DialogMessage + _
                  Space(28 - 2) + _
                  Space(4 + 2) + "これは変換異常なので " + "'" + DayOfWeek + "'" + _
                                                                  " にして処理を継続します。")
                DialogMessage = ""
                DayOfWeekErrorFlag = True
            End If

        End If
        Return DayOfWeek
    End Function
End Module
