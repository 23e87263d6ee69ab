<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmShowClips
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
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.BTN_Paste1 = New System.Windows.Forms.Button
        Me.BTN_Paste2 = New System.Windows.Forms.Button
        Me.BTN_Paste3 = New System.Windows.Forms.Button
        Me.BTN_Paste4 = New System.Windows.Forms.Button
        Me.BTN_Paste5 = New System.Windows.Forms.Button
        Me.BTN_Paste6 = New System.Windows.Forms.Button
        Me.CB_CloseAfter = New System.Windows.Forms.CheckBox
        Me.CB_NewLine = New System.Windows.Forms.CheckBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.BTN_Close = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(6, 6)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(300, 23)
        Me.TextBox1.TabIndex = 0
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Location = New System.Drawing.Point(6, 34)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(300, 23)
        Me.TextBox2.TabIndex = 1
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Location = New System.Drawing.Point(6, 62)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(300, 23)
        Me.TextBox3.TabIndex = 2
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Location = New System.Drawing.Point(6, 90)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(300, 23)
        Me.TextBox4.TabIndex = 3
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.Location = New System.Drawing.Point(6, 118)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(300, 23)
        Me.TextBox5.TabIndex = 4
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.Location = New System.Drawing.Point(6, 146)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(300, 23)
        Me.TextBox6.TabIndex = 5
        '
        'BTN_Paste1
        '
        Me.BTN_Paste1.Enabled = False
        Me.BTN_Paste1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Paste1.Location = New System.Drawing.Point(312, 6)
        Me.BTN_Paste1.Name = "BTN_Paste1"
        Me.BTN_Paste1.Size = New System.Drawing.Size(87, 23)
        Me.BTN_Paste1.TabIndex = 7
        Me.BTN_Paste1.Text = "Paste"
        Me.BTN_Paste1.UseVisualStyleBackColor = True
        '
        'BTN_Paste2
        '
        Me.BTN_Paste2.Enabled = False
        Me.BTN_Paste2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Paste2.Location = New System.Drawing.Point(312, 34)
        Me.BTN_Paste2.Name = "BTN_Paste2"
        Me.BTN_Paste2.Size = New System.Drawing.Size(87, 23)
        Me.BTN_Paste2.TabIndex = 8
        Me.BTN_Paste2.Text = "Paste"
        Me.BTN_Paste2.UseVisualStyleBackColor = True
        '
        'BTN_Paste3
        '
        Me.BTN_Paste3.Enabled = False
        Me.BTN_Paste3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Paste3.Location = New System.Drawing.Point(312, 62)
        Me.BTN_Paste3.Name = "BTN_Paste3"
        Me.BTN_Paste3.Size = New System.Drawing.Size(87, 23)
        Me.BTN_Paste3.TabIndex = 9
        Me.BTN_Paste3.Text = "Paste"
        Me.BTN_Paste3.UseVisualStyleBackColor = True
        '
        'BTN_Paste4
        '
        Me.BTN_Paste4.Enabled = False
        Me.BTN_Paste4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Paste4.Location = New System.Drawing.Point(312, 90)
        Me.BTN_Paste4.Name = "BTN_Paste4"
        Me.BTN_Paste4.Size = New System.Drawing.Size(87, 23)
        Me.BTN_Paste4.TabIndex = 10
        Me.BTN_Paste4.Text = "Paste"
        Me.BTN_Paste4.UseVisualStyleBackColor = True
        '
        'BTN_Paste5
        '
        Me.BTN_Paste5.Enabled = False
        Me.BTN_Paste5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Paste5.Location = New System.Drawing.Point(312, 118)
        Me.BTN_Paste5.Name = "BTN_Paste5"
        Me.BTN_Paste5.Size = New System.Drawing.Size(87, 23)
        Me.BTN_Paste5.TabIndex = 11
        Me.BTN_Paste5.Text = "Paste"
        Me.BTN_Paste5.UseVisualStyleBackColor = True
        '
        'BTN_Paste6
        '
        Me.BTN_Paste6.Enabled = False
        Me.BTN_Paste6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Paste6.Location = New System.Drawing.Point(312, 146)
        Me.BTN_Paste6.Name = "BTN_Paste6"
        Me.BTN_Paste6.Size = New System.Drawing.Size(87, 23)
        Me.BTN_Paste6.TabIndex = 12
        Me.BTN_Paste6.Text = "Paste"
        Me.BTN_Paste6.UseVisualStyleBackColor = True
        '
        'CB_CloseAfter
        '
        Me.CB_CloseAfter.AutoSize = True
        Me.CB_CloseAfter.BackColor = System.Drawing.Color.Transparent
        Me.CB_CloseAfter.Checked = True
        Me.CB_CloseAfter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CloseAfter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_CloseAfter.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_CloseAfter.Location = New System.Drawing.Point(6, 6)
        Me.CB_CloseAfter.Name = "CB_CloseAfter"
        Me.CB_CloseAfter.Size = New System.Drawing.Size(146, 18)
        Me.CB_CloseAfter.TabIndex = 14
        Me.CB_CloseAfter.Text = "Close after picking choice"
        Me.CB_CloseAfter.UseVisualStyleBackColor = False
        '
        'CB_NewLine
        '
        Me.CB_NewLine.AutoSize = True
        Me.CB_NewLine.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_NewLine.Location = New System.Drawing.Point(6, 30)
        Me.CB_NewLine.Name = "CB_NewLine"
        Me.CB_NewLine.Size = New System.Drawing.Size(155, 18)
        Me.CB_NewLine.TabIndex = 17
        Me.CB_NewLine.Text = "Add new line after choice"
        Me.CB_NewLine.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(413, 201)
        Me.TabControl1.TabIndex = 18
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.TextBox2)
        Me.TabPage1.Controls.Add(Me.TextBox3)
        Me.TabPage1.Controls.Add(Me.TextBox4)
        Me.TabPage1.Controls.Add(Me.BTN_Paste6)
        Me.TabPage1.Controls.Add(Me.TextBox5)
        Me.TabPage1.Controls.Add(Me.BTN_Paste5)
        Me.TabPage1.Controls.Add(Me.TextBox6)
        Me.TabPage1.Controls.Add(Me.BTN_Paste4)
        Me.TabPage1.Controls.Add(Me.BTN_Paste1)
        Me.TabPage1.Controls.Add(Me.BTN_Paste3)
        Me.TabPage1.Controls.Add(Me.BTN_Paste2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(405, 175)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Clips"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.CB_CloseAfter)
        Me.TabPage2.Controls.Add(Me.CB_NewLine)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(405, 175)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Settings"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BTN_Close, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 88.13559!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.86441!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(419, 236)
        Me.TableLayoutPanel1.TabIndex = 19
        '
        'BTN_Close
        '
        Me.BTN_Close.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTN_Close.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Close.Location = New System.Drawing.Point(3, 210)
        Me.BTN_Close.Name = "BTN_Close"
        Me.BTN_Close.Size = New System.Drawing.Size(413, 23)
        Me.BTN_Close.TabIndex = 13
        Me.BTN_Close.Text = "Close"
        Me.BTN_Close.UseVisualStyleBackColor = True
        '
        'FrmShowClips
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 236)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmShowClips"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Clips"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents BTN_Paste1 As System.Windows.Forms.Button
    Friend WithEvents BTN_Paste2 As System.Windows.Forms.Button
    Friend WithEvents BTN_Paste3 As System.Windows.Forms.Button
    Friend WithEvents BTN_Paste4 As System.Windows.Forms.Button
    Friend WithEvents BTN_Paste5 As System.Windows.Forms.Button
    Friend WithEvents BTN_Paste6 As System.Windows.Forms.Button
    Friend WithEvents CB_CloseAfter As System.Windows.Forms.CheckBox
    Friend WithEvents CB_NewLine As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BTN_Close As System.Windows.Forms.Button
End Class
