''' <summary>
''' Asks for confirmation before the program ends while auto-save is enabled, and cancels on its own
''' when the countdown runs out. Load places the form beside the main window, focuses Cancel and
''' starts the timer. Each tick adds 200 to WaitCount, blinks the Cancel button and updates the
''' remaining-time label. When WaitCount reaches WaitTime, the tick clicks Cancel, which shows
''' FormMain again and closes this form. End stops both timers, hides the tray icon, writes the
''' closing log lines and terminates the program.
''' </summary>
Public Class FormWait

    Dim ThisFormName As String = ""  ' このフォーム名
    Dim RemainingTime As String
    Dim WaitTime As Integer = 3000
    Dim WaitCount As Integer = 0

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Dim CallModule As String = ThisFormName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name

        Timer1Sec.Enabled = False           ' タイマーカンセル

        FormMain.Show()
        Me.Close()
    End Sub
    ' ******************************************************************************************************
    '       FormWait  Load処理
    ' ******************************************************************************************************
    Public Sub FormWait_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ThisFormName = Name                         ' このフォーム名

        Dim CallModule As String = ThisFormName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name

        Text = DialogTitle

        ' The position comes from the main form's saved settings plus a fixed offset, not from
        ' FormMain's current location.
        Me.Left = My.Settings("FormMain_Left") + 970
        Me.Top = My.Settings("FormMain_Top") + 95

        ' Focus on Cancel makes Enter or Space keep the program running rather than end it.
        ButtonCancel.Select()
        TextBoxCallModuleName.Text = "自動保存が有効ですが"
        TextBoxMessage.Text = "    本当に終了しますか？"

        Show()                                  ' フォーム表示
        Activate()
        TopMost = True                          ' 常に手前に表示

        Timer1Sec.Enabled = True            ' タイマースタート

    End Sub
    Private Sub ButtonEnd_Click(sender As Object, e As EventArgs) Handles ButtonEnd.Click
        Dim CallModule As String = ThisFormName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name

        Timer1Sec.Enabled = False           ' タイマー停止

        FormMain.Timer1Sec.Enabled = False
        FormMain.NotifyIcon1.Visible = False

        ' The end marker is padded with '*' so the whole line is PartitionWidth(1) characters
        ' wide.
        LogDebugNumberOut(CallModule, 1, EndOfLogData + FuncCharacterRepeat(CallModule, "*", PartitionWidth(1) - Len(EndOfLogData)), False)
        Hide()
        FormWaitEndFlag = True      ' プログラム終了時の UpdateFlag.Writ 処理を完了するまで通過するフラグ
        LogDebugNumberFooter(CallModule, 3)
        End

    End Sub
    ' *************************************************************************************************************
    '       タイマー１秒ルーチン
    '       
    ' *************************************************************************************************************
    Private Sub Timer1Sec_Tick(sender As Object, e As EventArgs) _
                                 Handles Timer1Sec.Tick
        Dim CallModule As String = ThisFormName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Each tick counts 200 toward WaitTime (3000), so the countdown finishes after 15 ticks.
        WaitCount = WaitCount + 200

        ' WaitCount alternates between multiples of 400 and odd multiples of 200, so the colour
        ' flips on every tick.
        If WaitCount Mod 400 = 0 Then
            ButtonCancel.BackColor = Color.LightCyan
        Else
            ButtonCancel.BackColor = Color.SkyBlue
        End If
        ' Whole seconds would print with no decimal part, so ".0" is appended: 2000/1000 gives
        ' "2.0 Sec", while 2800/1000 gives "2.8 Sec".
        If (WaitTime - WaitCount) Mod 1000 = 0 Then
            LabelRemainingTime.Text = ((WaitTime - WaitCount) / 1000).ToString() + ".0" + " Sec"
        Else
            LabelRemainingTime.Text = ((WaitTime - WaitCount) / 1000).ToString() + " Sec"
        End If
        ' A timeout is treated as Cancel; the timer is stopped first so no further tick fires
        ' while the click handler closes the form.
        If WaitCount >= WaitTime Then
            Timer1Sec.Enabled = False           ' タイマーは一旦停止
            ButtonCancel.PerformClick()
        End If

        Application.DoEvents()      ' このルーチン内での処理に時間がかかる時に備えて、いったん処理(TimerPeriodic)を返して...だそうだ。
        ' 詳しくは　-> Visual Basic 2013 逆引きレシピ
    End Sub
End Class
