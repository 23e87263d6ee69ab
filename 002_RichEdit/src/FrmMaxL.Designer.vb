<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMaxL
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
        Me.LBL_MaxL = New System.Windows.Forms.Label
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.LBL_Invalid = New System.Windows.Forms.Label
        Me.Divider1 = New Divider
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(268, 21)
        Me.TextBox1.TabIndex = 0
        '
        'LBL_MaxL
        '
        Me.LBL_MaxL.AutoSize = True
        Me.LBL_MaxL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_MaxL.Location = New System.Drawing.Point(9, 9)
        Me.LBL_MaxL.Name = "LBL_MaxL"
        Me.LBL_MaxL.Size = New System.Drawing.Size(107, 13)
        Me.LBL_MaxL.TabIndex = 1
        Me.LBL_MaxL.Text = "Type new max limit"
        '
        'BTN_OK
        '
        Me.BTN_OK.Enabled = False
        Me.BTN_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_OK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_OK.Location = New System.Drawing.Point(124, 51)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(75, 23)
        Me.BTN_OK.TabIndex = 2
        Me.BTN_OK.Text = "OK"
        Me.BTN_OK.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Cancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Cancel.Location = New System.Drawing.Point(205, 51)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Cancel.TabIndex = 3
        Me.BTN_Cancel.Text = "Cancel"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'LBL_Invalid
        '
        Me.LBL_Invalid.AutoSize = True
        Me.LBL_Invalid.ForeColor = System.Drawing.Color.Red
        Me.LBL_Invalid.Location = New System.Drawing.Point(208, 9)
        Me.LBL_Invalid.Name = "LBL_Invalid"
        Me.LBL_Invalid.Size = New System.Drawing.Size(72, 13)
        Me.LBL_Invalid.TabIndex = 4
        Me.LBL_Invalid.Text = "Invalid value!"
        Me.LBL_Invalid.Visible = False
        '
        'Divider1
        '
        Me.Divider1.Location = New System.Drawing.Point(12, 60)
        Me.Divider1.Name = "Divider1"
        Me.Divider1.Size = New System.Drawing.Size(106, 5)
        Me.Divider1.TabIndex = 5
        '
        'FrmMaxL
        '
        Me.AcceptButton = Me.BTN_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 86)
        Me.Controls.Add(Me.Divider1)
        Me.Controls.Add(Me.LBL_Invalid)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.LBL_MaxL)
        Me.Controls.Add(Me.TextBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMaxL"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Max limit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents LBL_MaxL As System.Windows.Forms.Label
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents LBL_Invalid As System.Windows.Forms.Label
    Friend WithEvents Divider1 As Divider
End Class
