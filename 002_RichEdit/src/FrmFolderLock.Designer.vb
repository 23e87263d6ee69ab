<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFolderLock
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LBL_Path = New System.Windows.Forms.Label()
        Me.BTN_Browse = New System.Windows.Forms.Button()
        Me.BTN_Protect = New System.Windows.Forms.Button()
        Me.BTN_Unprotect = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(12, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(291, 21)
        Me.TextBox1.TabIndex = 0
        '
        'LBL_Path
        '
        Me.LBL_Path.AutoSize = True
        Me.LBL_Path.BackColor = System.Drawing.Color.Transparent
        Me.LBL_Path.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Path.Location = New System.Drawing.Point(9, 9)
        Me.LBL_Path.Name = "LBL_Path"
        Me.LBL_Path.Size = New System.Drawing.Size(33, 13)
        Me.LBL_Path.TabIndex = 1
        Me.LBL_Path.Text = "Path:"
        '
        'BTN_Browse
        '
        Me.BTN_Browse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Browse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Browse.Location = New System.Drawing.Point(228, 51)
        Me.BTN_Browse.Name = "BTN_Browse"
        Me.BTN_Browse.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Browse.TabIndex = 2
        Me.BTN_Browse.Text = "Browse"
        Me.BTN_Browse.UseVisualStyleBackColor = True
        '
        'BTN_Protect
        '
        Me.BTN_Protect.Enabled = False
        Me.BTN_Protect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Protect.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Protect.Location = New System.Drawing.Point(12, 51)
        Me.BTN_Protect.Name = "BTN_Protect"
        Me.BTN_Protect.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Protect.TabIndex = 3
        Me.BTN_Protect.Text = "Protéger"
        Me.BTN_Protect.UseVisualStyleBackColor = True
        '
        'BTN_Unprotect
        '
        Me.BTN_Unprotect.Enabled = False
        Me.BTN_Unprotect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Unprotect.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Unprotect.Location = New System.Drawing.Point(93, 51)
        Me.BTN_Unprotect.Name = "BTN_Unprotect"
        Me.BTN_Unprotect.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Unprotect.TabIndex = 4
        Me.BTN_Unprotect.Text = "Ne pas protéger"
        Me.BTN_Unprotect.UseVisualStyleBackColor = True
        '
        'FrmFolderLock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(315, 86)
        Me.Controls.Add(Me.BTN_Unprotect)
        Me.Controls.Add(Me.BTN_Protect)
        Me.Controls.Add(Me.BTN_Browse)
        Me.Controls.Add(Me.LBL_Path)
        Me.Controls.Add(Me.TextBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFolderLock"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dossier à protéger"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Path As System.Windows.Forms.Label
    Friend WithEvents BTN_Browse As System.Windows.Forms.Button
    Friend WithEvents BTN_Protect As System.Windows.Forms.Button
    Friend WithEvents BTN_Unprotect As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

End Class
