<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnMenu2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Test1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Test2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MultiRateChart_V31 = New UHMIControls.MultiRateChart_V3()
        Me.MultiRateChart_V32 = New UHMIControls.MultiRateChart_V3()
        Me.MultiRateChart_V33 = New UHMIControls.MultiRateChart_V3()
        Me.MultiRateChart_V34 = New UHMIControls.MultiRateChart_V3()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Test1ToolStripMenuItem, Me.Test2ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(105, 48)
        '
        'Test1ToolStripMenuItem
        '
        Me.Test1ToolStripMenuItem.Name = "Test1ToolStripMenuItem"
        Me.Test1ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Test1ToolStripMenuItem.Text = "Test 1"
        '
        'Test2ToolStripMenuItem
        '
        Me.Test2ToolStripMenuItem.Name = "Test2ToolStripMenuItem"
        Me.Test2ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Test2ToolStripMenuItem.Text = "Test 2"
        '
        'MultiRateChart_V31
        '
        Me.MultiRateChart_V31.AllowDrop = True
        Me.MultiRateChart_V31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MultiRateChart_V31.ChannelList = Nothing
        Me.MultiRateChart_V31.ChartBackColor = System.Drawing.Color.White
        Me.MultiRateChart_V31.ChartGridColor = System.Drawing.Color.Black
        Me.MultiRateChart_V31.DontInvalidate = False
        Me.MultiRateChart_V31.FillColor = System.Drawing.SystemColors.Control
        Me.MultiRateChart_V31.IntervalMS = 5000.0R
        Me.MultiRateChart_V31.InvertXAxis = False
        Me.MultiRateChart_V31.Location = New System.Drawing.Point(809, 2)
        Me.MultiRateChart_V31.MarkerColor = System.Drawing.Color.Red
        Me.MultiRateChart_V31.MenuVisible = True
        Me.MultiRateChart_V31.Name = "MultiRateChart_V31"
        Me.MultiRateChart_V31.ShowYLabels = True
        Me.MultiRateChart_V31.Size = New System.Drawing.Size(829, 405)
        Me.MultiRateChart_V31.Statistics = Nothing
        Me.MultiRateChart_V31.T1T2 = Nothing
        Me.MultiRateChart_V31.TabIndex = 35
        Me.MultiRateChart_V31.TagList = Nothing
        Me.MultiRateChart_V31.XUnits = Nothing
        '
        'MultiRateChart_V32
        '
        Me.MultiRateChart_V32.AllowDrop = True
        Me.MultiRateChart_V32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MultiRateChart_V32.ChannelList = Nothing
        Me.MultiRateChart_V32.ChartBackColor = System.Drawing.Color.White
        Me.MultiRateChart_V32.ChartGridColor = System.Drawing.Color.Black
        Me.MultiRateChart_V32.DontInvalidate = False
        Me.MultiRateChart_V32.FillColor = System.Drawing.SystemColors.Control
        Me.MultiRateChart_V32.IntervalMS = 5000.0R
        Me.MultiRateChart_V32.InvertXAxis = False
        Me.MultiRateChart_V32.Location = New System.Drawing.Point(2, 2)
        Me.MultiRateChart_V32.MarkerColor = System.Drawing.Color.Red
        Me.MultiRateChart_V32.MenuVisible = True
        Me.MultiRateChart_V32.Name = "MultiRateChart_V32"
        Me.MultiRateChart_V32.ShowYLabels = True
        Me.MultiRateChart_V32.Size = New System.Drawing.Size(801, 405)
        Me.MultiRateChart_V32.Statistics = Nothing
        Me.MultiRateChart_V32.T1T2 = Nothing
        Me.MultiRateChart_V32.TabIndex = 36
        Me.MultiRateChart_V32.TagList = Nothing
        Me.MultiRateChart_V32.XUnits = Nothing
        '
        'MultiRateChart_V33
        '
        Me.MultiRateChart_V33.AllowDrop = True
        Me.MultiRateChart_V33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MultiRateChart_V33.ChannelList = Nothing
        Me.MultiRateChart_V33.ChartBackColor = System.Drawing.Color.White
        Me.MultiRateChart_V33.ChartGridColor = System.Drawing.Color.Black
        Me.MultiRateChart_V33.DontInvalidate = False
        Me.MultiRateChart_V33.FillColor = System.Drawing.SystemColors.Control
        Me.MultiRateChart_V33.IntervalMS = 5000.0R
        Me.MultiRateChart_V33.InvertXAxis = False
        Me.MultiRateChart_V33.Location = New System.Drawing.Point(2, 413)
        Me.MultiRateChart_V33.MarkerColor = System.Drawing.Color.Red
        Me.MultiRateChart_V33.MenuVisible = True
        Me.MultiRateChart_V33.Name = "MultiRateChart_V33"
        Me.MultiRateChart_V33.ShowYLabels = True
        Me.MultiRateChart_V33.Size = New System.Drawing.Size(801, 368)
        Me.MultiRateChart_V33.Statistics = Nothing
        Me.MultiRateChart_V33.T1T2 = Nothing
        Me.MultiRateChart_V33.TabIndex = 38
        Me.MultiRateChart_V33.TagList = Nothing
        Me.MultiRateChart_V33.XUnits = Nothing
        '
        'MultiRateChart_V34
        '
        Me.MultiRateChart_V34.AllowDrop = True
        Me.MultiRateChart_V34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MultiRateChart_V34.ChannelList = Nothing
        Me.MultiRateChart_V34.ChartBackColor = System.Drawing.Color.White
        Me.MultiRateChart_V34.ChartGridColor = System.Drawing.Color.Black
        Me.MultiRateChart_V34.DontInvalidate = False
        Me.MultiRateChart_V34.FillColor = System.Drawing.SystemColors.Control
        Me.MultiRateChart_V34.IntervalMS = 5000.0R
        Me.MultiRateChart_V34.InvertXAxis = False
        Me.MultiRateChart_V34.Location = New System.Drawing.Point(809, 413)
        Me.MultiRateChart_V34.MarkerColor = System.Drawing.Color.Red
        Me.MultiRateChart_V34.MenuVisible = True
        Me.MultiRateChart_V34.Name = "MultiRateChart_V34"
        Me.MultiRateChart_V34.ShowYLabels = True
        Me.MultiRateChart_V34.Size = New System.Drawing.Size(829, 368)
        Me.MultiRateChart_V34.Statistics = Nothing
        Me.MultiRateChart_V34.T1T2 = Nothing
        Me.MultiRateChart_V34.TabIndex = 37
        Me.MultiRateChart_V34.TagList = Nothing
        Me.MultiRateChart_V34.XUnits = Nothing
        '
        'frmOnMenu2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1748, 781)
        Me.Controls.Add(Me.MultiRateChart_V33)
        Me.Controls.Add(Me.MultiRateChart_V34)
        Me.Controls.Add(Me.MultiRateChart_V32)
        Me.Controls.Add(Me.MultiRateChart_V31)
        Me.Name = "frmOnMenu2"
        Me.Text = "frmOnMenu"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Test1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Test2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MultiRateChart_V31 As UHMIControls.MultiRateChart_V3
    Friend WithEvents MultiRateChart_V32 As UHMIControls.MultiRateChart_V3
    Friend WithEvents MultiRateChart_V33 As UHMIControls.MultiRateChart_V3
    Friend WithEvents MultiRateChart_V34 As UHMIControls.MultiRateChart_V3
End Class
