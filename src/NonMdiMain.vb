' Runs the main window of the client, with Option Compare Text making every string comparison here
' case-insensitive, such as the checks on sActiveScreen and on frm.Name. On Load,
' PreInitializeRoutine and then InitializeUHMILoad log startup and machine details, keep the form
' hidden while the docking manager, menus and the startup screen are built, check the license,
' hook global exception handlers, show the form and may start a 30-second database poll. Closing
' saves the window bounds and the layout of the active screen. SizeChanged passes the window state
' on to every open form. Two designer timers write randomized tag values and switch screens, but
' only while bRunSim is True.
Option Compare Text

Imports Crownwood.DotNetMagic.Menus
Imports Crownwood.DotNetMagic.Controls

Imports FendaToCustomControls

Imports FendaToCommon
Imports UHMIControls
Imports UHMIControls.Global

Imports System.Threading
Imports System.Drawing.Printing

Imports System.Data
Imports System.Data.SqlClient

Imports Microsoft.Win32
Imports System.Security.Principal
Imports System.Net.NetworkInformation

Imports System.Net.Sockets
Imports System.Net

Imports System.Management
Imports System.Runtime.InteropServices


Public Class NonMdiMain
    Inherits System.Windows.Forms.Form

#Region "New Stuff"

    ''' <summary>
    ''' Has no body; it runs first in the constructor, before InitializeComponent, so designer
    ''' controls do not exist yet when it runs.
    ''' </summary>
    Private Sub TestRoutine()

    End Sub

    ''' <summary>
    ''' Writes one diagnostic line per fact to the log. Each section has its own Try, so a failing
    ''' source, such as WMI or a registry key, logs its exception and the remaining sections still
    ''' run.
    ''' </summary>
    Private Sub LogSystemInfo()

        LogToFileWithoutCheck("PC Name : " & Environment.MachineName)
        LogToFileWithoutCheck("OS Description : " & RuntimeInformation.OSDescription)
        LogToFileWithoutCheck("OS Architecture : " & RuntimeInformation.OSArchitecture.ToString())

        Try
            LogToFileWithoutCheck("Ethernet & Wi/fi adapters :")
            ' If this lookup throws, the Catch below logs it and no adapters are listed.
            Dim oHost As IPHostEntry = Dns.GetHostEntry("")

            For Each ni As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()

                ' Only Wi-Fi and Ethernet adapters are listed; loopback, tunnel and other types
                ' are skipped.
                If ni.NetworkInterfaceType = NetworkInterfaceType.Wireless80211 Or ni.NetworkInterfaceType = NetworkInterfaceType.Ethernet Then
                    LogToFileWithoutCheck(vbTab & "Interface Name : " & ni.Name)
                    For Each uip As UnicastIPAddressInformation In ni.GetIPProperties().UnicastAddresses
                        ' Only IPv4 addresses are logged; IPv6 entries on the same adapter are
                        ' skipped.
                        If uip.Address.AddressFamily = AddressFamily.InterNetwork Then
                            LogToFileWithoutCheck(vbTab & vbTab & "IP Address : " & uip.Address.ToString())
                        End If
                    Next
                End If

            Next

        Catch ex As Exception
            LogToFileWithoutCheck(ex.ToString)
        End Try

        Try
            ' Opens the key of the first processor read-only; if the key or its value is missing,
            ' nothing is logged.
            Using oCpuKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Hardware\Description\System\CentralProcessor\0", Microsoft.Win32.RegistryKeyPermissionCheck.ReadSubTree)
                If oCpuKey IsNot Nothing Then
                    If oCpuKey.GetValue("ProcessorNameString") IsNot Nothing Then
                        LogToFileWithoutCheck("Processor Name : " & oCpuKey.GetValue("ProcessorNameString"))
                    End If
                End If
            End Using
        Catch ex As Exception
            LogToFileWithoutCheck(ex.ToString)
        End Try


        Try
            Using osSearcher As New ManagementObjectSearcher("Select * from Win32_OperatingSystem")

                For Each osInfo As ManagementObject In osSearcher.Get()
                    If osInfo("TotalVisibleMemorySize") IsNot Nothing Then

                        ' TotalVisibleMemorySize is in kilobytes, so dividing by 1024 twice gives
                        ' gigabytes, rounded to two places: 16658000 KB / 1048576 = 15.886, logged
                        ' as 15.89 GB.
                        Dim TotalPhysicalMemory = System.Math.Round(Convert.ToDouble(osInfo("TotalVisibleMemorySize")) / 1024 / 1024, 2)
                        LogToFileWithoutCheck("Usable RAM  :  " & TotalPhysicalMemory & " GB")
                    End If
                Next
            End Using
        Catch ex As Exception
            LogToFileWithoutCheck(ex.ToString)
        End Try

        Try
            LogToFileWithoutCheck("Environment.UserName : " & Environment.UserName)
            ' Both names are logged because they can differ: Environment.UserName is the bare
            ' account name, while the Windows identity name carries a domain or machine prefix.
            LogToFileWithoutCheck("System.Security.Principal.WindowsIdentity.GetCurrent().Name : " & System.Security.Principal.WindowsIdentity.GetCurrent().Name)
        Catch ex As Exception
            LogToFileWithoutCheck(ex.ToString)
        End Try


        Try
            LogToFileWithoutCheck("64 Bit Registry :")
            ' The explicit 64-bit view lets a 32-bit process read the native values instead of the
            ' redirected ones. The next block reads the 32-bit view, so the log shows both. Using
            ' disposes both keys, and a Nothing subkey is tolerated.
            Using localKey64 As RegistryKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64), oCurrentVersionKey64 = localKey64.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                If oCurrentVersionKey64 IsNot Nothing Then
                    If oCurrentVersionKey64.GetValue("ProductName") IsNot Nothing Then
                        LogToFileWithoutCheck(vbTab & "ProductName : " & oCurrentVersionKey64.GetValue("ProductName"))
                    End If
                    If oCurrentVersionKey64.GetValue("DisplayVersion") IsNot Nothing Then
                        LogToFileWithoutCheck(vbTab & "DisplayVersion : " & oCurrentVersionKey64.GetValue("DisplayVersion"))
                    End If
                    If oCurrentVersionKey64.GetValue("CurrentBuild") IsNot Nothing Then
                        LogToFileWithoutCheck(vbTab & "CurrentBuild : " & oCurrentVersionKey64.GetValue("CurrentBuild"))
                    End If
                    If oCurrentVersionKey64.GetValue("UBR") IsNot Nothing Then
                        LogToFileWithoutCheck(vbTab & "UBR : " & oCurrentVersionKey64.GetValue("UBR"))
                    End If
                End If
            End Using
        Catch ex As Exception
            LogToFileWithoutCheck(ex.ToString)
        End Try

        Try
            LogToFileWithoutCheck("32 Bit Registry :")
            Using localKey32 As RegistryKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32), oCurrentVersionKey32 = localKey32.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
                If oCurrentVersionKey32 IsNot Nothing Then
                    If oCurrentVersionKey32.GetValue("ProductName") IsNot Nothing Then
                        LogToFileWithoutCheck(vbTab & "ProductName : " & oCurrentVersionKey32.GetValue("ProductName"))
                    End If
                    If oCurrentVersionKey32.GetValue("DisplayVersion") IsNot Nothing Then
                        LogToFileWithoutCheck(vbTab & "DisplayVersion : " & oCurrentVersionKey32.GetValue("DisplayVersion"))
                    End If
                    If oCurrentVersionKey32.GetValue("CurrentBuild") IsNot Nothing Then
                        LogToFileWithoutCheck(vbTab & "CurrentBuild : " & oCurrentVersionKey32.GetValue("CurrentBuild"))
                    End If
                    If oCurrentVersionKey32.GetValue("UBR") IsNot Nothing Then
                        LogToFileWithoutCheck(vbTab & "UBR : " & oCurrentVersionKey32.GetValue("UBR"))
                    End If
                End If
            End Using

        Catch ex As Exception
            LogToFileWithoutCheck(ex.ToString)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Client initialization receives this form before InitializeComponent has created its designer
    ''' controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        TestRoutine()

        InitializeUHMIProphecyClient(Me)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SetStyle(ControlStyles.DoubleBuffer, True)
        ' With DoubleBuffer, all painting happens in WM_PAINT into an off-screen buffer, which
        ' reduces flicker when the docked screens redraw.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)

    End Sub

    ''' <summary>
    ''' Created in InitializeUHMILoad. OnMenu and the Closing handler use it, so they depend on Load
    ''' having run.
    ''' </summary>
    Private oDockingManager As UHMIControls.Global.DockingManager
    ''' <summary>
    ''' Read from the MitDSN system setting at load; an empty value means the poll timer is never
    ''' created.
    ''' </summary>
    Private sMitDSN As String = ""

    ''' <summary>
    ''' Created only when sMitDSN is set; it fires MitTimer_Tick every 30 seconds.
    ''' </summary>
    Private oTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Created only in auto-move mode; it snaps the window back once per second.
    ''' </summary>
    Private oAutoMoveTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Gates both simulator timers: Load enables tmrSimulate and tmrSwitchScreens from this value,
    ''' and both Tick handlers return at once while it is False.
    ''' </summary>
    Private bRunSim As Boolean = False


    Private Function GetVersionString() As String

        Dim Temp As Object = Split(My.Application.Info.Version.ToString, ".")
        Dim out As String = "Version "

        If UBound(Temp) >= 0 Then
            out &= Temp(0)
        End If

        For iidx = 1 To 2
            If UBound(Temp) >= iidx Then
                out &= "."
                out &= Temp(iidx)
            End If
        Next

        GetVersionString = out

    End Function

    ''' <summary>
    ''' The order matters. It logs, hides the form, creates the docking manager the screens need,
    ''' draws the menus and places the window. It then opens one startup screen, completes client
    ''' initialization, checks the license, hooks exception handlers, shows the form and starts the
    ''' optional poll.
    ''' </summary>
    Private Sub InitializeUHMILoad()
        LogToFileWithoutCheck("UHMI / Prophecy Client (" & GetVersionString() & ") starting...")
        LogSystemInfo()
        ' Keeps the form invisible while the screens are built; MyBase.Show below reveals it.
        Me.Hide()

        oDockingManager = New UHMIControls.Global.DockingManager(Me, "", Nothing)

        CreateMenus()
        ' Only a setting value of exactly 1 turns the mode on; the default 0 or any other value
        ' leaves it off.
        Dim bAutoWindowMove As Boolean = (mUHMISetting.GetUHMISetting("AutoMoveWindow", 0) = 1)
        ' Auto-move mode pins a borderless, maximized window at 0,0 with no control box, and the
        ' timer puts it back if it is moved or restored.
        If bAutoWindowMove Then
            Me.Left = 0
            Me.Top = 0
            Me.MinimizeBox = False
            Me.MaximizeBox = False
            Me.ControlBox = False
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            oAutoMoveTimer = New System.Windows.Forms.Timer
            AddHandler oAutoMoveTimer.Tick, AddressOf AutoMoveTimer_Tick
            oAutoMoveTimer.Interval = 1000
            oAutoMoveTimer.Enabled = True
        Else
            ' Each saved bound uses the current value as its default, so a first run keeps the
            ' designer size and position.
            Me.Left = GetUserSetting("NonMdiMain", "Left", Me.Left)
            Me.Top = GetUserSetting("NonMdiMain", "Top", Me.Top)
            Me.Width = GetUserSetting("NonMdiMain", "Width", Me.Width)
            Me.Height = GetUserSetting("NonMdiMain", "Height", Me.Height)
            Dim ws As FormWindowState = CType(GetUserSetting("NonMdiMain", "WindowState", Me.WindowState), Integer)
            ' A window saved as minimized would start hidden, so it is brought back maximized
            ' instead.
            If ws = FormWindowState.Minimized Then ws = FormWindowState.Maximized
            Me.WindowState = ws

            FixLeftTop(Me)
        End If

        Me.Text = My.Application.Info.Title
        ' When CustomStartup is 1, no startup screen is opened here.
        Dim bCustomStartup As Boolean = (mUHMISetting.GetUHMISetting("CustomStartup", 0) = 1)

        If bCustomStartup Then
        Else
            ' Snapshot viewer mode takes precedence over every startup setting below.
            If bSnapshotViewer Then
                sProgress = "Initializing Snapshot Viewer..."
                OnSnapshotView(Nothing, Nothing)
            Else
                ' The drive overview flag is read from the system registry, while the other three
                ' come from UHMI settings. The first flag that is set wins, in this order: drive
                ' overview, feedback values, min/max, live curve. With none set, the trend screen
                ' opens.
                Dim bStartupOnDriveOverview As Boolean = (mUHMISetting.GetSystemRegistryValue("UHMI", "StartupOnDriveOverview", 0, False) = 1)
                Dim bStarupOnFeedbackValuesOverview As Boolean = (mUHMISetting.GetUHMISetting("StartupOnFeedbackValuesOverview", 0) = 1)
                Dim bStartupOnMinMaxOverview As Boolean = (mUHMISetting.GetUHMISetting("StartupOnMinMaxOverview", 0) = 1)
                Dim bStartupOnLiveCurve As Boolean = (mUHMISetting.GetUHMISetting("StartupOnLiveCurve", 0) = 1)

                If bStartupOnDriveOverview Then
                    sProgress = "Initializing Drive Overview Screen..."
                    Dim sOverview As String = CStr(mUHMISetting.GetSystemRegistryValue("UHMI", "StartupDriveOverview", "", False))
                    Dim sOverviewServer As String = CStr(mUHMISetting.GetSystemRegistryValue("UHMI", "StartupDriveOverviewServer", CustomControlsModule.DefaultServer, False))
                    ClickOverview(sOverviewServer, sOverview)
                ElseIf bStarupOnFeedbackValuesOverview Then
                    sProgress = "Initializing Feedback Values Overview Screen..."
                    ' The feedback values and min/max screens reuse the StartupDriveOverview and
                    ' StartupDriveOverviewServer names, but read them through GetUHMISetting
                    ' rather than the system registry.
                    Dim sOverview As String = CStr(mUHMISetting.GetUHMISetting("StartupDriveOverview", ""))
                    Dim sOverviewServer As String = CStr(mUHMISetting.GetUHMISetting("StartupDriveOverviewServer", CustomControlsModule.DefaultServer))
                    ClickFeedbackValuesOverview(sOverviewServer, sOverview)
                ElseIf bStartupOnMinMaxOverview Then
                    sProgress = "Initializing Min/Max Overview Screen..."
                    Dim sOverview As String = CStr(mUHMISetting.GetUHMISetting("StartupDriveOverview", ""))
                    Dim sOverviewServer As String = CStr(mUHMISetting.GetUHMISetting("StartupDriveOverviewServer", CustomControlsModule.DefaultServer))
                    ClickMinMaxOverview(sOverviewServer, sOverview)
                ElseIf bStartupOnLiveCurve Then
                    sProgress = "Initializing Live Curve Screen..."
                    Dim sStartupLiveCurveScreen As String = CStr(mUHMISetting.GetUHMISetting("StartupLiveCurveScreen", ""))
                    Dim sStartupLiveCurveServer As String = CStr(mUHMISetting.GetUHMISetting("StartupLiveCurveServer", CustomControlsModule.DefaultServer))
                    ClickLiveCurves(sStartupLiveCurveServer, sStartupLiveCurveScreen)
                Else
                    sProgress = "Initializing Trend Screen..."
                    OnTrendMain(Nothing, Nothing)
                End If
            End If
        End If

        ' Runs after the startup screen has been opened.
        InitializeUHMIProphecyClientComplete()

        ' The license is not checked in snapshot viewer mode. Otherwise, an invalid license shows
        ' a message and End stops the process before the form is ever shown.
        If Not bSnapshotViewer And Not LicenseOk Then
            MsgBox("Your license appears to be invalid.  UHMI Core software will not run property without a valid license.  Please contact FendaTo for assistance.", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End
        End If

        ' The handlers are added only after startup, so exceptions raised while the startup screen
        ' opens do not reach them. ThreadException covers UI-thread exceptions; UnhandledException
        ' covers the rest.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf OnUnhandledException
        AddHandler Application.ThreadException, AddressOf OnThreadException

        MyBase.Show()

        sMitDSN = CStr(mUHMISetting.GetSystemRegistryValue("UHMI", "MitDSN", "", False))

        ' Polls only when a DSN is configured; the interval of 30000 ms is 30 seconds.
        If Not sMitDSN = "" Then
            oTimer = New System.Windows.Forms.Timer
            AddHandler oTimer.Tick, AddressOf MitTimer_Tick
            'using the interval property of the timer, we can determine how often
            'the function will be called. The time is set in milliseconds. In this example,
            '30 seconds is used (1000 milliseconds = 1 second)
            oTimer.Interval = 30000
            oTimer.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Runs a count query against the configured DSN on every tick. Any exception is caught with no
    ''' action, so a missing database never interrupts the UI.
    ''' </summary>
    Private Sub MitTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)

        Dim oDataReader As SqlDataReader = Nothing
        Try
            oDataReader = ADOSupport.ExecuteSQLWithReturn("Select Count(*) From SimpleRecipeGeneral", sMitDSN, 30)

            If oDataReader.Read Then
            End If

        Catch ex As Exception

        Finally
            ' The reader is still Nothing if the query threw, so it is checked before closing; an
            ' open reader is closed whether or not Read ran.
            If oDataReader IsNot Nothing AndAlso Not oDataReader.IsClosed Then oDataReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Snaps the window back to 0,0 and maximized once per second, whenever the user moved it or
    ''' changed its state.
    ''' </summary>
    Private Sub AutoMoveTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not Me.Left = 0 Or Not Me.Top = 0 Or Not Me.WindowState = FormWindowState.Maximized Then
            Me.Left = 0
            Me.Top = 0
            Me.WindowState = FormWindowState.Maximized
        End If

    End Sub

    ''' <summary>
    ''' PreInitializeRoutine has no body; InitializeUHMILoad does all the startup work. Both
    ''' designer simulator timers are then enabled from bRunSim.
    ''' </summary>
    Private Sub NonMdiMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PreInitializeRoutine()
        InitializeUHMILoad()

        If bRunSim Then
            MsgBox("Simulator enabled!")
        End If
        tmrSimulate.Enabled = bRunSim
        tmrSwitchScreens.Enabled = bRunSim
    End Sub

    'Handle any unhandled exceptions
    Private Sub OnThreadException(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        LogToFileWithoutCheck("OnThreadException-" & e.Exception.ToString)
        ' The file named in the message comes from the LogFileName system setting, with the
        ' per-user local app-data path as its default; it is read here only to build the message.
        Dim filename As String = CStr(mUHMISetting.GetSystemRegistryValue("UHMI", "LogFileName", Environment.ExpandEnvironmentVariables("%LocalAppData%\ProphecyUHMI\ProphecyUHMIErrors.log"), False))
        MsgBox("An unhandled error occurred.  The text was written to: " & filename)
    End Sub
    ''' <summary>
    ''' ExceptionObject is typed Object, and ToString works on it even when it is not an Exception.
    ''' For this event the runtime still ends the process after the handler returns.
    ''' </summary>
    Private Sub OnUnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        LogToFileWithoutCheck("OnUnhandledException-" & e.ExceptionObject.ToString)
        Dim filename As String = CStr(mUHMISetting.GetSystemRegistryValue("UHMI", "LogFileName", Environment.ExpandEnvironmentVariables("%LocalAppData%\ProphecyUHMI\ProphecyUHMIErrors.log"), False))
        MsgBox("An unhandled error occurred.  The text was written to: " & filename)
    End Sub

    Private Sub NonMdiMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The bounds are saved even in auto-move mode, where the next load ignores them. A
        ' minimized or maximized window saves its restore bounds, the ones Normal goes back to.
        Dim oBounds As Rectangle = If(WindowState = FormWindowState.Normal, Me.Bounds, Me.RestoreBounds)
        ' WindowState is stored as an integer and cast back on load, where a saved Minimized
        ' becomes Maximized.
        SetUserSetting("NonMdiMain", "WindowState", CInt(WindowState))
        SetUserSetting("NonMdiMain", "Left", oBounds.Left)
        SetUserSetting("NonMdiMain", "Top", oBounds.Top)
        SetUserSetting("NonMdiMain", "Width", oBounds.Width)
        SetUserSetting("NonMdiMain", "Height", oBounds.Height)

        ' The trend or snapshot layout is saved only when that screen is the active one.
        If sActiveScreen = "TrendMain" Then
            oDockingManager.SaveTrendState()
        End If

        If sActiveScreen = "SnapshotView" Then
            oDockingManager.SaveSnapshotState()
        End If

    End Sub

    'Menu Functions

    Protected Sub OnExit(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Passed to DrawMenu as the exit callback. Close raises the closing events, which save
        ' settings and prompt about unsaved client settings.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hosts a new frmOnMenu2 on every click, under the clicked item's text, and sets the caption
    ''' to "&lt;title&gt; - &lt;item&gt;". For example, "Second" gives "&lt;title&gt; - Second".
    ''' </summary>
    Public Sub OnMenu(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mc As MenuCommand = CType(sender, MenuCommand)

        oDockingManager.SwitchTo(New frmOnMenu2, mc.Text, UHMIControls.Global.DockingManager.State.Forms)

        Me.Text = My.Application.Info.Title & " - " & mc.Text
    End Sub

    ''' <summary>
    ''' Opens a new, separate, undocked window on every click.
    ''' </summary>
    Public Sub OnMenu3(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oForm As New frmOnMenu3()
        oForm.Show()
    End Sub

    Public Sub OnMenu2(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oForm As New frmOnMenu()
        oForm.Show()
    End Sub

    ''' <summary>
    ''' Draws a header menu on this form with OnExit as its exit callback. bFixMenu is set to False
    ''' just above, so only the Else branch runs and draws an empty header; the three-level item
    ''' tree is built only if that flag is True.
    ''' </summary>
    Private Sub CreateMenus()
        Dim bFixMenu As Boolean = False

        If bFixMenu Then
            MsgBox("Fix this")
            Dim ItemHead2 As New MenuItem("Header")
            '=========================================================
            '=============Level 1
            '=========================================================

            Dim Item13 As New MenuItem("First")
            Dim Item22 As New MenuItem("1 - Sub Menu #1", AddressOf Me.OnMenu)
            Dim Item23 As New MenuItem("1 - Sub Menu #2", AddressOf Me.OnMenu2)
            Dim Item24 As New MenuItem("1 - Sub Menu #3", AddressOf Me.OnMenu3)
            Item13.AddChild(Item22)
            Item13.AddChild(Item23)
            Item13.AddChild(Item24)

            Dim Item21 As New MenuItem("Second", AddressOf Me.OnMenu)
            Dim Item18 As New MenuItem("Third")

            Dim Item19 As New MenuItem("3 - Sub Menu #1", AddressOf Me.OnMenu)
            Dim Item20 As New MenuItem("3 - Sub Menu #2", AddressOf Me.OnMenu)
            Dim Item21b As New MenuItem("-")
            Dim Item21c As New MenuItem("3 - Sub Menu #4", AddressOf Me.OnMenu)

            Item18.AddChild(Item19)
            Item18.AddChild(Item20)
            Item18.AddChild(Item21b)
            Item18.AddChild(Item21c)

            ItemHead2.AddChild(Item13)
            ItemHead2.AddChild(Item21)
            ItemHead2.AddChild(Item18)
            ItemHead2.DrawMenu(Me, 28672, Nothing, AddressOf OnExit, Nothing, Nothing)
        Else
            Dim ItemHead2 As New MenuItem("Header")
            ItemHead2.DrawMenu(Me, 1191215917, Nothing, AddressOf OnExit, Nothing, Nothing)
        End If


    End Sub

    ''' <summary>
    ''' Ctrl+P takes a screenshot of this form; setting Handled stops further handling of the key.
    ''' </summary>
    Private Sub NonMdiMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Control Then
            If e.KeyCode = Keys.P Then
                ScreenShot(Me)
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has no body; Load calls it before InitializeUHMILoad.
    ''' </summary>
    Private Sub PreInitializeRoutine()

    End Sub

    ''' <summary>
    ''' If the client settings form is open with unsaved changes, the user is asked; Yes runs its
    ''' save handler. bDirty is cleared either way, so the user is not asked again for these
    ''' changes.
    ''' </summary>
    Private Sub NonMdiMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If ofrmClientSettings IsNot Nothing Then
            If ofrmClientSettings.bDirty Then
                If MessageBox.Show(Me, "Do you want to save changes?", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ofrmClientSettings.btnSave_Click(Nothing, Nothing)
                End If
                ofrmClientSettings.bDirty = False
            End If
        End If
    End Sub

    'I am not so sure if I should close child forms and re-launch?? or just minimize / maximize?
    Private Sub NonMdiMain_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged

        ' Minimizing the main window minimizes every open form, this one included.
        If Me.WindowState = FormWindowState.Minimized Then
            For Each frm As Form In Application.OpenForms
                frm.WindowState = FormWindowState.Minimized
            Next
        ElseIf Me.WindowState = FormWindowState.Normal Then

            ' Restoring sets every form except the splash screen back to Normal, then relayouts
            ' the header forms.
            For Each frm As Form In Application.OpenForms
                If Not TypeOf (frm) Is SplashScreen1 Then
                    frm.WindowState = FormWindowState.Normal
                    If TypeOf (frm) Is frmSIGMALikeHeaderWithTop3 Or TypeOf (frm) Is frmSIGMALikeHeader Then
                        ' A header form left at zero width is re-docked. Dock is set to None first
                        ' because assigning Fill again when it is already Fill would change
                        ' nothing and trigger no new layout.
                        If frm.Width = 0 Then
                            frm.Dock = DockStyle.None
                            frm.Dock = DockStyle.Fill
                        End If
                        If TypeOf (frm) Is frmSIGMALikeHeader Then
                            Dim oSIGMALikeHeader As frmSIGMALikeHeader = CType(frm, frmSIGMALikeHeader)
                            oSIGMALikeHeader.ResizeSub()
                        End If
                        If TypeOf (frm) Is frmSIGMALikeHeaderWithTop3 Then
                            Dim oSIGMALikeHeader As frmSIGMALikeHeaderWithTop3 = CType(frm, frmSIGMALikeHeaderWithTop3)
                            oSIGMALikeHeader.ResizeSub()
                        End If
                    End If
                End If
            Next

        ElseIf Me.WindowState = FormWindowState.Maximized Then

            For Each frm As Form In Application.OpenForms
                If Not TypeOf (frm) Is SplashScreen1 Then
                    ' The main form is skipped so its own Maximized state is not undone; Option
                    ' Compare Text makes this name match case-insensitive.
                    If Not frm.Name = "NonMdiMain" Then
                        frm.WindowState = FormWindowState.Normal
                    End If

                    If TypeOf (frm) Is frmSIGMALikeHeaderWithTop3 Or TypeOf (frm) Is frmSIGMALikeHeader Then
                        If frm.Width = 0 Then
                            frm.Dock = DockStyle.None
                            frm.Dock = DockStyle.Fill
                        End If
                        If TypeOf (frm) Is frmSIGMALikeHeader Then
                            Dim oSIGMALikeHeader As frmSIGMALikeHeader = CType(frm, frmSIGMALikeHeader)
                            oSIGMALikeHeader.ResizeSub()
                        End If
                        If TypeOf (frm) Is frmSIGMALikeHeaderWithTop3 Then
                            Dim oSIGMALikeHeader As frmSIGMALikeHeaderWithTop3 = CType(frm, frmSIGMALikeHeaderWithTop3)
                            oSIGMALikeHeader.ResizeSub()
                        End If
                    End If
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Picked on the first simulator tick and kept for later ticks. The fields below hold the last
    ''' simulated values between ticks.
    ''' </summary>
    Dim oUHMIClientWrapper As UHMIClientWrapper = Nothing
    Private fsDiameter As Single = 0
    Private fsY1 As Single = 0
    Private fsY2 As Single = 0
    Private fsY3 As Single = 0
    Private fsY4 As Single = 0

    ''' <summary>
    ''' Starts each simulated value from the server's live value on the first tick, then moves it by
    ''' a random step on every tick and writes it back. A value that leaves its range resets to the
    ''' range's middle.
    ''' </summary>
    Private Sub tmrSimulate_Tick(sender As Object, e As EventArgs) Handles tmrSimulate.Tick
        'Simulate Test

        If bRunSim = False Then Return

        Dim WinderIsRunning As String = "C2W_Winder_is_RUNNING"

        Dim DiaFB As String = "C2W_RW_DIAFB_IN"
        Dim PayoutLoad As String = "C2W_RR_LoadFb_PLI"
        Dim TorqueDiff As String = "C2W_Drum_Trq_Diff_Pct"
        Dim SpeedFB As String = "C2W_BD_SpdFB_FPM"
        Dim TakeUpLoad As String = "C2W_UW_TenFB_PLI"

        Dim BetweenSetsSignal As String = "C2W_Winder_Between_Sets"

        If oUHMIClientWrapper Is Nothing Then

            ' Stops at the first enabled wrapper named DefaultServer; if none matches, the last
            ' wrapper visited stays selected.
            For Each kvPair As Generic.KeyValuePair(Of String, UHMIClientWrapper) In CustomControlsModule.m_oServers
                oUHMIClientWrapper = kvPair.Value
                If oUHMIClientWrapper.Enabled AndAlso oUHMIClientWrapper.sName = CustomControlsModule.DefaultServer Then
                    Exit For
                End If
            Next

            ' Seeds Rnd from the system timer, so each run produces a different sequence.
            Randomize()

            ' Sets the running flag once, when the wrapper is first chosen.
            oUHMIClientWrapper.oUHMIClient.SetScaledTagValue(WinderIsRunning, 1)

            fsDiameter = oUHMIClientWrapper.oUHMIClient.GetScaledTagValue(DiaFB)
            fsY1 = oUHMIClientWrapper.oUHMIClient.GetScaledTagValue(PayoutLoad)
            fsY2 = oUHMIClientWrapper.oUHMIClient.GetScaledTagValue(TorqueDiff)
            fsY3 = oUHMIClientWrapper.oUHMIClient.GetScaledTagValue(SpeedFB)
            fsY4 = oUHMIClientWrapper.oUHMIClient.GetScaledTagValue(TakeUpLoad)

        End If

        ' Rnd returns a value from 0 up to, but not including, 1, so each step is under 3. The
        ' range is 5 to 20, and a value outside it resets to 10. For example, 19 + 2.4 = 21.4
        ' exceeds 20 and becomes 10.
        If Rnd() > 0.5 Then
            fsY1 += Rnd() * 3
        Else
            fsY1 -= Rnd() * 3
        End If
        If fsY1 > 20 Then
            fsY1 = 10
        End If
        If fsY1 < 5 Then
            fsY1 = 10
        End If
        oUHMIClientWrapper.oUHMIClient.SetScaledTagValue(PayoutLoad, fsY1)

        ' Steps are under 5 within 0 to 100; a value outside that range resets to 50.
        If Rnd() > 0.5 Then
            fsY2 += Rnd() * 5
        Else
            fsY2 -= Rnd() * 5
        End If
        If fsY2 > 100 Then
            fsY2 = 50
        End If
        If fsY2 < 0 Then
            fsY2 = 50
        End If
        oUHMIClientWrapper.oUHMIClient.SetScaledTagValue(TorqueDiff, fsY2)

        ' Steps are under 100 within 0 to 7000; a value outside that range resets to 3500.
        If Rnd() > 0.5 Then
            fsY3 += Rnd() * 100
        Else
            fsY3 -= Rnd() * 100
        End If
        If fsY3 > 7000 Then
            fsY3 = 3500
        End If
        If fsY3 < 0 Then
            fsY3 = 3500
        End If
        oUHMIClientWrapper.oUHMIClient.SetScaledTagValue(SpeedFB, fsY3)

        ' Steps are under 2 within 0 to 4; a value outside that range resets to 2.
        If Rnd() > 0.5 Then
            fsY4 += Rnd() * 2
        Else
            fsY4 -= Rnd() * 2
        End If
        If fsY4 > 4 Then
            fsY4 = 2
        End If
        If fsY4 < 0 Then
            fsY4 = 2
        End If
        oUHMIClientWrapper.oUHMIClient.SetScaledTagValue(TakeUpLoad, fsY4)

        ''==================================================================
        fsDiameter += mUHMISetting.GetUHMISetting("TestDiameterAdd", 5)
        ' The diameter grows by TestDiameterAdd each tick, default 5. From 4 that gives 4, 9, …
        ' 59, then 64, which exceeds 60, so it wraps to 4 and the between-sets tag is pulsed.
        If fsDiameter > 60 Then
            fsDiameter = 4
            oUHMIClientWrapper.oUHMIClient.ResetRawTagValue(BetweenSetsSignal, 1, 2000, 0)


            ' Blocks the UI thread for 750 ms before the new diameter is written.
            Thread.Sleep(750)
        End If
        oUHMIClientWrapper.oUHMIClient.SetScaledTagValue(DiaFB, fsDiameter)

    End Sub

    ''' <summary>
    ''' Opens the live curve screen on the configured server with an empty screen name, then
    ''' reschedules itself for a random time.
    ''' </summary>
    Private Sub tmrSwitchScreens_Tick(sender As Object, e As EventArgs) Handles tmrSwitchScreens.Tick

        If bRunSim = False Then Return

        ' Once this flag is set, the timer disables itself, and nothing in this handler enables it
        ' again.
        If Utility.bLiveCurvesStopSwitchingScreens Then
            tmrSwitchScreens.Enabled = False
            Return
        End If

        Dim sStartupLiveCurveServer As String = CStr(mUHMISetting.GetUHMISetting("StartupLiveCurveServer", CustomControlsModule.DefaultServer))

        ClickLiveCurves(sStartupLiveCurveServer, "")

        ' Math.Floor(60 * Rnd) gives 0 to 59, so the next switch comes 120 to 179 seconds later.
        ' For example, Rnd = 0.5 gives 30, which means 150000 ms.
        tmrSwitchScreens.Interval = 120000 + 1000 * CInt(Math.Floor(60 * Rnd))
        Console.WriteLine("tmrSwitchScreens.interval=" & tmrSwitchScreens.Interval)

    End Sub

End Class 'NonMdiMain
