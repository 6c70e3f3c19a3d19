' Holds the shared state of a partial Windows Forms form: window widths, drawing offsets and grid
' spacing, a sample capacity, flags and counters, pens named by value band, and values read from
' application settings. Field initializers run in declaration order before the constructor body,
' so every My.Settings value here is read once when the form is constructed; later changes to the
' settings do not reach these fields. The constructor builds the designer controls. FormMainLoad
' then shows the form, restores its normal state and applies the top-most choice from a check box.
Imports System.ComponentModel 'Cancel
Imports System.Management '<--VB 別途参照の追加が必要
Imports System.Security.Cryptography
Imports System.Security.Policy

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private ThisFormName As String = ""
    Private CpuTempFlag As Boolean = False
    Private CpuTempGetFlag As Boolean = True
    Private CpuTempErrorFlag As Boolean = False
    Private CpuTempValue As Integer = 0
    Private LabelTempTop As Integer = 0
    Private FormReadyFlag As Boolean = False
    Private WidthNarrow As Integer = 1078
    Private WidthNormal As Integer = 1210
    Private WidthWide As Integer = 1450
    ''' <summary>
    ''' If the UserProfile variable is missing, GetEnvironmentVariable returns Nothing and VB
    ''' concatenation treats it as an empty string, so the path becomes just "\DeskTop".
    ''' </summary>
    Private ImagePathName As String = Environment.GetEnvironmentVariable("UserProfile") & "\DeskTop"
    ''' <summary>
    ''' 60 * 60 * 24 = 86400, one slot per second of a day, plus one extra slot, for 86401 in total;
    ''' it is Public, so code outside the form can read or change it.
    ''' </summary>
    Public ArrayAllocation As Integer = (60 * 60 * 24) + 1
    Private ByougaIchi As Integer = 0
    Public ArrayCount As Integer = 0
    Private xPoint As Integer = 0
    Private yPoint As Integer = 0
    Private cPoint As Integer = 0
    Private TateSen As Integer = 0

    Private xDot As Integer = 6
    Private yDot As Integer = 6
    Private xLast As Integer = 0
    Private yLast As Integer = 0
    Private vLineBase As Integer = 5 '100s基準X軸
    Private hLineBase As Integer = 10 '横グラフライン１本目Y軸
    Private hLineStep As Integer = 30 '横グラフライン間隔
    Private IntervalCount As Integer = 0

    '=====WidthNarrow Size option=====
    Private yLineLimit As Integer = 300
    ''' <summary>
    ''' These correction offsets belong to the WidthNarrow size option under the header above; the X
    ''' and Y pairs both start as 0 and 3.
    ''' </summary>
    Private xLineHosei1 As Integer = 0
    Private xLineHosei2 As Integer = 3
    Private yLineHosei1 As Integer = 0
    Private yLineHosei2 As Integer = 3
    '=================================

    Dim TempPointColor100over As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Red, 3)
    ''' <summary>
    ''' Except for the red 100over pen above, every point pen is black with width 3, so bands below
    ''' 100 are drawn identically until one of these colors is changed.
    ''' </summary>
    Dim TempPointColor90to99r As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
    Dim TempPointColor80to89 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
    Dim TempPointColor70to79 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
    Dim TempPointColor60to69 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
    Dim TempPointColor50to59 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
    Dim TempPointColor41to49 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
    Dim TempPointColor40under As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)

    ''' <summary>
    ''' The grid-line pens have width 1; the 100, 90 and 80 lines share red, and the colors then
    ''' step through HotPink, Lime, DodgerBlue and Blue.
    ''' </summary>
    Dim HorizonLineColot100 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Red, 1)
    Dim HorizonLineColot90 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Red, 1)
    Dim HorizonLineColot80 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Red, 1)
    Dim HorizonLineColot70 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.HotPink, 1)
    Dim HorizonLineColot60 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Lime, 1)
    Dim HorizonLineColot50 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.DodgerBlue, 1)
    Dim HorizonLineColor40 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Blue, 1)

    ''' <summary>
    ''' The line pens use the same palette as the grid pens but shifted by band: 90–99 and 80–89 are
    ''' red, 70–79 and 60–69 are HotPink, and 41–49 is DodgerBlue.
    ''' </summary>
    Dim TempLineColot100 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Red, 1)
    Dim TempLineColot90to99 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Red, 1)
    Dim TempLineColot80to89 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Red, 1)
    Dim TempLineColot70to79 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.HotPink, 1)
    Dim TempLineColot60to69 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.HotPink, 1)
    Dim TempLineColot50to59 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Lime, 1)
    Dim TempLineColot41to49 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.DodgerBlue, 1)
    Dim TempLineColor40 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Blue, 1)

    Private DataCount2 As Integer = 0
    Private RenzokuCount As Integer = 0
    Private KyuTemp As Integer = 0
    Private IconTemp As Integer = 0
    Private LabelArrayIndex As Integer = 0
    Private LabelArrayCount As Integer = 0
    Private LabelArrayIndexMax As Integer = 10
    Private TempIconPathName As String = ""
    Private TempIconFileName As String = ""
    Private TempIconFileFlag As Boolean = False
    Private IconTestCount As Integer = 0
    Public WarningCount As Integer = 0
    Private RealTimeMSs As String = ""
    Private RealTime1S As Integer = 0
    Private RealTime6S As Integer = 0
    Private fff As Integer = 0
    Private NextAdj As Integer = 0
    Private AutoSaveFlag As Boolean = False
    Private Drawing100sFlag As Boolean = False
    Private Drawing10mFlag As Boolean = False
    Private strActiveDelayTime As String = ""
    Private IntActiveDelayTime As Integer = 0
    Private DebugOutValue As String = ""
    Private DebugOutNumber As String = ""
    Private GrapheTempMax As Integer = 0
    Private WarningTempMax As Integer = 0
    Private WarningMarkLeft As Integer = 0
    Private WarningMarkAdjustment As Integer = -5
    Private TempUpper40Flag As Boolean = False
    Private TempUpper50Flag As Boolean = False
    Private TempUpper60Flag As Boolean = False
    Private TempUpper70Flag As Boolean = False
    Private TempUpper75Flag As Boolean = False
    Private TempUpper80Flag As Boolean = False
    Private TempUpper85Flag As Boolean = False
    Private TempUpper90Flag As Boolean = False
    Private TempUpper95Flag As Boolean = False
    Private TempUpper100Flag As Boolean = False
    ''' <summary>
    ''' The setting is looked up by its string key and converted to Integer during construction; a
    ''' stored value that cannot convert makes the form's construction throw.
    ''' </summary>
    Private Adjustment1SecTime As Integer = My.Settings("Adjustment1SecTime") 'メーターの動き補正

    Private MojiAlpha As String = ""
    Private MojiRed As String = ""
    Private MojiGreen As String = ""
    Private MojiBlue As String = ""
    ''' <summary>
    ''' Each component starts at -1, outside the 0–255 range of a color component, so it cannot be
    ''' mistaken for a real component value.
    ''' </summary>
    Private ColorAlpha As Integer = -1
    Private ColorRed As Integer = -1
    Private ColorGreen As Integer = -1
    Private ColorBlue As Integer = -1
    ''' <summary>
    ''' Both brushes start as opaque white: alpha, red, green and blue are all 255.
    ''' </summary>
    Public TempMaxColorOutSide As SolidBrush = New SolidBrush(Color.FromArgb(255, 255, 255, 255))
    Public TempMaxColorInSide As SolidBrush = New SolidBrush(Color.FromArgb(255, 255, 255, 255))
    Private SettingDetailShowFlag As Boolean = False
    Private OverOnlyFlag As Boolean = False

    Private FileNameAddTemp As String = ""
    Private ImageSaveCount As Integer = 0
    Private ImageSaveFlag As Boolean = False
    Private PreSoundBeforeSec As Integer = My.Settings("PreSoundBeforeSec") 'サウンド再生までの秒数
    ''' <summary>
    ''' This copies PreSoundBeforeSec only because that field is declared first. Moving this line
    ''' above it would copy 0 instead.
    ''' </summary>
    Private PBBS As Integer = PreSoundBeforeSec
    Private PreSoundCount As Integer = My.Settings("PreSoundCount") 'サウンド再生まで何回連続で超過があればサウンドを再生する。　このPreSoundCountを小さくしすぎるとノイズの可能性が出てくる
    Private SaveSoundCount As Integer = My.Settings("SaveSoundCount") 'オンデマンド記録開始までの時間コマンドパラメータで渡されたほうが優先
    Private TempOverFlag As Boolean = False
    ''' <summary>
    ''' Like the other settings fields, this Boolean is fixed when the form is constructed.
    ''' </summary>
    Private InitialOneSecondIntervalsFlag As Boolean = My.Settings("InitialOneSecondIntervals")
    Private WarningTempFlag As Boolean = False
    Private DrawingDurationSec As Integer = 0
    Private AdminFlag As Boolean = False
    Private WindowStateType As String = ""
    Private WindowStateValue As String = ""
    Private TimerSettingCount As Integer = 15


    Private CaptureMarkLeft As Integer = 0
    Private MarkerLeftHosei As Integer = 6
    Private CursorFlag As Boolean = My.Settings("CursorCustom")
    Private MarkerFlag As Boolean = My.Settings("MarkerCustom")


    ''' <summary>
    ''' In VB, the field initializers above run after the base constructor and before
    ''' InitializeComponent, so every settings value is already read before any control exists.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The caller passes CallModule in. The method name is taken by reflection and prefixed with
    ''' ThisFormName, which is still an empty string unless it is assigned elsewhere.
    ''' </summary>
    Public Sub FormMainLoad(ByVal CallModule As String)
        Dim wkMethod As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name

        ' Show makes the form visible first, and Normal then undoes any minimized or maximized
        ' state.
        Me.Show()
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        ' TopMost is set to True first, which raises the window above others. It is cleared only
        ' when the check box is unchecked, so the form ends top-most exactly when the check box is
        ' checked.
        Me.TopMost = True
        If Me.CheckBoxFormTopMost.Checked = False Then
            Me.TopMost = False
        End If

    End Sub
End Class
