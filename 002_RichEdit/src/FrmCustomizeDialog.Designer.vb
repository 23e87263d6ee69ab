<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCustomizeDialog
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
        Me.components = New System.ComponentModel.Container()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Separator")
        Me.LBL_AvailableButtons = New System.Windows.Forms.Label()
        Me.LBL_CurrentButtons = New System.Windows.Forms.Label()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.BTN_MoveUp = New System.Windows.Forms.Button()
        Me.BTN_MoveDown = New System.Windows.Forms.Button()
        Me.BTN_Apply = New System.Windows.Forms.Button()
        Me.BTN_Cancel = New System.Windows.Forms.Button()
        Me.BTN_Restore = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LBL_AvailableButtons
        '
        Me.LBL_AvailableButtons.AutoSize = True
        Me.LBL_AvailableButtons.Location = New System.Drawing.Point(12, 9)
        Me.LBL_AvailableButtons.Name = "LBL_AvailableButtons"
        Me.LBL_AvailableButtons.Size = New System.Drawing.Size(125, 13)
        Me.LBL_AvailableButtons.TabIndex = 0
        Me.LBL_AvailableButtons.Text = "Available ToolBar Buttons:"
        '
        'LBL_CurrentButtons
        '
        Me.LBL_CurrentButtons.AutoSize = True
        Me.LBL_CurrentButtons.Location = New System.Drawing.Point(280, 9)
        Me.LBL_CurrentButtons.Name = "LBL_CurrentButtons"
        Me.LBL_CurrentButtons.Size = New System.Drawing.Size(122, 13)
        Me.LBL_CurrentButtons.TabIndex = 1
        Me.LBL_CurrentButtons.Text = "Current Toolbar Buttons:"
        '
        'ListView2
        '
        Me.ListView2.HideSelection = False
        ListViewItem1.Name = "ToolBarSeparator"
        Me.ListView2.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListView2.Location = New System.Drawing.Point(12, 25)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(180, 260)
        Me.ListView2.SmallImageList = Me.ImageList1
        Me.ListView2.TabIndex = 2
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.List
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ListView1
        '
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(280, 25)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(180, 260)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 5
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(199, 110)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "Add"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(199, 139)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "Remove"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'BTN_MoveUp
        '
        Me.BTN_MoveUp.Location = New System.Drawing.Point(466, 110)
        Me.BTN_MoveUp.Name = "BTN_MoveUp"
        Me.BTN_MoveUp.Size = New System.Drawing.Size(75, 23)
        Me.BTN_MoveUp.TabIndex = 6
        Me.BTN_MoveUp.Text = "Move Up"
        Me.BTN_MoveUp.UseVisualStyleBackColor = True
        '
        'BTN_MoveDown
        '
        Me.BTN_MoveDown.Location = New System.Drawing.Point(466, 139)
        Me.BTN_MoveDown.Name = "BTN_MoveDown"
        Me.BTN_MoveDown.Size = New System.Drawing.Size(75, 23)
        Me.BTN_MoveDown.TabIndex = 7
        Me.BTN_MoveDown.Text = "Move Down"
        Me.BTN_MoveDown.UseVisualStyleBackColor = True
        '
        'BTN_Apply
        '
        Me.BTN_Apply.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BTN_Apply.Location = New System.Drawing.Point(466, 25)
        Me.BTN_Apply.Name = "BTN_Apply"
        Me.BTN_Apply.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Apply.TabIndex = 8
        Me.BTN_Apply.Text = "OK"
        Me.BTN_Apply.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Cancel.Location = New System.Drawing.Point(466, 54)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Cancel.TabIndex = 9
        Me.BTN_Cancel.Text = "Cancel"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'BTN_Restore
        '
        Me.BTN_Restore.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.BTN_Restore.Location = New System.Drawing.Point(466, 262)
        Me.BTN_Restore.Name = "BTN_Restore"
        Me.BTN_Restore.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Restore.TabIndex = 10
        Me.BTN_Restore.Text = "Reset"
        Me.BTN_Restore.UseVisualStyleBackColor = True
        '
        'FrmCustomizeDialog
        '
        Me.AcceptButton = Me.BTN_Apply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTN_Cancel
        Me.ClientSize = New System.Drawing.Size(553, 297)
        Me.Controls.Add(Me.BTN_Restore)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_Apply)
        Me.Controls.Add(Me.BTN_MoveDown)
        Me.Controls.Add(Me.BTN_MoveUp)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.LBL_CurrentButtons)
        Me.Controls.Add(Me.LBL_AvailableButtons)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCustomizeDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize ToolBar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LBL_AvailableButtons As System.Windows.Forms.Label
    Friend WithEvents LBL_CurrentButtons As System.Windows.Forms.Label
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents BTN_MoveUp As System.Windows.Forms.Button
    Friend WithEvents BTN_MoveDown As System.Windows.Forms.Button
    Friend WithEvents BTN_Apply As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents BTN_Restore As System.Windows.Forms.Button
End Class
