<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMergeFile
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
        Me.LB_Files = New System.Windows.Forms.ListBox()
        Me.BTN_Add = New System.Windows.Forms.Button()
        Me.BTN_Remove = New System.Windows.Forms.Button()
        Me.BTN_Merge = New System.Windows.Forms.Button()
        Me.BTN_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LB_Files
        '
        Me.LB_Files.HorizontalScrollbar = True
        Me.LB_Files.IntegralHeight = False
        Me.LB_Files.Location = New System.Drawing.Point(12, 12)
        Me.LB_Files.Name = "LB_Files"
        Me.LB_Files.Size = New System.Drawing.Size(300, 160)
        Me.LB_Files.TabIndex = 0
        '
        'BTN_Add
        '
        Me.BTN_Add.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Add.Location = New System.Drawing.Point(318, 12)
        Me.BTN_Add.Name = "BTN_Add"
        Me.BTN_Add.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Add.TabIndex = 1
        Me.BTN_Add.Text = "Add..."
        Me.BTN_Add.UseVisualStyleBackColor = True
        '
        'BTN_Remove
        '
        Me.BTN_Remove.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Remove.Location = New System.Drawing.Point(318, 41)
        Me.BTN_Remove.Name = "BTN_Remove"
        Me.BTN_Remove.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Remove.TabIndex = 2
        Me.BTN_Remove.Text = "Remove"
        Me.BTN_Remove.UseVisualStyleBackColor = True
        '
        'BTN_Merge
        '
        Me.BTN_Merge.Enabled = False
        Me.BTN_Merge.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Merge.Location = New System.Drawing.Point(318, 120)
        Me.BTN_Merge.Name = "BTN_Merge"
        Me.BTN_Merge.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Merge.TabIndex = 3
        Me.BTN_Merge.Text = "Merge"
        Me.BTN_Merge.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Cancel.Location = New System.Drawing.Point(318, 149)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Cancel.TabIndex = 4
        Me.BTN_Cancel.Text = "Cancel"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'FrmMergeFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTN_Cancel
        Me.ClientSize = New System.Drawing.Size(405, 184)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_Merge)
        Me.Controls.Add(Me.BTN_Remove)
        Me.Controls.Add(Me.BTN_Add)
        Me.Controls.Add(Me.LB_Files)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMergeFile"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Merge Text Files"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LB_Files As System.Windows.Forms.ListBox
    Friend WithEvents BTN_Add As System.Windows.Forms.Button
    Friend WithEvents BTN_Remove As System.Windows.Forms.Button
    Friend WithEvents BTN_Merge As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
End Class
