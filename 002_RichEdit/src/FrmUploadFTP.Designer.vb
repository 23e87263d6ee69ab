<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUploadFTP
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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Divider1 = New Divider
        Me.TB_Timeout = New System.Windows.Forms.TextBox
        Me.LBL_Timeout = New System.Windows.Forms.Label
        Me.BTN_Next = New System.Windows.Forms.Button
        Me.TB_Port = New System.Windows.Forms.TextBox
        Me.LBL_Port = New System.Windows.Forms.Label
        Me.TB_Pass = New System.Windows.Forms.TextBox
        Me.LBL_Password = New System.Windows.Forms.Label
        Me.TB_User = New System.Windows.Forms.TextBox
        Me.LBL_Username = New System.Windows.Forms.Label
        Me.TB_Host = New System.Windows.Forms.TextBox
        Me.LBL_Host = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Divider2 = New Divider
        Me.CB_Binary = New System.Windows.Forms.CheckBox
        Me.CB_Passive = New System.Windows.Forms.CheckBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.BTN_Upload = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TB_File = New System.Windows.Forms.TextBox
        Me.LBL_File = New System.Windows.Forms.Label
        Me.TB_Dir = New System.Windows.Forms.TextBox
        Me.LBL_RmtDir = New System.Windows.Forms.Label
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 255.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(220, 255)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(214, 249)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(206, 223)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "FTP Settings"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.Divider1)
        Me.GroupBox1.Controls.Add(Me.TB_Timeout)
        Me.GroupBox1.Controls.Add(Me.LBL_Timeout)
        Me.GroupBox1.Controls.Add(Me.BTN_Next)
        Me.GroupBox1.Controls.Add(Me.TB_Port)
        Me.GroupBox1.Controls.Add(Me.LBL_Port)
        Me.GroupBox1.Controls.Add(Me.TB_Pass)
        Me.GroupBox1.Controls.Add(Me.LBL_Password)
        Me.GroupBox1.Controls.Add(Me.TB_User)
        Me.GroupBox1.Controls.Add(Me.LBL_Username)
        Me.GroupBox1.Controls.Add(Me.TB_Host)
        Me.GroupBox1.Controls.Add(Me.LBL_Host)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 217)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Divider1
        '
        Me.Divider1.Location = New System.Drawing.Point(10, 179)
        Me.Divider1.Name = "Divider1"
        Me.Divider1.Size = New System.Drawing.Size(181, 5)
        Me.Divider1.TabIndex = 20
        Me.Divider1.Text = "Divider1"
        '
        'TB_Timeout
        '
        Me.TB_Timeout.Location = New System.Drawing.Point(104, 152)
        Me.TB_Timeout.MaxLength = 6
        Me.TB_Timeout.Name = "TB_Timeout"
        Me.TB_Timeout.Size = New System.Drawing.Size(87, 21)
        Me.TB_Timeout.TabIndex = 12
        Me.TB_Timeout.Text = "10000"
        Me.TB_Timeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBL_Timeout
        '
        Me.LBL_Timeout.AutoEllipsis = True
        Me.LBL_Timeout.Location = New System.Drawing.Point(101, 136)
        Me.LBL_Timeout.Name = "LBL_Timeout"
        Me.LBL_Timeout.Size = New System.Drawing.Size(90, 13)
        Me.LBL_Timeout.TabIndex = 11
        Me.LBL_Timeout.Text = "Timeout (ms)"
        '
        'BTN_Next
        '
        Me.BTN_Next.Enabled = False
        Me.BTN_Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Next.Location = New System.Drawing.Point(116, 188)
        Me.BTN_Next.Name = "BTN_Next"
        Me.BTN_Next.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Next.TabIndex = 10
        Me.BTN_Next.Text = "Next"
        Me.BTN_Next.UseVisualStyleBackColor = True
        '
        'TB_Port
        '
        Me.TB_Port.Location = New System.Drawing.Point(10, 152)
        Me.TB_Port.MaxLength = 5
        Me.TB_Port.Name = "TB_Port"
        Me.TB_Port.Size = New System.Drawing.Size(87, 21)
        Me.TB_Port.TabIndex = 9
        Me.TB_Port.Text = "21"
        Me.TB_Port.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBL_Port
        '
        Me.LBL_Port.AutoEllipsis = True
        Me.LBL_Port.Location = New System.Drawing.Point(7, 136)
        Me.LBL_Port.Name = "LBL_Port"
        Me.LBL_Port.Size = New System.Drawing.Size(90, 13)
        Me.LBL_Port.TabIndex = 8
        Me.LBL_Port.Text = "Port :"
        '
        'TB_Pass
        '
        Me.TB_Pass.Location = New System.Drawing.Point(10, 112)
        Me.TB_Pass.Name = "TB_Pass"
        Me.TB_Pass.Size = New System.Drawing.Size(181, 21)
        Me.TB_Pass.TabIndex = 5
        Me.TB_Pass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Pass.UseSystemPasswordChar = True
        '
        'LBL_Password
        '
        Me.LBL_Password.AutoSize = True
        Me.LBL_Password.Location = New System.Drawing.Point(8, 96)
        Me.LBL_Password.Name = "LBL_Password"
        Me.LBL_Password.Size = New System.Drawing.Size(53, 13)
        Me.LBL_Password.TabIndex = 4
        Me.LBL_Password.Text = "Password"
        '
        'TB_User
        '
        Me.TB_User.Location = New System.Drawing.Point(10, 72)
        Me.TB_User.Name = "TB_User"
        Me.TB_User.Size = New System.Drawing.Size(181, 21)
        Me.TB_User.TabIndex = 3
        Me.TB_User.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBL_Username
        '
        Me.LBL_Username.AutoSize = True
        Me.LBL_Username.Location = New System.Drawing.Point(8, 56)
        Me.LBL_Username.Name = "LBL_Username"
        Me.LBL_Username.Size = New System.Drawing.Size(55, 13)
        Me.LBL_Username.TabIndex = 2
        Me.LBL_Username.Text = "Username"
        '
        'TB_Host
        '
        Me.TB_Host.Location = New System.Drawing.Point(10, 32)
        Me.TB_Host.Name = "TB_Host"
        Me.TB_Host.Size = New System.Drawing.Size(181, 21)
        Me.TB_Host.TabIndex = 1
        Me.TB_Host.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBL_Host
        '
        Me.LBL_Host.AutoSize = True
        Me.LBL_Host.Location = New System.Drawing.Point(7, 16)
        Me.LBL_Host.Name = "LBL_Host"
        Me.LBL_Host.Size = New System.Drawing.Size(79, 13)
        Me.LBL_Host.TabIndex = 0
        Me.LBL_Host.Text = "Host address :"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(206, 223)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Upload"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Divider2)
        Me.GroupBox2.Controls.Add(Me.CB_Binary)
        Me.GroupBox2.Controls.Add(Me.CB_Passive)
        Me.GroupBox2.Controls.Add(Me.ProgressBar1)
        Me.GroupBox2.Controls.Add(Me.BTN_Upload)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.TB_File)
        Me.GroupBox2.Controls.Add(Me.LBL_File)
        Me.GroupBox2.Controls.Add(Me.TB_Dir)
        Me.GroupBox2.Controls.Add(Me.LBL_RmtDir)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 217)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Divider2
        '
        Me.Divider2.Location = New System.Drawing.Point(10, 141)
        Me.Divider2.Name = "Divider2"
        Me.Divider2.Size = New System.Drawing.Size(181, 5)
        Me.Divider2.TabIndex = 21
        Me.Divider2.Text = "Divider2"
        '
        'CB_Binary
        '
        Me.CB_Binary.AutoSize = True
        Me.CB_Binary.Checked = True
        Me.CB_Binary.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Binary.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_Binary.Location = New System.Drawing.Point(10, 118)
        Me.CB_Binary.Name = "CB_Binary"
        Me.CB_Binary.Size = New System.Drawing.Size(147, 18)
        Me.CB_Binary.TabIndex = 19
        Me.CB_Binary.Text = "Binary transfer mode"
        Me.CB_Binary.UseVisualStyleBackColor = True
        '
        'CB_Passive
        '
        Me.CB_Passive.AutoSize = True
        Me.CB_Passive.Checked = True
        Me.CB_Passive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Passive.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_Passive.Location = New System.Drawing.Point(10, 98)
        Me.CB_Passive.Name = "CB_Passive"
        Me.CB_Passive.Size = New System.Drawing.Size(97, 18)
        Me.CB_Passive.TabIndex = 18
        Me.CB_Passive.Text = "Passive mode"
        Me.CB_Passive.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 182)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(181, 23)
        Me.ProgressBar1.TabIndex = 17
        '
        'BTN_Upload
        '
        Me.BTN_Upload.Enabled = False
        Me.BTN_Upload.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Upload.Location = New System.Drawing.Point(10, 153)
        Me.BTN_Upload.Name = "BTN_Upload"
        Me.BTN_Upload.Size = New System.Drawing.Size(181, 23)
        Me.BTN_Upload.TabIndex = 16
        Me.BTN_Upload.Text = "Start Uploading"
        Me.BTN_Upload.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(157, 70)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(34, 23)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TB_File
        '
        Me.TB_File.BackColor = System.Drawing.Color.White
        Me.TB_File.Location = New System.Drawing.Point(10, 72)
        Me.TB_File.Name = "TB_File"
        Me.TB_File.ReadOnly = True
        Me.TB_File.Size = New System.Drawing.Size(141, 21)
        Me.TB_File.TabIndex = 5
        Me.TB_File.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBL_File
        '
        Me.LBL_File.AutoSize = True
        Me.LBL_File.Location = New System.Drawing.Point(7, 56)
        Me.LBL_File.Name = "LBL_File"
        Me.LBL_File.Size = New System.Drawing.Size(72, 13)
        Me.LBL_File.TabIndex = 4
        Me.LBL_File.Text = "File to upload"
        '
        'TB_Dir
        '
        Me.TB_Dir.Location = New System.Drawing.Point(10, 32)
        Me.TB_Dir.Name = "TB_Dir"
        Me.TB_Dir.Size = New System.Drawing.Size(181, 21)
        Me.TB_Dir.TabIndex = 3
        Me.TB_Dir.Text = "/"
        Me.TB_Dir.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBL_RmtDir
        '
        Me.LBL_RmtDir.AutoSize = True
        Me.LBL_RmtDir.Location = New System.Drawing.Point(7, 16)
        Me.LBL_RmtDir.Name = "LBL_RmtDir"
        Me.LBL_RmtDir.Size = New System.Drawing.Size(126, 13)
        Me.LBL_RmtDir.TabIndex = 2
        Me.LBL_RmtDir.Text = "Remote directory (ra ta) :"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 255)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(220, 22)
        Me.StatusBar1.TabIndex = 3
        Me.StatusBar1.Text = "Fxp Fenrinor"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FrmUploadFTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(220, 277)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUploadFTP"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Upload FTP"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TB_Timeout As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Timeout As System.Windows.Forms.Label
    Friend WithEvents BTN_Next As System.Windows.Forms.Button
    Friend WithEvents TB_Port As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Port As System.Windows.Forms.Label
    Friend WithEvents TB_Pass As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Password As System.Windows.Forms.Label
    Friend WithEvents TB_User As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Username As System.Windows.Forms.Label
    Friend WithEvents TB_Host As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Host As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CB_Binary As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Passive As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents BTN_Upload As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TB_File As System.Windows.Forms.TextBox
    Friend WithEvents LBL_File As System.Windows.Forms.Label
    Friend WithEvents TB_Dir As System.Windows.Forms.TextBox
    Friend WithEvents LBL_RmtDir As System.Windows.Forms.Label
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Divider1 As Divider
    Friend WithEvents Divider2 As Divider
End Class
