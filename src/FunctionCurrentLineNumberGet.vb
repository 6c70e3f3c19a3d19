Imports System.Runtime.CompilerServices

''' <summary>
''' Returns the source line number of whichever statement calls it, which the compiler fills in
''' through the CallerLineNumber attribute.
''' </summary>
Module FunctionCurrentLineNumberGet
    '  <Runtime.CompilerServices.CallerLineNumber()> _     <-- この文章の下に "CallerLineNumber as Integer" を記入する。
    Public Function FuncCurrentLineNumberGet(<CallerLineNumber()> Optional CallerLineNumber As Integer = 0) As Integer
        Dim CallModule As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Any argument the caller passes explicitly replaces the compiler-supplied line and is
        ' returned unchanged.
        Return CallerLineNumber     ' 行番号を返す
    End Function
End Module
