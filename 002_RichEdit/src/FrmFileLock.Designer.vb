<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFileLock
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
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.BTN_Unprotect = New System.Windows.Forms.Button
        Me.BTN_Protect = New System.Windows.Forms.Button
        Me.BTN_Browse = New System.Windows.Forms.Button
        Me.LBL_Path = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'BTN_Unprotect
        '
        Me.BTN_Unprotect.Enabled = False
        Me.BTN_Unprotect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Unprotect.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Unprotect.Location = New System.Drawing.Point(93, 51)
        Me.BTN_Unprotect.Name = "BTN_Unprotect"
        Me.BTN_Unprotect.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Unprotect.TabIndex = 10
        Me.BTN_Unprotect.Text = "UnProtect"
        Me.BTN_Unprotect.UseVisualStyleBackColor = True
        '
        'BTN_Protect
        '
        Me.BTN_Protect.Enabled = False
        Me.BTN_Protect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Protect.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Protect.Location = New System.Drawing.Point(12, 51)
        Me.BTN_Protect.Name = "BTN_Protect"
        Me.BTN_Protect.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Protect.TabIndex = 9
        Me.BTN_Protect.Text = "Protect"
        Me.BTN_Protect.UseVisualStyleBackColor = True
        '
        'BTN_Browse
        '
        Me.BTN_Browse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Browse.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Browse.Location = New System.Drawing.Point(228, 51)
        Me.BTN_Browse.Name = "BTN_Browse"
        Me.BTN_Browse.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Browse.TabIndex = 8
        Me.BTN_Browse.Text = "Browse"
        Me.BTN_Browse.UseVisualStyleBackColor = True
        '
        'LBL_Path
        '
        Me.LBL_Path.AutoSize = True
        Me.LBL_Path.BackColor = System.Drawing.Color.Transparent
        Me.LBL_Path.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Path.Location = New System.Drawing.Point(9, 9)
        Me.LBL_Path.Name = "LBL_Path"
        Me.LBL_Path.Size = New System.Drawing.Size(33, 13)
        Me.LBL_Path.TabIndex = 7
        Me.LBL_Path.Text = "Path"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(12, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(291, 20)
        Me.TextBox1.TabIndex = 6
        '
        'FileLock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(315, 86)
        Me.Controls.Add(Me.BTN_Unprotect)
        Me.Controls.Add(Me.BTN_Protect)
        Me.Controls.Add(Me.BTN_Browse)
        Me.Controls.Add(Me.LBL_Path)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FileLock"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File Protect"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BTN_Unprotect As System.Windows.Forms.Button
    Friend WithEvents BTN_Protect As System.Windows.Forms.Button
    Friend WithEvents BTN_Browse As System.Windows.Forms.Button
    Friend WithEvents LBL_Path As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
