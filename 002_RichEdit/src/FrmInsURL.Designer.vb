<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInsURL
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
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.BTN_Insert = New System.Windows.Forms.Button()
        Me.BTN_Cancel = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.CB_CloseAfter = New System.Windows.Forms.CheckBox()
        Me.RB_InsertAtCursor = New System.Windows.Forms.RadioButton()
        Me.RB_AppendExisting = New System.Windows.Forms.RadioButton()
        Me.Divider1 = New Divider()
        Me.GB1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Location = New System.Drawing.Point(93, 13)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(128, 21)
        Me.TextBox2.TabIndex = 1
        '
        'BTN_Insert
        '
        Me.BTN_Insert.Enabled = False
        Me.BTN_Insert.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Insert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Insert.Location = New System.Drawing.Point(227, 77)
        Me.BTN_Insert.Name = "BTN_Insert"
        Me.BTN_Insert.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Insert.TabIndex = 2
        Me.BTN_Insert.Text = "插入"
        Me.BTN_Insert.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Cancel.Location = New System.Drawing.Point(227, 106)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Cancel.TabIndex = 3
        Me.BTN_Cancel.Text = "关闭"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"http://", "www.", "mailto:", "https://", "gopher://", "ftp://", "file://", "aim:", "news:", "telnet:", "wais:", "prospero:", "https://", "mms://", "rtsp://", "callto:", "h323:", "ed2k://", "invalid://", "javascript:"})
        Me.ComboBox1.Location = New System.Drawing.Point(227, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(75, 21)
        Me.ComboBox1.TabIndex = 4
        Me.ComboBox1.Text = "http://"
        '
        'ComboBox2
        '
        Me.ComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"http://", "mailto:", "ftp://"})
        Me.ComboBox2.Location = New System.Drawing.Point(12, 12)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(75, 21)
        Me.ComboBox2.TabIndex = 6
        Me.ComboBox2.Text = "http://"
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.CB_CloseAfter)
        Me.GB1.Controls.Add(Me.RB_InsertAtCursor)
        Me.GB1.Controls.Add(Me.RB_AppendExisting)
        Me.GB1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB1.Location = New System.Drawing.Point(12, 39)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(209, 90)
        Me.GB1.TabIndex = 7
        Me.GB1.TabStop = False
        Me.GB1.Text = "插入点"
        '
        'CB_CloseAfter
        '
        Me.CB_CloseAfter.AutoSize = True
        Me.CB_CloseAfter.BackColor = System.Drawing.SystemColors.Control
        Me.CB_CloseAfter.Checked = True
        Me.CB_CloseAfter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CloseAfter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_CloseAfter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_CloseAfter.Location = New System.Drawing.Point(6, 57)
        Me.CB_CloseAfter.Name = "CB_CloseAfter"
        Me.CB_CloseAfter.Size = New System.Drawing.Size(151, 18)
        Me.CB_CloseAfter.TabIndex = 10
        Me.CB_CloseAfter.Text = "插入后关闭此窗口"
        Me.CB_CloseAfter.UseVisualStyleBackColor = False
        '
        'RB_InsertAtCursor
        '
        Me.RB_InsertAtCursor.AutoSize = True
        Me.RB_InsertAtCursor.Checked = True
        Me.RB_InsertAtCursor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_InsertAtCursor.Location = New System.Drawing.Point(6, 33)
        Me.RB_InsertAtCursor.Name = "RB_InsertAtCursor"
        Me.RB_InsertAtCursor.Size = New System.Drawing.Size(146, 18)
        Me.RB_InsertAtCursor.TabIndex = 9
        Me.RB_InsertAtCursor.TabStop = True
        Me.RB_InsertAtCursor.Text = "插入到当前光标位置"
        Me.RB_InsertAtCursor.UseVisualStyleBackColor = True
        '
        'RB_AppendExisting
        '
        Me.RB_AppendExisting.AutoSize = True
        Me.RB_AppendExisting.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_AppendExisting.Location = New System.Drawing.Point(6, 15)
        Me.RB_AppendExisting.Name = "RB_AppendExisting"
        Me.RB_AppendExisting.Size = New System.Drawing.Size(138, 18)
        Me.RB_AppendExisting.TabIndex = 8
        Me.RB_AppendExisting.Text = "插入到现有内容后"
        Me.RB_AppendExisting.UseVisualStyleBackColor = True
        '
        'Divider1
        '
        Me.Divider1.Location = New System.Drawing.Point(227, 58)
        Me.Divider1.Name = "Divider1"
        Me.Divider1.Size = New System.Drawing.Size(75, 5)
        Me.Divider1.TabIndex = 8
        '
        'FrmInsURL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 144)
        Me.Controls.Add(Me.Divider1)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_Insert)
        Me.Controls.Add(Me.TextBox2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInsURL"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "插入超级链接"
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents BTN_Insert As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_InsertAtCursor As System.Windows.Forms.RadioButton
    Friend WithEvents RB_AppendExisting As System.Windows.Forms.RadioButton
    Friend WithEvents CB_CloseAfter As System.Windows.Forms.CheckBox
    Friend WithEvents Divider1 As Divider
End Class
