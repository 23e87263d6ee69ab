<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOpenFromURL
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
        Me.LBL_Address = New System.Windows.Forms.Label
        Me.BTN_Download = New System.Windows.Forms.Button
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.CB_Append = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(13, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(302, 21)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "http://"
        '
        'LBL_Address
        '
        Me.LBL_Address.AutoSize = True
        Me.LBL_Address.Location = New System.Drawing.Point(10, 9)
        Me.LBL_Address.Name = "LBL_Address"
        Me.LBL_Address.Size = New System.Drawing.Size(69, 13)
        Me.LBL_Address.TabIndex = 1
        Me.LBL_Address.Text = "F&ile address:"
        '
        'BTN_Download
        '
        Me.BTN_Download.Enabled = False
        Me.BTN_Download.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Download.Location = New System.Drawing.Point(159, 51)
        Me.BTN_Download.Name = "BTN_Download"
        Me.BTN_Download.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Download.TabIndex = 2
        Me.BTN_Download.Text = "&Download"
        Me.BTN_Download.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Cancel.Location = New System.Drawing.Point(240, 51)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Cancel.TabIndex = 3
        Me.BTN_Cancel.Text = "&Cancel"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'CB_Append
        '
        Me.CB_Append.AutoSize = True
        Me.CB_Append.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_Append.Location = New System.Drawing.Point(13, 54)
        Me.CB_Append.Name = "CB_Append"
        Me.CB_Append.Size = New System.Drawing.Size(139, 18)
        Me.CB_Append.TabIndex = 4
        Me.CB_Append.Text = "Append in a new tab"
        Me.CB_Append.UseVisualStyleBackColor = True
        '
        'FrmOpenFromURL
        '
        Me.AcceptButton = Me.BTN_Download
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTN_Cancel
        Me.ClientSize = New System.Drawing.Size(324, 86)
        Me.Controls.Add(Me.CB_Append)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_Download)
        Me.Controls.Add(Me.LBL_Address)
        Me.Controls.Add(Me.TextBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOpenFromURL"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Open URL"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Address As System.Windows.Forms.Label
    Friend WithEvents BTN_Download As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents CB_Append As System.Windows.Forms.CheckBox
End Class
