Partial Class FrmAppSetts
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAppSetts))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(EncodedStrings.StringDecoder.Decode(24066))
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(EncodedStrings.StringDecoder.Decode(24082))
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(EncodedStrings.StringDecoder.Decode(24104))
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(EncodedStrings.StringDecoder.Decode(24118))
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(EncodedStrings.StringDecoder.Decode(24146))
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(EncodedStrings.StringDecoder.Decode(24168), New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(EncodedStrings.StringDecoder.Decode(24180))
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(EncodedStrings.StringDecoder.Decode(24202))
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(EncodedStrings.StringDecoder.Decode(24216))
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(EncodedStrings.StringDecoder.Decode(24228))
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TV_Settings = New System.Windows.Forms.TreeView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GB1_Page2 = New System.Windows.Forms.GroupBox
        Me.RB_Text = New System.Windows.Forms.RadioButton
        Me.RB_Images = New System.Windows.Forms.RadioButton
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.CB_ScrollVisible = New System.Windows.Forms.CheckBox
        Me.CB_MultipleInstances = New System.Windows.Forms.CheckBox
        Me.CB_ShowConfirmation = New System.Windows.Forms.CheckBox
        Me.GB2_Page2 = New System.Windows.Forms.GroupBox
        Me.RB_WindowsDefault = New System.Windows.Forms.RadioButton
        Me.RB_RichEdit = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GB1_Page3 = New System.Windows.Forms.GroupBox
        Me.RB_Inches = New System.Windows.Forms.RadioButton
        Me.RB_Centimetres = New System.Windows.Forms.RadioButton
        Me.RB_Pixels = New System.Windows.Forms.RadioButton
        Me.RB_Points = New System.Windows.Forms.RadioButton
        Me.GB4_Page3 = New System.Windows.Forms.GroupBox
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.GB3_Page3 = New System.Windows.Forms.GroupBox
        Me.RB_Bottom = New System.Windows.Forms.RadioButton
        Me.RB_Top = New System.Windows.Forms.RadioButton
        Me.GB2_Page3 = New System.Windows.Forms.GroupBox
        Me.RB_Sunken = New System.Windows.Forms.RadioButton
        Me.RB_Flat = New System.Windows.Forms.RadioButton
        Me.RB_RaisedOuter = New System.Windows.Forms.RadioButton
        Me.RB_Etched = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GB1_Page4 = New System.Windows.Forms.GroupBox
        Me.RB_ExplorereIntegration = New System.Windows.Forms.CheckBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LNK_DesktopShortcut = New System.Windows.Forms.LinkLabel
        Me.Divider3 = New Divider
        Me.LBL_Admin = New System.Windows.Forms.Label
        Me.RB_RegisterRunCmd = New System.Windows.Forms.CheckBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.CB_RememberLastFile = New System.Windows.Forms.CheckBox
        Me.LBL_VisibleRecents = New System.Windows.Forms.Label
        Me.Divider2 = New Divider
        Me.CB_OpenLicenseRichEdit = New System.Windows.Forms.CheckBox
        Me.GB1_Page5 = New System.Windows.Forms.GroupBox
        Me.CB_HighlightURLs = New System.Windows.Forms.CheckBox
        Me.CB_AutoFocusSwapTabs = New System.Windows.Forms.CheckBox
        Me.CB_AutoFocusNewTabs = New System.Windows.Forms.CheckBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.NTC1 = New NotificationBox.NotificationBox(Me.components)
        Me.CB_AntiAlias = New System.Windows.Forms.CheckBox
        Me.CB_ShowZeros = New System.Windows.Forms.CheckBox
        Me.CB_ShowMargin = New System.Windows.Forms.CheckBox
        Me.CB_ShowGrid = New System.Windows.Forms.CheckBox
        Me.GB1_Page6 = New System.Windows.Forms.GroupBox
        Me.CB_UseLineNum = New System.Windows.Forms.CheckBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.GB1_Page7 = New System.Windows.Forms.GroupBox
        Me.CB_CTRLPressed = New System.Windows.Forms.CheckBox
        Me.CB_AutoCopyMouseSel = New System.Windows.Forms.CheckBox
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.GB2_Page8 = New System.Windows.Forms.GroupBox
        Me.LNK_RestoreDefault2 = New System.Windows.Forms.LinkLabel
        Me.LNK_RestoreDefault1 = New System.Windows.Forms.LinkLabel
        Me.TB_Header2 = New System.Windows.Forms.TextBox
        Me.TB_Header1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GB1_Page8 = New System.Windows.Forms.GroupBox
        Me.CB_ShowHeader = New System.Windows.Forms.CheckBox
        Me.CB_ShowFooter = New System.Windows.Forms.CheckBox
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.CB_Delimiter = New System.Windows.Forms.ComboBox
        Me.LBL_LJD = New System.Windows.Forms.Label
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.CB_LosesFocus = New System.Windows.Forms.CheckBox
        Me.GB5_Page2 = New System.Windows.Forms.GroupBox
        Me.RB_AllOpenedFiles = New System.Windows.Forms.RadioButton
        Me.RB_CurrentFile = New System.Windows.Forms.RadioButton
        Me.GB5_Page1 = New System.Windows.Forms.GroupBox
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.LBL_Minutes = New System.Windows.Forms.Label
        Me.LBL_TimeInterval = New System.Windows.Forms.Label
        Me.CB_EnableAutosave = New System.Windows.Forms.CheckBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Divider1 = New Divider
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GB1_Page2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GB2_Page2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GB1_Page3.SuspendLayout()
        Me.GB4_Page3.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB3_Page3.SuspendLayout()
        Me.GB2_Page3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GB1_Page4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB1_Page5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GB1_Page6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GB1_Page7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GB2_Page8.SuspendLayout()
        Me.GB1_Page8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GB5_Page2.SuspendLayout()
        Me.GB5_Page1.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BTN_OK
        '
        Me.BTN_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_OK.Font = New System.Drawing.Font(EncodedStrings.StringDecoder.Decode(24254), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_OK.Location = New System.Drawing.Point(432, 238)
        Me.BTN_OK.Name = EncodedStrings.StringDecoder.Decode(24270)
        Me.BTN_OK.Size = New System.Drawing.Size(75, 23)
        Me.BTN_OK.TabIndex = 1
        Me.BTN_OK.Text = EncodedStrings.StringDecoder.Decode(24286)
        Me.BTN_OK.UseVisualStyleBackColor = True
        '
        'TV_Settings
        '
        Me.TV_Settings.HideSelection = False
        Me.TV_Settings.Indent = 20
        Me.TV_Settings.LineColor = System.Drawing.Color.Gray
        Me.TV_Settings.Location = New System.Drawing.Point(12, 12)
        Me.TV_Settings.Name = EncodedStrings.StringDecoder.Decode(24296)
        TreeNode1.Name = EncodedStrings.StringDecoder.Decode(24322)
        TreeNode1.Text = EncodedStrings.StringDecoder.Decode(24336)
        TreeNode2.Name = EncodedStrings.StringDecoder.Decode(24352)
        TreeNode2.Text = EncodedStrings.StringDecoder.Decode(24366)
        TreeNode3.Name = EncodedStrings.StringDecoder.Decode(24388)
        TreeNode3.Text = EncodedStrings.StringDecoder.Decode(24402)
        TreeNode4.Name = EncodedStrings.StringDecoder.Decode(24416)
        TreeNode4.Text = EncodedStrings.StringDecoder.Decode(24430)
        TreeNode5.Name = EncodedStrings.StringDecoder.Decode(24458)
        TreeNode5.Text = EncodedStrings.StringDecoder.Decode(24472)
        TreeNode6.Name = EncodedStrings.StringDecoder.Decode(24494)
        TreeNode6.Text = EncodedStrings.StringDecoder.Decode(24508)
        TreeNode7.Name = EncodedStrings.StringDecoder.Decode(24520)
        TreeNode7.Text = EncodedStrings.StringDecoder.Decode(24534)
        TreeNode8.Name = EncodedStrings.StringDecoder.Decode(24556)
        TreeNode8.Text = EncodedStrings.StringDecoder.Decode(24570)
        TreeNode9.Name = EncodedStrings.StringDecoder.Decode(24584)
        TreeNode9.Text = EncodedStrings.StringDecoder.Decode(24598)
        TreeNode10.Name = EncodedStrings.StringDecoder.Decode(24610)
        TreeNode10.Text = EncodedStrings.StringDecoder.Decode(24624)
        Me.TV_Settings.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10})
        Me.TV_Settings.Size = New System.Drawing.Size(124, 220)
        Me.TV_Settings.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject(EncodedStrings.StringDecoder.Decode(24650)), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Font = New System.Drawing.Font(EncodedStrings.StringDecoder.Decode(24698), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(142, 12)
        Me.Panel1.Name = EncodedStrings.StringDecoder.Decode(24714)
        Me.Panel1.Size = New System.Drawing.Size(365, 220)
        Me.Panel1.TabIndex = 13
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.HideTabs = True
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = EncodedStrings.StringDecoder.Decode(24730)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(359, 214)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.PropertyGrid1)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = EncodedStrings.StringDecoder.Decode(24756)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(359, 214)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = EncodedStrings.StringDecoder.Decode(24776)
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.BackColor = System.Drawing.Color.White
        Me.PropertyGrid1.CommandsBackColor = System.Drawing.SystemColors.Control
        Me.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGrid1.Font = New System.Drawing.Font(EncodedStrings.StringDecoder.Decode(24788), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PropertyGrid1.HelpBackColor = System.Drawing.Color.White
        Me.PropertyGrid1.HelpForeColor = System.Drawing.Color.Maroon
        Me.PropertyGrid1.LineColor = System.Drawing.Color.LightGray
        Me.PropertyGrid1.Location = New System.Drawing.Point(3, 3)
        Me.PropertyGrid1.Name = EncodedStrings.StringDecoder.Decode(24804)
        Me.PropertyGrid1.Size = New System.Drawing.Size(353, 208)
        Me.PropertyGrid1.TabIndex = 0
        Me.PropertyGrid1.ToolbarVisible = False
        Me.PropertyGrid1.ViewBackColor = System.Drawing.Color.White
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.GB1_Page2)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = EncodedStrings.StringDecoder.Decode(24834)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(359, 214)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = EncodedStrings.StringDecoder.Decode(24854)
        '
        'GB1_Page2
        '
        Me.GB1_Page2.BackColor = System.Drawing.Color.White
        Me.GB1_Page2.Controls.Add(Me.RB_Text)
        Me.GB1_Page2.Controls.Add(Me.RB_Images)
        Me.GB1_Page2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB1_Page2.Location = New System.Drawing.Point(11, 5)
        Me.GB1_Page2.Name = EncodedStrings.StringDecoder.Decode(24866)
        Me.GB1_Page2.Size = New System.Drawing.Size(336, 57)
        Me.GB1_Page2.TabIndex = 9
        Me.GB1_Page2.TabStop = False
        Me.GB1_Page2.Text = EncodedStrings.StringDecoder.Decode(24888)
        '
        'RB_Text
        '
        Me.RB_Text.AutoSize = True
        Me.RB_Text.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Text.Location = New System.Drawing.Point(78, 24)
        Me.RB_Text.Name = EncodedStrings.StringDecoder.Decode(24918)
        Me.RB_Text.Size = New System.Drawing.Size(53, 18)
        Me.RB_Text.TabIndex = 1
        Me.RB_Text.Text = EncodedStrings.StringDecoder.Decode(24936)
        Me.RB_Text.UseVisualStyleBackColor = True
        '
        'RB_Images
        '
        Me.RB_Images.AutoSize = True
        Me.RB_Images.Checked = True
        Me.RB_Images.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Images.Location = New System.Drawing.Point(6, 24)
        Me.RB_Images.Name = EncodedStrings.StringDecoder.Decode(24948)
        Me.RB_Images.Size = New System.Drawing.Size(66, 18)
        Me.RB_Images.TabIndex = 0
        Me.RB_Images.TabStop = True
        Me.RB_Images.Text = EncodedStrings.StringDecoder.Decode(24970)
        Me.RB_Images.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CB_ScrollVisible)
        Me.Panel3.Controls.Add(Me.CB_MultipleInstances)
        Me.Panel3.Controls.Add(Me.CB_ShowConfirmation)
        Me.Panel3.Controls.Add(Me.GB2_Page2)
        Me.Panel3.Font = New System.Drawing.Font(EncodedStrings.StringDecoder.Decode(24986), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = EncodedStrings.StringDecoder.Decode(25002)
        Me.Panel3.Size = New System.Drawing.Size(353, 208)
        Me.Panel3.TabIndex = 11
        '
        'CB_ScrollVisible
        '
        Me.CB_ScrollVisible.AutoSize = True
        Me.CB_ScrollVisible.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_ScrollVisible.Location = New System.Drawing.Point(14, 172)
        Me.CB_ScrollVisible.Name = EncodedStrings.StringDecoder.Decode(25018)
        Me.CB_ScrollVisible.Size = New System.Drawing.Size(149, 18)
        Me.CB_ScrollVisible.TabIndex = 11
        Me.CB_ScrollVisible.Text = EncodedStrings.StringDecoder.Decode(25054)
        Me.CB_ScrollVisible.UseVisualStyleBackColor = True
        '
        'CB_MultipleInstances
        '
        Me.CB_MultipleInstances.AutoSize = True
        Me.CB_MultipleInstances.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_MultipleInstances.Location = New System.Drawing.Point(14, 124)
        Me.CB_MultipleInstances.Name = EncodedStrings.StringDecoder.Decode(25110)
        Me.CB_MultipleInstances.Size = New System.Drawing.Size(247, 18)
        Me.CB_MultipleInstances.TabIndex = 10
        Me.CB_MultipleInstances.Text = EncodedStrings.StringDecoder.Decode(25154)
        Me.CB_MultipleInstances.UseVisualStyleBackColor = True
        '
        'CB_ShowConfirmation
        '
        Me.CB_ShowConfirmation.AutoSize = True
        Me.CB_ShowConfirmation.Checked = True
        Me.CB_ShowConfirmation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_ShowConfirmation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_ShowConfirmation.Location = New System.Drawing.Point(14, 148)
        Me.CB_ShowConfirmation.Name = EncodedStrings.StringDecoder.Decode(25252)
        Me.CB_ShowConfirmation.Size = New System.Drawing.Size(274, 18)
        Me.CB_ShowConfirmation.TabIndex = 0
        Me.CB_ShowConfirmation.Text = EncodedStrings.StringDecoder.Decode(25294)
        Me.CB_ShowConfirmation.UseVisualStyleBackColor = True
        '
        'GB2_Page2
        '
        Me.GB2_Page2.BackColor = System.Drawing.Color.White
        Me.GB2_Page2.Controls.Add(Me.RB_WindowsDefault)
        Me.GB2_Page2.Controls.Add(Me.RB_RichEdit)
        Me.GB2_Page2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB2_Page2.Location = New System.Drawing.Point(8, 65)
        Me.GB2_Page2.Name = EncodedStrings.StringDecoder.Decode(25394)
        Me.GB2_Page2.Size = New System.Drawing.Size(336, 53)
        Me.GB2_Page2.TabIndex = 8
        Me.GB2_Page2.TabStop = False
        Me.GB2_Page2.Text = EncodedStrings.StringDecoder.Decode(25416)
        '
        'RB_WindowsDefault
        '
        Me.RB_WindowsDefault.AutoSize = True
        Me.RB_WindowsDefault.Checked = True
        Me.RB_WindowsDefault.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_WindowsDefault.Location = New System.Drawing.Point(78, 24)
        Me.RB_WindowsDefault.Name = EncodedStrings.StringDecoder.Decode(25482)
        Me.RB_WindowsDefault.Size = New System.Drawing.Size(168, 18)
        Me.RB_WindowsDefault.TabIndex = 1
        Me.RB_WindowsDefault.TabStop = True
        Me.RB_WindowsDefault.Text = EncodedStrings.StringDecoder.Decode(25520)
        Me.RB_WindowsDefault.UseVisualStyleBackColor = True
        '
        'RB_RichEdit
        '
        Me.RB_RichEdit.AutoSize = True
        Me.RB_RichEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_RichEdit.Location = New System.Drawing.Point(6, 24)
        Me.RB_RichEdit.Name = EncodedStrings.StringDecoder.Decode(25578)
        Me.RB_RichEdit.Size = New System.Drawing.Size(69, 18)
        Me.RB_RichEdit.TabIndex = 0
        Me.RB_RichEdit.TabStop = True
        Me.RB_RichEdit.Text = EncodedStrings.StringDecoder.Decode(25604)
        Me.RB_RichEdit.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.GB1_Page3)
        Me.TabPage3.Controls.Add(Me.GB4_Page3)
        Me.TabPage3.Controls.Add(Me.GB3_Page3)
        Me.TabPage3.Controls.Add(Me.GB2_Page3)
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.Location = New System.Drawing.Point(0, 0)
        Me.TabPage3.Name = EncodedStrings.StringDecoder.Decode(25624)
        Me.TabPage3.Size = New System.Drawing.Size(359, 214)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = EncodedStrings.StringDecoder.Decode(25644)
        '
        'GB1_Page3
        '
        Me.GB1_Page3.BackColor = System.Drawing.Color.White
        Me.GB1_Page3.Controls.Add(Me.RB_Inches)
        Me.GB1_Page3.Controls.Add(Me.RB_Centimetres)
        Me.GB1_Page3.Controls.Add(Me.RB_Pixels)
        Me.GB1_Page3.Controls.Add(Me.RB_Points)
        Me.GB1_Page3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB1_Page3.Font = New System.Drawing.Font(EncodedStrings.StringDecoder.Decode(25656), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB1_Page3.Location = New System.Drawing.Point(11, 5)
        Me.GB1_Page3.Name = EncodedStrings.StringDecoder.Decode(25672)
        Me.GB1_Page3.Size = New System.Drawing.Size(224, 74)
        Me.GB1_Page3.TabIndex = 8
        Me.GB1_Page3.TabStop = False
        Me.GB1_Page3.Text = EncodedStrings.StringDecoder.Decode(25694)
        '
        'RB_Inches
        '
        Me.RB_Inches.AutoSize = True
        Me.RB_Inches.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Inches.Location = New System.Drawing.Point(126, 42)
        Me.RB_Inches.Name = EncodedStrings.StringDecoder.Decode(25718)
        Me.RB_Inches.Size = New System.Drawing.Size(63, 18)
        Me.RB_Inches.TabIndex = 3
        Me.RB_Inches.Text = EncodedStrings.StringDecoder.Decode(25740)
        Me.RB_Inches.UseVisualStyleBackColor = True
        '
        'RB_Centimetres
        '
        Me.RB_Centimetres.AutoSize = True
        Me.RB_Centimetres.Checked = True
        Me.RB_Centimetres.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Centimetres.Location = New System.Drawing.Point(126, 20)
        Me.RB_Centimetres.Name = EncodedStrings.StringDecoder.Decode(25756)
        Me.RB_Centimetres.Size = New System.Drawing.Size(89, 18)
        Me.RB_Centimetres.TabIndex = 2
        Me.RB_Centimetres.TabStop = True
        Me.RB_Centimetres.Text = EncodedStrings.StringDecoder.Decode(25788)
        Me.RB_Centimetres.UseVisualStyleBackColor = True
        '
        'RB_Pixels
        '
        Me.RB_Pixels.AutoSize = True
        Me.RB_Pixels.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Pixels.Location = New System.Drawing.Point(6, 42)
        Me.RB_Pixels.Name = EncodedStrings.StringDecoder.Decode(25814)
        Me.RB_Pixels.Size = New System.Drawing.Size(58, 18)
        Me.RB_Pixels.TabIndex = 2
        Me.RB_Pixels.Text = EncodedStrings.StringDecoder.Decode(25836)
        Me.RB_Pixels.UseVisualStyleBackColor = True
        '
        'RB_Points
        '
        Me.RB_Points.AutoSize = True
        Me.RB_Points.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Points.Location = New System.Drawing.Point(6, 20)
        Me.RB_Points.Name = EncodedStrings.StringDecoder.Decode(25852)
        Me.RB_Points.Size = New System.Drawing.Size(60, 18)
        Me.RB_Points.TabIndex = 1
        Me.RB_Points.Text = EncodedStrings.StringDecoder.Decode(25874)
        Me.RB_Points.UseVisualStyleBackColor = True
        '
        'GB4_Page3
        '
        Me.GB4_Page3.BackColor = System.Drawing.Color.White
        Me.GB4_Page3.Controls.Add(Me.TrackBar1)
        Me.GB4_Page3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB4_Page3.Font = New System.Drawing.Font(EncodedStrings.StringDecoder.Decode(25890), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB4_Page3.Location = New System.Drawing.Point(241, 85)
        Me.GB4_Page3.Name = EncodedStrings.StringDecoder.Decode(25906)
        Me.GB4_Page3.Size = New System.Drawing.Size(106, 123)
        Me.GB4_Page3.TabIndex = 10
        Me.GB4_Page3.TabStop = False
        Me.GB4_Page3.Text = EncodedStrings.StringDecoder.Decode(25928)
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(31, 20)
        Me.TrackBar1.Maximum = 2
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = EncodedStrings.StringDecoder.Decode(25954)
        Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar1.Size = New System.Drawing.Size(45, 97)
        Me.TrackBar1.TabIndex = 0
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar1.Value = 1
        '
        'GB3_Page3
        '
        Me.GB3_Page3.BackColor = System.Drawing.Color.White
        Me.GB3_Page3.Controls.Add(Me.RB_Bottom)
        Me.GB3_Page3.Controls.Add(Me.RB_Top)
        Me.GB3_Page3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB3_Page3.Font = New System.Drawing.Font(EncodedStrings.StringDecoder.Decode(25976), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB3_Page3.Location = New System.Drawing.Point(241, 5)
        Me.GB3_Page3.Name = EncodedStrings.StringDecoder.Decode(25992)
        Me.GB3_Page3.Size = New System.Drawing.Size(106, 74)
        Me.GB3_Page3.TabIndex = 7
        Me.GB3_Page3.TabStop = False
        Me.GB3_Page3.Text = EncodedStrings.StringDecoder.Decode(26014)
        '
        'RB_Bottom
        '
        Me.RB_Bottom.AutoSize = True
        Me.RB_Bottom.Checked = True
        Me.RB_Bottom.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Bottom.Location = New System.Drawing.Point(6, 43)
        Me.RB_Bottom.Name = EncodedStrings.StringDecoder.Decode(26048)
        Me.RB_Bottom.Size = New System.Drawing.Size(65, 18)
        Me.RB_Bottom.TabIndex = 2
        Me.RB_Bottom.TabStop = True
        Me.RB_Bottom.Text = EncodedStrings.StringDecoder.Decode(26070)
        Me.RB_Bottom.UseVisualStyleBackColor = True
        '
        'RB_Top
        '
        Me.RB_Top.AutoSize = True
        Me.RB_Top.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Top.Location = New System.Drawing.Point(6, 20)
        Me.RB_Top.Name = EncodedStrings.StringDecoder.Decode(26086)
        Me.RB_Top.Size = New System.Drawing.Size(49, 18)
        Me.RB_Top.TabIndex = 1
        Me.RB_Top.Text = EncodedStrings.StringDecoder.Decode(26102)
        Me.RB_Top.UseVisualStyleBackColor = True
        '
        'GB2_Page3
        '
        Me.GB2_Page3.BackColor = System.Drawing.Color.White
        Me.GB2_Page3.Controls.Add(Me.RB_Sunken)
        Me.GB2_Page3.Controls.Add(Me.RB_Flat)
        Me.GB2_Page3.Controls.Add(Me.RB_RaisedOuter)
        Me.GB2_Page3.Controls.Add(Me.RB_Etched)
        Me.GB2_Page3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB2_Page3.Font = New System.Drawing.Font(EncodedStrings.StringDecoder.Decode(26112), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB2_Page3.Location = New System.Drawing.Point(11, 85)
        Me.GB2_Page3.Name = EncodedStrings.StringDecoder.Decode(26128)
        Me.GB2_Page3.Size = New System.Drawing.Size(224, 123)
        Me.GB2_Page3.TabIndex = 9
        Me.GB2_Page3.TabStop = False
        Me.GB2_Page3.Text = EncodedStrings.StringDecoder.Decode(26150)
        '
        'RB_Sunken
        '
        Me.RB_Sunken.AutoSize = True
        Me.RB_Sunken.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Sunken.Location = New System.Drawing.Point(126, 26)
        Me.RB_Sunken.Name = EncodedStrings.StringDecoder.Decode(26178)
        Me.RB_Sunken.Size = New System.Drawing.Size(66, 18)
        Me.RB_Sunken.TabIndex = 4
        Me.RB_Sunken.Text = EncodedStrings.StringDecoder.Decode(26200)
        Me.RB_Sunken.UseVisualStyleBackColor = True
        '
        'RB_Flat
        '
        Me.RB_Flat.AutoSize = True
        Me.RB_Flat.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Flat.Location = New System.Drawing.Point(6, 74)
        Me.RB_Flat.Name = EncodedStrings.StringDecoder.Decode(26216)
        Me.RB_Flat.Size = New System.Drawing.Size(49, 18)
        Me.RB_Flat.TabIndex = 3
        Me.RB_Flat.Text = EncodedStrings.StringDecoder.Decode(26234)
        Me.RB_Flat.UseVisualStyleBackColor = True
        '
        'RB_RaisedOuter
        '
        Me.RB_RaisedOuter.AutoSize = True
        Me.RB_RaisedOuter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_RaisedOuter.Location = New System.Drawing.Point(6, 50)
        Me.RB_RaisedOuter.Name = EncodedStrings.StringDecoder.Decode(26246)
        Me.RB_RaisedOuter.Size = New System.Drawing.Size(94, 18)
        Me.RB_RaisedOuter.TabIndex = 2
        Me.RB_RaisedOuter.Text = EncodedStrings.StringDecoder.Decode(26278)
        Me.RB_RaisedOuter.UseVisualStyleBackColor = True
        '
        'RB_Etched
        '
        Me.RB_Etched.AutoSize = True
        Me.RB_Etched.Checked = True
        Me.RB_Etched.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Etched.Location = New System.Drawing.Point(6, 26)
        Me.RB_Etched.Name = EncodedStrings.StringDecoder.Decode(26306)
        Me.RB_Etched.Size = New System.Drawing.Size(64, 18)
        Me.RB_Etched.TabIndex = 1
        Me.RB_Etched.TabStop = True
        Me.RB_Etched.Text = EncodedStrings.StringDecoder.Decode(26328)
        Me.RB_Etched.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = EncodedStrings.StringDecoder.Decode(26344)
        Me.Panel2.Size = New System.Drawing.Size(353, 208)
        Me.Panel2.TabIndex = 11
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.GB1_Page4)
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Location = New System.Drawing.Point(0, 0)
        Me.TabPage4.Name = EncodedStrings.StringDecoder.Decode(26360)
        Me.TabPage4.Size = New System.Drawing.Size(359, 214)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = EncodedStrings.StringDecoder.Decode(26380)
        '
        'GB1_Page4
        '
        Me.GB1_Page4.BackColor = System.Drawing.Color.White
        Me.GB1_Page4.Controls.Add(Me.RB_ExplorereIntegration)
        Me.GB1_Page4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB1_Page4.Location = New System.Drawing.Point(11, 5)
        Me.GB1_Page4.Name = EncodedStrings.StringDecoder.Decode(26392)
        Me.GB1_Page4.Size = New System.Drawing.Size(336, 57)
        Me.GB1_Page4.TabIndex = 10
        Me.GB1_Page4.TabStop = False
        Me.GB1_Page4.Text = EncodedStrings.StringDecoder.Decode(26414)
        '
        'RB_ExplorereIntegration
        '
        Me.RB_ExplorereIntegration.AutoSize = True
        Me.RB_ExplorereIntegration.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_ExplorereIntegration.Location = New System.Drawing.Point(6, 24)
        Me.RB_ExplorereIntegration.Name = EncodedStrings.StringDecoder.Decode(26458)
        Me.RB_ExplorereIntegration.Size = New System.Drawing.Size(208, 18)
        Me.RB_ExplorereIntegration.TabIndex = 11
        Me.RB_ExplorereIntegration.Text = EncodedStrings.StringDecoder.Decode(26508)
        Me.RB_ExplorereIntegration.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.LNK_DesktopShortcut)
        Me.Panel4.Controls.Add(Me.Divider3)
        Me.Panel4.Controls.Add(Me.LBL_Admin)
        Me.Panel4.Controls.Add(Me.RB_RegisterRunCmd)
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = EncodedStrings.StringDecoder.Decode(26582)
        Me.Panel4.Size = New System.Drawing.Size(353, 208)
        Me.Panel4.TabIndex = 11
        '
        'LNK_DesktopShortcut
        '
        Me.LNK_DesktopShortcut.ActiveLinkColor = System.Drawing.Color.Gray
        Me.LNK_DesktopShortcut.AutoSize = True
        Me.LNK_DesktopShortcut.DisabledLinkColor = System.Drawing.Color.Gray
        Me.LNK_DesktopShortcut.ForeColor = System.Drawing.Color.Gray
        Me.LNK_DesktopShortcut.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_DesktopShortcut.LinkColor = System.Drawing.Color.Gray
        Me.LNK_DesktopShortcut.Location = New System.Drawing.Point(11, 97)
        Me.LNK_DesktopShortcut.Name = EncodedStrings.StringDecoder.Decode(26598)
        Me.LNK_DesktopShortcut.Size = New System.Drawing.Size(134, 13)
        Me.LNK_DesktopShortcut.TabIndex = 15
        Me.LNK_DesktopShortcut.TabStop = True
        Me.LNK_DesktopShortcut.Text = EncodedStrings.StringDecoder.Decode(26640)
        Me.LNK_DesktopShortcut.VisitedLinkColor = System.Drawing.Color.Gray
        '
        'Divider3
        '
        Me.Divider3.Location = New System.Drawing.Point(8, 89)
        Me.Divider3.Name = EncodedStrings.StringDecoder.Decode(26694)
        Me.Divider3.Size = New System.Drawing.Size(336, 5)
        Me.Divider3.TabIndex = 14
        '
        'LBL_Admin
        '
        Me.LBL_Admin.AutoEllipsis = True
        Me.LBL_Admin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBL_Admin.ForeColor = System.Drawing.Color.Red
        Me.LBL_Admin.Location = New System.Drawing.Point(264, 67)
        Me.LBL_Admin.Name = EncodedStrings.StringDecoder.Decode(26714)
        Me.LBL_Admin.Size = New System.Drawing.Size(80, 13)
        Me.LBL_Admin.TabIndex = 0
        Me.LBL_Admin.Text = EncodedStrings.StringDecoder.Decode(26736)
        Me.LBL_Admin.Visible = False
        '
        'RB_RegisterRunCmd
        '
        Me.RB_RegisterRunCmd.AutoSize = True
        Me.RB_RegisterRunCmd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_RegisterRunCmd.Location = New System.Drawing.Point(14, 65)
        Me.RB_RegisterRunCmd.Name = EncodedStrings.StringDecoder.Decode(26768)
        Me.RB_RegisterRunCmd.Size = New System.Drawing.Size(208, 18)
        Me.RB_RegisterRunCmd.TabIndex = 12
        Me.RB_RegisterRunCmd.Text = EncodedStrings.StringDecoder.Decode(26806)
        Me.RB_RegisterRunCmd.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.Panel5)
        Me.TabPage5.Location = New System.Drawing.Point(0, 0)
        Me.TabPage5.Name = EncodedStrings.StringDecoder.Decode(26878)
        Me.TabPage5.Size = New System.Drawing.Size(359, 214)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = EncodedStrings.StringDecoder.Decode(26898)
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.NumericUpDown1)
        Me.Panel5.Controls.Add(Me.CB_RememberLastFile)
        Me.Panel5.Controls.Add(Me.LBL_VisibleRecents)
        Me.Panel5.Controls.Add(Me.Divider2)
        Me.Panel5.Controls.Add(Me.CB_OpenLicenseRichEdit)
        Me.Panel5.Controls.Add(Me.GB1_Page5)
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = EncodedStrings.StringDecoder.Decode(26910)
        Me.Panel5.Size = New System.Drawing.Size(353, 208)
        Me.Panel5.TabIndex = 12
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(148, 173)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown1.Name = EncodedStrings.StringDecoder.Decode(26926)
        Me.NumericUpDown1.Size = New System.Drawing.Size(48, 21)
        Me.NumericUpDown1.TabIndex = 15
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'CB_RememberLastFile
        '
        Me.CB_RememberLastFile.AutoSize = True
        Me.CB_RememberLastFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_RememberLastFile.Location = New System.Drawing.Point(14, 134)
        Me.CB_RememberLastFile.Name = EncodedStrings.StringDecoder.Decode(26958)
        Me.CB_RememberLastFile.Size = New System.Drawing.Size(159, 18)
        Me.CB_RememberLastFile.TabIndex = 14
        Me.CB_RememberLastFile.Text = EncodedStrings.StringDecoder.Decode(27000)
        Me.CB_RememberLastFile.UseVisualStyleBackColor = True
        '
        'LBL_VisibleRecents
        '
        Me.LBL_VisibleRecents.AutoSize = True
        Me.LBL_VisibleRecents.Location = New System.Drawing.Point(11, 175)
        Me.LBL_VisibleRecents.Name = EncodedStrings.StringDecoder.Decode(27056)
        Me.LBL_VisibleRecents.Size = New System.Drawing.Size(131, 13)
        Me.LBL_VisibleRecents.TabIndex = 14
        Me.LBL_VisibleRecents.Text = EncodedStrings.StringDecoder.Decode(27096)
        '
        'Divider2
        '
        Me.Divider2.Location = New System.Drawing.Point(8, 158)
        Me.Divider2.Name = EncodedStrings.StringDecoder.Decode(27154)
        Me.Divider2.Size = New System.Drawing.Size(336, 5)
        Me.Divider2.TabIndex = 13
        '
        'CB_OpenLicenseRichEdit
        '
        Me.CB_OpenLicenseRichEdit.AutoSize = True
        Me.CB_OpenLicenseRichEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_OpenLicenseRichEdit.Location = New System.Drawing.Point(14, 110)
        Me.CB_OpenLicenseRichEdit.Name = EncodedStrings.StringDecoder.Decode(27174)
        Me.CB_OpenLicenseRichEdit.Size = New System.Drawing.Size(281, 18)
        Me.CB_OpenLicenseRichEdit.TabIndex = 12
        Me.CB_OpenLicenseRichEdit.Text = EncodedStrings.StringDecoder.Decode(27222)
        Me.CB_OpenLicenseRichEdit.UseVisualStyleBackColor = True
        '
        'GB1_Page5
        '
        Me.GB1_Page5.BackColor = System.Drawing.Color.White
        Me.GB1_Page5.Controls.Add(Me.CB_HighlightURLs)
        Me.GB1_Page5.Controls.Add(Me.CB_AutoFocusSwapTabs)
        Me.GB1_Page5.Controls.Add(Me.CB_AutoFocusNewTabs)
        Me.GB1_Page5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB1_Page5.Location = New System.Drawing.Point(8, 2)
        Me.GB1_Page5.Name = EncodedStrings.StringDecoder.Decode(27322)
        Me.GB1_Page5.Size = New System.Drawing.Size(336, 102)
        Me.GB1_Page5.TabIndex = 11
        Me.GB1_Page5.TabStop = False
        Me.GB1_Page5.Text = EncodedStrings.StringDecoder.Decode(27344)
        '
        'CB_HighlightURLs
        '
        Me.CB_HighlightURLs.AutoSize = True
        Me.CB_HighlightURLs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_HighlightURLs.Location = New System.Drawing.Point(6, 72)
        Me.CB_HighlightURLs.Name = EncodedStrings.StringDecoder.Decode(27364)
        Me.CB_HighlightURLs.Size = New System.Drawing.Size(100, 18)
        Me.CB_HighlightURLs.TabIndex = 16
        Me.CB_HighlightURLs.Text = EncodedStrings.StringDecoder.Decode(27400)
        Me.CB_HighlightURLs.UseVisualStyleBackColor = True
        '
        'CB_AutoFocusSwapTabs
        '
        Me.CB_AutoFocusSwapTabs.AutoSize = True
        Me.CB_AutoFocusSwapTabs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_AutoFocusSwapTabs.Location = New System.Drawing.Point(6, 48)
        Me.CB_AutoFocusSwapTabs.Name = EncodedStrings.StringDecoder.Decode(27432)
        Me.CB_AutoFocusSwapTabs.Size = New System.Drawing.Size(231, 18)
        Me.CB_AutoFocusSwapTabs.TabIndex = 12
        Me.CB_AutoFocusSwapTabs.Text = EncodedStrings.StringDecoder.Decode(27476)
        Me.CB_AutoFocusSwapTabs.UseVisualStyleBackColor = True
        '
        'CB_AutoFocusNewTabs
        '
        Me.CB_AutoFocusNewTabs.AutoSize = True
        Me.CB_AutoFocusNewTabs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_AutoFocusNewTabs.Location = New System.Drawing.Point(6, 24)
        Me.CB_AutoFocusNewTabs.Name = EncodedStrings.StringDecoder.Decode(27554)
        Me.CB_AutoFocusNewTabs.Size = New System.Drawing.Size(220, 18)
        Me.CB_AutoFocusNewTabs.TabIndex = 11
        Me.CB_AutoFocusNewTabs.Text = EncodedStrings.StringDecoder.Decode(27596)
        Me.CB_AutoFocusNewTabs.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.Controls.Add(Me.Panel6)
        Me.TabPage6.Location = New System.Drawing.Point(0, 0)
        Me.TabPage6.Name = EncodedStrings.StringDecoder.Decode(27672)
        Me.TabPage6.Size = New System.Drawing.Size(359, 214)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = EncodedStrings.StringDecoder.Decode(27692)
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.NTC1)
        Me.Panel6.Controls.Add(Me.CB_AntiAlias)
        Me.Panel6.Controls.Add(Me.CB_ShowZeros)
        Me.Panel6.Controls.Add(Me.CB_ShowMargin)
        Me.Panel6.Controls.Add(Me.CB_ShowGrid)
        Me.Panel6.Controls.Add(Me.GB1_Page6)
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = EncodedStrings.StringDecoder.Decode(27710)
        Me.Panel6.Size = New System.Drawing.Size(353, 208)
        Me.Panel6.TabIndex = 12
        '
        'NTC1
        '
        Me.NTC1.BorderCurve = 8
        Me.NTC1.Font = New System.Drawing.Font(EncodedStrings.StringDecoder.Decode(27726), 9.0!)
        Me.NTC1.Image = Nothing
        Me.NTC1.Location = New System.Drawing.Point(8, 161)
        Me.NTC1.MinimumSize = New System.Drawing.Size(100, 40)
        Me.NTC1.Name = EncodedStrings.StringDecoder.Decode(27742)
        Me.NTC1.NotificationType = NotificationBox.NotificationBox.Type.Information
        Me.NTC1.RoundCorners = False
        Me.NTC1.ShowCloseButton = False
        Me.NTC1.Size = New System.Drawing.Size(336, 40)
        Me.NTC1.TabIndex = 14
        Me.NTC1.Text = EncodedStrings.StringDecoder.Decode(27754)
        '
        'CB_AntiAlias
        '
        Me.CB_AntiAlias.AutoSize = True
        Me.CB_AntiAlias.Enabled = False
        Me.CB_AntiAlias.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_AntiAlias.Location = New System.Drawing.Point(14, 137)
        Me.CB_AntiAlias.Name = EncodedStrings.StringDecoder.Decode(27848)
        Me.CB_AntiAlias.Size = New System.Drawing.Size(98, 18)
        Me.CB_AntiAlias.TabIndex = 15
        Me.CB_AntiAlias.Text = EncodedStrings.StringDecoder.Decode(27876)
        Me.CB_AntiAlias.UseVisualStyleBackColor = True
        '
        'CB_ShowZeros
        '
        Me.CB_ShowZeros.AutoSize = True
        Me.CB_ShowZeros.Enabled = False
        Me.CB_ShowZeros.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_ShowZeros.Location = New System.Drawing.Point(14, 113)
        Me.CB_ShowZeros.Name = EncodedStrings.StringDecoder.Decode(27908)
        Me.CB_ShowZeros.Size = New System.Drawing.Size(210, 18)
        Me.CB_ShowZeros.TabIndex = 14
        Me.CB_ShowZeros.Text = EncodedStrings.StringDecoder.Decode(27936)
        Me.CB_ShowZeros.UseVisualStyleBackColor = True
        '
        'CB_ShowMargin
        '
        Me.CB_ShowMargin.AutoSize = True
        Me.CB_ShowMargin.Enabled = False
        Me.CB_ShowMargin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_ShowMargin.Location = New System.Drawing.Point(14, 89)
        Me.CB_ShowMargin.Name = EncodedStrings.StringDecoder.Decode(28014)
        Me.CB_ShowMargin.Size = New System.Drawing.Size(115, 18)
        Me.CB_ShowMargin.TabIndex = 13
        Me.CB_ShowMargin.Text = EncodedStrings.StringDecoder.Decode(28044)
        Me.CB_ShowMargin.UseVisualStyleBackColor = True
        '
        'CB_ShowGrid
        '
        Me.CB_ShowGrid.AutoSize = True
        Me.CB_ShowGrid.Enabled = False
        Me.CB_ShowGrid.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_ShowGrid.Location = New System.Drawing.Point(14, 65)
        Me.CB_ShowGrid.Name = EncodedStrings.StringDecoder.Decode(28080)
        Me.CB_ShowGrid.Size = New System.Drawing.Size(107, 18)
        Me.CB_ShowGrid.TabIndex = 12
        Me.CB_ShowGrid.Text = EncodedStrings.StringDecoder.Decode(28106)
        Me.CB_ShowGrid.UseVisualStyleBackColor = True
        '
        'GB1_Page6
        '
        Me.GB1_Page6.BackColor = System.Drawing.Color.White
        Me.GB1_Page6.Controls.Add(Me.CB_UseLineNum)
        Me.GB1_Page6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB1_Page6.Location = New System.Drawing.Point(8, 2)
        Me.GB1_Page6.Name = EncodedStrings.StringDecoder.Decode(28140)
        Me.GB1_Page6.Size = New System.Drawing.Size(336, 57)
        Me.GB1_Page6.TabIndex = 11
        Me.GB1_Page6.TabStop = False
        Me.GB1_Page6.Text = EncodedStrings.StringDecoder.Decode(28162)
        '
        'CB_UseLineNum
        '
        Me.CB_UseLineNum.AutoSize = True
        Me.CB_UseLineNum.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_UseLineNum.Location = New System.Drawing.Point(6, 24)
        Me.CB_UseLineNum.Name = EncodedStrings.StringDecoder.Decode(28190)
        Me.CB_UseLineNum.Size = New System.Drawing.Size(195, 18)
        Me.CB_UseLineNum.TabIndex = 0
        Me.CB_UseLineNum.Text = EncodedStrings.StringDecoder.Decode(28220)
        Me.CB_UseLineNum.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.White
        Me.TabPage7.Controls.Add(Me.Panel7)
        Me.TabPage7.Location = New System.Drawing.Point(0, 0)
        Me.TabPage7.Name = EncodedStrings.StringDecoder.Decode(28288)
        Me.TabPage7.Size = New System.Drawing.Size(359, 214)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = EncodedStrings.StringDecoder.Decode(28308)
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.GB1_Page7)
        Me.Panel7.Location = New System.Drawing.Point(3, 3)
        Me.Panel7.Name = EncodedStrings.StringDecoder.Decode(28330)
        Me.Panel7.Size = New System.Drawing.Size(353, 208)
        Me.Panel7.TabIndex = 13
        '
        'GB1_Page7
        '
        Me.GB1_Page7.BackColor = System.Drawing.Color.White
        Me.GB1_Page7.Controls.Add(Me.CB_CTRLPressed)
        Me.GB1_Page7.Controls.Add(Me.CB_AutoCopyMouseSel)
        Me.GB1_Page7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB1_Page7.Location = New System.Drawing.Point(8, 2)
        Me.GB1_Page7.Name = EncodedStrings.StringDecoder.Decode(28346)
        Me.GB1_Page7.Size = New System.Drawing.Size(336, 78)
        Me.GB1_Page7.TabIndex = 11
        Me.GB1_Page7.TabStop = False
        Me.GB1_Page7.Text = EncodedStrings.StringDecoder.Decode(28368)
        '
        'CB_CTRLPressed
        '
        Me.CB_CTRLPressed.AutoSize = True
        Me.CB_CTRLPressed.Enabled = False
        Me.CB_CTRLPressed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_CTRLPressed.Location = New System.Drawing.Point(18, 48)
        Me.CB_CTRLPressed.Name = EncodedStrings.StringDecoder.Decode(28402)
        Me.CB_CTRLPressed.Size = New System.Drawing.Size(234, 18)
        Me.CB_CTRLPressed.TabIndex = 12
        Me.CB_CTRLPressed.Text = EncodedStrings.StringDecoder.Decode(28434)
        Me.CB_CTRLPressed.UseVisualStyleBackColor = True
        '
        'CB_AutoCopyMouseSel
        '
        Me.CB_AutoCopyMouseSel.AutoSize = True
        Me.CB_AutoCopyMouseSel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_AutoCopyMouseSel.Location = New System.Drawing.Point(6, 24)
        Me.CB_AutoCopyMouseSel.Name = EncodedStrings.StringDecoder.Decode(28520)
        Me.CB_AutoCopyMouseSel.Size = New System.Drawing.Size(213, 18)
        Me.CB_AutoCopyMouseSel.TabIndex = 12
        Me.CB_AutoCopyMouseSel.Text = EncodedStrings.StringDecoder.Decode(28562)
        Me.CB_AutoCopyMouseSel.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.White
        Me.TabPage8.Controls.Add(Me.Panel8)
        Me.TabPage8.Location = New System.Drawing.Point(0, 0)
        Me.TabPage8.Name = EncodedStrings.StringDecoder.Decode(28636)
        Me.TabPage8.Size = New System.Drawing.Size(359, 214)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = EncodedStrings.StringDecoder.Decode(28656)
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.GB2_Page8)
        Me.Panel8.Controls.Add(Me.GB1_Page8)
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = EncodedStrings.StringDecoder.Decode(28668)
        Me.Panel8.Size = New System.Drawing.Size(353, 208)
        Me.Panel8.TabIndex = 14
        '
        'GB2_Page8
        '
        Me.GB2_Page8.BackColor = System.Drawing.Color.White
        Me.GB2_Page8.Controls.Add(Me.LNK_RestoreDefault2)
        Me.GB2_Page8.Controls.Add(Me.LNK_RestoreDefault1)
        Me.GB2_Page8.Controls.Add(Me.TB_Header2)
        Me.GB2_Page8.Controls.Add(Me.TB_Header1)
        Me.GB2_Page8.Controls.Add(Me.Label4)
        Me.GB2_Page8.Controls.Add(Me.Label3)
        Me.GB2_Page8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB2_Page8.Location = New System.Drawing.Point(8, 86)
        Me.GB2_Page8.Name = EncodedStrings.StringDecoder.Decode(28684)
        Me.GB2_Page8.Size = New System.Drawing.Size(336, 87)
        Me.GB2_Page8.TabIndex = 12
        Me.GB2_Page8.TabStop = False
        Me.GB2_Page8.Text = EncodedStrings.StringDecoder.Decode(28706)
        '
        'LNK_RestoreDefault2
        '
        Me.LNK_RestoreDefault2.ActiveLinkColor = System.Drawing.Color.Gray
        Me.LNK_RestoreDefault2.AutoSize = True
        Me.LNK_RestoreDefault2.DisabledLinkColor = System.Drawing.Color.Gray
        Me.LNK_RestoreDefault2.ForeColor = System.Drawing.Color.Gray
        Me.LNK_RestoreDefault2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_RestoreDefault2.LinkColor = System.Drawing.Color.Gray
        Me.LNK_RestoreDefault2.Location = New System.Drawing.Point(165, 53)
        Me.LNK_RestoreDefault2.Name = EncodedStrings.StringDecoder.Decode(28740)
        Me.LNK_RestoreDefault2.Size = New System.Drawing.Size(79, 13)
        Me.LNK_RestoreDefault2.TabIndex = 5
        Me.LNK_RestoreDefault2.TabStop = True
        Me.LNK_RestoreDefault2.Text = EncodedStrings.StringDecoder.Decode(28782)
        Me.LNK_RestoreDefault2.VisitedLinkColor = System.Drawing.Color.Gray
        '
        'LNK_RestoreDefault1
        '
        Me.LNK_RestoreDefault1.ActiveLinkColor = System.Drawing.Color.Gray
        Me.LNK_RestoreDefault1.AutoSize = True
        Me.LNK_RestoreDefault1.DisabledLinkColor = System.Drawing.Color.Gray
        Me.LNK_RestoreDefault1.ForeColor = System.Drawing.Color.Gray
        Me.LNK_RestoreDefault1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_RestoreDefault1.LinkColor = System.Drawing.Color.Gray
        Me.LNK_RestoreDefault1.Location = New System.Drawing.Point(165, 26)
        Me.LNK_RestoreDefault1.Name = EncodedStrings.StringDecoder.Decode(28816)
        Me.LNK_RestoreDefault1.Size = New System.Drawing.Size(79, 13)
        Me.LNK_RestoreDefault1.TabIndex = 4
        Me.LNK_RestoreDefault1.TabStop = True
        Me.LNK_RestoreDefault1.Text = EncodedStrings.StringDecoder.Decode(28858)
        Me.LNK_RestoreDefault1.VisitedLinkColor = System.Drawing.Color.Gray
        '
        'TB_Header2
        '
        Me.TB_Header2.Location = New System.Drawing.Point(29, 50)
        Me.TB_Header2.Name = EncodedStrings.StringDecoder.Decode(28892)
        Me.TB_Header2.Size = New System.Drawing.Size(118, 21)
        Me.TB_Header2.TabIndex = 3
        Me.TB_Header2.Text = EncodedStrings.StringDecoder.Decode(28916)
        '
        'TB_Header1
        '
        Me.TB_Header1.Location = New System.Drawing.Point(29, 23)
        Me.TB_Header1.Name = EncodedStrings.StringDecoder.Decode(28936)
        Me.TB_Header1.Size = New System.Drawing.Size(118, 21)
        Me.TB_Header1.TabIndex = 2
        Me.TB_Header1.Text = EncodedStrings.StringDecoder.Decode(28960)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 53)
        Me.Label4.Name = EncodedStrings.StringDecoder.Decode(28974)
        Me.Label4.Size = New System.Drawing.Size(17, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = EncodedStrings.StringDecoder.Decode(28990)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 26)
        Me.Label3.Name = EncodedStrings.StringDecoder.Decode(28998)
        Me.Label3.Size = New System.Drawing.Size(17, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = EncodedStrings.StringDecoder.Decode(29014)
        '
        'GB1_Page8
        '
        Me.GB1_Page8.BackColor = System.Drawing.Color.White
        Me.GB1_Page8.Controls.Add(Me.CB_ShowHeader)
        Me.GB1_Page8.Controls.Add(Me.CB_ShowFooter)
        Me.GB1_Page8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB1_Page8.Location = New System.Drawing.Point(8, 2)
        Me.GB1_Page8.Name = EncodedStrings.StringDecoder.Decode(29022)
        Me.GB1_Page8.Size = New System.Drawing.Size(336, 78)
        Me.GB1_Page8.TabIndex = 11
        Me.GB1_Page8.TabStop = False
        Me.GB1_Page8.Text = EncodedStrings.StringDecoder.Decode(29044)
        '
        'CB_ShowHeader
        '
        Me.CB_ShowHeader.AutoSize = True
        Me.CB_ShowHeader.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_ShowHeader.Location = New System.Drawing.Point(6, 24)
        Me.CB_ShowHeader.Name = EncodedStrings.StringDecoder.Decode(29082)
        Me.CB_ShowHeader.Size = New System.Drawing.Size(114, 18)
        Me.CB_ShowHeader.TabIndex = 12
        Me.CB_ShowHeader.Text = EncodedStrings.StringDecoder.Decode(29112)
        Me.CB_ShowHeader.UseVisualStyleBackColor = True
        '
        'CB_ShowFooter
        '
        Me.CB_ShowFooter.AutoSize = True
        Me.CB_ShowFooter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_ShowFooter.Location = New System.Drawing.Point(6, 48)
        Me.CB_ShowFooter.Name = EncodedStrings.StringDecoder.Decode(29148)
        Me.CB_ShowFooter.Size = New System.Drawing.Size(110, 18)
        Me.CB_ShowFooter.TabIndex = 12
        Me.CB_ShowFooter.Text = EncodedStrings.StringDecoder.Decode(29178)
        Me.CB_ShowFooter.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.CB_Delimiter)
        Me.TabPage9.Controls.Add(Me.LBL_LJD)
        Me.TabPage9.Location = New System.Drawing.Point(0, 0)
        Me.TabPage9.Name = EncodedStrings.StringDecoder.Decode(29214)
        Me.TabPage9.Size = New System.Drawing.Size(359, 214)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = EncodedStrings.StringDecoder.Decode(29234)
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'CB_Delimiter
        '
        Me.CB_Delimiter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_Delimiter.FormattingEnabled = True
        Me.CB_Delimiter.Items.AddRange(New Object() {EncodedStrings.StringDecoder.Decode(29246), EncodedStrings.StringDecoder.Decode(29260), EncodedStrings.StringDecoder.Decode(29266), EncodedStrings.StringDecoder.Decode(29272), EncodedStrings.StringDecoder.Decode(29278), EncodedStrings.StringDecoder.Decode(29284), EncodedStrings.StringDecoder.Decode(29290), EncodedStrings.StringDecoder.Decode(29296), EncodedStrings.StringDecoder.Decode(29302), EncodedStrings.StringDecoder.Decode(29308), EncodedStrings.StringDecoder.Decode(29314), EncodedStrings.StringDecoder.Decode(29320), EncodedStrings.StringDecoder.Decode(29326), EncodedStrings.StringDecoder.Decode(29332), EncodedStrings.StringDecoder.Decode(29338), EncodedStrings.StringDecoder.Decode(29344)})
        Me.CB_Delimiter.Location = New System.Drawing.Point(121, 6)
        Me.CB_Delimiter.Name = EncodedStrings.StringDecoder.Decode(29350)
        Me.CB_Delimiter.Size = New System.Drawing.Size(67, 21)
        Me.CB_Delimiter.TabIndex = 2
        Me.CB_Delimiter.Text = EncodedStrings.StringDecoder.Decode(29378)
        '
        'LBL_LJD
        '
        Me.LBL_LJD.AutoEllipsis = True
        Me.LBL_LJD.Location = New System.Drawing.Point(12, 9)
        Me.LBL_LJD.Name = EncodedStrings.StringDecoder.Decode(29384)
        Me.LBL_LJD.Size = New System.Drawing.Size(103, 13)
        Me.LBL_LJD.TabIndex = 0
        Me.LBL_LJD.Text = EncodedStrings.StringDecoder.Decode(29402)
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.CB_LosesFocus)
        Me.TabPage10.Controls.Add(Me.GB5_Page2)
        Me.TabPage10.Controls.Add(Me.GB5_Page1)
        Me.TabPage10.Controls.Add(Me.Panel9)
        Me.TabPage10.Location = New System.Drawing.Point(0, 0)
        Me.TabPage10.Name = EncodedStrings.StringDecoder.Decode(29450)
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(359, 214)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = EncodedStrings.StringDecoder.Decode(29472)
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'CB_LosesFocus
        '
        Me.CB_LosesFocus.AutoSize = True
        Me.CB_LosesFocus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_LosesFocus.Location = New System.Drawing.Point(17, 175)
        Me.CB_LosesFocus.Name = EncodedStrings.StringDecoder.Decode(29480)
        Me.CB_LosesFocus.Size = New System.Drawing.Size(209, 18)
        Me.CB_LosesFocus.TabIndex = 16
        Me.CB_LosesFocus.Text = EncodedStrings.StringDecoder.Decode(29510)
        Me.CB_LosesFocus.UseVisualStyleBackColor = True
        '
        'GB5_Page2
        '
        Me.GB5_Page2.BackColor = System.Drawing.Color.White
        Me.GB5_Page2.Controls.Add(Me.RB_AllOpenedFiles)
        Me.GB5_Page2.Controls.Add(Me.RB_CurrentFile)
        Me.GB5_Page2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB5_Page2.Location = New System.Drawing.Point(11, 89)
        Me.GB5_Page2.Name = EncodedStrings.StringDecoder.Decode(29584)
        Me.GB5_Page2.Size = New System.Drawing.Size(336, 78)
        Me.GB5_Page2.TabIndex = 15
        Me.GB5_Page2.TabStop = False
        Me.GB5_Page2.Text = EncodedStrings.StringDecoder.Decode(29606)
        '
        'RB_AllOpenedFiles
        '
        Me.RB_AllOpenedFiles.AutoSize = True
        Me.RB_AllOpenedFiles.Checked = True
        Me.RB_AllOpenedFiles.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_AllOpenedFiles.Location = New System.Drawing.Point(6, 48)
        Me.RB_AllOpenedFiles.Name = EncodedStrings.StringDecoder.Decode(29638)
        Me.RB_AllOpenedFiles.Size = New System.Drawing.Size(103, 18)
        Me.RB_AllOpenedFiles.TabIndex = 14
        Me.RB_AllOpenedFiles.TabStop = True
        Me.RB_AllOpenedFiles.Text = EncodedStrings.StringDecoder.Decode(29676)
        Me.RB_AllOpenedFiles.UseVisualStyleBackColor = True
        '
        'RB_CurrentFile
        '
        Me.RB_CurrentFile.AutoSize = True
        Me.RB_CurrentFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_CurrentFile.Location = New System.Drawing.Point(6, 24)
        Me.RB_CurrentFile.Name = EncodedStrings.StringDecoder.Decode(29712)
        Me.RB_CurrentFile.Size = New System.Drawing.Size(108, 18)
        Me.RB_CurrentFile.TabIndex = 13
        Me.RB_CurrentFile.Text = EncodedStrings.StringDecoder.Decode(29744)
        Me.RB_CurrentFile.UseVisualStyleBackColor = True
        '
        'GB5_Page1
        '
        Me.GB5_Page1.BackColor = System.Drawing.Color.White
        Me.GB5_Page1.Controls.Add(Me.NumericUpDown2)
        Me.GB5_Page1.Controls.Add(Me.LBL_Minutes)
        Me.GB5_Page1.Controls.Add(Me.LBL_TimeInterval)
        Me.GB5_Page1.Controls.Add(Me.CB_EnableAutosave)
        Me.GB5_Page1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB5_Page1.Location = New System.Drawing.Point(11, 5)
        Me.GB5_Page1.Name = EncodedStrings.StringDecoder.Decode(29782)
        Me.GB5_Page1.Size = New System.Drawing.Size(336, 78)
        Me.GB5_Page1.TabIndex = 14
        Me.GB5_Page1.TabStop = False
        Me.GB5_Page1.Text = EncodedStrings.StringDecoder.Decode(29804)
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Enabled = False
        Me.NumericUpDown2.Location = New System.Drawing.Point(83, 49)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Name = EncodedStrings.StringDecoder.Decode(29842)
        Me.NumericUpDown2.Size = New System.Drawing.Size(58, 21)
        Me.NumericUpDown2.TabIndex = 12
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LBL_Minutes
        '
        Me.LBL_Minutes.AutoSize = True
        Me.LBL_Minutes.Location = New System.Drawing.Point(147, 51)
        Me.LBL_Minutes.Name = EncodedStrings.StringDecoder.Decode(29874)
        Me.LBL_Minutes.Size = New System.Drawing.Size(52, 13)
        Me.LBL_Minutes.TabIndex = 13
        Me.LBL_Minutes.Text = EncodedStrings.StringDecoder.Decode(29900)
        '
        'LBL_TimeInterval
        '
        Me.LBL_TimeInterval.AutoSize = True
        Me.LBL_TimeInterval.Location = New System.Drawing.Point(3, 51)
        Me.LBL_TimeInterval.Name = EncodedStrings.StringDecoder.Decode(29922)
        Me.LBL_TimeInterval.Size = New System.Drawing.Size(74, 13)
        Me.LBL_TimeInterval.TabIndex = 12
        Me.LBL_TimeInterval.Text = EncodedStrings.StringDecoder.Decode(29958)
        '
        'CB_EnableAutosave
        '
        Me.CB_EnableAutosave.AutoSize = True
        Me.CB_EnableAutosave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_EnableAutosave.Location = New System.Drawing.Point(6, 24)
        Me.CB_EnableAutosave.Name = EncodedStrings.StringDecoder.Decode(29990)
        Me.CB_EnableAutosave.Size = New System.Drawing.Size(145, 18)
        Me.CB_EnableAutosave.TabIndex = 12
        Me.CB_EnableAutosave.Text = EncodedStrings.StringDecoder.Decode(30028)
        Me.CB_EnableAutosave.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = EncodedStrings.StringDecoder.Decode(30076)
        Me.Panel9.Size = New System.Drawing.Size(353, 208)
        Me.Panel9.TabIndex = 17
        '
        'Divider1
        '
        Me.Divider1.Location = New System.Drawing.Point(12, 247)
        Me.Divider1.Name = EncodedStrings.StringDecoder.Decode(30092)
        Me.Divider1.Size = New System.Drawing.Size(404, 5)
        Me.Divider1.TabIndex = 12
        Me.Divider1.Text = EncodedStrings.StringDecoder.Decode(30112)
        '
        'FrmAppSetts
        '
        Me.AcceptButton = Me.BTN_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 272)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Divider1)
        Me.Controls.Add(Me.TV_Settings)
        Me.Controls.Add(Me.BTN_OK)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font(EncodedStrings.StringDecoder.Decode(30132), 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = EncodedStrings.StringDecoder.Decode(30148)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = EncodedStrings.StringDecoder.Decode(30174)
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GB1_Page2.ResumeLayout(False)
        Me.GB1_Page2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GB2_Page2.ResumeLayout(False)
        Me.GB2_Page2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GB1_Page3.ResumeLayout(False)
        Me.GB1_Page3.PerformLayout()
        Me.GB4_Page3.ResumeLayout(False)
        Me.GB4_Page3.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB3_Page3.ResumeLayout(False)
        Me.GB3_Page3.PerformLayout()
        Me.GB2_Page3.ResumeLayout(False)
        Me.GB2_Page3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GB1_Page4.ResumeLayout(False)
        Me.GB1_Page4.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB1_Page5.ResumeLayout(False)
        Me.GB1_Page5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GB1_Page6.ResumeLayout(False)
        Me.GB1_Page6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.GB1_Page7.ResumeLayout(False)
        Me.GB1_Page7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.GB2_Page8.ResumeLayout(False)
        Me.GB2_Page8.PerformLayout()
        Me.GB1_Page8.ResumeLayout(False)
        Me.GB1_Page8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.GB5_Page2.ResumeLayout(False)
        Me.GB5_Page2.PerformLayout()
        Me.GB5_Page1.ResumeLayout(False)
        Me.GB5_Page1.PerformLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
