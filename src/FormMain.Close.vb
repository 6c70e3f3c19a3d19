' The Close button runs one of four paths. A button captioned "ReStart" relaunches the
' application. Holding Shift+Ctrl+Alt switches to a debug mode with a faster timer instead of
' closing. A pending or running drawing minimizes the form and shows FormWait. Otherwise the tray
' icon is hidden and the process ends.
Imports System.Threading
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        '================================================================
        Dim path As String =
            (ThisFormName & "." &
            System.Reflection.MethodBase.GetCurrentMethod.Name)
        '----------------------------------------------------------------
        ModuleLogDebugNumberHeaderFooter.LogDebugNumberFooter(path, 5)
        '----------------------------------------------------------------
        ModuleLogDebugNumberHeaderFooter.LogDebugNumberFooter(path, 3)
        '----------------------------------------------------------------
        If ButtonClose.Text = "ReStart" Then
            ' The debug branch below sets this caption, so a second click after entering debug
            ' mode restarts the application rather than closing it.
            ReStartFlag = True
            Threading.Thread.Sleep(200)
            Application.Restart()
            Exit Sub
        End If

        ' All three modifier bits must be set in ModifierKeys at the same moment, so holding only
        ' one or two of the keys falls through to the normal close.
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And
            (Control.ModifierKeys And Keys.Control) = Keys.Control And
            (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
            '-------------------------------------------------
            DebugIntervalMsec = CInt(My.Settings("DebugIntervalMsec"))
            '-------------------------------------------------
            If DebugIntervalMsec = 0 Then
                '-------------------------------------------------
                DebugIntervalMsec = 70

            End If
            DebugIntervalFlag = True
            TextBoxUodateInterval.Text = DebugIntervalMsec.ToString
            LabelUpdateIntervalUnit.Text = "mSec"
            DebugIntervalFlag = True
            Timer1Sec.Enabled = True
            ' Timer.Interval must be positive, which is why a stored setting of 0 was replaced by
            ' 70 ms.
            Timer1Sec.Interval = DebugIntervalMsec
            ButtonClose.Text = "ReStart"
            ButtonClose.BackColor = Color.Yellow
            Me.Text = DialogTitle & "  Interval = " & DebugIntervalMsec.ToString & " mSec"
            GroupBoxDrawingDuration.Enabled = False
            Me.Refresh()
            Exit Sub
        End If
        ' While any of these drawing flags is set, exiting is deferred and the form is only
        ' minimized.
        If Drawing100sReadyFlag Or Drawing100sFlag Or Drawing10mReadyFlag Or Drawing10mFlag Then
            Me.WindowState = FormWindowState.Minimized
            FormWait.Show()
            Exit Sub
        End If
        ' End stops the process at once, so the tray icon is hidden here first instead of relying
        ' on the Closing handler.
        NotifyIcon1.Visible = False
        End

    End Sub
    ''' <summary>
    ''' This covers closes that do not go through ButtonClose, such as the window's own close box.
    ''' </summary>
    Private Sub FormMain_Closing(
             ByVal sender As Object,
             ByVal e As System.ComponentModel.CancelEventArgs
             ) Handles Me.Closing
        '----------------------------------------------------------------
        NotifyIcon1.Visible = False
    End Sub

End Class
