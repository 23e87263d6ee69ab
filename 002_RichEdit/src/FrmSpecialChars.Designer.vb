<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSpecialChars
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
        Me.FLP_Chars = New System.Windows.Forms.FlowLayoutPanel()
        Me.CB_CloseAfter = New System.Windows.Forms.CheckBox()
        Me.BTN_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FLP_Chars
        '
        Me.FLP_Chars.AutoScroll = True
        Me.FLP_Chars.Location = New System.Drawing.Point(12, 12)
        Me.FLP_Chars.Name = "FLP_Chars"
        Me.FLP_Chars.Size = New System.Drawing.Size(420, 250)
        Me.FLP_Chars.TabIndex = 0
        '
        'CB_CloseAfter
        '
        Me.CB_CloseAfter.AutoSize = True
        Me.CB_CloseAfter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_CloseAfter.Location = New System.Drawing.Point(12, 272)
        Me.CB_CloseAfter.Name = "CB_CloseAfter"
        Me.CB_CloseAfter.Size = New System.Drawing.Size(130, 17)
        Me.CB_CloseAfter.TabIndex = 1
        Me.CB_CloseAfter.Text = "Close after inserting"
        Me.CB_CloseAfter.UseVisualStyleBackColor = True
        '
        'BTN_Close
        '
        Me.BTN_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Close.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Close.Location = New System.Drawing.Point(357, 268)
        Me.BTN_Close.Name = "BTN_Close"
        Me.BTN_Close.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Close.TabIndex = 2
        Me.BTN_Close.Text = "Close"
        Me.BTN_Close.UseVisualStyleBackColor = True
        '
        'FrmSpecialChars
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTN_Close
        Me.ClientSize = New System.Drawing.Size(444, 301)
        Me.Controls.Add(Me.BTN_Close)
        Me.Controls.Add(Me.CB_CloseAfter)
        Me.Controls.Add(Me.FLP_Chars)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSpecialChars"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Special Characters"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FLP_Chars As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CB_CloseAfter As System.Windows.Forms.CheckBox
    Friend WithEvents BTN_Close As System.Windows.Forms.Button
End Class
