Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.Timer1Sec = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBoxSizeChangeRightTurquoise = New System.Windows.Forms.PictureBox()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label100L = New System.Windows.Forms.Label()
        Me.Label90L = New System.Windows.Forms.Label()
        Me.Label40L = New System.Windows.Forms.Label()
        Me.Label50L = New System.Windows.Forms.Label()
        Me.Label60L = New System.Windows.Forms.Label()
        Me.Label70L = New System.Windows.Forms.Label()
        Me.Label80L = New System.Windows.Forms.Label()
        Me.LabelDataCount = New System.Windows.Forms.Label()
        Me.LabelLastTemp = New System.Windows.Forms.Label()
        Me.TextBoxDataCount = New System.Windows.Forms.TextBox()
        Me.TextBoxLastTemp = New System.Windows.Forms.TextBox()
        Me.LabelUnit = New System.Windows.Forms.Label()
        Me.LabelUpdateInterval = New System.Windows.Forms.Label()
        Me.Label80R = New System.Windows.Forms.Label()
        Me.Label70R = New System.Windows.Forms.Label()
        Me.Label60R = New System.Windows.Forms.Label()
        Me.Label50R = New System.Windows.Forms.Label()
        Me.Label40R = New System.Windows.Forms.Label()
        Me.Label90R = New System.Windows.Forms.Label()
        Me.Label100R = New System.Windows.Forms.Label()
        Me.CheckBoxFormTopMost = New System.Windows.Forms.CheckBox()
        Me.LabelTime0 = New System.Windows.Forms.Label()
        Me.LabelTime1 = New System.Windows.Forms.Label()
        Me.LabelTime2 = New System.Windows.Forms.Label()
        Me.LabelTime3 = New System.Windows.Forms.Label()
        Me.LabelTime4 = New System.Windows.Forms.Label()
        Me.LabelTime5 = New System.Windows.Forms.Label()
        Me.LabelTime6 = New System.Windows.Forms.Label()
        Me.LabelTime7 = New System.Windows.Forms.Label()
        Me.LabelTime8 = New System.Windows.Forms.Label()
        Me.LabelTime9 = New System.Windows.Forms.Label()
        Me.LabelTime10 = New System.Windows.Forms.Label()
        Me.ButtonSetting = New System.Windows.Forms.Button()
        Me.PictureBoxCamera = New System.Windows.Forms.PictureBox()
        Me.PictureBoxShadow = New System.Windows.Forms.PictureBox()
        Me.LabelCaptureMark = New System.Windows.Forms.Label()
        Me.LabelHighTemp = New System.Windows.Forms.Label()
        Me.LabelHighTemperature = New System.Windows.Forms.Label()
        Me.GroupBoxDrawingDuration = New System.Windows.Forms.GroupBox()
        Me.CheckBoxAutoSave = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOverOnly = New System.Windows.Forms.CheckBox()
        Me.RadioButtonDrawing10m = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDrawing100s = New System.Windows.Forms.RadioButton()
        Me.CheckBoxShadowRemove = New System.Windows.Forms.CheckBox()
        Me.CheckBoxFormAutoHide = New System.Windows.Forms.CheckBox()
        Me.GroupBoxWarningTemp = New System.Windows.Forms.GroupBox()
        Me.RadioButtonTemp80 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTemp85 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTemp90 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTemp95 = New System.Windows.Forms.RadioButton()
        Me.LabelDrawing100sReadyFlag = New System.Windows.Forms.Label()
        Me.LabelDrawing10mFlag = New System.Windows.Forms.Label()
        Me.LabelCenterMark = New System.Windows.Forms.Label()
        Me.LabelLabelCaptureMark_Left = New System.Windows.Forms.Label()
        Me.GroupBoxPopupSound = New System.Windows.Forms.GroupBox()
        Me.RadioButtonPopupSignal2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPopupSignal1 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPopupBeep = New System.Windows.Forms.RadioButton()
        Me.LabelWarningTemp = New System.Windows.Forms.Label()
        Me.LabelWarningTempMax = New System.Windows.Forms.Label()
        Me.LabelWarningCount = New System.Windows.Forms.Label()
        Me.LabelDrawing100sFlag = New System.Windows.Forms.Label()
        Me.ButtonTemp80 = New System.Windows.Forms.Button()
        Me.ButtonTemp85 = New System.Windows.Forms.Button()
        Me.ButtonTemp90 = New System.Windows.Forms.Button()
        Me.ButtonTemp95 = New System.Windows.Forms.Button()
        Me.LabelDebugParameterFlag = New System.Windows.Forms.Label()
        Me.LabelDebugIntervalFlag = New System.Windows.Forms.Label()
        Me.ButtonDebugCheckMark = New System.Windows.Forms.Button()
        Me.LabelGrapheTempMax = New System.Windows.Forms.Label()
        Me.CheckBoxPopupSoundOff = New System.Windows.Forms.CheckBox()
        Me.LabelSignal1 = New System.Windows.Forms.Label()
        Me.LabelOFF = New System.Windows.Forms.Label()
        Me.LabelSignal2 = New System.Windows.Forms.Label()
        Me.LabelSignal1Hz = New System.Windows.Forms.Label()
        Me.LabelOffHz = New System.Windows.Forms.Label()
        Me.LabelSignal2Hz = New System.Windows.Forms.Label()
        Me.LabelSignal1Time = New System.Windows.Forms.Label()
        Me.LabelSignal2Time = New System.Windows.Forms.Label()
        Me.LabelOffTime = New System.Windows.Forms.Label()
        Me.LabelBeepEq = New System.Windows.Forms.Label()
        Me.LabelBeepFlag = New System.Windows.Forms.Label()
        Me.LabelProgramVersion = New System.Windows.Forms.Label()
        Me.TimerSetting = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonTemp50 = New System.Windows.Forms.Button()
        Me.LabelDebugTempFileName = New System.Windows.Forms.Label()
        Me.LabelDebugTempCount = New System.Windows.Forms.Label()
        Me.ButtonDebugStart = New System.Windows.Forms.Button()
        Me.LabelImageSaveCount = New System.Windows.Forms.Label()
        Me.TextBoxUodateInterval = New System.Windows.Forms.TextBox()
        Me.LabelUpdateIntervalUnit = New System.Windows.Forms.Label()
        Me.LabelInitialOneSecond = New System.Windows.Forms.Label()
        Me.LabelIntervalCount = New System.Windows.Forms.Label()
        Me.LabelDrawing10mReadyFlag = New System.Windows.Forms.Label()
        Me.LabelImageSaveFlag = New System.Windows.Forms.Label()
        Me.LabelTempOverFlag = New System.Windows.Forms.Label()
        Me.LabelImageSaveSleepOther = New System.Windows.Forms.Label()
        Me.LabelImageSaveSleepFirst = New System.Windows.Forms.Label()
        Me.LabelTempIconPathName = New System.Windows.Forms.Label()
        Me.LabelMeWindowState = New System.Windows.Forms.Label()
        Me.LabelDebugTempPathName = New System.Windows.Forms.Label()
        Me.Label100S = New System.Windows.Forms.Label()
        Me.LabelOver = New System.Windows.Forms.Label()
        Me.LabelSave = New System.Windows.Forms.Label()
        Me.Label10M = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.LabelSig1 = New System.Windows.Forms.Label()
        Me.LabelSig2 = New System.Windows.Forms.Label()
        Me.LabelBeep = New System.Windows.Forms.Label()
        Me.LabelHide = New System.Windows.Forms.Label()
        Me.LabelSound = New System.Windows.Forms.Label()
        Me.LabelTop = New System.Windows.Forms.Label()
        Me.ButtonTemp100 = New System.Windows.Forms.Button()
        Me.ButtonTemp70 = New System.Windows.Forms.Button()
        Me.ButtonTemp60 = New System.Windows.Forms.Button()
        Me.ButtonTemp40 = New System.Windows.Forms.Button()
        Me.PictureBoxMarker = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBoxSizeChangeRightTurquoise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxCamera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxDrawingDuration.SuspendLayout()
        Me.GroupBoxWarningTemp.SuspendLayout()
        Me.GroupBoxPopupSound.SuspendLayout()
        CType(Me.PictureBoxMarker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(1123, 183)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(56, 30)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'Timer1Sec
        '
        Me.Timer1Sec.Interval = 1000
        '
        'PictureBoxSizeChangeRightTurquoise
        '
        Me.PictureBoxSizeChangeRightTurquoise.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxSizeChangeRightTurquoise.Image = CType(resources.GetObject("PictureBoxSizeChangeRightTurquoise.Image"), System.Drawing.Image)
        Me.PictureBoxSizeChangeRightTurquoise.Location = New System.Drawing.Point(1413, 206)
        Me.PictureBoxSizeChangeRightTurquoise.Name = "PictureBoxSizeChangeRightTurquoise"
        Me.PictureBoxSizeChangeRightTurquoise.Size = New System.Drawing.Size(12, 12)
        Me.PictureBoxSizeChangeRightTurquoise.TabIndex = 28
        Me.PictureBoxSizeChangeRightTurquoise.TabStop = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(28, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1010, 195)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label100L
        '
        Me.Label100L.AutoSize = True
        Me.Label100L.Location = New System.Drawing.Point(5, 10)
        Me.Label100L.Name = "Label100L"
        Me.Label100L.Size = New System.Drawing.Size(23, 12)
        Me.Label100L.TabIndex = 29
        Me.Label100L.Text = "100"
        '
        'Label90L
        '
        Me.Label90L.AutoSize = True
        Me.Label90L.Location = New System.Drawing.Point(5, 40)
        Me.Label90L.Name = "Label90L"
        Me.Label90L.Size = New System.Drawing.Size(21, 12)
        Me.Label90L.TabIndex = 30
        Me.Label90L.Text = " 90"
        '
        'Label40L
        '
        Me.Label40L.AutoSize = True
        Me.Label40L.Location = New System.Drawing.Point(5, 190)
        Me.Label40L.Name = "Label40L"
        Me.Label40L.Size = New System.Drawing.Size(21, 12)
        Me.Label40L.TabIndex = 32
        Me.Label40L.Text = " 40"
        '
        'Label50L
        '
        Me.Label50L.AutoSize = True
        Me.Label50L.Location = New System.Drawing.Point(5, 160)
        Me.Label50L.Name = "Label50L"
        Me.Label50L.Size = New System.Drawing.Size(21, 12)
        Me.Label50L.TabIndex = 33
        Me.Label50L.Text = " 50"
        '
        'Label60L
        '
        Me.Label60L.AutoSize = True
        Me.Label60L.Location = New System.Drawing.Point(5, 130)
        Me.Label60L.Name = "Label60L"
        Me.Label60L.Size = New System.Drawing.Size(21, 12)
        Me.Label60L.TabIndex = 34
        Me.Label60L.Text = " 60"
        '
        'Label70L
        '
        Me.Label70L.AutoSize = True
        Me.Label70L.Location = New System.Drawing.Point(5, 100)
        Me.Label70L.Name = "Label70L"
        Me.Label70L.Size = New System.Drawing.Size(21, 12)
        Me.Label70L.TabIndex = 35
        Me.Label70L.Text = " 70"
        '
        'Label80L
        '
        Me.Label80L.AutoSize = True
        Me.Label80L.Location = New System.Drawing.Point(5, 70)
        Me.Label80L.Name = "Label80L"
        Me.Label80L.Size = New System.Drawing.Size(21, 12)
        Me.Label80L.TabIndex = 36
        Me.Label80L.Text = " 80"
        '
        'LabelDataCount
        '
        Me.LabelDataCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelDataCount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDataCount.Location = New System.Drawing.Point(1086, 5)
        Me.LabelDataCount.Name = "LabelDataCount"
        Me.LabelDataCount.Size = New System.Drawing.Size(36, 26)
        Me.LabelDataCount.TabIndex = 37
        Me.LabelDataCount.Text = "Data count"
        Me.LabelDataCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLastTemp
        '
        Me.LabelLastTemp.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelLastTemp.Location = New System.Drawing.Point(1080, 35)
        Me.LabelLastTemp.Name = "LabelLastTemp"
        Me.LabelLastTemp.Size = New System.Drawing.Size(42, 26)
        Me.LabelLastTemp.TabIndex = 38
        Me.LabelLastTemp.Text = "Latest temp."
        Me.LabelLastTemp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxDataCount
        '
        Me.TextBoxDataCount.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxDataCount.Location = New System.Drawing.Point(1123, 7)
        Me.TextBoxDataCount.Name = "TextBoxDataCount"
        Me.TextBoxDataCount.ReadOnly = True
        Me.TextBoxDataCount.Size = New System.Drawing.Size(46, 19)
        Me.TextBoxDataCount.TabIndex = 39
        Me.TextBoxDataCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxLastTemp
        '
        Me.TextBoxLastTemp.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxLastTemp.Location = New System.Drawing.Point(1123, 37)
        Me.TextBoxLastTemp.Name = "TextBoxLastTemp"
        Me.TextBoxLastTemp.ReadOnly = True
        Me.TextBoxLastTemp.Size = New System.Drawing.Size(30, 19)
        Me.TextBoxLastTemp.TabIndex = 40
        Me.TextBoxLastTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelUnit
        '
        Me.LabelUnit.AutoSize = True
        Me.LabelUnit.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelUnit.Location = New System.Drawing.Point(1155, 42)
        Me.LabelUnit.Name = "LabelUnit"
        Me.LabelUnit.Size = New System.Drawing.Size(17, 12)
        Me.LabelUnit.TabIndex = 41
        Me.LabelUnit.Text = "ﾟC"
        '
        'LabelUpdateInterval
        '
        Me.LabelUpdateInterval.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelUpdateInterval.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelUpdateInterval.Location = New System.Drawing.Point(1069, 65)
        Me.LabelUpdateInterval.Name = "LabelUpdateInterval"
        Me.LabelUpdateInterval.Size = New System.Drawing.Size(53, 26)
        Me.LabelUpdateInterval.TabIndex = 42
        Me.LabelUpdateInterval.Text = "Update interval"
        Me.LabelUpdateInterval.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80R
        '
        Me.Label80R.AutoSize = True
        Me.Label80R.Location = New System.Drawing.Point(1036, 70)
        Me.Label80R.Name = "Label80R"
        Me.Label80R.Size = New System.Drawing.Size(21, 12)
        Me.Label80R.TabIndex = 51
        Me.Label80R.Text = " 80"
        '
        'Label70R
        '
        Me.Label70R.AutoSize = True
        Me.Label70R.Location = New System.Drawing.Point(1036, 100)
        Me.Label70R.Name = "Label70R"
        Me.Label70R.Size = New System.Drawing.Size(21, 12)
        Me.Label70R.TabIndex = 50
        Me.Label70R.Text = " 70"
        '
        'Label60R
        '
        Me.Label60R.AutoSize = True
        Me.Label60R.Location = New System.Drawing.Point(1036, 130)
        Me.Label60R.Name = "Label60R"
        Me.Label60R.Size = New System.Drawing.Size(21, 12)
        Me.Label60R.TabIndex = 49
        Me.Label60R.Text = " 60"
        '
        'Label50R
        '
        Me.Label50R.AutoSize = True
        Me.Label50R.Location = New System.Drawing.Point(1036, 160)
        Me.Label50R.Name = "Label50R"
        Me.Label50R.Size = New System.Drawing.Size(21, 12)
        Me.Label50R.TabIndex = 48
        Me.Label50R.Text = " 50"
        '
        'Label40R
        '
        Me.Label40R.AutoSize = True
        Me.Label40R.Location = New System.Drawing.Point(1036, 190)
        Me.Label40R.Name = "Label40R"
        Me.Label40R.Size = New System.Drawing.Size(21, 12)
        Me.Label40R.TabIndex = 47
        Me.Label40R.Text = " 40"
        '
        'Label90R
        '
        Me.Label90R.AutoSize = True
        Me.Label90R.Location = New System.Drawing.Point(1036, 40)
        Me.Label90R.Name = "Label90R"
        Me.Label90R.Size = New System.Drawing.Size(21, 12)
        Me.Label90R.TabIndex = 46
        Me.Label90R.Text = " 90"
        '
        'Label100R
        '
        Me.Label100R.AutoSize = True
        Me.Label100R.Location = New System.Drawing.Point(1036, 10)
        Me.Label100R.Name = "Label100R"
        Me.Label100R.Size = New System.Drawing.Size(23, 12)
        Me.Label100R.TabIndex = 45
        Me.Label100R.Text = "100"
        '
        'CheckBoxFormTopMost
        '
        Me.CheckBoxFormTopMost.AutoSize = True
        Me.CheckBoxFormTopMost.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxFormTopMost.Location = New System.Drawing.Point(1210, 130)
        Me.CheckBoxFormTopMost.Name = "CheckBoxFormTopMost"
        Me.CheckBoxFormTopMost.Size = New System.Drawing.Size(102, 16)
        Me.CheckBoxFormTopMost.TabIndex = 52
        Me.CheckBoxFormTopMost.Text = "Form TOP most"
        Me.CheckBoxFormTopMost.UseVisualStyleBackColor = True
        '
        'LabelTime0
        '
        Me.LabelTime0.AutoSize = True
        Me.LabelTime0.Location = New System.Drawing.Point(991, 203)
        Me.LabelTime0.Name = "LabelTime0"
        Me.LabelTime0.Size = New System.Drawing.Size(36, 12)
        Me.LabelTime0.TabIndex = 57
        Me.LabelTime0.Text = "Time0"
        '
        'LabelTime1
        '
        Me.LabelTime1.AutoSize = True
        Me.LabelTime1.Location = New System.Drawing.Point(910, 203)
        Me.LabelTime1.Name = "LabelTime1"
        Me.LabelTime1.Size = New System.Drawing.Size(36, 12)
        Me.LabelTime1.TabIndex = 58
        Me.LabelTime1.Text = "Time1"
        '
        'LabelTime2
        '
        Me.LabelTime2.AutoSize = True
        Me.LabelTime2.Location = New System.Drawing.Point(810, 203)
        Me.LabelTime2.Name = "LabelTime2"
        Me.LabelTime2.Size = New System.Drawing.Size(36, 12)
        Me.LabelTime2.TabIndex = 59
        Me.LabelTime2.Text = "Time2"
        '
        'LabelTime3
        '
        Me.LabelTime3.AutoSize = True
        Me.LabelTime3.Location = New System.Drawing.Point(710, 203)
        Me.LabelTime3.Name = "LabelTime3"
        Me.LabelTime3.Size = New System.Drawing.Size(36, 12)
        Me.LabelTime3.TabIndex = 60
        Me.LabelTime3.Text = "Time3"
        '
        'LabelTime4
        '
        Me.LabelTime4.AutoSize = True
        Me.LabelTime4.Location = New System.Drawing.Point(610, 203)
        Me.LabelTime4.Name = "LabelTime4"
        Me.LabelTime4.Size = New System.Drawing.Size(36, 12)
        Me.LabelTime4.TabIndex = 61
        Me.LabelTime4.Text = "Time4"
        '
        'LabelTime5
        '
        Me.LabelTime5.AutoSize = True
        Me.LabelTime5.Location = New System.Drawing.Point(510, 203)
        Me.LabelTime5.Name = "LabelTime5"
        Me.LabelTime5.Size = New System.Drawing.Size(36, 12)
        Me.LabelTime5.TabIndex = 62
        Me.LabelTime5.Text = "Time5"
        '
        'LabelTime6
        '
        Me.LabelTime6.AutoSize = True
        Me.LabelTime6.Location = New System.Drawing.Point(410, 203)
        Me.LabelTime6.Name = "LabelTime6"
        Me.LabelTime6.Size = New System.Drawing.Size(36, 12)
        Me.LabelTime6.TabIndex = 63
        Me.LabelTime6.Text = "Time6"
        '
        'LabelTime7
        '
        Me.LabelTime7.AutoSize = True
        Me.LabelTime7.Location = New System.Drawing.Point(310, 203)
        Me.LabelTime7.Name = "LabelTime7"
        Me.LabelTime7.Size = New System.Drawing.Size(36, 12)
        Me.LabelTime7.TabIndex = 64
        Me.LabelTime7.Text = "Time7"
        '
        'LabelTime8
        '
        Me.LabelTime8.AutoSize = True
        Me.LabelTime8.Location = New System.Drawing.Point(210, 203)
        Me.LabelTime8.Name = "LabelTime8"
        Me.LabelTime8.Size = New System.Drawing.Size(36, 12)
        Me.LabelTime8.TabIndex = 65
        Me.LabelTime8.Text = "Time8"
        '
        'LabelTime9
        '
        Me.LabelTime9.AutoSize = True
        Me.LabelTime9.Location = New System.Drawing.Point(110, 203)
        Me.LabelTime9.Name = "LabelTime9"
        Me.LabelTime9.Size = New System.Drawing.Size(36, 12)
        Me.LabelTime9.TabIndex = 66
        Me.LabelTime9.Text = "Time9"
        '
        'LabelTime10
        '
        Me.LabelTime10.AutoSize = True
        Me.LabelTime10.Location = New System.Drawing.Point(28, 203)
        Me.LabelTime10.Name = "LabelTime10"
        Me.LabelTime10.Size = New System.Drawing.Size(42, 12)
        Me.LabelTime10.TabIndex = 67
        Me.LabelTime10.Text = "Time10"
        '
        'ButtonSetting
        '
        Me.ButtonSetting.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSetting.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonSetting.Location = New System.Drawing.Point(1063, 183)
        Me.ButtonSetting.Name = "ButtonSetting"
        Me.ButtonSetting.Size = New System.Drawing.Size(56, 30)
        Me.ButtonSetting.TabIndex = 68
        Me.ButtonSetting.Text = "Setting"
        Me.ButtonSetting.UseVisualStyleBackColor = False
        '
        'PictureBoxCamera
        '
        Me.PictureBoxCamera.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxCamera.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxCamera.Image = CType(resources.GetObject("PictureBoxCamera.Image"), System.Drawing.Image)
        Me.PictureBoxCamera.Location = New System.Drawing.Point(1142, 139)
        Me.PictureBoxCamera.Name = "PictureBoxCamera"
        Me.PictureBoxCamera.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxCamera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxCamera.TabIndex = 70
        Me.PictureBoxCamera.TabStop = False
        '
        'PictureBoxShadow
        '
        Me.PictureBoxShadow.BackColor = System.Drawing.Color.Gray
        Me.PictureBoxShadow.Location = New System.Drawing.Point(1139, 138)
        Me.PictureBoxShadow.Name = "PictureBoxShadow"
        Me.PictureBoxShadow.Size = New System.Drawing.Size(38, 36)
        Me.PictureBoxShadow.TabIndex = 71
        Me.PictureBoxShadow.TabStop = False
        Me.PictureBoxShadow.Visible = False
        '
        'LabelCaptureMark
        '
        Me.LabelCaptureMark.AutoSize = True
        Me.LabelCaptureMark.BackColor = System.Drawing.Color.Transparent
        Me.LabelCaptureMark.Cursor = System.Windows.Forms.Cursors.PanSW
        Me.LabelCaptureMark.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCaptureMark.ForeColor = System.Drawing.Color.Red
        Me.LabelCaptureMark.Location = New System.Drawing.Point(1025, 2)
        Me.LabelCaptureMark.Name = "LabelCaptureMark"
        Me.LabelCaptureMark.Size = New System.Drawing.Size(18, 12)
        Me.LabelCaptureMark.TabIndex = 72
        Me.LabelCaptureMark.Text = "▼"
        '
        'LabelHighTemp
        '
        Me.LabelHighTemp.BackColor = System.Drawing.SystemColors.Control
        Me.LabelHighTemp.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelHighTemp.ForeColor = System.Drawing.Color.Red
        Me.LabelHighTemp.Location = New System.Drawing.Point(1086, 139)
        Me.LabelHighTemp.Name = "LabelHighTemp"
        Me.LabelHighTemp.Size = New System.Drawing.Size(40, 30)
        Me.LabelHighTemp.TabIndex = 74
        Me.LabelHighTemp.Text = "High Temp."
        Me.LabelHighTemp.Visible = False
        '
        'LabelHighTemperature
        '
        Me.LabelHighTemperature.AutoSize = True
        Me.LabelHighTemperature.Font = New System.Drawing.Font("MS UI Gothic", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelHighTemperature.ForeColor = System.Drawing.Color.Red
        Me.LabelHighTemperature.Location = New System.Drawing.Point(184, 43)
        Me.LabelHighTemperature.Name = "LabelHighTemperature"
        Me.LabelHighTemperature.Size = New System.Drawing.Size(752, 97)
        Me.LabelHighTemperature.TabIndex = 76
        Me.LabelHighTemperature.Text = "High temperature"
        Me.LabelHighTemperature.Visible = False
        '
        'GroupBoxDrawingDuration
        '
        Me.GroupBoxDrawingDuration.Controls.Add(Me.CheckBoxAutoSave)
        Me.GroupBoxDrawingDuration.Controls.Add(Me.CheckBoxOverOnly)
        Me.GroupBoxDrawingDuration.Controls.Add(Me.RadioButtonDrawing10m)
        Me.GroupBoxDrawingDuration.Controls.Add(Me.RadioButtonDrawing100s)
        Me.GroupBoxDrawingDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBoxDrawingDuration.Location = New System.Drawing.Point(1195, 12)
        Me.GroupBoxDrawingDuration.Name = "GroupBoxDrawingDuration"
        Me.GroupBoxDrawingDuration.Size = New System.Drawing.Size(120, 105)
        Me.GroupBoxDrawingDuration.TabIndex = 78
        Me.GroupBoxDrawingDuration.TabStop = False
        Me.GroupBoxDrawingDuration.Text = "Drawing duration"
        '
        'CheckBoxAutoSave
        '
        Me.CheckBoxAutoSave.AutoSize = True
        Me.CheckBoxAutoSave.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxAutoSave.Location = New System.Drawing.Point(30, 60)
        Me.CheckBoxAutoSave.Name = "CheckBoxAutoSave"
        Me.CheckBoxAutoSave.Size = New System.Drawing.Size(78, 16)
        Me.CheckBoxAutoSave.TabIndex = 7
        Me.CheckBoxAutoSave.Text = "Auto save"
        Me.CheckBoxAutoSave.UseVisualStyleBackColor = True
        '
        'CheckBoxOverOnly
        '
        Me.CheckBoxOverOnly.AutoSize = True
        Me.CheckBoxOverOnly.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxOverOnly.Location = New System.Drawing.Point(30, 80)
        Me.CheckBoxOverOnly.Name = "CheckBoxOverOnly"
        Me.CheckBoxOverOnly.Size = New System.Drawing.Size(78, 16)
        Me.CheckBoxOverOnly.TabIndex = 4
        Me.CheckBoxOverOnly.Text = "Over only"
        Me.CheckBoxOverOnly.UseVisualStyleBackColor = True
        '
        'RadioButtonDrawing10m
        '
        Me.RadioButtonDrawing10m.AutoSize = True
        Me.RadioButtonDrawing10m.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButtonDrawing10m.Location = New System.Drawing.Point(15, 40)
        Me.RadioButtonDrawing10m.Name = "RadioButtonDrawing10m"
        Me.RadioButtonDrawing10m.Size = New System.Drawing.Size(89, 16)
        Me.RadioButtonDrawing10m.TabIndex = 1
        Me.RadioButtonDrawing10m.Text = " 10 Minutes"
        Me.RadioButtonDrawing10m.UseVisualStyleBackColor = True
        '
        'RadioButtonDrawing100s
        '
        Me.RadioButtonDrawing100s.AutoSize = True
        Me.RadioButtonDrawing100s.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButtonDrawing100s.Location = New System.Drawing.Point(15, 20)
        Me.RadioButtonDrawing100s.Name = "RadioButtonDrawing100s"
        Me.RadioButtonDrawing100s.Size = New System.Drawing.Size(89, 16)
        Me.RadioButtonDrawing100s.TabIndex = 0
        Me.RadioButtonDrawing100s.Text = "100 Seconds"
        Me.RadioButtonDrawing100s.UseVisualStyleBackColor = True
        '
        'CheckBoxShadowRemove
        '
        Me.CheckBoxShadowRemove.AutoSize = True
        Me.CheckBoxShadowRemove.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxShadowRemove.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxShadowRemove.Location = New System.Drawing.Point(1210, 170)
        Me.CheckBoxShadowRemove.Name = "CheckBoxShadowRemove"
        Me.CheckBoxShadowRemove.Size = New System.Drawing.Size(102, 16)
        Me.CheckBoxShadowRemove.TabIndex = 79
        Me.CheckBoxShadowRemove.Text = "SHADOW remove"
        Me.CheckBoxShadowRemove.UseVisualStyleBackColor = True
        '
        'CheckBoxFormAutoHide
        '
        Me.CheckBoxFormAutoHide.AutoSize = True
        Me.CheckBoxFormAutoHide.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxFormAutoHide.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxFormAutoHide.Location = New System.Drawing.Point(1210, 150)
        Me.CheckBoxFormAutoHide.Name = "CheckBoxFormAutoHide"
        Me.CheckBoxFormAutoHide.Size = New System.Drawing.Size(108, 16)
        Me.CheckBoxFormAutoHide.TabIndex = 80
        Me.CheckBoxFormAutoHide.Text = "Form auto HIDE"
        Me.CheckBoxFormAutoHide.UseVisualStyleBackColor = True
        '
        'GroupBoxWarningTemp
        '
        Me.GroupBoxWarningTemp.Controls.Add(Me.RadioButtonTemp80)
        Me.GroupBoxWarningTemp.Controls.Add(Me.RadioButtonTemp85)
        Me.GroupBoxWarningTemp.Controls.Add(Me.RadioButtonTemp90)
        Me.GroupBoxWarningTemp.Controls.Add(Me.RadioButtonTemp95)
        Me.GroupBoxWarningTemp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBoxWarningTemp.Location = New System.Drawing.Point(1329, 12)
        Me.GroupBoxWarningTemp.Name = "GroupBoxWarningTemp"
        Me.GroupBoxWarningTemp.Size = New System.Drawing.Size(93, 105)
        Me.GroupBoxWarningTemp.TabIndex = 81
        Me.GroupBoxWarningTemp.TabStop = False
        Me.GroupBoxWarningTemp.Text = "Warning temp"
        '
        'RadioButtonTemp80
        '
        Me.RadioButtonTemp80.AutoSize = True
        Me.RadioButtonTemp80.Location = New System.Drawing.Point(15, 80)
        Me.RadioButtonTemp80.Name = "RadioButtonTemp80"
        Me.RadioButtonTemp80.Size = New System.Drawing.Size(47, 16)
        Me.RadioButtonTemp80.TabIndex = 3
        Me.RadioButtonTemp80.TabStop = True
        Me.RadioButtonTemp80.Text = "80℃"
        Me.RadioButtonTemp80.UseVisualStyleBackColor = True
        '
        'RadioButtonTemp85
        '
        Me.RadioButtonTemp85.AutoSize = True
        Me.RadioButtonTemp85.Location = New System.Drawing.Point(15, 60)
        Me.RadioButtonTemp85.Name = "RadioButtonTemp85"
        Me.RadioButtonTemp85.Size = New System.Drawing.Size(47, 16)
        Me.RadioButtonTemp85.TabIndex = 2
        Me.RadioButtonTemp85.TabStop = True
        Me.RadioButtonTemp85.Text = "85℃"
        Me.RadioButtonTemp85.UseVisualStyleBackColor = True
        '
        'RadioButtonTemp90
        '
        Me.RadioButtonTemp90.AutoSize = True
        Me.RadioButtonTemp90.Location = New System.Drawing.Point(15, 40)
        Me.RadioButtonTemp90.Name = "RadioButtonTemp90"
        Me.RadioButtonTemp90.Size = New System.Drawing.Size(47, 16)
        Me.RadioButtonTemp90.TabIndex = 1
        Me.RadioButtonTemp90.TabStop = True
        Me.RadioButtonTemp90.Text = "90℃"
        Me.RadioButtonTemp90.UseVisualStyleBackColor = True
        '
        'RadioButtonTemp95
        '
        Me.RadioButtonTemp95.AutoSize = True
        Me.RadioButtonTemp95.Location = New System.Drawing.Point(15, 20)
        Me.RadioButtonTemp95.Name = "RadioButtonTemp95"
        Me.RadioButtonTemp95.Size = New System.Drawing.Size(47, 16)
        Me.RadioButtonTemp95.TabIndex = 0
        Me.RadioButtonTemp95.TabStop = True
        Me.RadioButtonTemp95.Text = "95℃"
        Me.RadioButtonTemp95.UseVisualStyleBackColor = True
        '
        'LabelDrawing100sReadyFlag
        '
        Me.LabelDrawing100sReadyFlag.AutoSize = True
        Me.LabelDrawing100sReadyFlag.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDrawing100sReadyFlag.Location = New System.Drawing.Point(203, 138)
        Me.LabelDrawing100sReadyFlag.Name = "LabelDrawing100sReadyFlag"
        Me.LabelDrawing100sReadyFlag.Size = New System.Drawing.Size(125, 12)
        Me.LabelDrawing100sReadyFlag.TabIndex = 87
        Me.LabelDrawing100sReadyFlag.Text = "Drawing100sReadyFlag"
        '
        'LabelDrawing10mFlag
        '
        Me.LabelDrawing10mFlag.AutoSize = True
        Me.LabelDrawing10mFlag.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDrawing10mFlag.Location = New System.Drawing.Point(239, 183)
        Me.LabelDrawing10mFlag.Name = "LabelDrawing10mFlag"
        Me.LabelDrawing10mFlag.Size = New System.Drawing.Size(89, 12)
        Me.LabelDrawing10mFlag.TabIndex = 88
        Me.LabelDrawing10mFlag.Text = "Drawing10mFlag"
        '
        'LabelCenterMark
        '
        Me.LabelCenterMark.BackColor = System.Drawing.Color.Transparent
        Me.LabelCenterMark.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCenterMark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelCenterMark.Location = New System.Drawing.Point(530, 16)
        Me.LabelCenterMark.Name = "LabelCenterMark"
        Me.LabelCenterMark.Size = New System.Drawing.Size(9, 8)
        Me.LabelCenterMark.TabIndex = 90
        Me.LabelCenterMark.Text = "|"
        '
        'LabelLabelCaptureMark_Left
        '
        Me.LabelLabelCaptureMark_Left.AutoSize = True
        Me.LabelLabelCaptureMark_Left.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelLabelCaptureMark_Left.Location = New System.Drawing.Point(398, 138)
        Me.LabelLabelCaptureMark_Left.Name = "LabelLabelCaptureMark_Left"
        Me.LabelLabelCaptureMark_Left.Size = New System.Drawing.Size(131, 12)
        Me.LabelLabelCaptureMark_Left.TabIndex = 91
        Me.LabelLabelCaptureMark_Left.Text = "LabelCaptureMark.Left"
        '
        'GroupBoxPopupSound
        '
        Me.GroupBoxPopupSound.Controls.Add(Me.RadioButtonPopupSignal2)
        Me.GroupBoxPopupSound.Controls.Add(Me.RadioButtonPopupSignal1)
        Me.GroupBoxPopupSound.Controls.Add(Me.RadioButtonPopupBeep)
        Me.GroupBoxPopupSound.Location = New System.Drawing.Point(1329, 128)
        Me.GroupBoxPopupSound.Name = "GroupBoxPopupSound"
        Me.GroupBoxPopupSound.Size = New System.Drawing.Size(93, 82)
        Me.GroupBoxPopupSound.TabIndex = 92
        Me.GroupBoxPopupSound.TabStop = False
        Me.GroupBoxPopupSound.Text = "Popup sound"
        '
        'RadioButtonPopupSignal2
        '
        Me.RadioButtonPopupSignal2.AutoSize = True
        Me.RadioButtonPopupSignal2.Location = New System.Drawing.Point(15, 60)
        Me.RadioButtonPopupSignal2.Name = "RadioButtonPopupSignal2"
        Me.RadioButtonPopupSignal2.Size = New System.Drawing.Size(60, 16)
        Me.RadioButtonPopupSignal2.TabIndex = 2
        Me.RadioButtonPopupSignal2.TabStop = True
        Me.RadioButtonPopupSignal2.Text = "Signal2"
        Me.RadioButtonPopupSignal2.UseVisualStyleBackColor = True
        '
        'RadioButtonPopupSignal1
        '
        Me.RadioButtonPopupSignal1.AutoSize = True
        Me.RadioButtonPopupSignal1.Location = New System.Drawing.Point(15, 40)
        Me.RadioButtonPopupSignal1.Name = "RadioButtonPopupSignal1"
        Me.RadioButtonPopupSignal1.Size = New System.Drawing.Size(60, 16)
        Me.RadioButtonPopupSignal1.TabIndex = 1
        Me.RadioButtonPopupSignal1.TabStop = True
        Me.RadioButtonPopupSignal1.Text = "Signal1"
        Me.RadioButtonPopupSignal1.UseVisualStyleBackColor = True
        '
        'RadioButtonPopupBeep
        '
        Me.RadioButtonPopupBeep.AutoSize = True
        Me.RadioButtonPopupBeep.Location = New System.Drawing.Point(15, 20)
        Me.RadioButtonPopupBeep.Name = "RadioButtonPopupBeep"
        Me.RadioButtonPopupBeep.Size = New System.Drawing.Size(49, 16)
        Me.RadioButtonPopupBeep.TabIndex = 0
        Me.RadioButtonPopupBeep.TabStop = True
        Me.RadioButtonPopupBeep.Text = "Beep"
        Me.RadioButtonPopupBeep.UseVisualStyleBackColor = True
        '
        'LabelWarningTemp
        '
        Me.LabelWarningTemp.AutoSize = True
        Me.LabelWarningTemp.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWarningTemp.Location = New System.Drawing.Point(658, 138)
        Me.LabelWarningTemp.Name = "LabelWarningTemp"
        Me.LabelWarningTemp.Size = New System.Drawing.Size(71, 12)
        Me.LabelWarningTemp.TabIndex = 93
        Me.LabelWarningTemp.Text = "WarningTemp"
        Me.LabelWarningTemp.Visible = False
        '
        'LabelWarningTempMax
        '
        Me.LabelWarningTempMax.AutoSize = True
        Me.LabelWarningTempMax.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWarningTempMax.Location = New System.Drawing.Point(640, 168)
        Me.LabelWarningTempMax.Name = "LabelWarningTempMax"
        Me.LabelWarningTempMax.Size = New System.Drawing.Size(89, 12)
        Me.LabelWarningTempMax.TabIndex = 94
        Me.LabelWarningTempMax.Text = "WarningTempMax"
        Me.LabelWarningTempMax.Visible = False
        '
        'LabelWarningCount
        '
        Me.LabelWarningCount.AutoSize = True
        Me.LabelWarningCount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWarningCount.Location = New System.Drawing.Point(51, 183)
        Me.LabelWarningCount.Name = "LabelWarningCount"
        Me.LabelWarningCount.Size = New System.Drawing.Size(77, 12)
        Me.LabelWarningCount.TabIndex = 95
        Me.LabelWarningCount.Text = "WarningCount"
        '
        'LabelDrawing100sFlag
        '
        Me.LabelDrawing100sFlag.AutoSize = True
        Me.LabelDrawing100sFlag.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDrawing100sFlag.Location = New System.Drawing.Point(233, 153)
        Me.LabelDrawing100sFlag.Name = "LabelDrawing100sFlag"
        Me.LabelDrawing100sFlag.Size = New System.Drawing.Size(95, 12)
        Me.LabelDrawing100sFlag.TabIndex = 96
        Me.LabelDrawing100sFlag.Text = "Drawing100sFlag"
        '
        'ButtonTemp80
        '
        Me.ButtonTemp80.BackColor = System.Drawing.Color.LavenderBlush
        Me.ButtonTemp80.Location = New System.Drawing.Point(40, 109)
        Me.ButtonTemp80.Name = "ButtonTemp80"
        Me.ButtonTemp80.Size = New System.Drawing.Size(42, 24)
        Me.ButtonTemp80.TabIndex = 97
        Me.ButtonTemp80.Text = "80℃"
        Me.ButtonTemp80.UseVisualStyleBackColor = False
        Me.ButtonTemp80.Visible = False
        '
        'ButtonTemp85
        '
        Me.ButtonTemp85.BackColor = System.Drawing.Color.LightPink
        Me.ButtonTemp85.Location = New System.Drawing.Point(40, 79)
        Me.ButtonTemp85.Name = "ButtonTemp85"
        Me.ButtonTemp85.Size = New System.Drawing.Size(42, 24)
        Me.ButtonTemp85.TabIndex = 98
        Me.ButtonTemp85.Text = "85℃"
        Me.ButtonTemp85.UseVisualStyleBackColor = False
        Me.ButtonTemp85.Visible = False
        '
        'ButtonTemp90
        '
        Me.ButtonTemp90.BackColor = System.Drawing.Color.HotPink
        Me.ButtonTemp90.ForeColor = System.Drawing.SystemColors.Window
        Me.ButtonTemp90.Location = New System.Drawing.Point(40, 49)
        Me.ButtonTemp90.Name = "ButtonTemp90"
        Me.ButtonTemp90.Size = New System.Drawing.Size(42, 24)
        Me.ButtonTemp90.TabIndex = 99
        Me.ButtonTemp90.Text = "90℃"
        Me.ButtonTemp90.UseVisualStyleBackColor = False
        Me.ButtonTemp90.Visible = False
        '
        'ButtonTemp95
        '
        Me.ButtonTemp95.BackColor = System.Drawing.Color.DeepPink
        Me.ButtonTemp95.ForeColor = System.Drawing.SystemColors.Window
        Me.ButtonTemp95.Location = New System.Drawing.Point(40, 19)
        Me.ButtonTemp95.Name = "ButtonTemp95"
        Me.ButtonTemp95.Size = New System.Drawing.Size(42, 24)
        Me.ButtonTemp95.TabIndex = 100
        Me.ButtonTemp95.Text = "95℃"
        Me.ButtonTemp95.UseVisualStyleBackColor = False
        Me.ButtonTemp95.Visible = False
        '
        'LabelDebugParameterFlag
        '
        Me.LabelDebugParameterFlag.AutoSize = True
        Me.LabelDebugParameterFlag.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDebugParameterFlag.Location = New System.Drawing.Point(815, 138)
        Me.LabelDebugParameterFlag.Name = "LabelDebugParameterFlag"
        Me.LabelDebugParameterFlag.Size = New System.Drawing.Size(113, 12)
        Me.LabelDebugParameterFlag.TabIndex = 101
        Me.LabelDebugParameterFlag.Text = "DebugParameterFlag"
        Me.LabelDebugParameterFlag.Visible = False
        '
        'LabelDebugIntervalFlag
        '
        Me.LabelDebugIntervalFlag.AutoSize = True
        Me.LabelDebugIntervalFlag.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDebugIntervalFlag.Location = New System.Drawing.Point(822, 153)
        Me.LabelDebugIntervalFlag.Name = "LabelDebugIntervalFlag"
        Me.LabelDebugIntervalFlag.Size = New System.Drawing.Size(107, 12)
        Me.LabelDebugIntervalFlag.TabIndex = 102
        Me.LabelDebugIntervalFlag.Text = "DebugIntervalFlag"
        Me.LabelDebugIntervalFlag.Visible = False
        '
        'ButtonDebugCheckMark
        '
        Me.ButtonDebugCheckMark.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.ButtonDebugCheckMark.Location = New System.Drawing.Point(90, 19)
        Me.ButtonDebugCheckMark.Name = "ButtonDebugCheckMark"
        Me.ButtonDebugCheckMark.Size = New System.Drawing.Size(120, 24)
        Me.ButtonDebugCheckMark.TabIndex = 103
        Me.ButtonDebugCheckMark.Text = "DebugCheckMark"
        Me.ButtonDebugCheckMark.UseVisualStyleBackColor = False
        Me.ButtonDebugCheckMark.Visible = False
        '
        'LabelGrapheTempMax
        '
        Me.LabelGrapheTempMax.AutoSize = True
        Me.LabelGrapheTempMax.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelGrapheTempMax.Location = New System.Drawing.Point(646, 153)
        Me.LabelGrapheTempMax.Name = "LabelGrapheTempMax"
        Me.LabelGrapheTempMax.Size = New System.Drawing.Size(83, 12)
        Me.LabelGrapheTempMax.TabIndex = 104
        Me.LabelGrapheTempMax.Text = "GrapheTempMax"
        Me.LabelGrapheTempMax.Visible = False
        '
        'CheckBoxPopupSoundOff
        '
        Me.CheckBoxPopupSoundOff.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxPopupSoundOff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxPopupSoundOff.Location = New System.Drawing.Point(1210, 190)
        Me.CheckBoxPopupSoundOff.Name = "CheckBoxPopupSoundOff"
        Me.CheckBoxPopupSoundOff.Size = New System.Drawing.Size(120, 16)
        Me.CheckBoxPopupSoundOff.TabIndex = 106
        Me.CheckBoxPopupSoundOff.Text = "Popup sound OFF"
        Me.CheckBoxPopupSoundOff.UseVisualStyleBackColor = True
        '
        'LabelSignal1
        '
        Me.LabelSignal1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSignal1.Location = New System.Drawing.Point(835, 33)
        Me.LabelSignal1.Name = "LabelSignal1"
        Me.LabelSignal1.Size = New System.Drawing.Size(66, 12)
        Me.LabelSignal1.TabIndex = 107
        Me.LabelSignal1.Text = "Signal1 ="
        Me.LabelSignal1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSignal1.Visible = False
        '
        'LabelOFF
        '
        Me.LabelOFF.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelOFF.Location = New System.Drawing.Point(835, 63)
        Me.LabelOFF.Name = "LabelOFF"
        Me.LabelOFF.Size = New System.Drawing.Size(66, 12)
        Me.LabelOFF.TabIndex = 108
        Me.LabelOFF.Text = "Off ="
        Me.LabelOFF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelOFF.Visible = False
        '
        'LabelSignal2
        '
        Me.LabelSignal2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSignal2.Location = New System.Drawing.Point(835, 48)
        Me.LabelSignal2.Name = "LabelSignal2"
        Me.LabelSignal2.Size = New System.Drawing.Size(66, 12)
        Me.LabelSignal2.TabIndex = 109
        Me.LabelSignal2.Text = "Signal2 ="
        Me.LabelSignal2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSignal2.Visible = False
        '
        'LabelSignal1Hz
        '
        Me.LabelSignal1Hz.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSignal1Hz.Location = New System.Drawing.Point(895, 33)
        Me.LabelSignal1Hz.Name = "LabelSignal1Hz"
        Me.LabelSignal1Hz.Size = New System.Drawing.Size(60, 12)
        Me.LabelSignal1Hz.TabIndex = 110
        Me.LabelSignal1Hz.Text = "xxxx Hz"
        Me.LabelSignal1Hz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSignal1Hz.Visible = False
        '
        'LabelOffHz
        '
        Me.LabelOffHz.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelOffHz.Location = New System.Drawing.Point(895, 63)
        Me.LabelOffHz.Name = "LabelOffHz"
        Me.LabelOffHz.Size = New System.Drawing.Size(60, 12)
        Me.LabelOffHz.TabIndex = 111
        Me.LabelOffHz.Text = "xxxx Hz"
        Me.LabelOffHz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelOffHz.Visible = False
        '
        'LabelSignal2Hz
        '
        Me.LabelSignal2Hz.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSignal2Hz.Location = New System.Drawing.Point(895, 48)
        Me.LabelSignal2Hz.Name = "LabelSignal2Hz"
        Me.LabelSignal2Hz.Size = New System.Drawing.Size(60, 12)
        Me.LabelSignal2Hz.TabIndex = 112
        Me.LabelSignal2Hz.Text = "xxxx Hz"
        Me.LabelSignal2Hz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSignal2Hz.Visible = False
        '
        'LabelSignal1Time
        '
        Me.LabelSignal1Time.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSignal1Time.Location = New System.Drawing.Point(960, 33)
        Me.LabelSignal1Time.Name = "LabelSignal1Time"
        Me.LabelSignal1Time.Size = New System.Drawing.Size(60, 12)
        Me.LabelSignal1Time.TabIndex = 113
        Me.LabelSignal1Time.Text = "xxxx mSec"
        Me.LabelSignal1Time.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSignal1Time.Visible = False
        '
        'LabelSignal2Time
        '
        Me.LabelSignal2Time.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSignal2Time.Location = New System.Drawing.Point(960, 48)
        Me.LabelSignal2Time.Name = "LabelSignal2Time"
        Me.LabelSignal2Time.Size = New System.Drawing.Size(60, 12)
        Me.LabelSignal2Time.TabIndex = 114
        Me.LabelSignal2Time.Text = "xxxx mSec"
        Me.LabelSignal2Time.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSignal2Time.Visible = False
        '
        'LabelOffTime
        '
        Me.LabelOffTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelOffTime.Location = New System.Drawing.Point(960, 63)
        Me.LabelOffTime.Name = "LabelOffTime"
        Me.LabelOffTime.Size = New System.Drawing.Size(60, 12)
        Me.LabelOffTime.TabIndex = 115
        Me.LabelOffTime.Text = "xxxx mSec"
        Me.LabelOffTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelOffTime.Visible = False
        '
        'LabelBeepEq
        '
        Me.LabelBeepEq.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBeepEq.Location = New System.Drawing.Point(835, 18)
        Me.LabelBeepEq.Name = "LabelBeepEq"
        Me.LabelBeepEq.Size = New System.Drawing.Size(66, 12)
        Me.LabelBeepEq.TabIndex = 116
        Me.LabelBeepEq.Text = "Beep ="
        Me.LabelBeepEq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelBeepEq.Visible = False
        '
        'LabelBeepFlag
        '
        Me.LabelBeepFlag.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBeepFlag.Location = New System.Drawing.Point(895, 18)
        Me.LabelBeepFlag.Name = "LabelBeepFlag"
        Me.LabelBeepFlag.Size = New System.Drawing.Size(42, 12)
        Me.LabelBeepFlag.TabIndex = 117
        Me.LabelBeepFlag.Text = "False"
        Me.LabelBeepFlag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelBeepFlag.Visible = False
        '
        'LabelProgramVersion
        '
        Me.LabelProgramVersion.AutoSize = True
        Me.LabelProgramVersion.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelProgramVersion.Location = New System.Drawing.Point(245, 108)
        Me.LabelProgramVersion.Name = "LabelProgramVersion"
        Me.LabelProgramVersion.Size = New System.Drawing.Size(89, 12)
        Me.LabelProgramVersion.TabIndex = 118
        Me.LabelProgramVersion.Text = "ProgramVersion"
        Me.LabelProgramVersion.Visible = False
        '
        'TimerSetting
        '
        Me.TimerSetting.Interval = 200
        '
        'ButtonTemp50
        '
        Me.ButtonTemp50.BackColor = System.Drawing.Color.LightCyan
        Me.ButtonTemp50.Location = New System.Drawing.Point(40, 139)
        Me.ButtonTemp50.Name = "ButtonTemp50"
        Me.ButtonTemp50.Size = New System.Drawing.Size(42, 24)
        Me.ButtonTemp50.TabIndex = 119
        Me.ButtonTemp50.Text = "50℃"
        Me.ButtonTemp50.UseVisualStyleBackColor = False
        Me.ButtonTemp50.Visible = False
        '
        'LabelDebugTempFileName
        '
        Me.LabelDebugTempFileName.AutoSize = True
        Me.LabelDebugTempFileName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDebugTempFileName.Location = New System.Drawing.Point(240, 33)
        Me.LabelDebugTempFileName.Name = "LabelDebugTempFileName"
        Me.LabelDebugTempFileName.Size = New System.Drawing.Size(173, 12)
        Me.LabelDebugTempFileName.TabIndex = 121
        Me.LabelDebugTempFileName.Text = "DebugTempFileName = WT01.csv"
        Me.LabelDebugTempFileName.Visible = False
        '
        'LabelDebugTempCount
        '
        Me.LabelDebugTempCount.AutoSize = True
        Me.LabelDebugTempCount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDebugTempCount.Location = New System.Drawing.Point(240, 48)
        Me.LabelDebugTempCount.Name = "LabelDebugTempCount"
        Me.LabelDebugTempCount.Size = New System.Drawing.Size(191, 12)
        Me.LabelDebugTempCount.TabIndex = 122
        Me.LabelDebugTempCount.Text = "DebugTempCount    = Count / Max"
        Me.LabelDebugTempCount.Visible = False
        '
        'ButtonDebugStart
        '
        Me.ButtonDebugStart.BackColor = System.Drawing.Color.LemonChiffon
        Me.ButtonDebugStart.Location = New System.Drawing.Point(240, 63)
        Me.ButtonDebugStart.Name = "ButtonDebugStart"
        Me.ButtonDebugStart.Size = New System.Drawing.Size(87, 24)
        Me.ButtonDebugStart.TabIndex = 123
        Me.ButtonDebugStart.Text = "DebugStart"
        Me.ButtonDebugStart.UseVisualStyleBackColor = False
        Me.ButtonDebugStart.Visible = False
        '
        'LabelImageSaveCount
        '
        Me.LabelImageSaveCount.AutoSize = True
        Me.LabelImageSaveCount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelImageSaveCount.Location = New System.Drawing.Point(440, 153)
        Me.LabelImageSaveCount.Name = "LabelImageSaveCount"
        Me.LabelImageSaveCount.Size = New System.Drawing.Size(89, 12)
        Me.LabelImageSaveCount.TabIndex = 124
        Me.LabelImageSaveCount.Text = "ImageSaveCount"
        Me.LabelImageSaveCount.Visible = False
        '
        'TextBoxUodateInterval
        '
        Me.TextBoxUodateInterval.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxUodateInterval.Location = New System.Drawing.Point(1123, 67)
        Me.TextBoxUodateInterval.Name = "TextBoxUodateInterval"
        Me.TextBoxUodateInterval.ReadOnly = True
        Me.TextBoxUodateInterval.Size = New System.Drawing.Size(30, 19)
        Me.TextBoxUodateInterval.TabIndex = 125
        Me.TextBoxUodateInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelUpdateIntervalUnit
        '
        Me.LabelUpdateIntervalUnit.AutoSize = True
        Me.LabelUpdateIntervalUnit.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelUpdateIntervalUnit.Location = New System.Drawing.Point(1155, 72)
        Me.LabelUpdateIntervalUnit.Name = "LabelUpdateIntervalUnit"
        Me.LabelUpdateIntervalUnit.Size = New System.Drawing.Size(29, 12)
        Me.LabelUpdateIntervalUnit.TabIndex = 126
        Me.LabelUpdateIntervalUnit.Text = "mSec"
        '
        'LabelInitialOneSecond
        '
        Me.LabelInitialOneSecond.BackColor = System.Drawing.SystemColors.Control
        Me.LabelInitialOneSecond.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelInitialOneSecond.ForeColor = System.Drawing.Color.Red
        Me.LabelInitialOneSecond.Location = New System.Drawing.Point(1063, 79)
        Me.LabelInitialOneSecond.Name = "LabelInitialOneSecond"
        Me.LabelInitialOneSecond.Size = New System.Drawing.Size(118, 51)
        Me.LabelInitialOneSecond.TabIndex = 128
        Me.LabelInitialOneSecond.Text = "Initially      every 1 second"
        Me.LabelInitialOneSecond.Visible = False
        '
        'LabelIntervalCount
        '
        Me.LabelIntervalCount.AutoSize = True
        Me.LabelIntervalCount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIntervalCount.Location = New System.Drawing.Point(45, 168)
        Me.LabelIntervalCount.Name = "LabelIntervalCount"
        Me.LabelIntervalCount.Size = New System.Drawing.Size(83, 12)
        Me.LabelIntervalCount.TabIndex = 129
        Me.LabelIntervalCount.Text = "IntervalCount"
        '
        'LabelDrawing10mReadyFlag
        '
        Me.LabelDrawing10mReadyFlag.AutoSize = True
        Me.LabelDrawing10mReadyFlag.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDrawing10mReadyFlag.Location = New System.Drawing.Point(209, 168)
        Me.LabelDrawing10mReadyFlag.Name = "LabelDrawing10mReadyFlag"
        Me.LabelDrawing10mReadyFlag.Size = New System.Drawing.Size(119, 12)
        Me.LabelDrawing10mReadyFlag.TabIndex = 130
        Me.LabelDrawing10mReadyFlag.Text = "Drawing10mReadyFlag"
        '
        'LabelImageSaveFlag
        '
        Me.LabelImageSaveFlag.AutoSize = True
        Me.LabelImageSaveFlag.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelImageSaveFlag.Location = New System.Drawing.Point(845, 183)
        Me.LabelImageSaveFlag.Name = "LabelImageSaveFlag"
        Me.LabelImageSaveFlag.Size = New System.Drawing.Size(83, 12)
        Me.LabelImageSaveFlag.TabIndex = 131
        Me.LabelImageSaveFlag.Text = "ImageSaveFlag"
        Me.LabelImageSaveFlag.Visible = False
        '
        'LabelTempOverFlag
        '
        Me.LabelTempOverFlag.AutoSize = True
        Me.LabelTempOverFlag.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelTempOverFlag.Location = New System.Drawing.Point(852, 168)
        Me.LabelTempOverFlag.Name = "LabelTempOverFlag"
        Me.LabelTempOverFlag.Size = New System.Drawing.Size(77, 12)
        Me.LabelTempOverFlag.TabIndex = 132
        Me.LabelTempOverFlag.Text = "TempOverFlag"
        Me.LabelTempOverFlag.Visible = False
        '
        'LabelImageSaveSleepOther
        '
        Me.LabelImageSaveSleepOther.AutoSize = True
        Me.LabelImageSaveSleepOther.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelImageSaveSleepOther.Location = New System.Drawing.Point(410, 183)
        Me.LabelImageSaveSleepOther.Name = "LabelImageSaveSleepOther"
        Me.LabelImageSaveSleepOther.Size = New System.Drawing.Size(119, 12)
        Me.LabelImageSaveSleepOther.TabIndex = 133
        Me.LabelImageSaveSleepOther.Text = "ImageSaveSleepOther"
        Me.LabelImageSaveSleepOther.Visible = False
        '
        'LabelImageSaveSleepFirst
        '
        Me.LabelImageSaveSleepFirst.AutoSize = True
        Me.LabelImageSaveSleepFirst.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelImageSaveSleepFirst.Location = New System.Drawing.Point(410, 168)
        Me.LabelImageSaveSleepFirst.Name = "LabelImageSaveSleepFirst"
        Me.LabelImageSaveSleepFirst.Size = New System.Drawing.Size(119, 12)
        Me.LabelImageSaveSleepFirst.TabIndex = 134
        Me.LabelImageSaveSleepFirst.Text = "ImageSaveSleepFirst"
        Me.LabelImageSaveSleepFirst.Visible = False
        '
        'LabelTempIconPathName
        '
        Me.LabelTempIconPathName.AutoSize = True
        Me.LabelTempIconPathName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelTempIconPathName.Location = New System.Drawing.Point(227, 123)
        Me.LabelTempIconPathName.Name = "LabelTempIconPathName"
        Me.LabelTempIconPathName.Size = New System.Drawing.Size(101, 12)
        Me.LabelTempIconPathName.TabIndex = 135
        Me.LabelTempIconPathName.Text = "TempIconPathName"
        Me.LabelTempIconPathName.Visible = False
        '
        'LabelMeWindowState
        '
        Me.LabelMeWindowState.AutoSize = True
        Me.LabelMeWindowState.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMeWindowState.Location = New System.Drawing.Point(640, 183)
        Me.LabelMeWindowState.Name = "LabelMeWindowState"
        Me.LabelMeWindowState.Size = New System.Drawing.Size(89, 12)
        Me.LabelMeWindowState.TabIndex = 136
        Me.LabelMeWindowState.Text = "Me.WindowState"
        '
        'LabelDebugTempPathName
        '
        Me.LabelDebugTempPathName.AutoSize = True
        Me.LabelDebugTempPathName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDebugTempPathName.Location = New System.Drawing.Point(240, 18)
        Me.LabelDebugTempPathName.Name = "LabelDebugTempPathName"
        Me.LabelDebugTempPathName.Size = New System.Drawing.Size(287, 12)
        Me.LabelDebugTempPathName.TabIndex = 137
        Me.LabelDebugTempPathName.Text = "DebugTempPathName = C:\Users\%UserName%\Desktop"
        Me.LabelDebugTempPathName.Visible = False
        '
        'Label100S
        '
        Me.Label100S.AutoSize = True
        Me.Label100S.Enabled = False
        Me.Label100S.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label100S.Location = New System.Drawing.Point(1063, 98)
        Me.Label100S.Name = "Label100S"
        Me.Label100S.Size = New System.Drawing.Size(30, 12)
        Me.Label100S.TabIndex = 138
        Me.Label100S.Text = "100S"
        '
        'LabelOver
        '
        Me.LabelOver.AutoSize = True
        Me.LabelOver.Enabled = False
        Me.LabelOver.Location = New System.Drawing.Point(1153, 98)
        Me.LabelOver.Name = "LabelOver"
        Me.LabelOver.Size = New System.Drawing.Size(29, 12)
        Me.LabelOver.TabIndex = 139
        Me.LabelOver.Text = "Over"
        '
        'LabelSave
        '
        Me.LabelSave.AutoSize = True
        Me.LabelSave.Enabled = False
        Me.LabelSave.Location = New System.Drawing.Point(1121, 98)
        Me.LabelSave.Name = "LabelSave"
        Me.LabelSave.Size = New System.Drawing.Size(30, 12)
        Me.LabelSave.TabIndex = 140
        Me.LabelSave.Text = "Save"
        '
        'Label10M
        '
        Me.Label10M.AutoSize = True
        Me.Label10M.Enabled = False
        Me.Label10M.Location = New System.Drawing.Point(1094, 98)
        Me.Label10M.Name = "Label10M"
        Me.Label10M.Size = New System.Drawing.Size(26, 12)
        Me.Label10M.TabIndex = 141
        Me.Label10M.Text = "10M"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Enabled = False
        Me.Label85.Location = New System.Drawing.Point(1093, 114)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(29, 12)
        Me.Label85.TabIndex = 145
        Me.Label85.Text = "85℃"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Enabled = False
        Me.Label90.Location = New System.Drawing.Point(1125, 114)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(29, 12)
        Me.Label90.TabIndex = 144
        Me.Label90.Text = "90℃"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Enabled = False
        Me.Label95.Location = New System.Drawing.Point(1153, 114)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(29, 12)
        Me.Label95.TabIndex = 143
        Me.Label95.Text = "95℃"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Enabled = False
        Me.Label80.Location = New System.Drawing.Point(1063, 114)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(29, 12)
        Me.Label80.TabIndex = 142
        Me.Label80.Text = "80℃"
        '
        'LabelSig1
        '
        Me.LabelSig1.AutoSize = True
        Me.LabelSig1.Enabled = False
        Me.LabelSig1.Location = New System.Drawing.Point(1101, 146)
        Me.LabelSig1.Name = "LabelSig1"
        Me.LabelSig1.Size = New System.Drawing.Size(27, 12)
        Me.LabelSig1.TabIndex = 149
        Me.LabelSig1.Text = "Sig1"
        '
        'LabelSig2
        '
        Me.LabelSig2.AutoSize = True
        Me.LabelSig2.Enabled = False
        Me.LabelSig2.Location = New System.Drawing.Point(1101, 162)
        Me.LabelSig2.Name = "LabelSig2"
        Me.LabelSig2.Size = New System.Drawing.Size(27, 12)
        Me.LabelSig2.TabIndex = 148
        Me.LabelSig2.Text = "Sig2"
        '
        'LabelBeep
        '
        Me.LabelBeep.AutoSize = True
        Me.LabelBeep.Enabled = False
        Me.LabelBeep.Location = New System.Drawing.Point(1101, 130)
        Me.LabelBeep.Name = "LabelBeep"
        Me.LabelBeep.Size = New System.Drawing.Size(31, 12)
        Me.LabelBeep.TabIndex = 146
        Me.LabelBeep.Text = "Beep"
        '
        'LabelHide
        '
        Me.LabelHide.AutoSize = True
        Me.LabelHide.Enabled = False
        Me.LabelHide.Location = New System.Drawing.Point(1063, 146)
        Me.LabelHide.Name = "LabelHide"
        Me.LabelHide.Size = New System.Drawing.Size(28, 12)
        Me.LabelHide.TabIndex = 153
        Me.LabelHide.Text = "Hide"
        '
        'LabelSound
        '
        Me.LabelSound.AutoSize = True
        Me.LabelSound.Enabled = False
        Me.LabelSound.Location = New System.Drawing.Point(1063, 162)
        Me.LabelSound.Name = "LabelSound"
        Me.LabelSound.Size = New System.Drawing.Size(36, 12)
        Me.LabelSound.TabIndex = 152
        Me.LabelSound.Text = "Sound"
        '
        'LabelTop
        '
        Me.LabelTop.AutoSize = True
        Me.LabelTop.Enabled = False
        Me.LabelTop.Location = New System.Drawing.Point(1063, 130)
        Me.LabelTop.Name = "LabelTop"
        Me.LabelTop.Size = New System.Drawing.Size(24, 12)
        Me.LabelTop.TabIndex = 150
        Me.LabelTop.Text = "Top"
        '
        'ButtonTemp100
        '
        Me.ButtonTemp100.BackColor = System.Drawing.Color.Khaki
        Me.ButtonTemp100.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonTemp100.Location = New System.Drawing.Point(90, 49)
        Me.ButtonTemp100.Name = "ButtonTemp100"
        Me.ButtonTemp100.Size = New System.Drawing.Size(42, 24)
        Me.ButtonTemp100.TabIndex = 154
        Me.ButtonTemp100.Text = "100℃"
        Me.ButtonTemp100.UseVisualStyleBackColor = False
        Me.ButtonTemp100.Visible = False
        '
        'ButtonTemp70
        '
        Me.ButtonTemp70.BackColor = System.Drawing.Color.Khaki
        Me.ButtonTemp70.Location = New System.Drawing.Point(88, 79)
        Me.ButtonTemp70.Name = "ButtonTemp70"
        Me.ButtonTemp70.Size = New System.Drawing.Size(42, 24)
        Me.ButtonTemp70.TabIndex = 155
        Me.ButtonTemp70.Text = "70℃"
        Me.ButtonTemp70.UseVisualStyleBackColor = False
        Me.ButtonTemp70.Visible = False
        '
        'ButtonTemp60
        '
        Me.ButtonTemp60.BackColor = System.Drawing.Color.Khaki
        Me.ButtonTemp60.Location = New System.Drawing.Point(88, 109)
        Me.ButtonTemp60.Name = "ButtonTemp60"
        Me.ButtonTemp60.Size = New System.Drawing.Size(42, 24)
        Me.ButtonTemp60.TabIndex = 156
        Me.ButtonTemp60.Text = "60℃"
        Me.ButtonTemp60.UseVisualStyleBackColor = False
        Me.ButtonTemp60.Visible = False
        '
        'ButtonTemp40
        '
        Me.ButtonTemp40.BackColor = System.Drawing.Color.Khaki
        Me.ButtonTemp40.Location = New System.Drawing.Point(86, 139)
        Me.ButtonTemp40.Name = "ButtonTemp40"
        Me.ButtonTemp40.Size = New System.Drawing.Size(42, 24)
        Me.ButtonTemp40.TabIndex = 157
        Me.ButtonTemp40.Text = "40℃"
        Me.ButtonTemp40.UseVisualStyleBackColor = False
        Me.ButtonTemp40.Visible = False
        '
        'PictureBoxMarker
        '
        Me.PictureBoxMarker.Image = CType(resources.GetObject("PictureBoxMarker.Image"), System.Drawing.Image)
        Me.PictureBoxMarker.Location = New System.Drawing.Point(1034, 16)
        Me.PictureBoxMarker.Name = "PictureBoxMarker"
        Me.PictureBoxMarker.Size = New System.Drawing.Size(24, 24)
        Me.PictureBoxMarker.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxMarker.TabIndex = 158
        Me.PictureBoxMarker.TabStop = False
        Me.PictureBoxMarker.Visible = False
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1428, 221)
        Me.Controls.Add(Me.PictureBoxMarker)
        Me.Controls.Add(Me.ButtonTemp40)
        Me.Controls.Add(Me.ButtonTemp60)
        Me.Controls.Add(Me.ButtonTemp70)
        Me.Controls.Add(Me.ButtonTemp100)
        Me.Controls.Add(Me.LabelHide)
        Me.Controls.Add(Me.LabelSound)
        Me.Controls.Add(Me.LabelTop)
        Me.Controls.Add(Me.LabelSig1)
        Me.Controls.Add(Me.LabelSig2)
        Me.Controls.Add(Me.LabelBeep)
        Me.Controls.Add(Me.Label85)
        Me.Controls.Add(Me.Label90)
        Me.Controls.Add(Me.Label95)
        Me.Controls.Add(Me.Label80)
        Me.Controls.Add(Me.Label10M)
        Me.Controls.Add(Me.LabelSave)
        Me.Controls.Add(Me.LabelOver)
        Me.Controls.Add(Me.Label100S)
        Me.Controls.Add(Me.LabelTime0)
        Me.Controls.Add(Me.LabelTime1)
        Me.Controls.Add(Me.LabelTime2)
        Me.Controls.Add(Me.LabelTime3)
        Me.Controls.Add(Me.LabelTime4)
        Me.Controls.Add(Me.LabelTime5)
        Me.Controls.Add(Me.LabelTime6)
        Me.Controls.Add(Me.LabelTime7)
        Me.Controls.Add(Me.LabelTime8)
        Me.Controls.Add(Me.LabelTime9)
        Me.Controls.Add(Me.LabelTime10)
        Me.Controls.Add(Me.LabelDebugTempPathName)
        Me.Controls.Add(Me.LabelMeWindowState)
        Me.Controls.Add(Me.LabelTempIconPathName)
        Me.Controls.Add(Me.LabelImageSaveSleepFirst)
        Me.Controls.Add(Me.LabelImageSaveSleepOther)
        Me.Controls.Add(Me.LabelImageSaveCount)
        Me.Controls.Add(Me.LabelTempOverFlag)
        Me.Controls.Add(Me.LabelImageSaveFlag)
        Me.Controls.Add(Me.LabelCenterMark)
        Me.Controls.Add(Me.LabelDrawing10mReadyFlag)
        Me.Controls.Add(Me.LabelIntervalCount)
        Me.Controls.Add(Me.LabelOffTime)
        Me.Controls.Add(Me.LabelSignal2Time)
        Me.Controls.Add(Me.LabelSignal1Time)
        Me.Controls.Add(Me.LabelOffHz)
        Me.Controls.Add(Me.LabelSignal2Hz)
        Me.Controls.Add(Me.LabelSignal1Hz)
        Me.Controls.Add(Me.LabelOFF)
        Me.Controls.Add(Me.LabelSignal2)
        Me.Controls.Add(Me.LabelSignal1)
        Me.Controls.Add(Me.LabelBeepEq)
        Me.Controls.Add(Me.LabelBeepFlag)
        Me.Controls.Add(Me.LabelUpdateIntervalUnit)
        Me.Controls.Add(Me.TextBoxUodateInterval)
        Me.Controls.Add(Me.ButtonDebugStart)
        Me.Controls.Add(Me.LabelDebugTempCount)
        Me.Controls.Add(Me.LabelDebugTempFileName)
        Me.Controls.Add(Me.ButtonTemp50)
        Me.Controls.Add(Me.LabelProgramVersion)
        Me.Controls.Add(Me.LabelDebugParameterFlag)
        Me.Controls.Add(Me.PictureBoxSizeChangeRightTurquoise)
        Me.Controls.Add(Me.LabelWarningTemp)
        Me.Controls.Add(Me.LabelGrapheTempMax)
        Me.Controls.Add(Me.ButtonDebugCheckMark)
        Me.Controls.Add(Me.LabelDebugIntervalFlag)
        Me.Controls.Add(Me.LabelDrawing100sFlag)
        Me.Controls.Add(Me.ButtonTemp95)
        Me.Controls.Add(Me.ButtonTemp90)
        Me.Controls.Add(Me.ButtonTemp85)
        Me.Controls.Add(Me.ButtonTemp80)
        Me.Controls.Add(Me.LabelWarningCount)
        Me.Controls.Add(Me.LabelWarningTempMax)
        Me.Controls.Add(Me.LabelDrawing100sReadyFlag)
        Me.Controls.Add(Me.LabelDrawing10mFlag)
        Me.Controls.Add(Me.LabelLabelCaptureMark_Left)
        Me.Controls.Add(Me.LabelCaptureMark)
        Me.Controls.Add(Me.GroupBoxWarningTemp)
        Me.Controls.Add(Me.CheckBoxFormAutoHide)
        Me.Controls.Add(Me.CheckBoxShadowRemove)
        Me.Controls.Add(Me.GroupBoxDrawingDuration)
        Me.Controls.Add(Me.PictureBoxCamera)
        Me.Controls.Add(Me.ButtonSetting)
        Me.Controls.Add(Me.LabelUpdateInterval)
        Me.Controls.Add(Me.LabelUnit)
        Me.Controls.Add(Me.TextBoxLastTemp)
        Me.Controls.Add(Me.TextBoxDataCount)
        Me.Controls.Add(Me.LabelLastTemp)
        Me.Controls.Add(Me.LabelDataCount)
        Me.Controls.Add(Me.Label80L)
        Me.Controls.Add(Me.Label70L)
        Me.Controls.Add(Me.Label60L)
        Me.Controls.Add(Me.Label50L)
        Me.Controls.Add(Me.Label40L)
        Me.Controls.Add(Me.Label90L)
        Me.Controls.Add(Me.Label100L)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.PictureBoxShadow)
        Me.Controls.Add(Me.CheckBoxFormTopMost)
        Me.Controls.Add(Me.Label100R)
        Me.Controls.Add(Me.Label90R)
        Me.Controls.Add(Me.Label80R)
        Me.Controls.Add(Me.Label70R)
        Me.Controls.Add(Me.Label60R)
        Me.Controls.Add(Me.Label50R)
        Me.Controls.Add(Me.Label40R)
        Me.Controls.Add(Me.CheckBoxPopupSoundOff)
        Me.Controls.Add(Me.GroupBoxPopupSound)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LabelHighTemperature)
        Me.Controls.Add(Me.LabelHighTemp)
        Me.Controls.Add(Me.LabelInitialOneSecond)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1450, 260)
        Me.MinimumSize = New System.Drawing.Size(1078, 260)
        Me.Name = "FormMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "AsCpuTempGraphe  Ver x.xx"
        CType(Me.PictureBoxSizeChangeRightTurquoise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxCamera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxShadow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxDrawingDuration.ResumeLayout(False)
        Me.GroupBoxDrawingDuration.PerformLayout()
        Me.GroupBoxWarningTemp.ResumeLayout(False)
        Me.GroupBoxWarningTemp.PerformLayout()
        Me.GroupBoxPopupSound.ResumeLayout(False)
        Me.GroupBoxPopupSound.PerformLayout()
        CType(Me.PictureBoxMarker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
