<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFindinFiles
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.BTN_Close = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GB1 = New System.Windows.Forms.GroupBox
        Me.BTN_Replace = New System.Windows.Forms.Button
        Me.LBL_RepWith = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.lstFilePaths = New System.Windows.Forms.ListBox
        Me.BTN_FndNext = New System.Windows.Forms.Button
        Me.LBL_FndWhat = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.LBL_Filter = New System.Windows.Forms.Label
        Me.btnFind1 = New System.Windows.Forms.Button
        Me.cmbDir = New System.Windows.Forms.ComboBox
        Me.LBL_Dir = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GB1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BTN_Close, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 92.36868!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.63132!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(307, 369)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BTN_Close
        '
        Me.BTN_Close.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTN_Close.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Close.Location = New System.Drawing.Point(3, 343)
        Me.BTN_Close.Name = "BTN_Close"
        Me.BTN_Close.Size = New System.Drawing.Size(301, 23)
        Me.BTN_Close.TabIndex = 0
        Me.BTN_Close.Text = "Close"
        Me.BTN_Close.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(301, 334)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GB1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(293, 308)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Find in files"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.BTN_Replace)
        Me.GB1.Controls.Add(Me.LBL_RepWith)
        Me.GB1.Controls.Add(Me.ComboBox3)
        Me.GB1.Controls.Add(Me.lstFilePaths)
        Me.GB1.Controls.Add(Me.BTN_FndNext)
        Me.GB1.Controls.Add(Me.LBL_FndWhat)
        Me.GB1.Controls.Add(Me.ComboBox2)
        Me.GB1.Controls.Add(Me.ComboBox1)
        Me.GB1.Controls.Add(Me.LBL_Filter)
        Me.GB1.Controls.Add(Me.btnFind1)
        Me.GB1.Controls.Add(Me.cmbDir)
        Me.GB1.Controls.Add(Me.LBL_Dir)
        Me.GB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB1.Location = New System.Drawing.Point(3, 3)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(287, 302)
        Me.GB1.TabIndex = 0
        Me.GB1.TabStop = False
        Me.GB1.Text = "Source"
        '
        'BTN_Replace
        '
        Me.BTN_Replace.Enabled = False
        Me.BTN_Replace.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Replace.Location = New System.Drawing.Point(204, 267)
        Me.BTN_Replace.Name = "BTN_Replace"
        Me.BTN_Replace.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Replace.TabIndex = 30
        Me.BTN_Replace.Text = "Replace All"
        Me.BTN_Replace.UseVisualStyleBackColor = True
        '
        'LBL_RepWith
        '
        Me.LBL_RepWith.AutoSize = True
        Me.LBL_RepWith.Location = New System.Drawing.Point(6, 253)
        Me.LBL_RepWith.Name = "LBL_RepWith"
        Me.LBL_RepWith.Size = New System.Drawing.Size(72, 13)
        Me.LBL_RepWith.TabIndex = 29
        Me.LBL_RepWith.Text = "Replace with:"
        '
        'ComboBox3
        '
        Me.ComboBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(9, 269)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(189, 21)
        Me.ComboBox3.TabIndex = 28
        '
        'lstFilePaths
        '
        Me.lstFilePaths.HorizontalScrollbar = True
        Me.lstFilePaths.Location = New System.Drawing.Point(9, 142)
        Me.lstFilePaths.Name = "lstFilePaths"
        Me.lstFilePaths.Size = New System.Drawing.Size(270, 108)
        Me.lstFilePaths.TabIndex = 27
        '
        'BTN_FndNext
        '
        Me.BTN_FndNext.Enabled = False
        Me.BTN_FndNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_FndNext.Location = New System.Drawing.Point(204, 113)
        Me.BTN_FndNext.Name = "BTN_FndNext"
        Me.BTN_FndNext.Size = New System.Drawing.Size(75, 23)
        Me.BTN_FndNext.TabIndex = 8
        Me.BTN_FndNext.Text = "Search"
        Me.BTN_FndNext.UseVisualStyleBackColor = True
        '
        'LBL_FndWhat
        '
        Me.LBL_FndWhat.AutoSize = True
        Me.LBL_FndWhat.Location = New System.Drawing.Point(6, 99)
        Me.LBL_FndWhat.Name = "LBL_FndWhat"
        Me.LBL_FndWhat.Size = New System.Drawing.Size(58, 13)
        Me.LBL_FndWhat.TabIndex = 7
        Me.LBL_FndWhat.Text = "Find what:"
        '
        'ComboBox2
        '
        Me.ComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(9, 115)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(189, 21)
        Me.ComboBox2.TabIndex = 6
        '
        'ComboBox1
        '
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"*.*", "*.doc;*.docx", "*.doc;*.docx;*.txt", "*.cs;*.vb;*.c;*.cpp;*.fs;*.py;*.fs"})
        Me.ComboBox1.Location = New System.Drawing.Point(9, 75)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(270, 21)
        Me.ComboBox1.TabIndex = 5
        Me.ComboBox1.Text = "*.doc;*.docx"
        '
        'LBL_Filter
        '
        Me.LBL_Filter.AutoSize = True
        Me.LBL_Filter.Location = New System.Drawing.Point(6, 58)
        Me.LBL_Filter.Name = "LBL_Filter"
        Me.LBL_Filter.Size = New System.Drawing.Size(77, 13)
        Me.LBL_Filter.TabIndex = 4
        Me.LBL_Filter.Text = "Search filters:"
        '
        'btnFind1
        '
        Me.btnFind1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFind1.Location = New System.Drawing.Point(204, 32)
        Me.btnFind1.Name = "btnFind1"
        Me.btnFind1.Size = New System.Drawing.Size(75, 23)
        Me.btnFind1.TabIndex = 3
        Me.btnFind1.Text = "Browse"
        Me.btnFind1.UseVisualStyleBackColor = True
        '
        'cmbDir
        '
        Me.cmbDir.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbDir.FormattingEnabled = True
        Me.cmbDir.Location = New System.Drawing.Point(9, 34)
        Me.cmbDir.Name = "cmbDir"
        Me.cmbDir.Size = New System.Drawing.Size(189, 21)
        Me.cmbDir.TabIndex = 2
        '
        'LBL_Dir
        '
        Me.LBL_Dir.AutoSize = True
        Me.LBL_Dir.Location = New System.Drawing.Point(6, 17)
        Me.LBL_Dir.Name = "LBL_Dir"
        Me.LBL_Dir.Size = New System.Drawing.Size(55, 13)
        Me.LBL_Dir.TabIndex = 0
        Me.LBL_Dir.Text = "Directory:"
        '
        'FrmFindinFiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(307, 369)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFindinFiles"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search in files"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BTN_Close As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents LBL_Dir As System.Windows.Forms.Label
    Friend WithEvents btnFind1 As System.Windows.Forms.Button
    Friend WithEvents cmbDir As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_Filter As System.Windows.Forms.Label
    Friend WithEvents BTN_FndNext As System.Windows.Forms.Button
    Friend WithEvents LBL_FndWhat As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents lstFilePaths As System.Windows.Forms.ListBox
    Friend WithEvents BTN_Replace As System.Windows.Forms.Button
    Friend WithEvents LBL_RepWith As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox


End Class
