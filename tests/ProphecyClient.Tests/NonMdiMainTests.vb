Imports System.Reflection
Imports Crownwood.DotNetMagic.Menus
Imports PriorityOneSolutionsCustomControls
Imports UHMIControls.Global

''' <summary>
''' Tests of the main window, built through ShowMain and the settings helpers of the UHMITest base.
''' Private members are reached by reflection, so renaming oTimer, bRunSim, OnKeyDown, MitTimer_Tick
''' or tmrSimulate_Tick in NonMdiMain breaks these tests at run time, not at compile time.
''' </summary>
Public Class NonMdiMainTests
    Inherits UHMITest

    ''' <summary>
    ''' GetField returns Nothing when no such field exists, so a renamed field surfaces as a
    ''' NullReferenceException at GetValue or SetValue.
    ''' </summary>
    Private Shared Function PrivateField(ByVal sName As String) As FieldInfo
        Return GetType(NonMdiMain).GetField(sName, BindingFlags.Instance Or BindingFlags.NonPublic)
    End Function

    ''' <summary>
    ''' The arguments must match the method's parameters in count and type. An exception thrown
    ''' inside reaches the test wrapped in a TargetInvocationException, and a name with overloads
    ''' makes GetMethod throw AmbiguousMatchException.
    ''' </summary>
    Private Shared Sub CallPrivate(ByVal oMain As NonMdiMain, ByVal sName As String, ByVal ParamArray oArguments As Object())
        GetType(NonMdiMain).GetMethod(sName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(oMain, oArguments)
    End Sub

    <Fact>
    Public Sub SnapshotViewerOpensOnTheSnapshotScreenUnderAMenuBarWithExit()
        ' Single fails if more than one header screen is docked, so this also checks that only one
        ' screen is left in the window.
        Using oMain As NonMdiMain = ShowMain()
            Assert.True(oMain.Visible)
            Assert.Equal("SnapshotView", sActiveScreen)
            Assert.Equal("SnapshotView", oMain.Controls.OfType(Of frmSIGMALikeHeader)().Single().Text)
            Assert.Equal("Exit", oMain.MainMenuStrip.Items.Cast(Of ToolStripItem)().Last().Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartUpIsLoggedAndAFailingSourceLeavesTheOthers()
        ' Only start-up's logging matters here, so the window is disposed at once and the log file
        ' is read afterwards.
        ShowMain().Dispose()
        Dim sLog As String = IO.File.ReadAllText(sLogFile)
        ' The version must show as three dot-separated numbers: major, minor and build.
        Assert.Matches("UHMI / Prophecy Client \(Version \d+\.\d+\.\d+\) starting\.\.\.", sLog)
        Assert.Contains("PC Name : " & Environment.MachineName, sLog)
        ' Mono has no WMI: the memory source fails, logs its exception, and the later ones come.
        Assert.Contains("ManagementObjectSearcher", sLog)
        Assert.Contains("Environment.UserName : " & Environment.UserName, sLog)
        ' Only the label is checked, because its value depends on the machine.
        Assert.Contains("32 Bit Registry :", sLog)
    End Sub

    <Fact>
    Public Sub SavedBoundsComeBackOnAScreen()
        ' All five values are saved before ShowMain, so they are in place when the window opens.
        SetUserSetting("NonMdiMain", "Left", 100)
        SetUserSetting("NonMdiMain", "Top", 120)
        SetUserSetting("NonMdiMain", "Width", 640)
        SetUserSetting("NonMdiMain", "Height", 480)
        SetUserSetting("NonMdiMain", "WindowState", CInt(FormWindowState.Normal))
        Using oMain As NonMdiMain = ShowMain()
            Assert.Equal(New Drawing.Rectangle(100, 120, 640, 480), oMain.Bounds)
            Assert.Equal(FormWindowState.Normal, oMain.WindowState)
        End Using
        ' A window saved off every screen comes back at the primary screen's top left.
        SetUserSetting("NonMdiMain", "Left", 20000)
        SetUserSetting("NonMdiMain", "Top", 20000)
        Using oMain As NonMdiMain = ShowMain()
            ' Only the position is reset; Width and Height still hold the 640 and 480 saved above.
            Assert.Equal(Screen.PrimaryScreen.WorkingArea.Location, oMain.Location)
        End Using
    End Sub

    <Fact>
    Public Sub CustomStartupOpensNoScreen()
        ' sActiveScreen is a shared global that an earlier test may have set, so it is cleared
        ' first; a leftover value would otherwise fail the last assertion.
        sActiveScreen = ""
        SetUHMISetting("CustomStartup", 1)
        Using oMain As NonMdiMain = ShowMain()
            Assert.Empty(oMain.Controls.OfType(Of frmSIGMALikeHeader)())
            Assert.Equal("", sActiveScreen)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingSavesTheBoundsAndTheActiveScreensState()
        Using oMain As NonMdiMain = ShowMain()
            ' These bounds, set after showing, are the ones closing must save, not the ones the
            ' window opened with.
            oMain.Bounds = New Drawing.Rectangle(50, 60, 700, 500)
            oMain.Close()
        End Using
        Assert.Equal("50", GetUserSetting("NonMdiMain", "Left", ""))
        Assert.Equal("60", GetUserSetting("NonMdiMain", "Top", ""))
        Assert.Equal("700", GetUserSetting("NonMdiMain", "Width", ""))
        Assert.Equal("500", GetUserSetting("NonMdiMain", "Height", ""))
        ' WindowState is stored as its integer value, so the expected text is the number, not the
        ' enum name.
        Assert.Equal(CStr(CInt(FormWindowState.Normal)), GetUserSetting("NonMdiMain", "WindowState", ""))
        ' Only the active screen's state is written: the snapshot key gets its screen and the
        ' trend key stays empty.
        Assert.Equal("SnapshotView", GetUserSetting("SnapshotView", "Screen", ""))
        Assert.Equal("", GetUserSetting("TrendMain", "Screen", ""))

        Using oMain As NonMdiMain = ShowMain()
            ' This switches the docked screen to TrendMain before closing, so this time the trend
            ' key is the one written.
            OnTrendMain(Nothing, Nothing)
            oMain.Close()
        End Using
        Assert.Equal("TrendMain", GetUserSetting("TrendMain", "Screen", ""))
    End Sub

    <Fact>
    Public Sub CtrlPSavesAPictureBesideTheLog()
        Using oMain As NonMdiMain = ShowMain()
            ' The key goes straight to the protected OnKeyDown, so nothing has to pass through the
            ' message loop.
            CallPrivate(oMain, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.P))
        End Using
        ' Single needs exactly one PNG in the log folder, so any other picture left there would
        ' fail this test.
        Dim sPicture As String = IO.Directory.GetFiles(sLogFolder, "*.png").Single()
        Using oPicture As New Drawing.Bitmap(sPicture)
            Assert.True(oPicture.Width > 0)
        End Using
    End Sub

    <Fact>
    Public Sub MenuCommandsOpenTheirWindows()
        Using oMain As NonMdiMain = ShowMain()
            Dim sTitle As String = oMain.Text
            ' OnMenu takes the MenuCommand itself as sender. A command with no click handler is
            ' enough: its text, Second, becomes the docked window's caption and is added to the
            ' main title after " - ".
            oMain.OnMenu(New MenuCommand("Second", Nothing), EventArgs.Empty)
            Assert.Equal("Second", oMain.Controls.OfType(Of frmOnMenu2)().Single().Text)
            ' The menu window replaces the header screen rather than sitting beside it.
            Assert.Empty(oMain.Controls.OfType(Of frmSIGMALikeHeader)())
            Assert.Equal(sTitle & " - Second", oMain.Text)
            ' OnMenu2 and OnMenu3 are given Nothing as sender here. They show frmOnMenu and
            ' frmOnMenu3 as separate open forms, not as docked children.
            oMain.OnMenu2(Nothing, EventArgs.Empty)
            Assert.True(Application.OpenForms.OfType(Of frmOnMenu)().Single().Visible)
            oMain.OnMenu3(Nothing, EventArgs.Empty)
            Assert.True(Application.OpenForms.OfType(Of frmOnMenu3)().Single().Visible)
        End Using
    End Sub

    <Fact>
    Public Sub MitQueryRunsOnATimerOnlyWithADsnAndAFailingQueryIsCaught()
        Using oMain As NonMdiMain = ShowMain()
            ' Without a MitDSN system value the timer field stays Nothing, so no query is ever
            ' scheduled.
            Assert.Null(PrivateField("oTimer").GetValue(oMain))
        End Using
        ' The connection string points at port 1 of the local machine with a two-second connect
        ' timeout, so the query fails quickly.
        SetSystemValue("UHMI", "MitDSN", "Data Source=localhost,1;Connect Timeout=2;User ID=none;Password=none")
        Using oMain As NonMdiMain = ShowMain()
            Dim oTimer As Timer = CType(PrivateField("oTimer").GetValue(oMain), Timer)
            Assert.True(oTimer.Enabled)
            ' 30000 milliseconds, so the query runs every 30 seconds.
            Assert.Equal(30000, oTimer.Interval)
            ' The tick is called directly instead of waiting on the timer. The window still being
            ' visible afterwards shows that the failing query was caught.
            CallPrivate(oMain, "MitTimer_Tick", oTimer, EventArgs.Empty)
            Assert.True(oMain.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SimulatorKeepsTheWinderInItsBandsAndWrapsTheDiameter()
        ' The diameter tag starts at 50. One tick adds TestDiameterAdd: 50 + 8 = 58, as checked
        ' below.
        SetServer("Line2", 1, "Prophecy_OPC", "C2W_RW_DIAFB_IN", 50)
        SetUHMISetting("DefaultServer", "Line2")
        SetUHMISetting("TestDiameterAdd", 8)
        Using oMain As NonMdiMain = ShowMain()
            ' The simulate timer is off at start-up. bRunSim is set by reflection and each tick is
            ' called by hand, so the test controls exactly how many steps run.
            Assert.False(oMain.tmrSimulate.Enabled)
            PrivateField("bRunSim").SetValue(oMain, True)
            ' The Line2 client from the shared server table is read back after each tick.
            Dim oClient As UHMIClient = CustomControlsModule.m_oServers("Line2").oUHMIClient
            CallPrivate(oMain, "tmrSimulate_Tick", Nothing, EventArgs.Empty)
            Assert.Equal(58, oClient.GetScaledTagValue("C2W_RW_DIAFB_IN"))
            Assert.Equal(1, oClient.GetScaledTagValue("C2W_Winder_is_RUNNING"))
            ' Only the bands of these tags are checked, not exact values.
            Assert.InRange(oClient.GetScaledTagValue("C2W_RR_LoadFb_PLI"), 5, 20)
            Assert.InRange(oClient.GetScaledTagValue("C2W_Drum_Trq_Diff_Pct"), 0, 100)
            Assert.InRange(oClient.GetScaledTagValue("C2W_BD_SpdFB_FPM"), 0, 7000)
            Assert.InRange(oClient.GetScaledTagValue("C2W_UW_TenFB_PLI"), 0, 4)
            CallPrivate(oMain, "tmrSimulate_Tick", Nothing, EventArgs.Empty)
            ' A second tick would add 8 again, to 66; instead the diameter wraps to 4 and
            ' C2W_Winder_Between_Sets becomes 1.
            Assert.Equal(4, oClient.GetScaledTagValue("C2W_RW_DIAFB_IN"))
            Assert.Equal(1, oClient.GetScaledTagValue("C2W_Winder_Between_Sets"))
        End Using
    End Sub
End Class
