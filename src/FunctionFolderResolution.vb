' Turns a backslash path into a multi-line string for message dialogs. The drive or UNC server
' part goes on the first line after HeadTitle. Each further folder goes on its own line, keeping
' its leading backslash and indented TabSpace more spaces per level on top of HeadSpace. An empty
' path asks the user whether to go on, and a path with no backslash comes back on one line.
Imports System.Object

Module FunctionFolderResolution


   Function FuncFolderResolution(CallModule As String, TargetPathName As String, HeadTitle As String, HeadSpace As Integer, TabSpace As Integer) As String
       Dim ReturnFolderName As String
       Dim ThisModule As String

       ThisModule = System.Reflection.MethodInfo.GetCurrentMethod.Name

       If TargetPathName = "" Then

           DialogMessage _
           = "FuncFolderResolution が引数無しで呼び出されました。" & vbCrLf _
           & vbCrLf _
           & "    呼び出し元モジュール名 " & CallModule & vbCrLf _
           & vbCrLf _
           & "無視して継続します。"

           ' Yes returns an empty string; No ends the application through End, so the Exit
           ' Function after it is not reached.
           DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Critical, DialogTitle)

           If DialogAnswer = vbYes Then

               FuncFolderResolution = ""

               Exit Function
           Else

               End

               Exit Function

           End If

       End If

       '■サブルーチン

       If InStr(TargetPathName, "\") = 0 Then
           ' With no separator to split on, the text comes back as one line with no trailing line
           ' break.
           FuncFolderResolution = HeadTitle & TargetPathName

           Exit Function

       End If

       ReturnFolderName = TargetPathName

       Dim TabPartition As Integer = 0

       ' A UNC path keeps "\\server" as its first line. Searching from 3 skips the leading pair
       ' of backslashes. A bare "\\server" is one line, as below.
       If Left(ReturnFolderName, 2) = "\\" And InStr(3, ReturnFolderName, "\") <> 0 Then
           FuncFolderResolution = HeadTitle & Left(ReturnFolderName, InStr(3, ReturnFolderName, "\") - 1) & vbCrLf
           ReturnFolderName = Right(ReturnFolderName, Len(ReturnFolderName) - InStr(3, ReturnFolderName, "\") + 1)
       ElseIf InStr(4, ReturnFolderName, "\") = 0 Then
           FuncFolderResolution = HeadTitle & ReturnFolderName & vbCrLf
           ReturnFolderName = ""
       Else
           ' For "C:\Users\me" the backslash at 9 splits off "C:\Users" and leaves "\me"; the
           ' remainder always starts with a backslash, which is why the loop searches from 2.
           FuncFolderResolution = HeadTitle & Left(ReturnFolderName, InStr(4, ReturnFolderName, "\") - 1) & vbCrLf
           ReturnFolderName = Right(ReturnFolderName, Len(ReturnFolderName) - InStr(4, ReturnFolderName, "\") + 1)
       End If

       While InStr(2, ReturnFolderName, "\") <> 0
           TabPartition = TabPartition + 1
           FuncFolderResolution = FuncFolderResolution & Space(TabPartition * TabSpace + HeadSpace) & Left(ReturnFolderName, InStr(2, ReturnFolderName, "\") - 1) & vbCrLf
           ReturnFolderName = Right(ReturnFolderName, Len(ReturnFolderName) - InStr(2, ReturnFolderName, "\") + 1)
       End While

       ' The last segment sits one level below the last loop line; with HeadSpace 3 and TabSpace
       ' 2, the "\me" above gets 5 spaces.
       FuncFolderResolution = FuncFolderResolution & Space((TabPartition + 1) * TabSpace + HeadSpace) & ReturnFolderName

   End Function




End Module
