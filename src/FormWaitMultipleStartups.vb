''' <summary>
''' Shows a countdown notice and then ends the program. Each time the form is activated, it runs
''' ButtonFlicker for 3000 ms. ButtonFlicker blocks in a sleep loop on the UI thread and relies on
''' DoEvents to repaint the label and the blinking button. When the loop finishes, it hides the tray
''' icon and terminates with End.
''' </summary>
Public Class FormWaitMultipleStartups

    Dim ThisFormName As String = ""  ' このフォーム名


    Private Sub FormWaitMultipleStartups_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ThisFormName = Name                         ' このフォーム名
        Dim CallModule As String = ThisFormName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name

        Text = DialogTitle

        ' Sits exactly at the main form's saved position, with no offset.
        Me.Left = My.Settings("FormMain_Left")
        Me.Top = My.Settings("FormMain_Top")

    End Sub

    Public Sub ButtonFlicker(CallModule As String, WaitTime As Integer)
        ButtonClose.Select()

        Dim sleep As Integer = 200
        Text = DialogTitle
        TopMost = True                          ' 常に手前に表示
        Beep()

        ' Counts down from WaitTime to 0 in 200 ms steps; with 3000 that is 16 passes, and for
        ' example i = 2800 shows "2.8 Sec".
        For i = WaitTime To 0 Step sleep * -1
            Threading.Thread.Sleep(sleep)
            LabelRemainingTime.Text = Format(i / 1000, "#0.0") + " Sec"
            ' Multiples of 400 alternate with odd multiples of 200, so the colour changes on each
            ' pass.
            If i Mod 400 = 0 Then
                ButtonClose.BackColor = (Color.FromKnownColor(KnownColor.Control))
            Else
                ButtonClose.BackColor = Color.SkyBlue
            End If

            Application.DoEvents()
        Next
        FormMain.NotifyIcon1.Visible = False

        End
    End Sub

    ' ********************************************************************************************
    '   　閉じるボタン処理
    ' ********************************************************************************************
    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click

        Me.Close()

    End Sub

    Private Sub FormWaitMultipleStartups_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim CallModule As String = ThisFormName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name
        MaximizeBox = False : MinimizeBox = False   ' 最大/最小化ボタンを消す

        ButtonFlicker(CallModule, 3000)
    End Sub
End Class
