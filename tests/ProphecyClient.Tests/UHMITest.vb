Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts and ends with none of the program's settings in the registry, and its log in
''' a folder of its own.
''' </summary>
Public MustInherit Class UHMITest
    Implements IDisposable

    Protected ReadOnly sLogFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "ProphecyClient.Tests." & Guid.NewGuid().ToString("N"))
    Protected ReadOnly sLogFile As String = IO.Path.Combine(sLogFolder, "test.log")

    Protected Sub New()
        ClearSettings()
        SetSystemValue("UHMI", "LogFileName", sLogFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            oForm.Dispose()
        Next
        ClearSettings()
        If IO.Directory.Exists(sLogFolder) Then IO.Directory.Delete(sLogFolder, True)
    End Sub

    Private Shared Sub ClearSettings()
        Registry.CurrentUser.DeleteSubKeyTree("Software\ProphecyUHMI", False)
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\ProphecyUHMI", False)
        Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings\ProphecyUHMI", False)
    End Sub

    Protected Shared Sub SetUHMISetting(ByVal sName As String, ByVal oValue As Object)
        Registry.SetValue("HKEY_CURRENT_USER\Software\ProphecyUHMI\UHMI", sName, oValue)
    End Sub

    Protected Shared Sub SetSystemValue(ByVal sSection As String, ByVal sName As String, ByVal oValue As Object)
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ProphecyUHMI\" & sSection, sName, oValue)
    End Sub

    ''' <summary>
    ''' A server key as InitializeUHMIProphecyClient reads it, with its tags' starting values.
    ''' </summary>
    Protected Shared Sub SetServer(ByVal sName As String, ByVal iEnabled As Integer, ByVal sServerType As String, ByVal ParamArray oTags As Object())
        Dim sKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\ProphecyUHMI\Servers\" & sName
        Registry.SetValue(sKey, "Enabled", iEnabled)
        Registry.SetValue(sKey, "ServerType", sServerType)
        For i As Integer = 0 To oTags.Length - 1 Step 2
            Registry.SetValue(sKey & "\Tags", CStr(oTags(i)), CStr(oTags(i + 1)))
        Next
    End Sub

    ''' <summary>
    ''' NonMdiMain in snapshot viewer mode, the one mode in which the stand-in licence lets it show.
    ''' </summary>
    Protected Shared Function ShowMain() As NonMdiMain
        SetUHMISetting("SnapshotViewer", 1)
        Dim oMain As New NonMdiMain
        oMain.Show()
        Application.DoEvents()
        Return oMain
    End Function
End Class
