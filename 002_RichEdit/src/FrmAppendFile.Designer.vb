<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAppendFile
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
        Me.TB_Text = New System.Windows.Forms.TextBox
        Me.GB1 = New System.Windows.Forms.GroupBox
        Me.RB_AddToEnd = New System.Windows.Forms.RadioButton
        Me.RB_AddToBegining = New System.Windows.Forms.RadioButton
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.BTN_Append = New System.Windows.Forms.Button
        Me.BTN_Open = New System.Windows.Forms.Button
        Me.GB1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TB_Text
        '
        Me.TB_Text.BackColor = System.Drawing.Color.White
        Me.TB_Text.Location = New System.Drawing.Point(10, 12)
        Me.TB_Text.Multiline = True
        Me.TB_Text.Name = "TB_Text"
        Me.TB_Text.ReadOnly = True
        Me.TB_Text.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TB_Text.Size = New System.Drawing.Size(320, 161)
        Me.TB_Text.TabIndex = 3
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.RB_AddToEnd)
        Me.GB1.Controls.Add(Me.RB_AddToBegining)
        Me.GB1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB1.Location = New System.Drawing.Point(10, 179)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(320, 72)
        Me.GB1.TabIndex = 2
        Me.GB1.TabStop = False
        Me.GB1.Text = "Add options"
        '
        'RB_AddToEnd
        '
        Me.RB_AddToEnd.AutoSize = True
        Me.RB_AddToEnd.Checked = True
        Me.RB_AddToEnd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_AddToEnd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_AddToEnd.Location = New System.Drawing.Point(9, 42)
        Me.RB_AddToEnd.Name = "RB_AddToEnd"
        Me.RB_AddToEnd.Size = New System.Drawing.Size(183, 18)
        Me.RB_AddToEnd.TabIndex = 8
        Me.RB_AddToEnd.TabStop = True
        Me.RB_AddToEnd.Text = "Add to end"
        Me.RB_AddToEnd.UseVisualStyleBackColor = True
        '
        'RB_AddToBegining
        '
        Me.RB_AddToBegining.AutoSize = True
        Me.RB_AddToBegining.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RB_AddToBegining.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_AddToBegining.Location = New System.Drawing.Point(9, 19)
        Me.RB_AddToBegining.Name = "RB_AddToBegining"
        Me.RB_AddToBegining.Size = New System.Drawing.Size(211, 18)
        Me.RB_AddToBegining.TabIndex = 6
        Me.RB_AddToBegining.Text = "Add to begining"
        Me.RB_AddToBegining.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Cancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Cancel.Location = New System.Drawing.Point(255, 257)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Cancel.TabIndex = 9
        Me.BTN_Cancel.Text = "Cancel"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'BTN_Append
        '
        Me.BTN_Append.Enabled = False
        Me.BTN_Append.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Append.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Append.Location = New System.Drawing.Point(10, 257)
        Me.BTN_Append.Name = "BTN_Append"
        Me.BTN_Append.Size = New System.Drawing.Size(158, 23)
        Me.BTN_Append.TabIndex = 8
        Me.BTN_Append.Text = "Add file"
        Me.BTN_Append.UseVisualStyleBackColor = True
        '
        'BTN_Open
        '
        Me.BTN_Open.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Open.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Open.Location = New System.Drawing.Point(174, 257)
        Me.BTN_Open.Name = "BTN_Open"
        Me.BTN_Open.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Open.TabIndex = 10
        Me.BTN_Open.Text = "Open..."
        Me.BTN_Open.UseVisualStyleBackColor = True
        '
        'FrmAppendFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(341, 293)
        Me.Controls.Add(Me.TB_Text)
        Me.Controls.Add(Me.BTN_Open)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_Append)
        Me.Controls.Add(Me.GB1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAppendFile"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add..."
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_AddToEnd As System.Windows.Forms.RadioButton
    Friend WithEvents RB_AddToBegining As System.Windows.Forms.RadioButton
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents BTN_Append As System.Windows.Forms.Button
    Friend WithEvents BTN_Open As System.Windows.Forms.Button
    Friend WithEvents TB_Text As System.Windows.Forms.TextBox

End Class
