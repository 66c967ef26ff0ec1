<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NonMdiMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tmrSwitchScreens As System.Windows.Forms.Timer
    Friend WithEvents tmrSimulate As System.Windows.Forms.Timer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tmrSwitchScreens = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSimulate = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'tmrSwitchScreens
        '
        Me.tmrSwitchScreens.Interval = 5000
        '
        'tmrSimulate
        '
        Me.tmrSimulate.Interval = 5000
        '
        'NonMdiMain
        '
        Me.ClientSize = New System.Drawing.Size(846, 314)
        Me.KeyPreview = True
        Me.Name = "NonMdiMain"
        Me.ResumeLayout(False)

    End Sub

End Class
