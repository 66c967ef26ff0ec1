<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOnMenu))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Test1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Test2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtExpression = New System.Windows.Forms.TextBox()
        Me.txtOut = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BarGraph2 = New PriorityOneSolutionsCustomControls.BarGraph()
        Me.PbPlain1 = New PriorityOneSolutionsCustomControls.PBPlain()
        Me.CaptionFeedback2 = New PriorityOneSolutionsCustomControls.CaptionFeedback()
        Me.CaptionFeedbackStateItem5 = New PriorityOneSolutionsCommon.CaptionFeedbackStateItem()
        Me.CaptionFeedbackStateItem6 = New PriorityOneSolutionsCommon.CaptionFeedbackStateItem()
        Me.CaptionFeedback1 = New PriorityOneSolutionsCustomControls.CaptionFeedback()
        Me.CaptionFeedbackStateItem3 = New PriorityOneSolutionsCommon.CaptionFeedbackStateItem()
        Me.CaptionFeedbackStateItem4 = New PriorityOneSolutionsCommon.CaptionFeedbackStateItem()
        Me.PbValue1 = New PriorityOneSolutionsCustomControls.PBValue()
        Me.Line1 = New PriorityOneSolutionsCustomControls.Line()
        Me.PbCaption1 = New PriorityOneSolutionsCustomControls.PBCaption()
        Me.CaptionFeedbackStateItem1 = New PriorityOneSolutionsCommon.CaptionFeedbackStateItem()
        Me.CaptionFeedbackStateItem2 = New PriorityOneSolutionsCommon.CaptionFeedbackStateItem()
        Me.BarGraph1 = New PriorityOneSolutionsCustomControls.BarGraph()
        Me.ValueFeedback1 = New PriorityOneSolutionsCustomControls.ValueFeedback()
        Me.ValueFeedback2 = New PriorityOneSolutionsCustomControls.ValueFeedback()
        Me.ValueFeedback3 = New PriorityOneSolutionsCustomControls.ValueFeedback()
        Me.MultiRateChart_V31 = New UHMIControls.MultiRateChart_V3()
        Me.PictureFeedback1 = New PriorityOneSolutionsCustomControls.PictureFeedback()
        Me.PictureFeedbackStateItem3 = New PriorityOneSolutionsCommon.PictureFeedbackStateItem()
        Me.PictureFeedbackStateItem4 = New PriorityOneSolutionsCommon.PictureFeedbackStateItem()
        Me.PictureFeedbackStateItem5 = New PriorityOneSolutionsCommon.PictureFeedbackStateItem()
        Me.PbPicture1 = New PriorityOneSolutionsCustomControls.PBPicture()
        Me.PictureFeedbackStateItem1 = New PriorityOneSolutionsCommon.PictureFeedbackStateItem()
        Me.PictureFeedbackStateItem2 = New PriorityOneSolutionsCommon.PictureFeedbackStateItem()
        Me.TagList1 = New UHMIControls.TagList()
        Me.HorizontalBarGraph2 = New PriorityOneSolutionsCustomControls.HorizontalBarGraph()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureFeedback1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Test1ToolStripMenuItem, Me.Test2ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(104, 48)
        '
        'Test1ToolStripMenuItem
        '
        Me.Test1ToolStripMenuItem.Name = "Test1ToolStripMenuItem"
        Me.Test1ToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.Test1ToolStripMenuItem.Text = "Test 1"
        '
        'Test2ToolStripMenuItem
        '
        Me.Test2ToolStripMenuItem.Name = "Test2ToolStripMenuItem"
        Me.Test2ToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.Test2ToolStripMenuItem.Text = "Test 2"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(390, 90)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Parse Dummy"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtExpression
        '
        Me.txtExpression.Location = New System.Drawing.Point(76, 61)
        Me.txtExpression.Name = "txtExpression"
        Me.txtExpression.Size = New System.Drawing.Size(639, 20)
        Me.txtExpression.TabIndex = 10
        '
        'txtOut
        '
        Me.txtOut.Location = New System.Drawing.Point(76, 87)
        Me.txtOut.Multiline = True
        Me.txtOut.Name = "txtOut"
        Me.txtOut.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtOut.Size = New System.Drawing.Size(291, 119)
        Me.txtOut.TabIndex = 11
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"a*a=225", "a-b = 30", "a+b = 0", "f*pow(g,15/3)=-486"})
        Me.ComboBox1.Location = New System.Drawing.Point(12, 34)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(372, 21)
        Me.ComboBox1.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(226, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "a=15; b=-15; c=150; d=-105; e=-105; f=2; g=-3"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(468, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "Parse All"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Expression:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Result:"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(390, 32)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 17
        Me.Button3.Text = "Load"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(909, 253)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "x"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(909, 279)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "x"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(641, 386)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "x"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(773, 256)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "x"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(641, 161)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "x"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(641, 224)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "x"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(641, 316)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "x"
        '
        'BarGraph2
        '
        Me.BarGraph2.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.BarGraph2.Demo = False
        Me.BarGraph2.FillColor = System.Drawing.Color.Black
        Me.BarGraph2.FormatString = "0.0"
        Me.BarGraph2.Hidden = False
        Me.BarGraph2.Invalid = False
        Me.BarGraph2.Inverted = False
        Me.BarGraph2.LargeThresholdColor = System.Drawing.Color.Red
        Me.BarGraph2.LeftTop = True
        Me.BarGraph2.Location = New System.Drawing.Point(139, 262)
        Me.BarGraph2.MajorTickInterval = 5.0!
        Me.BarGraph2.Max = 20.0!
        Me.BarGraph2.Min = 0.0!
        Me.BarGraph2.MinorTickInterval = 1.0!
        Me.BarGraph2.Name = "BarGraph2"
        Me.BarGraph2.NegativeLargeThreshhold = 0!
        Me.BarGraph2.NegativeSmallThreshhold = 0!
        Me.BarGraph2.NonFillColor = System.Drawing.Color.DarkGray
        Me.BarGraph2.PositiveLargeThreshhold = 15.0!
        Me.BarGraph2.PositiveSmallThreshhold = 10.0!
        Me.BarGraph2.SetpointColor = System.Drawing.Color.Red
        Me.BarGraph2.SetpointExpression = "Tag3 + Tag4"
        Me.BarGraph2.SetpointValue = 0!
        Me.BarGraph2.ShowGraduations = True
        Me.BarGraph2.ShowThresholdWidgets = True
        Me.BarGraph2.Size = New System.Drawing.Size(96, 185)
        Me.BarGraph2.SmallThresholdColor = System.Drawing.Color.Yellow
        Me.BarGraph2.TabIndex = 29
        Me.BarGraph2.UserValue = Nothing
        Me.BarGraph2.Value = 17.0!
        Me.BarGraph2.ValueExpression = "tag1 + tag2"
        '
        'PbPlain1
        '
        Me.PbPlain1.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.PbPlain1.Hidden = False
        Me.PbPlain1.Location = New System.Drawing.Point(519, 253)
        Me.PbPlain1.Maintained = False
        Me.PbPlain1.Name = "PbPlain1"
        Me.PbPlain1.PulseWidth = 500
        Me.PbPlain1.SecurityEnabled = True
        Me.PbPlain1.SecurityMask = ""
        Me.PbPlain1.SecurityServer = ""
        Me.PbPlain1.Size = New System.Drawing.Size(116, 55)
        Me.PbPlain1.TabIndex = 19
        Me.PbPlain1.TagToSet = "TAG_TO_SET"
        Me.PbPlain1.Text = "PbPlain1"
        Me.PbPlain1.UserValue = Nothing
        Me.PbPlain1.UseVisualStyleBackColor = True
        '
        'CaptionFeedback2
        '
        Me.CaptionFeedback2.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionFeedback2.CaptionFeedbackStates.AddRange(New PriorityOneSolutionsCommon.CaptionFeedbackStateItem() {Me.CaptionFeedbackStateItem5, Me.CaptionFeedbackStateItem6})
        Me.CaptionFeedback2.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.CaptionFeedback2.Demo = False
        Me.CaptionFeedback2.ForeColor = System.Drawing.Color.Black
        Me.CaptionFeedback2.Hidden = False
        Me.CaptionFeedback2.Location = New System.Drawing.Point(803, 279)
        Me.CaptionFeedback2.MultipleStatesAreAnError = True
        Me.CaptionFeedback2.Name = "CaptionFeedback2"
        Me.CaptionFeedback2.ReadOnly = True
        Me.CaptionFeedback2.Size = New System.Drawing.Size(100, 20)
        Me.CaptionFeedback2.State = 0
        Me.CaptionFeedback2.TabIndex = 8
        Me.CaptionFeedback2.Text = "a"
        Me.CaptionFeedback2.UserValue = Nothing
        '
        'CaptionFeedbackStateItem5
        '
        Me.CaptionFeedbackStateItem5.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionFeedbackStateItem5.Caption = "a2"
        Me.CaptionFeedbackStateItem5.Expression = "c + 1 > 2"
        Me.CaptionFeedbackStateItem5.ForeColor = System.Drawing.Color.Black
        '
        'CaptionFeedbackStateItem6
        '
        Me.CaptionFeedbackStateItem6.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionFeedbackStateItem6.Caption = "b2"
        Me.CaptionFeedbackStateItem6.Expression = ""
        Me.CaptionFeedbackStateItem6.ForeColor = System.Drawing.Color.Black
        '
        'CaptionFeedback1
        '
        Me.CaptionFeedback1.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionFeedback1.CaptionFeedbackStates.AddRange(New PriorityOneSolutionsCommon.CaptionFeedbackStateItem() {Me.CaptionFeedbackStateItem3, Me.CaptionFeedbackStateItem4})
        Me.CaptionFeedback1.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.CaptionFeedback1.Demo = False
        Me.CaptionFeedback1.ForeColor = System.Drawing.Color.Black
        Me.CaptionFeedback1.Hidden = False
        Me.CaptionFeedback1.Location = New System.Drawing.Point(803, 253)
        Me.CaptionFeedback1.MultipleStatesAreAnError = True
        Me.CaptionFeedback1.Name = "CaptionFeedback1"
        Me.CaptionFeedback1.ReadOnly = True
        Me.CaptionFeedback1.Size = New System.Drawing.Size(100, 20)
        Me.CaptionFeedback1.State = 0
        Me.CaptionFeedback1.TabIndex = 7
        Me.CaptionFeedback1.Text = "a"
        Me.CaptionFeedback1.UserValue = Nothing
        '
        'CaptionFeedbackStateItem3
        '
        Me.CaptionFeedbackStateItem3.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionFeedbackStateItem3.Caption = "a"
        Me.CaptionFeedbackStateItem3.Expression = "c + 1 > 2"
        Me.CaptionFeedbackStateItem3.ForeColor = System.Drawing.Color.Black
        '
        'CaptionFeedbackStateItem4
        '
        Me.CaptionFeedbackStateItem4.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionFeedbackStateItem4.Caption = "b"
        Me.CaptionFeedbackStateItem4.Expression = ""
        Me.CaptionFeedbackStateItem4.ForeColor = System.Drawing.Color.Black
        '
        'PbValue1
        '
        Me.PbValue1.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.PbValue1.Demo = False
        Me.PbValue1.Expression = "EXPRESSION_TAG + TAG2"
        Me.PbValue1.FormatString = "0.0"
        Me.PbValue1.Hidden = False
        Me.PbValue1.Location = New System.Drawing.Point(519, 316)
        Me.PbValue1.Maintained = False
        Me.PbValue1.Name = "PbValue1"
        Me.PbValue1.OldStyleClickEvent = False
        Me.PbValue1.PulseWidth = 500
        Me.PbValue1.SecurityEnabled = True
        Me.PbValue1.SecurityMask = ""
        Me.PbValue1.SecurityServer = ""
        Me.PbValue1.Size = New System.Drawing.Size(116, 55)
        Me.PbValue1.TabIndex = 6
        Me.PbValue1.TagToSet = "TAG_TO_SET"
        Me.PbValue1.TagToSetEnabled = False
        Me.PbValue1.Text = "15.0"
        Me.PbValue1.UserValue = Nothing
        Me.PbValue1.UseVisualStyleBackColor = True
        Me.PbValue1.Value = "15"
        '
        'Line1
        '
        Me.Line1.Arrows = PriorityOneSolutionsCustomControls.Line.ArrowType.None
        Me.Line1.ArrowWeight = 4
        Me.Line1.LineWidth = 1
        Me.Line1.Location = New System.Drawing.Point(50, 303)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(57, 79)
        Me.Line1.TabIndex = 4
        '
        'PbCaption1
        '
        Me.PbCaption1.BackColor = System.Drawing.Color.Lime
        Me.PbCaption1.CaptionFeedbackStates.AddRange(New PriorityOneSolutionsCommon.CaptionFeedbackStateItem() {Me.CaptionFeedbackStateItem1, Me.CaptionFeedbackStateItem2})
        Me.PbCaption1.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.PbCaption1.Demo = False
        Me.PbCaption1.ForeColor = System.Drawing.Color.Black
        Me.PbCaption1.Hidden = False
        Me.PbCaption1.Location = New System.Drawing.Point(519, 377)
        Me.PbCaption1.Maintained = False
        Me.PbCaption1.MultipleStatesAreAnError = True
        Me.PbCaption1.Name = "PbCaption1"
        Me.PbCaption1.PulseWidth = 500
        Me.PbCaption1.SecurityMask = ""
        Me.PbCaption1.SecurityServer = ""
        Me.PbCaption1.Size = New System.Drawing.Size(116, 55)
        Me.PbCaption1.State = 0
        Me.PbCaption1.TabIndex = 3
        Me.PbCaption1.TagToSet = "TAG_TO_SET"
        Me.PbCaption1.TagToSetEnabled = True
        Me.PbCaption1.Text = "Running"
        Me.PbCaption1.UserValue = Nothing
        Me.PbCaption1.UseVisualStyleBackColor = False
        '
        'CaptionFeedbackStateItem1
        '
        Me.CaptionFeedbackStateItem1.BackColor = System.Drawing.Color.Lime
        Me.CaptionFeedbackStateItem1.Caption = "Running"
        Me.CaptionFeedbackStateItem1.Expression = "M_FDBK"
        Me.CaptionFeedbackStateItem1.ForeColor = System.Drawing.Color.Black
        '
        'CaptionFeedbackStateItem2
        '
        Me.CaptionFeedbackStateItem2.BackColor = System.Drawing.Color.Red
        Me.CaptionFeedbackStateItem2.Caption = "Stopped"
        Me.CaptionFeedbackStateItem2.Expression = ""
        Me.CaptionFeedbackStateItem2.ForeColor = System.Drawing.Color.White
        '
        'BarGraph1
        '
        Me.BarGraph1.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.BarGraph1.Demo = False
        Me.BarGraph1.FillColor = System.Drawing.Color.Black
        Me.BarGraph1.FormatString = "0.0"
        Me.BarGraph1.Hidden = False
        Me.BarGraph1.Invalid = False
        Me.BarGraph1.Inverted = False
        Me.BarGraph1.LargeThresholdColor = System.Drawing.Color.Red
        Me.BarGraph1.LeftTop = True
        Me.BarGraph1.Location = New System.Drawing.Point(244, 262)
        Me.BarGraph1.MajorTickInterval = 5.0!
        Me.BarGraph1.Max = 20.0!
        Me.BarGraph1.Min = 0.0!
        Me.BarGraph1.MinorTickInterval = 1.0!
        Me.BarGraph1.Name = "BarGraph1"
        Me.BarGraph1.NegativeLargeThreshhold = 0!
        Me.BarGraph1.NegativeSmallThreshhold = 0!
        Me.BarGraph1.NonFillColor = System.Drawing.Color.DarkGray
        Me.BarGraph1.PositiveLargeThreshhold = 15.0!
        Me.BarGraph1.PositiveSmallThreshhold = 10.0!
        Me.BarGraph1.SetpointColor = System.Drawing.Color.Red
        Me.BarGraph1.SetpointExpression = ""
        Me.BarGraph1.SetpointValue = 0!
        Me.BarGraph1.ShowGraduations = True
        Me.BarGraph1.ShowThresholdWidgets = True
        Me.BarGraph1.Size = New System.Drawing.Size(96, 185)
        Me.BarGraph1.SmallThresholdColor = System.Drawing.Color.Yellow
        Me.BarGraph1.TabIndex = 2
        Me.BarGraph1.UserValue = Nothing
        Me.BarGraph1.Value = 17.0!
        Me.BarGraph1.ValueExpression = "TAG_NAME"
        '
        'ValueFeedback1
        '
        Me.ValueFeedback1.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.ValueFeedback1.Demo = False
        Me.ValueFeedback1.DisplayHex = False
        Me.ValueFeedback1.Expression = "P1BOT.SPDFBKMPM"
        Me.ValueFeedback1.FormatString = "0.0"
        Me.ValueFeedback1.Hidden = False
        Me.ValueFeedback1.Location = New System.Drawing.Point(667, 253)
        Me.ValueFeedback1.Name = "ValueFeedback1"
        Me.ValueFeedback1.ReadOnly = True
        Me.ValueFeedback1.Size = New System.Drawing.Size(100, 20)
        Me.ValueFeedback1.TabIndex = 1
        Me.ValueFeedback1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ValueFeedback1.UserValue = Nothing
        Me.ValueFeedback1.Value = Nothing
        '
        'ValueFeedback2
        '
        Me.ValueFeedback2.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.ValueFeedback2.Demo = False
        Me.ValueFeedback2.DisplayHex = False
        Me.ValueFeedback2.Expression = "Test2"
        Me.ValueFeedback2.FormatString = "0.0"
        Me.ValueFeedback2.Hidden = False
        Me.ValueFeedback2.Location = New System.Drawing.Point(747, 377)
        Me.ValueFeedback2.Name = "ValueFeedback2"
        Me.ValueFeedback2.ReadOnly = True
        Me.ValueFeedback2.Size = New System.Drawing.Size(100, 20)
        Me.ValueFeedback2.TabIndex = 34
        Me.ValueFeedback2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ValueFeedback2.UserValue = Nothing
        Me.ValueFeedback2.Value = Nothing
        Me.ValueFeedback2.Visible = False
        '
        'ValueFeedback3
        '
        Me.ValueFeedback3.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.ValueFeedback3.Demo = False
        Me.ValueFeedback3.DisplayHex = False
        Me.ValueFeedback3.Expression = "Test1"
        Me.ValueFeedback3.FormatString = "0.0"
        Me.ValueFeedback3.Hidden = False
        Me.ValueFeedback3.Location = New System.Drawing.Point(747, 351)
        Me.ValueFeedback3.Name = "ValueFeedback3"
        Me.ValueFeedback3.ReadOnly = True
        Me.ValueFeedback3.Size = New System.Drawing.Size(100, 20)
        Me.ValueFeedback3.TabIndex = 33
        Me.ValueFeedback3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ValueFeedback3.UserValue = Nothing
        Me.ValueFeedback3.Value = Nothing
        '
        'MultiRateChart_V31
        '
        Me.MultiRateChart_V31.AllowDrop = True
        Me.MultiRateChart_V31.ChannelList = Nothing
        Me.MultiRateChart_V31.ChartBackColor = System.Drawing.Color.White
        Me.MultiRateChart_V31.ChartGridColor = System.Drawing.Color.Black
        Me.MultiRateChart_V31.DontInvalidate = False
        Me.MultiRateChart_V31.FillColor = System.Drawing.SystemColors.Control
        Me.MultiRateChart_V31.IntervalMS = 5000.0R
        Me.MultiRateChart_V31.InvertXAxis = False
        Me.MultiRateChart_V31.Location = New System.Drawing.Point(721, 12)
        Me.MultiRateChart_V31.MarkerColor = System.Drawing.Color.Red
        Me.MultiRateChart_V31.MenuVisible = True
        Me.MultiRateChart_V31.Name = "MultiRateChart_V31"
        Me.MultiRateChart_V31.ShowYLabels = True
        Me.MultiRateChart_V31.Size = New System.Drawing.Size(744, 200)
        Me.MultiRateChart_V31.Statistics = Nothing
        Me.MultiRateChart_V31.T1T2 = Nothing
        Me.MultiRateChart_V31.TabIndex = 35
        Me.MultiRateChart_V31.TagList = Nothing
        Me.MultiRateChart_V31.XUnits = Nothing
        '
        'PictureFeedback1
        '
        Me.PictureFeedback1.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.PictureFeedback1.Demo = False
        Me.PictureFeedback1.Hidden = False
        Me.PictureFeedback1.Image = My.Resources.Resources.checkershadow_AB
        Me.PictureFeedback1.Location = New System.Drawing.Point(519, 136)
        Me.PictureFeedback1.MultipleStatesAreAnError = True
        Me.PictureFeedback1.Name = "PictureFeedback1"
        Me.PictureFeedback1.PictureFeedbackStates.AddRange(New PriorityOneSolutionsCommon.PictureFeedbackStateItem() {Me.PictureFeedbackStateItem3, Me.PictureFeedbackStateItem4, Me.PictureFeedbackStateItem5})
        Me.PictureFeedback1.Size = New System.Drawing.Size(100, 50)
        Me.PictureFeedback1.State = 2
        Me.PictureFeedback1.TabIndex = 25
        Me.PictureFeedback1.TabStop = False
        Me.PictureFeedback1.UserValue = Nothing
        '
        'PictureFeedbackStateItem3
        '
        Me.PictureFeedbackStateItem3.Expression = "TAG_VALUE"
        Me.PictureFeedbackStateItem3.Pic = CType(resources.GetObject("PictureFeedbackStateItem3.Pic"), System.Drawing.Bitmap)
        '
        'PictureFeedbackStateItem4
        '
        Me.PictureFeedbackStateItem4.Expression = "NOT TAG_VALUE"
        Me.PictureFeedbackStateItem4.Pic = CType(resources.GetObject("PictureFeedbackStateItem4.Pic"), System.Drawing.Bitmap)
        '
        'PictureFeedbackStateItem5
        '
        Me.PictureFeedbackStateItem5.Expression = ""
        Me.PictureFeedbackStateItem5.Pic = My.Resources.Resources.checkershadow_AB
        '
        'PbPicture1
        '
        Me.PbPicture1.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.PbPicture1.Demo = False
        Me.PbPicture1.Hidden = False
        Me.PbPicture1.Image = CType(resources.GetObject("PbPicture1.Image"), System.Drawing.Image)
        Me.PbPicture1.Location = New System.Drawing.Point(519, 192)
        Me.PbPicture1.Maintained = False
        Me.PbPicture1.MultipleStatesAreAnError = True
        Me.PbPicture1.Name = "PbPicture1"
        Me.PbPicture1.PictureFeedbackStates.AddRange(New PriorityOneSolutionsCommon.PictureFeedbackStateItem() {Me.PictureFeedbackStateItem1, Me.PictureFeedbackStateItem2})
        Me.PbPicture1.PulseWidth = 500
        Me.PbPicture1.SecurityEnabled = True
        Me.PbPicture1.SecurityMask = ""
        Me.PbPicture1.SecurityServer = ""
        Me.PbPicture1.Size = New System.Drawing.Size(116, 55)
        Me.PbPicture1.State = 0
        Me.PbPicture1.TabIndex = 20
        Me.PbPicture1.TagToSet = "TAG_TO_SET"
        Me.PbPicture1.TagToSetEnabled = True
        Me.PbPicture1.UserValue = Nothing
        '
        'PictureFeedbackStateItem1
        '
        Me.PictureFeedbackStateItem1.Expression = "TAG_VALUE"
        Me.PictureFeedbackStateItem1.Pic = CType(resources.GetObject("PictureFeedbackStateItem1.Pic"), System.Drawing.Bitmap)
        '
        'PictureFeedbackStateItem2
        '
        Me.PictureFeedbackStateItem2.Expression = ""
        Me.PictureFeedbackStateItem2.Pic = CType(resources.GetObject("PictureFeedbackStateItem2.Pic"), System.Drawing.Bitmap)
        '
        'TagList1
        '
        Me.TagList1.ExceptionsContainer = False
        Me.TagList1.ForceMoveAllVisible = False
        Me.TagList1.Location = New System.Drawing.Point(897, 334)
        Me.TagList1.Name = "TagList1"
        Me.TagList1.PartOfTrendScreen = False
        Me.TagList1.Size = New System.Drawing.Size(568, 113)
        Me.TagList1.TabIndex = 40
        '
        'HorizontalBarGraph2
        '
        Me.HorizontalBarGraph2.CommEnabled = PriorityOneSolutionsCustomControls.CustomControlCommValues.ccCommEnabled
        Me.HorizontalBarGraph2.Demo = False
        Me.HorizontalBarGraph2.FillColor = System.Drawing.Color.Black
        Me.HorizontalBarGraph2.FormatString = "0.0"
        Me.HorizontalBarGraph2.Hidden = False
        Me.HorizontalBarGraph2.Inverted = False
        Me.HorizontalBarGraph2.LargeThresholdColor = System.Drawing.Color.Red
        Me.HorizontalBarGraph2.LeftTop = True
        Me.HorizontalBarGraph2.Location = New System.Drawing.Point(346, 348)
        Me.HorizontalBarGraph2.MajorTickInterval = 0!
        Me.HorizontalBarGraph2.MarkerHeight = 15
        Me.HorizontalBarGraph2.Max = 20.0!
        Me.HorizontalBarGraph2.Min = 0.0!
        Me.HorizontalBarGraph2.MinorTickInterval = 0!
        Me.HorizontalBarGraph2.Name = "HorizontalBarGraph2"
        Me.HorizontalBarGraph2.NegativeLargeThreshhold = -1.0!
        Me.HorizontalBarGraph2.NegativeSmallThreshhold = -1.0!
        Me.HorizontalBarGraph2.NonFillColor = System.Drawing.Color.DarkGray
        Me.HorizontalBarGraph2.PositiveLargeThreshhold = -1.0!
        Me.HorizontalBarGraph2.PositiveSmallThreshhold = -1.0!
        Me.HorizontalBarGraph2.SetpointColor = System.Drawing.Color.Aqua
        Me.HorizontalBarGraph2.SetpointExpression = ""
        Me.HorizontalBarGraph2.SetpointValue = 12.0!
        Me.HorizontalBarGraph2.ShowGraduations = False
        Me.HorizontalBarGraph2.ShowONLYGraduations = False
        Me.HorizontalBarGraph2.Size = New System.Drawing.Size(150, 34)
        Me.HorizontalBarGraph2.SmallThresholdColor = System.Drawing.Color.Yellow
        Me.HorizontalBarGraph2.TabIndex = 41
        Me.HorizontalBarGraph2.UserValue = Nothing
        Me.HorizontalBarGraph2.Value = 10.0!
        Me.HorizontalBarGraph2.ValueExpression = "TAG_NAME"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(542, 90)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(93, 23)
        Me.Button4.TabIndex = 42
        Me.Button4.Text = "Parse Live"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'frmOnMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1486, 510)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.HorizontalBarGraph2)
        Me.Controls.Add(Me.TagList1)
        Me.Controls.Add(Me.MultiRateChart_V31)
        Me.Controls.Add(Me.ValueFeedback2)
        Me.Controls.Add(Me.ValueFeedback3)
        Me.Controls.Add(Me.BarGraph2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.PictureFeedback1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PbPicture1)
        Me.Controls.Add(Me.PbPlain1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.txtOut)
        Me.Controls.Add(Me.txtExpression)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CaptionFeedback2)
        Me.Controls.Add(Me.CaptionFeedback1)
        Me.Controls.Add(Me.PbValue1)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.PbCaption1)
        Me.Controls.Add(Me.BarGraph1)
        Me.Controls.Add(Me.ValueFeedback1)
        Me.Name = "frmOnMenu"
        Me.Text = "frmOnMenu"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureFeedback1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Test1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Test2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValueFeedback1 As PriorityOneSolutionsCustomControls.ValueFeedback
    Friend WithEvents BarGraph1 As PriorityOneSolutionsCustomControls.BarGraph
    Friend WithEvents PbCaption1 As PriorityOneSolutionsCustomControls.PBCaption
    Friend WithEvents CaptionFeedbackStateItem1 As PriorityOneSolutionsCommon.CaptionFeedbackStateItem
    Friend WithEvents CaptionFeedbackStateItem2 As PriorityOneSolutionsCommon.CaptionFeedbackStateItem
    Friend WithEvents Line1 As PriorityOneSolutionsCustomControls.Line
    Friend WithEvents PbValue1 As PriorityOneSolutionsCustomControls.PBValue
    Friend WithEvents CaptionFeedback1 As PriorityOneSolutionsCustomControls.CaptionFeedback
    Friend WithEvents CaptionFeedbackStateItem3 As PriorityOneSolutionsCommon.CaptionFeedbackStateItem
    Friend WithEvents CaptionFeedbackStateItem4 As PriorityOneSolutionsCommon.CaptionFeedbackStateItem
    Friend WithEvents CaptionFeedback2 As PriorityOneSolutionsCustomControls.CaptionFeedback
    Friend WithEvents CaptionFeedbackStateItem5 As PriorityOneSolutionsCommon.CaptionFeedbackStateItem
    Friend WithEvents CaptionFeedbackStateItem6 As PriorityOneSolutionsCommon.CaptionFeedbackStateItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtExpression As System.Windows.Forms.TextBox
    Friend WithEvents txtOut As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PbPlain1 As PriorityOneSolutionsCustomControls.PBPlain
    Friend WithEvents PbPicture1 As PriorityOneSolutionsCustomControls.PBPicture
    Friend WithEvents PictureFeedbackStateItem1 As PriorityOneSolutionsCommon.PictureFeedbackStateItem
    Friend WithEvents PictureFeedbackStateItem2 As PriorityOneSolutionsCommon.PictureFeedbackStateItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureFeedback1 As PriorityOneSolutionsCustomControls.PictureFeedback
    Friend WithEvents PictureFeedbackStateItem3 As PriorityOneSolutionsCommon.PictureFeedbackStateItem
    Friend WithEvents PictureFeedbackStateItem4 As PriorityOneSolutionsCommon.PictureFeedbackStateItem
    Friend WithEvents PictureFeedbackStateItem5 As PriorityOneSolutionsCommon.PictureFeedbackStateItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BarGraph2 As PriorityOneSolutionsCustomControls.BarGraph
    Friend WithEvents ValueFeedback2 As PriorityOneSolutionsCustomControls.ValueFeedback
    Friend WithEvents ValueFeedback3 As PriorityOneSolutionsCustomControls.ValueFeedback
    Friend WithEvents MultiRateChart_V31 As UHMIControls.MultiRateChart_V3
    Friend WithEvents TagList1 As UHMIControls.TagList
    Friend WithEvents HorizontalBarGraph2 As PriorityOneSolutionsCustomControls.HorizontalBarGraph
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
