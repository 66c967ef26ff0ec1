' Stand-in for Crownwood.DotNetMagic.Menus, a menu library that no registry serves: only the
' MenuCommand that NonMdiMain.OnMenu takes as its sender. See shared/STANDINS.md.
Namespace Crownwood.DotNetMagic.Menus

    ''' <summary>
    ''' A menu command; a click hands the command itself to its handler as sender.
    ''' </summary>
    Public Class MenuCommand
        Inherits ToolStripMenuItem

        Public Sub New(ByVal sText As String, ByVal oClick As EventHandler)
            MyBase.New(sText, Nothing, oClick)
        End Sub
    End Class

End Namespace
