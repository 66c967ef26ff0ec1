' Stand-in for UHMIControls.Global, the UHMI client's globals, which no registry serves: the
' settings in the registry, the log, start-up, the stand-in licence check (it always refuses),
' the screens and their host, the menu bar and the helpers that NonMdiMain calls. The screens are
' plain header forms; the real ones draw a plant's drives and curves. See shared/STANDINS.md.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports PriorityOneSolutionsCustomControls
Imports MenuCommand = Crownwood.DotNetMagic.Menus.MenuCommand

Namespace UHMIControls.Global

    Public Module UHMIGlobal
        Friend Const sRegistryKey As String = "SOFTWARE\ProphecyUHMI"
        Private Const sApplicationName As String = "ProphecyUHMI"

        Public mUHMISetting As New UHMISetting
        Public sProgress As String = ""
        Public sActiveScreen As String = ""
        Public bSnapshotViewer As Boolean
        Public ofrmClientSettings As frmClientSettings

        ''' <summary>
        ''' The stand-in licence check refuses: nothing sets it.
        ''' </summary>
        Public ReadOnly Property LicenseOk As Boolean
            Get
                Return False
            End Get
        End Property

        Public Function GetUserSetting(ByVal sSection As String, ByVal sKey As String, ByVal oDefault As Object) As String
            Return GetSetting(sApplicationName, sSection, sKey, CStr(oDefault))
        End Function

        Public Sub SetUserSetting(ByVal sSection As String, ByVal sKey As String, ByVal oValue As Object)
            SaveSetting(sApplicationName, sSection, sKey, CStr(oValue))
        End Sub

        ''' <summary>
        ''' The log file that system value UHMI\LogFileName names; its folder is created.
        ''' </summary>
        Private Function LogFileName() As String
            Dim sFile As String = CStr(mUHMISetting.GetSystemRegistryValue("UHMI", "LogFileName", Environment.ExpandEnvironmentVariables("%LocalAppData%\ProphecyUHMI\ProphecyUHMIErrors.log"), False))
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(sFile))
            Return sFile
        End Function

        Public Sub LogToFileWithoutCheck(ByVal sText As String)
            IO.File.AppendAllText(LogFileName(), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & sText & vbCrLf)
        End Sub

        ''' <summary>
        ''' Reads the snapshot viewer mode, the default server and the servers from the registry.
        ''' </summary>
        Public Sub InitializeUHMIProphecyClient(ByVal oForm As Form)
            bSnapshotViewer = (CInt(mUHMISetting.GetUHMISetting("SnapshotViewer", 0)) = 1)
            CustomControlsModule.DefaultServer = CStr(mUHMISetting.GetUHMISetting("DefaultServer", ""))
            CustomControlsModule.m_oServers.Clear()
            Using oServers As RegistryKey = Registry.LocalMachine.OpenSubKey(sRegistryKey & "\Servers")
                If oServers Is Nothing Then Return
                For Each sName As String In oServers.GetSubKeyNames()
                    Using oServer As RegistryKey = oServers.OpenSubKey(sName), oTags As RegistryKey = oServers.OpenSubKey(sName & "\Tags")
                        Dim oWrapper As New UHMIClientWrapper With {.sName = sName, .oUHMIClient = New UHMIClient}
                        oWrapper.Enabled = (CInt(oServer.GetValue("Enabled", 0)) = 1)
                        [Enum].TryParse(CStr(oServer.GetValue("ServerType", "")), oWrapper.RegistryServerType)
                        If oTags IsNot Nothing Then
                            For Each sTag As String In oTags.GetValueNames()
                                oWrapper.oUHMIClient.SetScaledTagValue(sTag, CSng(oTags.GetValue(sTag)))
                            Next
                        End If
                        CustomControlsModule.m_oServers(sName) = oWrapper
                    End Using
                Next
            End Using
        End Sub

        Public Sub InitializeUHMIProphecyClientComplete()
            sProgress = ""
        End Sub

        Public Sub OnTrendMain(ByVal sender As Object, ByVal e As EventArgs)
            OpenScreen("TrendMain", New frmSIGMALikeHeader, "", "")
        End Sub

        Public Sub OnSnapshotView(ByVal sender As Object, ByVal e As EventArgs)
            OpenScreen("SnapshotView", New frmSIGMALikeHeader, "", "")
        End Sub

        Public Sub ClickOverview(ByVal sServer As String, ByVal sOverview As String)
            OpenScreen("DriveOverview", New frmSIGMALikeHeader, sServer, sOverview)
        End Sub

        Public Sub ClickFeedbackValuesOverview(ByVal sServer As String, ByVal sOverview As String)
            OpenScreen("FeedbackValuesOverview", New frmSIGMALikeHeaderWithTop3, sServer, sOverview)
        End Sub

        Public Sub ClickMinMaxOverview(ByVal sServer As String, ByVal sOverview As String)
            OpenScreen("MinMaxOverview", New frmSIGMALikeHeaderWithTop3, sServer, sOverview)
        End Sub

        Public Sub ClickLiveCurves(ByVal sServer As String, ByVal sScreen As String)
            OpenScreen("LiveCurves", New frmSIGMALikeHeader, sServer, sScreen)
        End Sub

        Private Sub OpenScreen(ByVal sScreen As String, ByVal oHeader As frmSIGMALikeHeader, ByVal sServer As String, ByVal sName As String)
            sActiveScreen = sScreen
            Dim sCaption As String = String.Join(" - ", New String() {sScreen, sServer, sName}.Where(Function(s) s <> ""))
            DockingManager.oLast.SwitchTo(oHeader, sCaption, DockingManager.State.Forms)
        End Sub

        ''' <summary>
        ''' Saves a picture of the form as a PNG, named with the date and time, beside the log.
        ''' </summary>
        Public Sub ScreenShot(ByVal oForm As Form)
            Using oBitmap As New Bitmap(oForm.Width, oForm.Height)
                oForm.DrawToBitmap(oBitmap, New Rectangle(Point.Empty, oForm.Size))
                Dim sFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(LogFileName()), "ScreenShot_" & Now.ToString("yyyyMMdd_HHmmss") & ".png")
                oBitmap.Save(sFile, Imaging.ImageFormat.Png)
                LogToFileWithoutCheck("Screen shot saved to " & sFile)
            End Using
        End Sub

        ''' <summary>
        ''' Moves a form that lies on no screen's working area to the primary screen's top left.
        ''' </summary>
        Public Sub FixLeftTop(ByVal oForm As Form)
            If Not Screen.AllScreens.Any(Function(s) s.WorkingArea.IntersectsWith(oForm.Bounds)) Then
                oForm.Location = Screen.PrimaryScreen.WorkingArea.Location
            End If
        End Sub
    End Module

    ''' <summary>
    ''' UHMI settings under HKEY_CURRENT_USER and system values under HKEY_LOCAL_MACHINE; each Get
    ''' returns the stored value, or the default when the key or value is missing.
    ''' </summary>
    Public Class UHMISetting
        Public Function GetUHMISetting(ByVal sName As String, ByVal oDefault As Object) As Object
            Return ReadValue(Registry.CurrentUser, "UHMI", sName, oDefault)
        End Function

        Public Function GetSystemRegistryValue(ByVal sSection As String, ByVal sName As String, ByVal oDefault As Object, ByVal b As Boolean) As Object
            Return ReadValue(Registry.LocalMachine, sSection, sName, oDefault)
        End Function

        Private Shared Function ReadValue(ByVal oRoot As RegistryKey, ByVal sSection As String, ByVal sName As String, ByVal oDefault As Object) As Object
            Using oKey As RegistryKey = oRoot.OpenSubKey(sRegistryKey & "\" & sSection)
                If oKey Is Nothing Then Return oDefault
                Return oKey.GetValue(sName, oDefault)
            End Using
        End Function
    End Class

    ''' <summary>
    ''' The main window's screen host: it docks one screen at a time under the menu bar.
    ''' </summary>
    Public Class DockingManager
        Public Enum State
            Forms
        End Enum

        Friend Shared oLast As DockingManager
        Private ReadOnly oHost As Form
        Private oScreen As Form

        Public Sub New(ByVal oForm As Form, ByVal sText As String, ByVal oParm As Object)
            oHost = oForm
            oLast = Me
        End Sub

        Public Sub SwitchTo(ByVal oNewScreen As Form, ByVal sText As String, ByVal eState As State)
            oNewScreen.Text = sText
            oNewScreen.TopLevel = False
            oNewScreen.FormBorderStyle = FormBorderStyle.None
            oNewScreen.Dock = DockStyle.Fill
            oHost.Controls.Add(oNewScreen)
            oNewScreen.BringToFront()
            oNewScreen.Show()
            If oScreen IsNot Nothing Then oScreen.Close()
            oScreen = oNewScreen
        End Sub

        Public Sub SaveTrendState()
            SetUserSetting("TrendMain", "Screen", oScreen.Text)
        End Sub

        Public Sub SaveSnapshotState()
            SetUserSetting("SnapshotView", "Screen", oScreen.Text)
        End Sub
    End Class

    ''' <summary>
    ''' A screen with a header label that shows its caption.
    ''' </summary>
    Public Class frmSIGMALikeHeader
        Inherits Form
        Private ReadOnly lblHeader As New Label With {.TextAlign = ContentAlignment.MiddleCenter, .Height = 30, .Dock = DockStyle.Top}

        Public Sub New()
            Controls.Add(lblHeader)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            lblHeader.Text = Text
        End Sub

        ''' <summary>
        ''' Lays the header out again for the form's width.
        ''' </summary>
        Public Sub ResizeSub()
            PerformLayout()
        End Sub
    End Class

    Public Class frmSIGMALikeHeaderWithTop3
        Inherits frmSIGMALikeHeader
    End Class

    Public Class frmClientSettings
        Inherits Form
        Public bDirty As Boolean

        Public Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs)
            bDirty = False
        End Sub
    End Class

    ''' <summary>
    ''' A menu entry; DrawMenu puts its children on a form's menu bar, then an Exit command.
    ''' </summary>
    Public Class MenuItem
        Private ReadOnly sText As String
        Private ReadOnly oClick As EventHandler
        Private ReadOnly oChildren As New List(Of MenuItem)

        Public Sub New(ByVal sText As String, Optional ByVal oClick As EventHandler = Nothing)
            Me.sText = sText
            Me.oClick = oClick
        End Sub

        Public Sub AddChild(ByVal oItem As MenuItem)
            oChildren.Add(oItem)
        End Sub

        Public Sub DrawMenu(ByVal oForm As Form, ByVal iMenu As Integer, ByVal o3 As Object, ByVal oExit As EventHandler, ByVal o5 As Object, ByVal o6 As Object)
            Dim oStrip As New MenuStrip
            For Each oChild As MenuItem In oChildren
                oStrip.Items.Add(oChild.ToCommand())
            Next
            oStrip.Items.Add(New MenuCommand("Exit", oExit))
            oForm.MainMenuStrip = oStrip
            oForm.Controls.Add(oStrip)
        End Sub

        Private Function ToCommand() As ToolStripItem
            If sText = "-" Then Return New ToolStripSeparator
            Dim oCommand As New MenuCommand(sText, oClick)
            For Each oChild As MenuItem In oChildren
                oCommand.DropDownItems.Add(oChild.ToCommand())
            Next
            Return oCommand
        End Function
    End Class

    Public Module ADOSupport
        ''' <summary>
        ''' Runs sSQL on a real SQL Server connection; the reader closes the connection.
        ''' </summary>
        Public Function ExecuteSQLWithReturn(ByVal sSQL As String, ByVal sConnection As String, ByVal iTimeout As Integer) As SqlDataReader
            Dim oConnection As New SqlConnection(sConnection)
            Try
                oConnection.Open()
                Return New SqlCommand(sSQL, oConnection) With {.CommandTimeout = iTimeout}.ExecuteReader(CommandBehavior.CloseConnection)
            Catch
                oConnection.Dispose()
                Throw
            End Try
        End Function
    End Module

    Public Class Utility
        Public Shared bLiveCurvesStopSwitchingScreens As Boolean = False
    End Class

End Namespace
