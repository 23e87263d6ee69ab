<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTextFinder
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
        Me.BTN_Cancel = New System.Windows.Forms.Button()
        Me.CB_MatchWord = New System.Windows.Forms.CheckBox()
        Me.CB_MatchCase = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.LBL_FndWhat = New System.Windows.Forms.Label()
        Me.BTN_FindNext = New System.Windows.Forms.Button()
        Me.cmbFind1 = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GB2 = New System.Windows.Forms.GroupBox()
        Me.LBL_FndWhat2 = New System.Windows.Forms.Label()
        Me.BTN_ReplaceAll = New System.Windows.Forms.Button()
        Me.cmbFind2 = New System.Windows.Forms.ComboBox()
        Me.BTN_Replace = New System.Windows.Forms.Button()
        Me.BTN_Find = New System.Windows.Forms.Button()
        Me.LBL_ReplaceWith = New System.Windows.Forms.Label()
        Me.cmbReplace = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GB3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CB_EnableTrans = New System.Windows.Forms.CheckBox()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.LBL_Trans = New System.Windows.Forms.Label()
        Me.RB_Down = New System.Windows.Forms.RadioButton()
        Me.RB_Up = New System.Windows.Forms.RadioButton()
        Me.LBL_Direct = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GB1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GB2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GB3.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Cancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTN_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Cancel.Location = New System.Drawing.Point(3, 175)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(301, 23)
        Me.BTN_Cancel.TabIndex = 15
        Me.BTN_Cancel.Text = "Cancel"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'CB_MatchWord
        '
        Me.CB_MatchWord.AutoSize = True
        Me.CB_MatchWord.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_MatchWord.Location = New System.Drawing.Point(7, 44)
        Me.CB_MatchWord.Name = "CB_MatchWord"
        Me.CB_MatchWord.Size = New System.Drawing.Size(119, 18)
        Me.CB_MatchWord.TabIndex = 17
        Me.CB_MatchWord.Text = "Match Whole Word"
        Me.CB_MatchWord.UseVisualStyleBackColor = True
        '
        'CB_MatchCase
        '
        Me.CB_MatchCase.AutoSize = True
        Me.CB_MatchCase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_MatchCase.Location = New System.Drawing.Point(7, 21)
        Me.CB_MatchCase.Name = "CB_MatchCase"
        Me.CB_MatchCase.Size = New System.Drawing.Size(86, 18)
        Me.CB_MatchCase.TabIndex = 16
        Me.CB_MatchCase.Text = "Match Case"
        Me.CB_MatchCase.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(171, 18)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(301, 166)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GB1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(293, 140)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Find"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GB1
        '
        Me.GB1.BackColor = System.Drawing.Color.White
        Me.GB1.Controls.Add(Me.LBL_FndWhat)
        Me.GB1.Controls.Add(Me.BTN_FindNext)
        Me.GB1.Controls.Add(Me.cmbFind1)
        Me.GB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB1.Location = New System.Drawing.Point(3, 3)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(287, 134)
        Me.GB1.TabIndex = 2
        Me.GB1.TabStop = False
        Me.GB1.Text = "Find"
        '
        'LBL_FndWhat
        '
        Me.LBL_FndWhat.AutoSize = True
        Me.LBL_FndWhat.Location = New System.Drawing.Point(6, 18)
        Me.LBL_FndWhat.Name = "LBL_FndWhat"
        Me.LBL_FndWhat.Size = New System.Drawing.Size(58, 13)
        Me.LBL_FndWhat.TabIndex = 1
        Me.LBL_FndWhat.Text = "Find What:"
        '
        'BTN_FindNext
        '
        Me.BTN_FindNext.Enabled = False
        Me.BTN_FindNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_FindNext.Location = New System.Drawing.Point(204, 32)
        Me.BTN_FindNext.Name = "BTN_FindNext"
        Me.BTN_FindNext.Size = New System.Drawing.Size(75, 23)
        Me.BTN_FindNext.TabIndex = 1
        Me.BTN_FindNext.Text = "Find Next"
        Me.BTN_FindNext.UseVisualStyleBackColor = True
        '
        'cmbFind1
        '
        Me.cmbFind1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbFind1.FormattingEnabled = True
        Me.cmbFind1.Location = New System.Drawing.Point(9, 34)
        Me.cmbFind1.Name = "cmbFind1"
        Me.cmbFind1.Size = New System.Drawing.Size(189, 21)
        Me.cmbFind1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GB2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(293, 140)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Replace"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GB2
        '
        Me.GB2.BackColor = System.Drawing.Color.White
        Me.GB2.Controls.Add(Me.LBL_FndWhat2)
        Me.GB2.Controls.Add(Me.BTN_ReplaceAll)
        Me.GB2.Controls.Add(Me.cmbFind2)
        Me.GB2.Controls.Add(Me.BTN_Replace)
        Me.GB2.Controls.Add(Me.BTN_Find)
        Me.GB2.Controls.Add(Me.LBL_ReplaceWith)
        Me.GB2.Controls.Add(Me.cmbReplace)
        Me.GB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB2.Location = New System.Drawing.Point(3, 3)
        Me.GB2.Name = "GB2"
        Me.GB2.Size = New System.Drawing.Size(287, 134)
        Me.GB2.TabIndex = 8
        Me.GB2.TabStop = False
        Me.GB2.Text = "Replace"
        '
        'LBL_FndWhat2
        '
        Me.LBL_FndWhat2.AutoSize = True
        Me.LBL_FndWhat2.Location = New System.Drawing.Point(6, 18)
        Me.LBL_FndWhat2.Name = "LBL_FndWhat2"
        Me.LBL_FndWhat2.Size = New System.Drawing.Size(58, 13)
        Me.LBL_FndWhat2.TabIndex = 4
        Me.LBL_FndWhat2.Text = "Find What:"
        '
        'BTN_ReplaceAll
        '
        Me.BTN_ReplaceAll.Enabled = False
        Me.BTN_ReplaceAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_ReplaceAll.Location = New System.Drawing.Point(204, 101)
        Me.BTN_ReplaceAll.Name = "BTN_ReplaceAll"
        Me.BTN_ReplaceAll.Size = New System.Drawing.Size(75, 23)
        Me.BTN_ReplaceAll.TabIndex = 7
        Me.BTN_ReplaceAll.Text = "Replace All"
        Me.BTN_ReplaceAll.UseVisualStyleBackColor = True
        '
        'cmbFind2
        '
        Me.cmbFind2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbFind2.FormattingEnabled = True
        Me.cmbFind2.Location = New System.Drawing.Point(9, 34)
        Me.cmbFind2.Name = "cmbFind2"
        Me.cmbFind2.Size = New System.Drawing.Size(189, 21)
        Me.cmbFind2.TabIndex = 3
        '
        'BTN_Replace
        '
        Me.BTN_Replace.Enabled = False
        Me.BTN_Replace.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Replace.Location = New System.Drawing.Point(204, 72)
        Me.BTN_Replace.Name = "BTN_Replace"
        Me.BTN_Replace.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Replace.TabIndex = 6
        Me.BTN_Replace.Text = "Replace"
        Me.BTN_Replace.UseVisualStyleBackColor = True
        '
        'BTN_Find
        '
        Me.BTN_Find.Enabled = False
        Me.BTN_Find.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Find.Location = New System.Drawing.Point(204, 32)
        Me.BTN_Find.Name = "BTN_Find"
        Me.BTN_Find.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Find.TabIndex = 5
        Me.BTN_Find.Text = "Find"
        Me.BTN_Find.UseVisualStyleBackColor = True
        '
        'LBL_ReplaceWith
        '
        Me.LBL_ReplaceWith.AutoSize = True
        Me.LBL_ReplaceWith.Location = New System.Drawing.Point(6, 58)
        Me.LBL_ReplaceWith.Name = "LBL_ReplaceWith"
        Me.LBL_ReplaceWith.Size = New System.Drawing.Size(72, 13)
        Me.LBL_ReplaceWith.TabIndex = 7
        Me.LBL_ReplaceWith.Text = "Replace With:"
        '
        'cmbReplace
        '
        Me.cmbReplace.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbReplace.FormattingEnabled = True
        Me.cmbReplace.Location = New System.Drawing.Point(9, 74)
        Me.cmbReplace.Name = "cmbReplace"
        Me.cmbReplace.Size = New System.Drawing.Size(189, 21)
        Me.cmbReplace.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GB3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(293, 140)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Other"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GB3
        '
        Me.GB3.BackColor = System.Drawing.Color.White
        Me.GB3.Controls.Add(Me.Label6)
        Me.GB3.Controls.Add(Me.Label5)
        Me.GB3.Controls.Add(Me.Label4)
        Me.GB3.Controls.Add(Me.CB_EnableTrans)
        Me.GB3.Controls.Add(Me.TrackBar1)
        Me.GB3.Controls.Add(Me.LBL_Trans)
        Me.GB3.Controls.Add(Me.RB_Down)
        Me.GB3.Controls.Add(Me.RB_Up)
        Me.GB3.Controls.Add(Me.LBL_Direct)
        Me.GB3.Controls.Add(Me.CB_MatchCase)
        Me.GB3.Controls.Add(Me.CB_MatchWord)
        Me.GB3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB3.Location = New System.Drawing.Point(3, 3)
        Me.GB3.Name = "GB3"
        Me.GB3.Size = New System.Drawing.Size(287, 134)
        Me.GB3.TabIndex = 19
        Me.GB3.TabStop = False
        Me.GB3.Text = "Options"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(203, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Less"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(209, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Low"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(197, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "High"
        '
        'CB_EnableTrans
        '
        Me.CB_EnableTrans.AutoSize = True
        Me.CB_EnableTrans.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_EnableTrans.Location = New System.Drawing.Point(7, 110)
        Me.CB_EnableTrans.Name = "CB_EnableTrans"
        Me.CB_EnableTrans.Size = New System.Drawing.Size(64, 18)
        Me.CB_EnableTrans.TabIndex = 24
        Me.CB_EnableTrans.Text = "Opacity"
        Me.CB_EnableTrans.UseVisualStyleBackColor = True
        '
        'TrackBar1
        '
        Me.TrackBar1.Enabled = False
        Me.TrackBar1.Location = New System.Drawing.Point(234, 19)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Minimum = 15
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBar1.Size = New System.Drawing.Size(45, 104)
        Me.TrackBar1.TabIndex = 23
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar1.Value = 100
        '
        'LBL_Trans
        '
        Me.LBL_Trans.AutoSize = True
        Me.LBL_Trans.Location = New System.Drawing.Point(4, 92)
        Me.LBL_Trans.Name = "LBL_Trans"
        Me.LBL_Trans.Size = New System.Drawing.Size(77, 13)
        Me.LBL_Trans.TabIndex = 22
        Me.LBL_Trans.Text = "Transparency:"
        '
        'RB_Down
        '
        Me.RB_Down.AutoSize = True
        Me.RB_Down.Checked = True
        Me.RB_Down.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Down.Location = New System.Drawing.Point(117, 68)
        Me.RB_Down.Name = "RB_Down"
        Me.RB_Down.Size = New System.Drawing.Size(58, 18)
        Me.RB_Down.TabIndex = 21
        Me.RB_Down.TabStop = True
        Me.RB_Down.Text = "Down"
        Me.RB_Down.UseVisualStyleBackColor = True
        '
        'RB_Up
        '
        Me.RB_Up.AutoSize = True
        Me.RB_Up.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Up.Location = New System.Drawing.Point(67, 68)
        Me.RB_Up.Name = "RB_Up"
        Me.RB_Up.Size = New System.Drawing.Size(44, 18)
        Me.RB_Up.TabIndex = 20
        Me.RB_Up.Text = "Up"
        Me.RB_Up.UseVisualStyleBackColor = True
        '
        'LBL_Direct
        '
        Me.LBL_Direct.AutoSize = True
        Me.LBL_Direct.Location = New System.Drawing.Point(4, 70)
        Me.LBL_Direct.Name = "LBL_Direct"
        Me.LBL_Direct.Size = New System.Drawing.Size(53, 13)
        Me.LBL_Direct.TabIndex = 19
        Me.LBL_Direct.Text = "Direction:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BTN_Cancel, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(307, 201)
        Me.TableLayoutPanel1.TabIndex = 19
        '
        'FrmTextFinder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTN_Cancel
        Me.ClientSize = New System.Drawing.Size(307, 201)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTextFinder"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Find and Replace:"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GB2.ResumeLayout(False)
        Me.GB2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GB3.ResumeLayout(False)
        Me.GB3.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents CB_MatchWord As System.Windows.Forms.CheckBox
    Friend WithEvents CB_MatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents BTN_FindNext As System.Windows.Forms.Button
    Friend WithEvents LBL_FndWhat As System.Windows.Forms.Label
    Friend WithEvents cmbFind1 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents BTN_ReplaceAll As System.Windows.Forms.Button
    Friend WithEvents BTN_Replace As System.Windows.Forms.Button
    Friend WithEvents LBL_ReplaceWith As System.Windows.Forms.Label
    Friend WithEvents cmbReplace As System.Windows.Forms.ComboBox
    Friend WithEvents BTN_Find As System.Windows.Forms.Button
    Friend WithEvents LBL_FndWhat2 As System.Windows.Forms.Label
    Friend WithEvents cmbFind2 As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GB2 As System.Windows.Forms.GroupBox
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents GB3 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Down As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Up As System.Windows.Forms.RadioButton
    Friend WithEvents LBL_Direct As System.Windows.Forms.Label
    Friend WithEvents CB_EnableTrans As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents LBL_Trans As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
