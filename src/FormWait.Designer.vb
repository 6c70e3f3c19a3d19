<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWait
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWait))
        Me.PictureBoxSizeChange = New System.Windows.Forms.PictureBox()
        Me.TextBoxMessage = New System.Windows.Forms.TextBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelRemainingTime = New System.Windows.Forms.Label()
        Me.TextBoxCallModuleName = New System.Windows.Forms.TextBox()
        Me.ButtonEnd = New System.Windows.Forms.Button()
        Me.Timer1Sec = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxSizeChange
        '
        Me.PictureBoxSizeChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxSizeChange.Enabled = False
        Me.PictureBoxSizeChange.Image = CType(resources.GetObject("PictureBoxSizeChange.Image"), System.Drawing.Image)
        Me.PictureBoxSizeChange.Location = New System.Drawing.Point(232, 122)
        Me.PictureBoxSizeChange.Name = "PictureBoxSizeChange"
        Me.PictureBoxSizeChange.Size = New System.Drawing.Size(12, 12)
        Me.PictureBoxSizeChange.TabIndex = 34
        Me.PictureBoxSizeChange.TabStop = False
        '
        'TextBoxMessage
        '
        Me.TextBoxMessage.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxMessage.Location = New System.Drawing.Point(23, 46)
        Me.TextBoxMessage.Multiline = True
        Me.TextBoxMessage.Name = "TextBoxMessage"
        Me.TextBoxMessage.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxMessage.TabIndex = 37
        Me.TextBoxMessage.Text = "    本当に終了しますか？"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(132, 74)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(100, 50)
        Me.ButtonCancel.TabIndex = 38
        Me.ButtonCancel.Text = "取り消し Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelRemainingTime
        '
        Me.LabelRemainingTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRemainingTime.AutoSize = True
        Me.LabelRemainingTime.Location = New System.Drawing.Point(189, 59)
        Me.LabelRemainingTime.Name = "LabelRemainingTime"
        Me.LabelRemainingTime.Size = New System.Drawing.Size(43, 12)
        Me.LabelRemainingTime.TabIndex = 40
        Me.LabelRemainingTime.Text = "Remain"
        '
        'TextBoxCallModuleName
        '
        Me.TextBoxCallModuleName.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxCallModuleName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxCallModuleName.Location = New System.Drawing.Point(15, 18)
        Me.TextBoxCallModuleName.Multiline = True
        Me.TextBoxCallModuleName.Name = "TextBoxCallModuleName"
        Me.TextBoxCallModuleName.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxCallModuleName.TabIndex = 41
        Me.TextBoxCallModuleName.Text = "自動保存が有効ですが"
        '
        'ButtonEnd
        '
        Me.ButtonEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEnd.BackColor = System.Drawing.Color.Pink
        Me.ButtonEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonEnd.Location = New System.Drawing.Point(12, 74)
        Me.ButtonEnd.Name = "ButtonEnd"
        Me.ButtonEnd.Size = New System.Drawing.Size(100, 50)
        Me.ButtonEnd.TabIndex = 42
        Me.ButtonEnd.Text = " 終 了   End"
        Me.ButtonEnd.UseVisualStyleBackColor = False
        '
        'Timer1Sec
        '
        Me.Timer1Sec.Interval = 200
        '
        'FormWait
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(244, 136)
        Me.Controls.Add(Me.ButtonEnd)
        Me.Controls.Add(Me.TextBoxCallModuleName)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.LabelRemainingTime)
        Me.Controls.Add(Me.TextBoxMessage)
        Me.Controls.Add(Me.PictureBoxSizeChange)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(260, 175)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(260, 175)
        Me.Name = "FormWait"
        Me.Text = "FormWait"
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBoxSizeChange As PictureBox
    Friend WithEvents ButtonCancel As Button
    Public WithEvents TextBoxMessage As TextBox
    Friend WithEvents LabelRemainingTime As Label
    Public WithEvents TextBoxCallModuleName As TextBox
    Friend WithEvents ButtonEnd As Button
    Friend WithEvents Timer1Sec As Timer
End Class
