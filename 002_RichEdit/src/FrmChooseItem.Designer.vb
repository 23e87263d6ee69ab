<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChooseItem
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
        Me.BTN_FolderProtection = New System.Windows.Forms.Button()
        Me.BTN_FileProtection = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BTN_FolderProtection
        '
        Me.BTN_FolderProtection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_FolderProtection.Font = New System.Drawing.Font("Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_FolderProtection.Location = New System.Drawing.Point(12, 12)
        Me.BTN_FolderProtection.Name = "BTN_FolderProtection"
        Me.BTN_FolderProtection.Size = New System.Drawing.Size(119, 24)
        Me.BTN_FolderProtection.TabIndex = 0
        Me.BTN_FolderProtection.Text = "Folder Protection"
        Me.BTN_FolderProtection.UseVisualStyleBackColor = True
        '
        'BTN_FileProtection
        '
        Me.BTN_FileProtection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_FileProtection.Font = New System.Drawing.Font("Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_FileProtection.Location = New System.Drawing.Point(161, 12)
        Me.BTN_FileProtection.Name = "BTN_FileProtection"
        Me.BTN_FileProtection.Size = New System.Drawing.Size(119, 24)
        Me.BTN_FileProtection.TabIndex = 1
        Me.BTN_FileProtection.Text = "File Protection"
        Me.BTN_FileProtection.UseVisualStyleBackColor = True
        '
        'FrmChooseItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 48)
        Me.Controls.Add(Me.BTN_FileProtection)
        Me.Controls.Add(Me.BTN_FolderProtection)
        Me.Font = New System.Drawing.Font("Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmChooseItem"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Choose Item"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BTN_FolderProtection As System.Windows.Forms.Button
    Friend WithEvents BTN_FileProtection As System.Windows.Forms.Button
End Class
