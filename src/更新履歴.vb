'
'　　　　ＣＰＵ温度
'

Option Explicit On       '明示的宣言必須

''' <summary>
''' UpdateHistory has an empty body and does nothing when called.
''' </summary>
Module 更新履歴

    ''' <summary>
    ''' 更新履歴：
    ''' </summary>
    ''' <remarks></remarks>
    Sub UpdateHistory()

    End Sub

End Module
