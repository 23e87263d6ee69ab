<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTimeDate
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
        Me.CB_CloseAfter = New System.Windows.Forms.CheckBox
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.BTN_Insert = New System.Windows.Forms.Button
        Me.lstFormats = New System.Windows.Forms.ListBox
        Me.LBL_Text = New System.Windows.Forms.Label
        Me.GB1 = New System.Windows.Forms.GroupBox
        Me.RB_InsertAtCursor = New System.Windows.Forms.RadioButton
        Me.RB_Append = New System.Windows.Forms.RadioButton
        Me.Divider1 = New Divider
        Me.GB1.SuspendLayout()
        Me.SuspendLayout()
        'CB_CloseAfter
        Me.CB_CloseAfter.AutoSize = True
        Me.CB_CloseAfter.BackColor = System.Drawing.SystemColors.Control
        Me.CB_CloseAfter.Checked = True
        Me.CB_CloseAfter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CloseAfter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_CloseAfter.Font = New System.Drawing.Font(StringDecoder.Decode(180052), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_CloseAfter.Location = New System.Drawing.Point(6, 57)
        Me.CB_CloseAfter.Name = StringDecoder.Decode(180068)
        Me.CB_CloseAfter.Size = New System.Drawing.Size(152, 18)
        Me.CB_CloseAfter.TabIndex = 7
        Me.CB_CloseAfter.Text = StringDecoder.Decode(180098)
        Me.CB_CloseAfter.UseVisualStyleBackColor = False
        'BTN_Cancel
        Me.BTN_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Cancel.Font = New System.Drawing.Font(StringDecoder.Decode(180154), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Cancel.Location = New System.Drawing.Point(274, 251)
        Me.BTN_Cancel.Name = StringDecoder.Decode(180170)
        Me.BTN_Cancel.Size = New System.Drawing.Size(79, 23)
        Me.BTN_Cancel.TabIndex = 6
        Me.BTN_Cancel.Text = StringDecoder.Decode(180194)
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        'BTN_Insert
        Me.BTN_Insert.Enabled = False
        Me.BTN_Insert.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Insert.Font = New System.Drawing.Font(StringDecoder.Decode(180210), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Insert.Location = New System.Drawing.Point(274, 222)
        Me.BTN_Insert.Name = StringDecoder.Decode(180226)
        Me.BTN_Insert.Size = New System.Drawing.Size(79, 23)
        Me.BTN_Insert.TabIndex = 5
        Me.BTN_Insert.Text = StringDecoder.Decode(180250)
        Me.BTN_Insert.UseVisualStyleBackColor = True
        'lstFormats
        Me.lstFormats.FormattingEnabled = True
        Me.lstFormats.Location = New System.Drawing.Point(12, 25)
        Me.lstFormats.Name = StringDecoder.Decode(180266)
        Me.lstFormats.Size = New System.Drawing.Size(341, 160)
        Me.lstFormats.TabIndex = 4
        'LBL_Text
        Me.LBL_Text.AutoSize = True
        Me.LBL_Text.Font = New System.Drawing.Font(StringDecoder.Decode(180290), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Text.Location = New System.Drawing.Point(9, 9)
        Me.LBL_Text.Name = StringDecoder.Decode(180306)
        Me.LBL_Text.Size = New System.Drawing.Size(94, 13)
        Me.LBL_Text.TabIndex = 8
        Me.LBL_Text.Text = StringDecoder.Decode(180326)
        'GB1
        Me.GB1.Controls.Add(Me.RB_InsertAtCursor)
        Me.GB1.Controls.Add(Me.RB_Append)
        Me.GB1.Controls.Add(Me.CB_CloseAfter)
        Me.GB1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB1.Location = New System.Drawing.Point(12, 192)
        Me.GB1.Name = StringDecoder.Decode(180366)
        Me.GB1.Size = New System.Drawing.Size(256, 82)
        Me.GB1.TabIndex = 9
        Me.GB1.TabStop = False
        Me.GB1.Text = StringDecoder.Decode(180376)
        'RB_InsertAtCursor
        Me.RB_InsertAtCursor.AutoSize = True
        Me.RB_InsertAtCursor.Checked = True
        Me.RB_InsertAtCursor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_InsertAtCursor.Location = New System.Drawing.Point(6, 33)
        Me.RB_InsertAtCursor.Name = StringDecoder.Decode(180394)
        Me.RB_InsertAtCursor.Size = New System.Drawing.Size(146, 18)
        Me.RB_InsertAtCursor.TabIndex = 9
        Me.RB_InsertAtCursor.TabStop = True
        Me.RB_InsertAtCursor.Text = StringDecoder.Decode(180432)
        Me.RB_InsertAtCursor.UseVisualStyleBackColor = True
        'RB_Append
        Me.RB_Append.AutoSize = True
        Me.RB_Append.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_Append.Location = New System.Drawing.Point(6, 15)
        Me.RB_Append.Name = StringDecoder.Decode(180488)
        Me.RB_Append.Size = New System.Drawing.Size(138, 18)
        Me.RB_Append.TabIndex = 8
        Me.RB_Append.Text = StringDecoder.Decode(180510)
        Me.RB_Append.UseVisualStyleBackColor = True
        'Divider1
        Me.Divider1.Location = New System.Drawing.Point(274, 207)
        Me.Divider1.Name = StringDecoder.Decode(180562)
        Me.Divider1.Size = New System.Drawing.Size(79, 5)
        Me.Divider1.TabIndex = 10
        Me.Divider1.Text = StringDecoder.Decode(180582)
        'FrmTimeDate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 285)
        Me.Controls.Add(Me.Divider1)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.LBL_Text)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_Insert)
        Me.Controls.Add(Me.lstFormats)
        Me.Font = New System.Drawing.Font(StringDecoder.Decode(180602), 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringDecoder.Decode(180618)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = StringDecoder.Decode(180644)
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CB_CloseAfter As System.Windows.Forms.CheckBox
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents BTN_Insert As System.Windows.Forms.Button
    Friend WithEvents lstFormats As System.Windows.Forms.ListBox
    Friend WithEvents LBL_Text As System.Windows.Forms.Label
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_InsertAtCursor As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Append As System.Windows.Forms.RadioButton
    Friend WithEvents Divider1 As Divider
End Class
