Imports UHMIControls.Global

Public Class NonMdiMainTests
    Inherits UHMITest

    <Fact>
    Public Sub SnapshotViewerOpensOnTheSnapshotScreenUnderAMenuBarWithExit()
        Using oMain As NonMdiMain = ShowMain()
            Assert.True(oMain.Visible)
            Assert.Equal("SnapshotView", sActiveScreen)
            Assert.Equal("SnapshotView", oMain.Controls.OfType(Of frmSIGMALikeHeader)().Single().Text)
            Assert.Equal("Exit", oMain.MainMenuStrip.Items.Cast(Of ToolStripItem)().Last().Text)
        End Using
    End Sub
End Class
