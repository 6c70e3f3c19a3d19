Imports System.Management

Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------       
    '   Variable Declaration
    '----------------------------------------------------------------------------- 

    '温度記録の保存用配列
    Dim CpuTempArray() As Integer
    ''' <summary>
    ''' Declared without bounds, so this array and CpuTempArray above are Nothing until ReDim.
    ''' Indexing either one earlier throws NullReferenceException.
    ''' </summary>
    Dim TimeArray() As String

    ''' <summary>
    ''' Const values are substituted at compile time, so any ReDim, loop bound or index check
    ''' written with this name picks up a new value only after a rebuild.
    ''' </summary>
    Const ArrayIndexMax As Integer = 101

    ''' <summary>
    ''' As a compile-time constant it cannot be changed at run time; any drawing code that needs an
    ''' adjustable width would have to read a field instead.
    ''' </summary>
    Const LineWidth As Integer = 1



    '各種高温装着時 多数ラベル作成・制御
    Dim LabelArray() As Label

    ''' <summary>
    ''' A DateTime field holds DateTime.MinValue until it is assigned.
    ''' </summary>
    Dim DebagStartTime As DateTime
    ''' <summary>
    ''' Subtracting these two before both have been assigned gives a span measured from
    ''' DateTime.MinValue, not a real elapsed time.
    ''' </summary>
    Dim DebugEndTime As DateTime

    ''' <summary>
    ''' It stays Nothing until something assigns it, so any code that adds components to it or
    ''' disposes it must check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents: assigning a new control to one of these fields detaches the
    ''' Handles-clause handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ButtonClose As Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update the labels and
    ''' text boxes below directly without Invoke.
    ''' </summary>
    Friend WithEvents Timer1Sec As Timer
    Friend WithEvents PictureBoxSizeChangeRightTurquoise As PictureBox
    ''' <summary>
    ''' A NotifyIcon stays in the notification area until it is hidden or disposed, so closing the
    ''' form without doing either can leave a stale icon behind.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label100L As Label
    Friend WithEvents Label90L As Label
    Friend WithEvents Label40L As Label
    Friend WithEvents Label50L As Label
    Friend WithEvents Label60L As Label
    Friend WithEvents Label70L As Label
    Friend WithEvents Label80L As Label
    Friend WithEvents LabelDataCount As Label
    Friend WithEvents LabelLastTemp As Label
    Friend WithEvents TextBoxDataCount As TextBox
    Friend WithEvents TextBoxLastTemp As TextBox
    Friend WithEvents LabelUnit As Label
    Friend WithEvents LabelUpdateInterval As Label
    Friend WithEvents Label80R As Label
    Friend WithEvents Label70R As Label
    Friend WithEvents Label60R As Label
    Friend WithEvents Label50R As Label
    Friend WithEvents Label40R As Label
    Friend WithEvents Label90R As Label
    Friend WithEvents Label100R As Label
    Friend WithEvents CheckBoxFormTopMost As CheckBox
    ''' <summary>
    ''' These eleven labels are separate fields, not an array, so code that loops over them must
    ''' first gather them into a collection.
    ''' </summary>
    Friend WithEvents LabelTime0 As Label
    Friend WithEvents LabelTime1 As Label
    Friend WithEvents LabelTime2 As Label
    Friend WithEvents LabelTime3 As Label
    Friend WithEvents LabelTime4 As Label
    Friend WithEvents LabelTime5 As Label
    Friend WithEvents LabelTime6 As Label
    Friend WithEvents LabelTime7 As Label
    Friend WithEvents LabelTime8 As Label
    Friend WithEvents LabelTime9 As Label
    Friend WithEvents LabelTime10 As Label
    Friend WithEvents ButtonSetting As Button
    Friend WithEvents PictureBoxCamera As PictureBox
    Friend WithEvents PictureBoxShadow As PictureBox
    Friend WithEvents LabelCaptureMark As Label
    Friend WithEvents LabelHighTemp As Label
    Friend WithEvents LabelHighTemperature As Label
    Friend WithEvents GroupBoxDrawingDuration As GroupBox
    Friend WithEvents RadioButtonDrawing10m As RadioButton
    Friend WithEvents CheckBoxShadowRemove As CheckBox
    Friend WithEvents CheckBoxFormAutoHide As CheckBox
    Friend WithEvents GroupBoxWarningTemp As GroupBox
    ''' <summary>
    ''' Radio buttons that share a parent container and keep the default AutoCheck uncheck each
    ''' other automatically, so at most one of these four can be checked.
    ''' </summary>
    Friend WithEvents RadioButtonTemp80 As RadioButton
    Friend WithEvents RadioButtonTemp85 As RadioButton
    Friend WithEvents RadioButtonTemp90 As RadioButton
    Friend WithEvents RadioButtonTemp95 As RadioButton
    Friend WithEvents LabelDrawing100sReadyFlag As Label
    Friend WithEvents LabelDrawing10mFlag As Label
    Friend WithEvents LabelCenterMark As Label
    Friend WithEvents LabelLabelCaptureMark_Left As Label
    Friend WithEvents GroupBoxPopupSound As GroupBox
    Friend WithEvents RadioButtonPopupBeep As RadioButton
End Class
