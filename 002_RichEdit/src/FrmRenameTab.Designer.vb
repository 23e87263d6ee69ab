<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRenameTab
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
        Me.LBL_ChangeText = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.BTN_Confirm = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LBL_ChangeText
        '
        Me.LBL_ChangeText.AutoSize = True
        Me.LBL_ChangeText.Location = New System.Drawing.Point(9, 11)
        Me.LBL_ChangeText.Name = "LBL_ChangeText"
        Me.LBL_ChangeText.Size = New System.Drawing.Size(103, 13)
        Me.LBL_ChangeText.TabIndex = 0
        Me.LBL_ChangeText.Text = "Please enter new title"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 27)
        Me.TextBox1.MaxLength = 25
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(211, 21)
        Me.TextBox1.TabIndex = 1
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Cancel.Location = New System.Drawing.Point(148, 53)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Cancel.TabIndex = 2
        Me.BTN_Cancel.Text = "Cancel"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'BTN_Confirm
        '
        Me.BTN_Confirm.Enabled = False
        Me.BTN_Confirm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Confirm.Location = New System.Drawing.Point(67, 53)
        Me.BTN_Confirm.Name = "BTN_Confirm"
        Me.BTN_Confirm.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Confirm.TabIndex = 3
        Me.BTN_Confirm.Text = "Confirm"
        Me.BTN_Confirm.UseVisualStyleBackColor = True
        '
        'RenameTabpage
        '
        Me.AcceptButton = Me.BTN_Confirm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(235, 87)
        Me.Controls.Add(Me.BTN_Confirm)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.LBL_ChangeText)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RenameTabpage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Rename"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL_ChangeText As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents BTN_Confirm As System.Windows.Forms.Button
End Class
