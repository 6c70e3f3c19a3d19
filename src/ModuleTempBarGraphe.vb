Module ModuleTempBarGraphe

    ''' <summary>
    ''' /TempBarGraphe: writes one reading as a CSV line on debug channel 2, as raw data. The line
    ''' holds the sample count, the time and the value, each when its setting is on, then a bar of
    ''' one character a degree above TempBarGrapheMinimumValue, none below it.
    ''' </summary>
    Sub TempBarGraphe(CallModule As String, TempValue As Double, SampleCount As Integer)
        Dim ThisModule As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim CsvLine As String = ""

        If TempBarGrapheCountFlag Then CsvLine &= SampleCount.ToString & ","
        If TempBarGrapheTimeFlag Then CsvLine &= Format(Now, "HH:mm:ss") & ","
        If TempBarGrapheInformationFlag Then CsvLine &= Format(TempValue, "##0.0") & ","
        CsvLine &= FuncCharacterRepeat(ThisModule, "*", Math.Max(0, Int(TempValue - TempBarGrapheMinimumValue)))

        ' LogDebugNumberOut stretches a line of one repeated character into a separator, so a bar
        ' that would be the whole line gets an empty column in front.
        If CsvLine <> "" And CsvLine = FuncCharacterRepeat(ThisModule, Left(CsvLine, 1), Len(CsvLine)) Then
            CsvLine = "," & CsvLine
        End If

        LogDebugNumberOut(ThisModule, 2, CsvLine, True)

    End Sub

End Module
