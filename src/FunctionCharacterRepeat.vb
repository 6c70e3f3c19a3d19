''' <summary>
''' Builds a string of one character repeated a given number of times, used to pad log separator
''' lines.
''' </summary>
Module FunctionCharacterRepeat
    ' *****************************************************************************************************************
    '      「RepeatCharacter」を「RepeatCount」で指定された文字数にした文字列を返す。
    '          CallModule        :　呼び元のモジュール名
    '          RepeatCharacter   :　繰り返し文字
    '          RepeatCount       :　繰り返し回数
    '          戻り値             :　繰り返し文字からなる文字列
    ' *****************************************************************************************************************
    Public Function FuncCharacterRepeat(CallModule As String, RepeatCharacter As String, RepeatCount As Integer) _
                                                                                        As String
        Dim ThisModuleName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' RepeatCharacter is narrowed to a Char, so only its first character is repeated: ("*", 5)
        ' gives "*****". A negative count makes the String constructor throw.
        Return New String(RepeatCharacter, RepeatCount)
    End Function

End Module
