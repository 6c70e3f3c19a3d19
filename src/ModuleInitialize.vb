' Holds the program's shared state as public module fields: host, user and process names, dialog
' texts, log switches, display flags, debug temperature buffers, and several options read from
' My.Settings. Initialize then fixes the program title and version string, builds DialogTitle from
' them, and passes control on to StartParameterAcquisition. Fields that read My.Settings take
' their values once, when the module is first used, so a setting saved later in the run does not
' change them.
Imports System.Net
Imports System.Management

Module ModuleInitialize

    Public ComputerName As String = Dns.GetHostName()
    Public UserName As String = System.Environment.GetEnvironmentVariable("UserName")
    ''' <summary>
    ''' ProgramName keeps the running process name plus ".exe", while ProgramTitle is replaced by a
    ''' fixed title in Initialize.
    ''' </summary>
    Public ProgramName As String = System.Diagnostics.Process.GetCurrentProcess().ProcessName & ".exe"
    Public ProgramTitle As String = System.Diagnostics.Process.GetCurrentProcess().ProcessName
    Public ProgramVersion As String = ""
    Public DialogTitle As String = ""
    Public DialogTitlePrefix As String = ""
    Public DialogMessage As String = ""
    Public DialogAnswer As Integer = 0
    Public DebugModeFlag As Boolean = False
    Public DebugParameterFlag As Boolean = False
    Public DebugIntervalFlag As Boolean = False
    Public ExecutePathFileName As String = ""
    Public ExecutePathName As String = ""
    Public ExecuteFileName As String = ""
    Public ExecuteBaseName As String = ""
    ''' <summary>
    ''' Field initializers run in text order, so this name is built from the process name, not from
    ''' the title set later in Initialize.
    ''' </summary>
    Public ManualFileName As String = ProgramTitle & "_Manual.pdf"
    Public LogOutFlag As Boolean = False
    Public LogDebugOutFlag As Boolean = False
    Public KidouPathName As String = ""
    Public CommandLineArgumentAll As String = ""
    Public ConfigBaseName As String = ""
    Public ResolutionPathName As String = ""
    Public Drawing100sFlag As Boolean = False
    Public Drawing100sReadyFlag As Boolean = False
    Public Drawing10mFlag As Boolean = False
    Public Drawing10mReadyFlag As Boolean = False
    Public IconTestFlag As Boolean = False
    Public ArrayIndex As Integer = 0
    Public WarningTemp As Integer = 80
    Public ImageSaveFolder As String = ""
    Public DebugIntervalMsec As Integer = 0
    Public MinimumButtonFlag As Boolean = False
    Public CursorFlag As Boolean = False
    Public MarkerFlag As Boolean = False
    Public WindowLimitX As Integer = 0
    Public WindowMainWidth As Integer = -1

    Public BeginningOfLogData As String = "**********  Beginning Of Log   "
    Public EndOfLogData As String = "**********  End Of Log         "

    Public FormWaitEndFlag As Boolean = False
    Public ReStartFlag As Boolean = False
    Public HelpMessage As String

    ''' <summary>
    ''' My.Settings returns Object, and the value is converted to Boolean here; a missing setting
    ''' name fails when the module is first used.
    ''' </summary>
    Public TempMaxColorEnabled As Boolean = My.Settings("TempMaxColorEnabled")

    Public FileNameAddTempFlag As Boolean = My.Settings("FileNameAddTemp")


    Public DebugTempPathName As String = System.Environment.GetFolderPath(
        Environment.SpecialFolder.DesktopDirectory)
    Public DebugTempFileName As String = ""

    Public DebugTempArrayMax As Integer = 100000
    ''' <summary>
    ''' VB declares the upper bound, so each of these arrays has 100001 elements, indexed 0 to
    ''' 100000.
    ''' </summary>
    Public DebugTempDataArray(DebugTempArrayMax) As Integer
    Public DebugTempActionArray(DebugTempArrayMax) As String
    Public DebugTempArrayCount As Integer = 0
    Public DebugTempScreenOutCount As Integer = 0
    Public DebugTempReadyFlag As Boolean = False

    Public DebugTempFlag As Boolean = False

    Public DebugTempStandbyFlag As Boolean = False
    Public DebugTempSetFlag As Boolean = False

    Public ImageSaveSleepShowFlag As Boolean = False

    Public FileNameAddSleepFlag As Boolean = False

    Public FormSettingShowFlag As Boolean = False

    Public ImageSaveSleepFirst As Integer = 0
    Public ImageSaveSleepOther As Integer = 0

    Public SleepShowData As String = ""

    Public TempBarGrapheCountFlag As Boolean = My.Settings("TempBarGrapheCount")
    Public TempBarGrapheTimeFlag As Boolean = My.Settings("TempBarGrapheTime")
    Public TempBarGrapheMinimumValue As Integer = My.Settings("TempBarGrapheMinimumValue")
    Public TempBarGrapheInformationFlag As Boolean = My.Settings("TempBarGrapheInformation")

    Public TempBarGrapheFlag As Boolean = False

    Public MeasurementInterval As Integer = 6


    Public Sub Initialize(CallModule As String)

        ' The name found by reflection ("Initialize") is handed to the called routine as its
        ' caller.
        Dim PresentMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '共通変数の初期設定

        ProgramTitle = "AsCpuTempGraphe"
        ' Each assignment overwrites the one before, so only the last version string is kept.
        ProgramVersion = "Ver 0.00  2021-06-20  Sun  00:02:19"

        ProgramVersion = "Ver 2.62  2026-01-11  Sun  14:49:19"
        ProgramVersion = "Ver 2.62a 2026-01-11  Sun  15:18:19"
        ProgramVersion = "Ver 2.62b 2026-01-11  Sun  16:59:19"

        ProgramVersion = "Ver 2.62c 2026-01-13  Tue  21:47:19"
        ProgramVersion = "Ver 2.62d 2026-01-15  Thu  23:16:19"
        ' Overwrites characters 5 to 9, so the letter suffix becomes a space: "Ver 2.62d" becomes
        ' "Ver 2.62 ".
        Mid(ProgramVersion, 5, 5) = "2.62 "

        ' Left(…, 9) keeps the "Ver x.xx " part, so the title reads prefix, executable name, two
        ' spaces, then the version number.
        DialogTitle = DialogTitlePrefix & ProgramName & "  " & Left(ProgramVersion, 9)

        Call StartParameterAcquisition(PresentMethod)

    End Sub

End Module
