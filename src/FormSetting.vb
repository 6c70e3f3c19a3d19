' Provides the settings screen: a PropertyGrid bound to My.Settings that the user can edit and
' save, a CSV export of every setting declared in the executable's config file, and an import that
' writes CSV lines back into My.Settings. Load restores the window bounds from settings keyed by
' the form name and starts a timer that enables Export, Edit and Import only while their files
' exist, and ResizeEnd writes the bounds back. Editing the grid enables Save, and both Save and
' Import turn the End button into ReStart, which restarts the application. Return reloads the
' stored settings and goes back to FormMain. Export and import errors go through SettingErrorLog,
' and the shared DialogMessage, DialogAnswer and DialogTitle carry message text, answers and
' captions between the steps.
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO

Public Class FormSetting
    Dim ThisFormName As String = Me.Name

    '   Macro   ########################################################################
    Dim SettingErrorFlag As Boolean = False
    ''' <summary>
    ''' Counts the entries written by SettingErrorLog for the life of this form instance; the first
    ''' entry also writes the log title.
    ''' </summary>
    Dim ErrorLogCount As Integer = 0
    ''' <summary>
    ''' Becomes True once the user answers OK to an import error dialog; after that, later import
    ''' errors are only logged, with no dialog, until the form is recreated.
    ''' </summary>
    Dim ErrorLogOutFlag As Boolean = False
    ''' <summary>
    ''' Application config file next to the executable ("&lt;base&gt;.exe.config"); Export reads
    ''' setting names from it line by line.
    ''' </summary>
    Dim SettingPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".exe.config"
    ''' <summary>
    ''' Export writes identical name,value lines to this file and to InportPathFileName; this one is
    ''' opened by Edit, the other is read by Import.
    ''' </summary>
    Dim ExportPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".Setting.Export.csv"
    Dim ExcelPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".Setting.Excel.xls"
    ''' <summary>
    ''' Read by Import; being a separate copy, it can be replaced or edited without touching the
    ''' export file.
    ''' </summary>
    Dim InportPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".Setting.Inport.csv"

    ''' <summary>
    ''' Filled in Load with the per-user roaming-and-local config path; the user-config, folder and
    ''' viewer buttons all use it.
    ''' </summary>
    Dim UserConfigFilePath As String = ""

    Dim ExcelFileExistFlag As Boolean = File.Exists(ExcelPathFileName)

    ''' <summary>
    ''' Error logs always go to the current user's desktop folder.
    ''' </summary>
    Dim ErrorLogPathName As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
    ''' <summary>
    ''' Stays empty until the first logged error; SettingErrorLog then builds a name from the
    ''' current date and time and keeps it, so all errors of one form instance go to a single file.
    ''' </summary>
    Dim ErrorLogFileName As String = ""
    ''' <summary>
    ''' Binds the grid directly to My.Settings, so grid edits change the live settings object at
    ''' once; they reach disk only through Save or through the autosave in ResizeEnd.
    ''' </summary>
    Public Sub FormSettingLoad(ByVal CallModule As String)                     '   FormSetting 起動処理
        ' Each handler builds "FormName.MethodName" in CallerModule so logs and FormMainLoad can
        ' tell which method called them.
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        PropertyGrid.SelectedObject = My.Settings
        ' Setting TopMost to True and then back to False brings the window in front of other
        ' windows without keeping it above them afterwards.
        Me.TopMost = True
        Me.TopMost = False
        ButtonReturn.Select()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Runs before the form is first shown: it prefixes the caption, records the user config path,
    ''' restores bounds from settings, offers to move an off-screen window, starts the timer and
    ''' finally binds the grid through FormSettingLoad.
    ''' </summary>
    Private Sub FormSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load              '   FormSetting_Load , フォームが表示される前に発生します。
        Dim CallerModule As String
        CallerModule = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name       '   (ex) FormMain.ButtonFSW1_Click

        Me.Text = DialogTitle & Me.Text
        ' OpenExeConfiguration with PerUserRoamingAndLocal returns the user.config that
        ' My.Settings.Save writes, which may not exist yet before the first save.
        UserConfigFilePath = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.PerUserRoamingAndLocal).FilePath

        ' The keys are built from the form name, e.g. a form named FormSetting reads
        ' "FormSetting_Left"; each key must be defined in the settings, because the My.Settings
        ' indexer throws for an unknown name.
        Me.Left = My.Settings(Me.Name & "_Left")
        Me.Top = My.Settings(Me.Name & "_Top")
        Me.Width = My.Settings(Me.Name & "_Width")
        Me.Height = My.Settings(Me.Name & "_Height")
        ' MaximizeBox comes from settings too, so whether the maximize button is offered is
        ' user-configurable.
        Me.MaximizeBox = My.Settings(Me.Name & "_MaximizeBox")

        If Me.MaximizeBox = True Then
            ' The bitmap is created only to read its Size, which equals the primary screen bounds;
            ' MaximumSize then stops the form from growing past the primary screen.
            Dim ScreenSize As Bitmap = New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)   'フォームの最大化時のサイズ設定
            Me.MaximumSize = ScreenSize.Size                                '   スクリーンサイズの決定
        End If

        ' Or evaluates both tests; a Top of 0 also counts, so a window at 500,0 triggers the
        ' prompt, and so does any Left at or below WindowLimitX.
        If Me.Left <= WindowLimitX Or Me.Top <= 0 Then
            DialogMessage = "フォームの表示位置は次のとおりです。" & vbCrLf & vbCrLf _
                            & "    FoemSetting.Left,Top = " & Me.Left & "," & Me.Top & vbCrLf & vbCrLf _
                            & "     はい(Y)" & vbTab & " 300,300 にします。" & vbCrLf _
                            & "  いいえ(N)" & vbTab & " このまま続行します。"
            ' DefaultButton2 makes No the default, so pressing Enter keeps the stored position;
            ' only Yes moves the window to 300,300.
            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, DialogTitle)
            If DialogAnswer = vbYes Then
                Me.Left = 300
                Me.Top = 300
            End If
        End If

        If File.Exists(SettingPathFileName) = False Then                '   SettingPath検査
            If File.Exists(ExecutePathName & "\" & ExecuteBaseName & ".exe.config") = True Then
                SettingPathFileName = ExecutePathName & "\" & ExecuteBaseName & ".exe.config"
            End If
        End If


        ' The timer's Tick keeps Export, Edit and Import enabled or disabled to match which files
        ' exist.
        Timer1Sec.Enabled = True

        ' Called last, after the bounds are set, so the grid binding and focus on Return happen on
        ' a fully positioned form.
        FormSettingLoad(CallerModule)                                       '   FormSetting 起動処理

    End Sub
    ''' <summary>
    ''' Only the first change after a save does anything visible: Save is enabled, coloured, focused
    ''' and made the AcceptButton so Enter saves; later changes find Save already enabled.
    ''' </summary>
    Private Sub PropertyGrid_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles PropertyGrid.PropertyValueChanged
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name         '   (ex) FormMain.ButtonFSW1_Click

        If ButtonSave.Enabled = False Then
            ButtonSave.Enabled = True
            ButtonSave.BackColor = Color.Aquamarine
            ButtonSave.Select()
            ' AcceptButton stays set after Save is disabled again; pressing Enter on a disabled
            ' button has no effect.
            Me.AcceptButton = ButtonSave
        End If

        Exit Sub

    End Sub
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        Cursor.Current = Cursors.WaitCursor
        ButtonReturn.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)

        ' Save writes the user-scoped values, including grid edits and any bounds stored by
        ' ResizeEnd, to the user config; Reload then reads them back so the in-memory object
        ' matches the file.
        My.Settings.Save()             '   ユーザーの設定ファイルを書き込む
        My.Settings.Reload()                                                   '   ユーザーの設定ファイルをインスタンスに取得する

        Me.Refresh()

        Cursor.Current = Cursors.Default

        ButtonSave.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        ' Disabling Save also re-enables the immediate bounds save in ResizeEnd, which writes only
        ' while Save is disabled.
        ButtonSave.Enabled = False
        ' After a save, the End button becomes ReStart so the saved values take effect.
        ' ButtonReStart_Click checks this exact text.
        ButtonReStart.Text = "ReStart"
        ButtonReStart.ForeColor = Color.Black
        ButtonReStart.BackColor = Color.Yellow
        ButtonReStart.Select()

    End Sub
    ''' <summary>
    ''' Leaves the settings screen without keeping unsaved grid edits: Reload replaces in-memory
    ''' values with the stored ones before the form closes and FormMain is shown again.
    ''' </summary>
    Private Sub ButtonReturn_Click(sender As Object, e As EventArgs) Handles ButtonReturn.Click
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        Cursor.Current = Cursors.WaitCursor                                 '   カーソルを砂時計にする
        ButtonReturn.BackColor = Color.DeepSkyBlue

        ' Any edit made since the last Save, or since the last ResizeEnd autosave, is dropped
        ' here.
        My.Settings.Reload()                                                '   ユーザーの設定ファイルをインスタンスに取得する
        Me.Refresh()                                                        '   コントロールを再描画

        Me.Close()                                                          '   Settingフォームを閉じる
        FormMain.Show()                                                     '   Menuフォームを表示
        Cursor.Current = Cursors.Default                                    '   カーソルを標準にする

        ' FormMainLoad gets this method's CallerModule, so FormMain can tell it was reopened from
        ' the settings screen.
        FormMain.FormMainLoad(CallerModule)

    End Sub
    ''' <summary>
    ''' The button text selects the action: "ReStart", set after Save or Import, restarts the
    ''' application so settings load fresh; any other text ends the program outright.
    ''' </summary>
    Private Sub ButtonReStart_Click(sender As Object, e As EventArgs) Handles ButtonReStart.Click

        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name         '   (ex) FormMain.ButtonFSW1_Click

        If ButtonReStart.Text = "ReStart" Then
            ' ReStartFlag is a shared flag set before Application.Restart, so code that runs
            ' during shutdown can tell a restart from a normal exit.
            ReStartFlag = True
            Application.Restart()
        Else
            Cursor.Current = Cursors.WaitCursor
            ButtonReStart.BackColor = Color.OrangeRed

            Me.Refresh()
            ' The End statement after Close stops the program at once, without returning to
            ' FormMain.
            Me.Close()

            Cursor.Current = Cursors.Default
            End
        End If

    End Sub
    ''' <summary>
    ''' Keeps the stored window bounds in step with what the user last set, so the next Load
    ''' restores them.
    ''' </summary>
    Private Sub FormSetting_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd                                               '   Me、このコントロールを含むフォーム な ResizeEnd イベント
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name       '   (ex) FormMain.ButtonFSW1_Click

        ' Only the bounds of the normal window are saved, because maximized or minimized bounds
        ' are not the size to restore. Each finished move or resize writes the user config at
        ' once, unless the grid holds unsaved edits: Save would write them too, and Return could
        ' no longer drop them. The bounds then go with the next Save.
        If Me.WindowState = FormWindowState.Maximized Then                  '   最大状態でウィンドウサイズを変更する場合の相応しくないもの

        ElseIf Me.WindowState = FormWindowState.Minimized Then              '   最小状態でウィンドウサイズを変更する場合の相応しくないもの

        Else
            ' These keys are the same ones Load reads, so the next opening of this form uses these
            ' bounds.
            My.Settings(Me.Name & "_Left") = Me.Left
            My.Settings(Me.Name & "_Top") = Me.Top
            My.Settings(Me.Name & "_Width") = Me.Width
            My.Settings(Me.Name & "_Height") = Me.Height
            If ButtonSave.Enabled = False Then My.Settings.Save() '   ユーザーの設定ファイルを書き込む
        End If

    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if wired elsewhere; it hides the form rather than
    ''' closing it, so the form's state stays for a later Show.
    ''' </summary>
    Private Sub ButtonAdmin_Click(sender As Object, e As EventArgs)             '   ボタン、管理者メニュー選択 イベント
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name       '   (ex) FormMain.ButtonFSW1_Click

        Me.Hide()                                                           '   コントロールを非表示
        Exit Sub

    End Sub
    ''' <summary>
    ''' Like ButtonAdmin_Click, it hides the form without closing it and has no Handles clause.
    ''' </summary>
    Private Sub ButtonGuide_Click(sender As Object, e As EventArgs)             '   ボタン、ガイドメニュー選択 イベント
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name       '   (ex) FormMain.ButtonFSW1_Click

        Me.Hide()                                                           '   コントロールを非表示
        Exit Sub

    End Sub
    Private Sub PictureBoxSizeChange_Click(sender As Object, e As EventArgs) Handles PictureBoxSizeChange.Click
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name         '   (ex) FormMain.ButtonFSW1_Click

        Exit Sub

    End Sub
    ''' <summary>
    ''' Has no Handles clause; when run, it re-binds the grid and focus through FormSettingLoad.
    ''' </summary>
    Private Sub ComboBoxFormName_SelectedIndexChanged(sender As Object, e As EventArgs)         '   コンボボックス・フォーム名 選択 イベント
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        FormSettingLoad(CallerModule)                                       '   FormSetting 起動処理
        Exit Sub

    End Sub
    ''' <summary>
    ''' Setting names come from the application config file next to the executable, so only settings
    ''' declared there are exported; values come from the live My.Settings object, so they include
    ''' unsaved grid edits.
    ''' </summary>
    Private Sub ButtonExport_Click(sender As Object, e As EventArgs) Handles ButtonExport.Click       '   ボタン、エクスポート 選択 イベント
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name '   (ex) FormMain.ButtonFSW1_Click
        ' A setting line is recognised only by this exact text with twelve leading spaces, so the
        ' export depends on the config file keeping that indentation.
        Dim FindWord As String = "            <setting name="""
        Dim FindWordLen As Integer = Len(FindWord)
        Dim SettingName As String = ""                                      '   テキストボックス、設定名 の内容を取得します。
        ' Length of the value line's opening text: 16 spaces plus "<value>" gives 23, so the value
        ' text begins at character 24.
        Dim SettingValueFindWordLenTotal As Integer = Len("                <value>")
        Dim SettingValue As String = ""
        ' An empty value appears in the config as a self-closing element, which needs its own test
        ' because it has no "<value>" opening text.
        Dim SettingValueLenZero As String = "                <value />"
        Dim SettingReadData As String = ""
        Dim ExportRecordCount As Integer = 0
        Dim ExportSettingCount As Integer = 0

        ' The timer is stopped so the button states stay unchanged while the export files are
        ' being written.
        Timer1Sec.Enabled = False                                           '   タイマー を 無効 にします。

        Try                                                                     '   試してコード
            ' Opened inside the Try, so a file that cannot be opened, such as an export file
            ' held open by another program, is reported like any other export error.
            Dim DataStreamReader As New StreamReader(SettingPathFileName, System.Text.Encoding.GetEncoding("UTF-8"))
            ' False means overwrite, so each export replaces both CSV files; reading is UTF-8 and
            ' writing is Shift_JIS, the encoding Import later reads with.
            Dim DataStreamWriter As New StreamWriter(ExportPathFileName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
            Dim InportDataStreamWriter As New StreamWriter(InportPathFileName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))

            ' Peek returns -1 at end of stream, so every line of the config is read, including
            ' those outside any setting.
            Do While DataStreamReader.Peek > -1
                SettingReadData = DataStreamReader.ReadLine()
                ExportRecordCount = ExportRecordCount + 1

                ' A non-empty SettingName means the previous line was a setting line, so this line
                ' is handled as its value line; the name test comes after this block, so a setting
                ' line is never handled as its own value line.
                If SettingName <> "" Then
                    If SettingReadData = SettingValueLenZero Then
                        SettingValue = ""
                    Else
                        SettingValue = Mid(SettingReadData, SettingValueFindWordLenTotal + 1, InStr(SettingValueFindWordLenTotal + 2, SettingReadData, "<") - SettingValueFindWordLenTotal - 1)
                    End If
                    '               My.Settings(SettingName)を使って値を取得できます（これだと型変換は自動的に行われます）。
                    SettingValue = My.Settings(SettingName)
                    ' A value holding a double quote gets a leading apostrophe, e.g. a"b is
                    ' written as 'a"b, and Import removes the apostrophe again.
                    If InStr(SettingValue, """") <> 0 Then ' "があった場合
                        SettingValue = "'" & SettingValue      '   画面設定のPathで問題発生為
                    End If

                    '   セパレータはカンマ（,）が出力されます。
                    DataStreamWriter.WriteLine(SettingName & "," & SettingValue)
                    InportDataStreamWriter.WriteLine(SettingName & "," & SettingValue)
                    ' Clearing the name ends the value state, so only the single line after a
                    ' setting line is taken as its value.
                    SettingName = ""
                    SettingValue = ""
                    ExportSettingCount = ExportSettingCount + 1
                End If

                ' Name extraction example: for a line with 12 spaces then <setting name="Abc" ...,
                ' FindWordLen is 27, the next quote is at 31, and Mid(line, 28, 31 - 27 - 1) gives
                ' "Abc".
                If Strings.Left(SettingReadData, FindWordLen) = FindWord Then
                    SettingName = Mid(SettingReadData, FindWordLen + 1, InStr(FindWordLen + 2, SettingReadData, """") - FindWordLen - 1)
                End If
            Loop
            ' The streams are closed in the order Import CSV, export CSV, config; the close
            ' flushes the buffered lines to disk.
            InportDataStreamWriter.Close()
            DataStreamWriter.Close()
            DataStreamReader.Close()

        Catch ex As Exception                                           '   試してコードの中でシステムエラーが発生した場合、
            DialogMessage = "  Record count = " & ExportRecordCount.ToString & vbCrLf _
                                    & "     Read data = " & "'" & SettingReadData & "'" & vbCrLf _
                                    & "   Source line = " & "359" & " , " & FuncCurrentLineNumberGet(372) & vbCrLf & vbCrLf _
                                    & "Export でエラーが発生しました。" & vbCrLf & vbCrLf _
                                    & "    強制終了します。" & vbCrLf & vbCrLf _
                                    & ex.Message
            ' The error goes to the desktop log before the dialog, so it is recorded even though
            ' the program ends right after.
            SettingErrorLog(CallerModule, DialogMessage)

            ' After the message the End statement ends the program; the user gets no way to
            ' continue from a failed export.
            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation, DialogTitle)
            End
        End Try

        ' The record count is the number of config lines read, and the setting count the number of
        ' name,value lines written to each CSV.
        DialogMessage = "エクスポート が完了しました。" & vbCrLf & vbCrLf _
                      & "    レコード数     " & Format(ExportRecordCount, "##,##0") & vbCrLf _
                      & "       設定数     " & Format(ExportSettingCount, "##,##0") & vbCrLf & vbCrLf
        ' Edit is enabled here at once, as the timer is still stopped and would not yet notice the
        ' new export file.
        ButtonEdit.Enabled = True

        ' No is the default button; Yes opens the export file at once through ButtonEdit.
        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, DialogTitle)
        If DialogAnswer = vbYes Then
            ButtonEdit.PerformClick()
        End If

        Timer1Sec.Enabled = True                                            '   タイマーを有効にします。
        ButtonReturn.Select()
        Exit Sub

    End Sub
    Private Sub ButtonEdit_Click(sender As Object, e As EventArgs) Handles ButtonEdit.Click      '   ボタン、エディット 選択 イベント
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name         '   (ex) FormMain.ButtonFSW1_Click

        ' Process.Start with a file path opens the export CSV in whichever program is associated
        ' with its extension.
        Process.Start(ExportPathFileName)                                   '   Exportファイルを関連付けられたアプリで開く
        ' The one-second pause blocks the form, giving the opened program time to start before
        ' focus returns here.
        System.Threading.Thread.Sleep(1000) ' 1秒（1000ミリ秒）
        ' Turning the timer off and on restarts its countdown, so the next file check comes a full
        ' interval later.
        Timer1Sec.Enabled = False                                           '   タイマー を 無効
        Timer1Sec.Enabled = True                                            '   タイマー を 有効
        ButtonReturn.Select()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Reads the import CSV line by line, splits each line at its first comma into name and value,
    ''' picks a type from the value text and assigns it to My.Settings. Errors are logged, each
    ''' numeric or text value can be confirmed, and everything is saved to the user config only
    ''' after the last line, followed by the switch to ReStart.
    ''' </summary>
    Private Sub ButtonInport_Click(sender As Object, e As EventArgs) Handles ButtonInport.Click         '   ボタン、インポート 選択 イベント
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name         '   (ex) FormMain.ButtonFSW1_Click
        Dim SettingName As String
        Dim SettingReadData As String = ""
        Dim SettingValueLen As Integer = 0
        Dim SettingValueLenAreCheck As Integer = 0
        Dim SettingValueLetter As String = ""       '   SettingValue[i]
        Dim ChkZerotoNine As Boolean = False
        Dim ChkPeriod As Boolean = False
        Dim SettingType As String
        Dim SettingOutValueInteger As Integer       '   設定値 データの型を変換した場合の値 (Integer)
        Dim SettingOutValueSingle As Single         '   設定値 データの型を変換した場合の値 (Single)
        Dim SettingOutValueByString As String       '   設定値 データの型変換をなしにした場合の値 (String)
        Dim InportCount As Integer = 0
        Dim InportSettingCount As Integer = 0

        Cursor.Current = Cursors.WaitCursor                                 '   カーソルを砂時計にする
        Timer1Sec.Enabled = False                                           '   タイマーを無効
        ' The label shows progress during the import and is hidden again when it finishes.
        LabelInportData.Visible = True
        LabelInportData.Text = "InportData"

        ' The reader is created outside any Try, so a missing or locked import file raises an
        ' exception here instead of reaching the error log.
        Dim DataStreamReader As New StreamReader(InportPathFileName, System.Text.Encoding.GetEncoding("Shift-JIS"))
        ' CheckUserInput starts True, so each numeric or text value is shown for confirmation
        ' until the user answers No.
        Dim CheckUserInput As Boolean = True
        Dim ErrorFlag As Boolean = False

        ButtonInport.BackColor = Color.Pink
        Me.Refresh()

        ' InportCount counts every line, including lines rejected for having no comma.
        Do While DataStreamReader.Peek > -1
            SettingReadData = DataStreamReader.ReadLine()
            InportCount = InportCount + 1

            LabelInportData.Text = "InportCount = " & InportCount.ToString()
            ' A line with no comma is taken whole as the name with an empty value, so after the
            ' error it still goes through the empty-value case below, which tries to set that name
            ' to "".
            If InStr(SettingReadData, ",") = 0 Then                                             '   コンマが含まれているか判定する。
                SettingName = SettingReadData
                SettingOutValueByString = ""
                DialogMessage = "  Record count = " & InportCount.ToString & vbCrLf _
                                & "     Read data = " & "'" & SettingReadData & "'" & vbCrLf _
                                & "   Source line = " & "485" & " , " & FuncCurrentLineNumberGet(498) & vbCrLf & vbCrLf _
                                & "エラーが発生しました。" & vbCrLf & vbCrLf _
                                & "    データに , (カンマ) がありません。 "

                SettingErrorLog(CallerModule, DialogMessage)

                ' Only the first error dialog of the form's life is shown; OK suppresses the later
                ' ones, and Cancel ends the program before anything imported so far is saved.
                If ErrorLogOutFlag = False Then
                    DialogMessage = DialogMessage & vbCrLf & vbCrLf _
                                  & "デスクトップにエラー内容を出力して処理を継続します。"

                    DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, DialogTitle)

                    If DialogAnswer = vbCancel Then
                        End
                    Else
                        ErrorLogOutFlag = True
                    End If
                End If
            Else
                ' Splitting at the first comma: "Width,1,2" gives the name "Width" and the value
                ' "1,2".
                SettingName = (Strings.Left(SettingReadData, InStr(SettingReadData, ",") - 1))          '   コンマで分離 (名前)
                SettingOutValueByString = (Strings.Right(SettingReadData, Len(SettingReadData) - InStr(SettingReadData, ",")))           '   コンマで分離 (値)
                ' Export puts an apostrophe in front of a value that holds a double quote, and it
                ' is taken off again here.
                If Strings.Left(SettingOutValueByString, 1) = "'" And InStr(SettingOutValueByString, """") <> 0 Then
                    ' Mid from position 2 drops only the first character, e.g. 'a"b becomes a"b; a
                    ' leading apostrophe without a double quote in the value is kept.
                    SettingOutValueByString = Mid(SettingOutValueByString, 2)
                End If
            End If
            LabelInportData.Text = "InportData " & InportCount.ToString & " " & "'" & SettingReadData & "'"

            ' UCase makes the Boolean test case-insensitive, so "true", "True" and "TRUE" all set
            ' True; any other non-empty text goes to the type scan.
            Select Case UCase(SettingOutValueByString)
                Case ""                                         '    String の場合,を判定

                    ' An empty value is assigned as an empty String; a setting of another type
                    ' rejects it and the failure is logged.
                    SettingType = "Unspecified"                                             '   String
                    Try                                         '   試してコード
                        My.Settings(SettingName) = ""
                    Catch ex As Exception                       '   試してコードの中でシステムエラーが発生した場合、
                        DialogMessage = "  Record count = " & InportCount.ToString & vbCrLf _
                                        & "     Read data = " & "'" & SettingReadData & "'" & vbCrLf _
                                        & "   Source line = " & "529" & " , " & FuncCurrentLineNumberGet(542) & vbCrLf & vbCrLf _
                                        & "設定名 = " & "'" & SettingName & "'" & vbCrLf _
                                        & "変数型 = " & "'" & SettingType & "'" & vbCrLf _
                                        & "設定値 = " & "'" & SettingOutValueByString & "'" & vbCrLf & vbCrLf _
                                        & "エラーが発生しました。" & vbCrLf & vbCrLf _
                                        & "    設定値が 空文字列 です。" & vbCrLf & vbCrLf _
                                        & ex.Message
                        SettingErrorLog(CallerModule, DialogMessage)

                        If ErrorLogOutFlag = False Then
                            DialogMessage = DialogMessage & vbCrLf & vbCrLf _
                                  & "デスクトップにエラー内容を出力して処理を継続します。"

                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, DialogTitle)

                            If DialogAnswer = vbCancel Then
                                End
                            Else
                                ErrorLogOutFlag = True
                            End If
                        End If
                    End Try

                Case "TRUE"

                    SettingType = "Boolean"                                             '   Boolean
                    Try                                         '   試してコード
                        ' The Boolean is assigned as is; a setting of another type rejects it and
                        ' the attempt is logged, not retried as text.
                        My.Settings(SettingName) = True
                    Catch ex As Exception                       '   試してコードの中でシステムエラーが発生した場合、
                        DialogMessage = "  Record count = " & InportCount.ToString & vbCrLf _
                                        & "     Read data = " & "'" & SettingReadData & "'" & vbCrLf _
                                        & "   Source line = " & "568" & " , " & FuncCurrentLineNumberGet(581) & vbCrLf & vbCrLf _
                                        & "設定名 = " & "'" & SettingName & "'" & vbCrLf _
                                        & "変数型 = " & "'" & SettingType & "'" & vbCrLf _
                                        & "設定値 = " & "'" & SettingOutValueByString & "'" & vbCrLf & vbCrLf _
                                        & "エラーが発生しました。" & vbCrLf & vbCrLf _
                                        & "    設定値を True に変更するのに失敗しました。" & vbCrLf & vbCrLf _
                                        & ex.Message
                        SettingErrorLog(CallerModule, DialogMessage)

                        If ErrorLogOutFlag = False Then
                            DialogMessage = DialogMessage & vbCrLf & vbCrLf _
                                  & "デスクトップにエラー内容を出力して処理を継続します。"

                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, DialogTitle)
                            If DialogAnswer = vbCancel Then
                                End
                            Else
                                ErrorLogOutFlag = True
                            End If
                        End If
                    End Try
                Case "FALSE"
                    SettingType = "Boolean"                                             '   Boolean
                    Try                                         '   試してコード
                        My.Settings(SettingName) = False
                    Catch ex As Exception                       '   試してコードの中でシステムエラーが発生した場合、
                        DialogMessage = "  Record count = " & InportCount.ToString & vbCrLf _
                                        & "     Read data = " & "'" & SettingReadData & "'" & vbCrLf _
                                        & "   Source line = " & "609" & " , " & FuncCurrentLineNumberGet(622) & vbCrLf & vbCrLf _
                                        & "設定名 = " & "'" & SettingName & "'" & vbCrLf _
                                        & "変数型 = " & "'" & SettingType & "'" & vbCrLf _
                                        & "設定値 = " & "'" & SettingOutValueByString & "'" & vbCrLf & vbCrLf _
                                        & "エラーが発生しました。" & vbCrLf & vbCrLf _
                                        & "    設定値を False に変更するのに失敗しました。" & vbCrLf & vbCrLf _
                                        & ex.Message
                        SettingErrorLog(CallerModule, DialogMessage)

                        If ErrorLogOutFlag = False Then
                            DialogMessage = DialogMessage & vbCrLf & vbCrLf _
                                  & "デスクトップにエラー内容を出力して処理を継続します。"

                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, DialogTitle)
                            If DialogAnswer = vbCancel Then
                                End
                            Else
                                ErrorLogOutFlag = True
                            End If
                        End If
                    End Try
                ' Values that are neither empty nor a Boolean word reach only this branch, which
                ' is the only one that shows the per-line confirmation.
                Case Else                                           '   数値の場合の処理
                    SettingValueLenAreCheck = 0
                    ChkZerotoNine = False
                    ChkPeriod = False
                    SettingValueLen = Len(SettingOutValueByString)
                    ' The scan starts at character 1; Case "" above guarantees the value has at
                    ' least one character here.
                    SettingValueLenAreCheck = 1

                    ' The scan stops at the first character that is not a sign, digit or period;
                    ' flags set before that stay set, so "12abc" is marked as having digits.
                    Do
                        SettingValueLetter = Mid(SettingOutValueByString, SettingValueLenAreCheck, 1)
                        Select Case SettingValueLetter
                            Case "+"
                            Case "-"
                            ' The string range "0" To "9" matches single characters from 0 to 9,
                            ' which are the only one-character strings Mid returns in that range.
                            Case "0" To "9"
                                ChkZerotoNine = True
                            Case "."
                                ChkPeriod = True
                            ' Any other character ends the scan early; with no digit seen so far,
                            ' the value is then handled as a String.
                            Case Else
                                Exit Do
                        End Select
                        SettingValueLenAreCheck = SettingValueLenAreCheck + 1
                    Loop Until SettingValueLen = SettingValueLenAreCheck - 1

                    ' Examples: "300" gives Integer, "1.5" and "1.2.3" give Single, "-" and "abc"
                    ' give String, and "12abc" gives Integer, whose parse then fails and falls
                    ' back to converting the text.
                    If ChkZerotoNine = True And ChkPeriod = True Then
                        SettingType = "Single"
                    ElseIf ChkZerotoNine = True Then
                        SettingType = "Integer"
                    Else
                        SettingType = "String"
                    End If

                    Select Case SettingType
                        Case "String"
                            Try                                         '   試してコード
                                ' Text values are assigned unchanged; a failure here usually means
                                ' no setting has that name, as the logged message says.
                                My.Settings(SettingName) = SettingOutValueByString
                            Catch ex As Exception                       '   試してコードの中でシステムエラーが発生した場合、
                                DialogMessage = "  Record count = " & InportCount.ToString & vbCrLf _
                                        & "     Read data = " & "'" & SettingReadData & "'" & vbCrLf _
                                        & "   Source line = " & "681" & " , " & FuncCurrentLineNumberGet(694) & vbCrLf & vbCrLf _
                                        & "設定名 = " & "'" & SettingName & "'" & vbCrLf _
                                        & "変数型 = " & "'" & SettingType & "'" & vbCrLf _
                                        & "設定値 = " & "'" & SettingOutValueByString & "'" & vbCrLf & vbCrLf _
                                        & "エラーが発生しました。" & vbCrLf & vbCrLf _
                                        & "    設定名 " & SettingName & " が未定義です。" & vbCrLf & vbCrLf _
                                        & ex.Message

                                SettingErrorLog(CallerModule, DialogMessage)

                                If ErrorLogOutFlag = False Then
                                    DialogMessage = DialogMessage & vbCrLf & vbCrLf _
                                      & "デスクトップにエラー内容を出力して処理を継続します。"

                                    DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, DialogTitle)
                                    If DialogAnswer = vbCancel Then
                                        End
                                    Else
                                        ErrorLogOutFlag = True
                                    End If
                                End If
                            End Try
                        Case "Integer"                                             '   Integer
                            ErrorFlag = False
                            Try                                         '   試してコード
                                ' Integer.Parse accepts a leading sign, so "-5" gives -5, while
                                ' "+-5" reaches this point through the scan and fails over to the
                                ' fallback below.
                                SettingOutValueInteger = Integer.Parse(SettingOutValueByString)
                                My.Settings(SettingName) = SettingOutValueInteger
                            Catch ex As Exception                       '   試してコードの中でシステムエラーが発生した場合、
                                ErrorFlag = True
                            End Try
                            ' This path is taken when the text does not parse as an Integer, or
                            ' when the setting will not take an Integer. In both cases the raw
                            ' text is retried, converted to the setting's own type (a String, a
                            ' Long or a Double), and the error is logged only if that also fails.
                            ' For example, the line "A,1,2" arrives here with the value "1,2",
                            ' which Integer.Parse rejects.
                            If ErrorFlag = True Then
                                Try                                         '   試してコード
                                    ' The fallback converts the raw text to the runtime type of
                                    ' the setting's current value; a setting whose current value
                                    ' is Nothing throws on GetType, and that is logged.
                                    My.Settings(SettingName) = Convert.ChangeType(SettingOutValueByString, My.Settings(SettingName).GetType())
                                Catch ex As Exception                       '   試してコードの中でシステムエラーが発生した場合、
                                    DialogMessage = "  Record count = " & InportCount.ToString & vbCrLf _
                                        & "     Read data = " & "'" & SettingReadData & "'" & vbCrLf _
                                        & "   Source line = " & "735" & " , " & FuncCurrentLineNumberGet(748) & vbCrLf & vbCrLf _
                                        & "設定名 = " & "'" & SettingName & "'" & vbCrLf _
                                        & "変数型 = " & "'" & SettingType & "'" & vbCrLf _
                                        & "設定値 = " & "'" & SettingOutValueInteger.ToString & "' , " & "'" & SettingOutValueByString & "'" & vbCrLf & vbCrLf _
                                        & "Integer としての設定に失敗しました。" & vbCrLf & vbCrLf _
                                        & "String  としての設定も失敗しました。" & vbCrLf & vbCrLf _
                                        & ex.Message

                                    SettingErrorLog(CallerModule, DialogMessage)
                                    If ErrorLogOutFlag = False Then
                                        DialogMessage = DialogMessage & vbCrLf & vbCrLf _
                                            & "デスクトップにエラー内容を出力して処理を継続します。"

                                        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, DialogTitle)
                                        If DialogAnswer = vbCancel Then
                                            End
                                        Else
                                            ErrorLogOutFlag = True
                                        End If
                                    End If
                                End Try
                            End If
                        Case "Single"
                            ErrorFlag = False
                            Try
                                ' Single.Parse uses the current culture, so the decimal separator
                                ' that parses is the culture's; "1.5" gives 1.5 where the period
                                ' is the separator.
                                SettingOutValueSingle = Single.Parse(SettingOutValueByString)
                                My.Settings(SettingName) = SettingOutValueSingle
                            Catch ex As Exception
                                ErrorFlag = True
                            End Try
                            If ErrorFlag = True Then
                                Try                                         '   試してコード
                                    ' As in the Integer case, a setting that is not a Single, such
                                    ' as a Double, rejects the Single, and the text is converted
                                    ' to the setting's own type.
                                    My.Settings(SettingName) = Convert.ChangeType(SettingOutValueByString, My.Settings(SettingName).GetType())
                                Catch ex As Exception                       '   試してコードの中でシステムエラーが発生した場合、
                                    DialogMessage = "  Record count = " & InportCount.ToString & vbCrLf _
                                        & "     Read data = " & "'" & SettingReadData & "'" & vbCrLf _
                                        & "   Source line = " & "787" & " , " & FuncCurrentLineNumberGet(800) & vbCrLf & vbCrLf _
                                        & "設定名 = " & "'" & SettingName & "'" & vbCrLf _
                                        & "変数型 = " & "'" & SettingType & "'" & vbCrLf _
                                        & "設定値 = " & "'" & SettingOutValueSingle.ToString & "' , " & "'" & SettingOutValueByString & "'" & vbCrLf & vbCrLf _
                                        & "Single としての設定に失敗しました。" & vbCrLf & vbCrLf _
                                        & "String  としての設定も失敗しました。" & vbCrLf & vbCrLf _
                                        & ex.Message

                                    SettingErrorLog(CallerModule, DialogMessage)
                                    If ErrorLogOutFlag = False Then
                                        DialogMessage = DialogMessage & vbCrLf & vbCrLf _
                                            & "デスクトップにエラー内容を出力して処理を継続します。"

                                        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, DialogTitle)
                                        If DialogAnswer = vbCancel Then
                                            End
                                        Else
                                            ErrorLogOutFlag = True
                                        End If
                                    End If
                                End Try
                            End If
                        Case Else
                            Try                                         '   試してコード
                                My.Settings(SettingName) = SettingOutValueByString
                            Catch ex As Exception                       '   試してコードの中でシステムエラーが発生した場合、
                                DialogMessage = "  Record count = " & InportCount.ToString & vbCrLf _
                                        & "     Read data = " & "'" & SettingReadData & "'" & vbCrLf _
                                        & "   Source line = " & "826" & " , " & FuncCurrentLineNumberGet(839) & vbCrLf & vbCrLf _
                                        & "設定名 = " & "'" & SettingName & "'" & vbCrLf _
                                        & "変数型 = " & "'" & SettingType & "'" & vbCrLf _
                                        & "設定値 = " & "'" & SettingOutValueByString & "'" & vbCrLf & vbCrLf _
                                        & "エラーが発生しました。" & vbCrLf & vbCrLf _
                                        & "    原因は不明です。" & vbCrLf & vbCrLf _
                                        & ex.Message

                                SettingErrorLog(CallerModule, DialogMessage)

                                If ErrorLogOutFlag = False Then
                                    DialogMessage = DialogMessage & vbCrLf & vbCrLf _
                                    & "デスクトップにエラー内容を出力して処理を継続します。"

                                    DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, DialogTitle)
                                    If DialogAnswer = vbCancel Then
                                        End
                                    Else
                                        ErrorLogOutFlag = True
                                    End If
                                End If
                            End Try
                    End Select

                    ' The confirmation shows the value now stored in the setting; the Try makes a
                    ' failure to read it back, such as for a name that was never set, a logged
                    ' warning instead of a stop.
                    If CheckUserInput = True Then

                        Try
                            DialogMessage = (InportCount.ToString & " " & "'" & SettingReadData & "'" & vbCrLf & vbCrLf _
                                            & "設定名  " & SettingName & vbCrLf _
                                            & "変数型  " & SettingType & vbCrLf _
                                            & "設定値  " & My.Settings(SettingName) & vbCrLf _
                                            & vbCrLf _
                                            & "はい            見ながら続ける" & vbCrLf _
                                            & "いいえ         見ないで続ける" & vbCrLf _
                                            & "キャンセル    終了")
                            ' Yes keeps showing each value, No stops the confirmations for the
                            ' rest of this import, and Cancel ends the program before the final
                            ' Save.
                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, DialogTitle)
                        Catch ex As Exception                                           '   試してコードの中でシステムエラーが発生した場合、
                            DialogMessage = "  Record count = " & InportCount.ToString & vbCrLf _
                                        & "     Read data = " & "'" & SettingReadData & "'" & vbCrLf _
                                        & "   Source line = " & "879" & " ," & FuncCurrentLineNumberGet(891) & vbCrLf & vbCrLf _
                                        & "設定名 = " & "'" & SettingName & "'" & vbCrLf _
                                        & "変数型 = " & "'" & SettingType & "'" & vbCrLf _
                                        & "設定値 = " & "'" & SettingOutValueByString & "'" & vbCrLf & vbCrLf _
                                        & "エラーが発生しました。" & vbCrLf & vbCrLf _
                                        & "    原因は不明です。" & vbCrLf & vbCrLf _
                                        & "        無視して処理を継続します。" & vbCrLf & vbCrLf _
                                        & ex.Message

                            ' Unlike the other errors, this one is always shown in a dialog, even
                            ' after ErrorLogOutFlag was set.
                            SettingErrorLog(CallerModule, DialogMessage)

                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, DialogTitle)
                            If DialogAnswer = vbCancel Then
                                End
                            End If
                        End Try
                    End If

                    ' DialogAnswer is shared with the error dialogs, so the OK of an error dialog
                    ' can also reach this Select; it matches none of the cases and changes
                    ' nothing.
                    Select Case DialogAnswer
                        Case vbCancel
                            End

                        Case vbNo
                            ' Only the confirmations stop; the values are still assigned and
                            ' logged as before.
                            CheckUserInput = False                                  '   画面設定による区分の処理を省略する。

                        Case vbYes
                            ' 何もしない

                    End Select
            End Select

            ' Every line is counted, whether or not its assignment worked, so the final count
            ' equals the number of lines read.
            InportSettingCount = InportSettingCount + 1
            ' The Import button blinks as progress: pink at 100, 300, 500 lines and so on, back to
            ' the normal colour at 200, 400 and so on; the 200 test comes first because every
            ' multiple of 200 is also a multiple of 100.
            If InportSettingCount Mod 200 = 0 Then
                ButtonInport.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Me.Refresh()
            ElseIf InportSettingCount Mod 100 = 0 Then
                ButtonInport.BackColor = Color.Pink
                Me.Refresh()
            End If

        Loop

        ' SettingErrorFlag stays True for the form's life once any error is logged, and the footer
        ' is appended to the same desktop log file.
        If SettingErrorFlag = True Then
            SettingErrorLog(CallerModule, "****** End Of ErrorLogt ********************************")

        End If

        LabelInportData.Visible = False
        ButtonInport.BackColor = Color.HotPink
        Me.Refresh()
        ' The only save of imported values; ending the program through Cancel before this point
        ' leaves the user config as it was.
        My.Settings.Save()             '   ユーザーの設定ファイルを書き込む
        DataStreamReader.Close()

        ' Refreshing the grid shows the imported values, which were written to the bound settings
        ' object behind its back.
        PropertyGrid.Refresh()                                          '   説明行など反映

        DialogMessage = "インポート が完了しました。" & vbCrLf & vbCrLf _
                        & "    設定項目数  " & Format(InportSettingCount, "##,##0")
        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Information, DialogTitle)
        ButtonInport.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        ButtonReturn.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        ' The text "ReStart" makes the End button restart the application so the imported values
        ' are loaded fresh. ButtonReStart_Click compares against this exact string.
        ButtonReStart.Text = "ReStart"
        ' Yellow marks ReStart as the next step; ButtonReStart_Click then restarts instead of
        ' ending.
        ButtonReStart.BackColor = Color.Yellow
        Me.Refresh()
        Cursor.Current = Cursors.Default                               '   カーソルを標準にする
        ' The timer is restarted last, so button states follow the files on disk again only after
        ' the import has finished.
        Timer1Sec.Enabled = True                                                '   タイマーを有効
        ButtonReStart.Select()

    End Sub
    ''' <summary>
    ''' Each tick enables Export, Edit and Import only while the config, export and import files
    ''' exist, e.g. deleting the import CSV disables Import at the next tick.
    ''' </summary>
    Private Sub Timer1Sec_Tick(sender As Object, e As EventArgs) Handles Timer1Sec.Tick
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ButtonExport.Enabled = File.Exists(SettingPathFileName)
        ButtonEdit.Enabled = File.Exists(ExportPathFileName)
        ButtonInport.Enabled = File.Exists(InportPathFileName)
    End Sub
    Private Sub ButtonConfigFilePath_Click(sender As Object, e As EventArgs) Handles ButtonUserConfigFilePath.Click      '   UserConfigFilePathのエイリアス解決してディレクトリーを開く
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Only the result of FuncFolderResolution for the user config path is shown, in a message
        ' box; nothing is opened.
        MsgBox(FuncFolderResolution(CallerModule, UserConfigFilePath, "", 3, 2), MsgBoxStyle.OkOnly, "  User.Config.FilePath")
        ButtonReturn.Select()
    End Sub
    Private Sub ButtonFolder_Click(sender As Object, e As EventArgs) Handles ButtonFolder.Click      '   FolderのUserConfigFilePathのみを選択状態で開く
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Explorer's /select switch opens the folder holding the user config with that file
        ' selected.
        Process.Start("EXPLORER.EXE", "/select," & UserConfigFilePath)
        ButtonReturn.Select()
    End Sub
    ''' <summary>
    ''' Shows the user config file as it is on disk; changes not yet saved do not appear.
    ''' </summary>
    Private Sub ButtonViewer_Click(sender As Object, e As EventArgs) Handles ButtonViewer.Click      '   UserConfigFilePathをビューワーで開く
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Notepad receives the path as its command-line argument and opens that file.
        Process.Start("NotePad.EXE", UserConfigFilePath)
        ButtonReturn.Select()
    End Sub
    ''' <summary>
    ''' Appends one framed entry per call to a single Shift_JIS text file on the desktop; the first
    ''' call of a form instance fixes the file name and writes the form caption as a title.
    ''' </summary>
    Private Sub SettingErrorLog(ByVal CallModule As String, ByVal ErrorMessage As String)             '   エラーログ 出力
        Dim CallerModule As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Setting the flag here lets Import append an end marker only when at least one error was
        ' logged.
        SettingErrorFlag = True
        ErrorLogCount = ErrorLogCount + 1

        If ErrorLogFileName = "" Then
            ' The name is built once, from ProgramTitle, the date, FuncDayOfWeek and the time in
            ' HH_mm_ss, so entries written later keep going to the file named at the first error.
            ErrorLogFileName = ProgramTitle & " " & Format(Now(), "yyyy_MM_dd") & "  " & FuncDayOfWeek(CallerModule, Now()) & "  " & DateTime.Now.ToString("HH_mm_ss") & " SettingErrorLog" & ".txt"
        End If

        ' True opens the file for appending, so each call adds to the entries before it instead of
        ' replacing them.
        Dim ErrorLogData As New StreamWriter(ErrorLogPathName & "\" & ErrorLogFileName, True, System.Text.Encoding.GetEncoding("Shift_JIS"))

        ' Only the first entry writes the title; Text is the form caption, which Load prefixed
        ' with DialogTitle.
        If ErrorLogCount = 1 Then
            ErrorLogData.Write(Text & vbCrLf)       '   タイトル
            ErrorLogData.Write(vbCrLf)       '   空行
        End If
        ' Each entry gets its own date and a time with milliseconds, then a rule line, the running
        ' count, the message and a closing rule.
        ErrorLogData.Write(Format(Now(), "yyyy/MM/dd") & "  " & Format(Now(), "HH:mm:ss.fff") & vbCrLf)     '   日付 時間
        ErrorLogData.Write(Format("----------------------------------------------------------------" & vbCrLf))    '   ヘッダー
        ErrorLogData.Write(Format("    ErrorCount = " & ErrorLogCount.ToString & vbCrLf))
        ErrorLogData.Write(ErrorMessage & vbCrLf)   '   非特有な文字
        ErrorLogData.Write(Format("----------------------------------------------------------------" & vbCrLf))    '   枠
        ErrorLogData.Write(vbCrLf)       '   空行

        ' Closing after each entry puts it on disk at once, so it is kept even when an End
        ' statement stops the program right after the call.
        ErrorLogData.Close()

    End Sub

End Class
