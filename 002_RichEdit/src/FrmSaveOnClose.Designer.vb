<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSaveOnClose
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSaveOnClose))
        Me.lst = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.LBL_Text = New System.Windows.Forms.Label
        Me.BTN_Yes = New System.Windows.Forms.Button
        Me.BTN_No = New System.Windows.Forms.Button
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lst
        '
        Me.lst.CheckBoxes = True
        Me.lst.FullRowSelect = True
        Me.lst.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lst.Location = New System.Drawing.Point(13, 40)
        Me.lst.Name = "lst"
        Me.lst.Size = New System.Drawing.Size(319, 148)
        Me.lst.SmallImageList = Me.ImageList1
        Me.lst.TabIndex = 9
        Me.lst.UseCompatibleStateImageBehavior = False
        Me.lst.View = System.Windows.Forms.View.Details
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'LBL_Text
        '
        Me.LBL_Text.AutoSize = True
        Me.LBL_Text.Location = New System.Drawing.Point(10, 7)
        Me.LBL_Text.Name = "LBL_Text"
        Me.LBL_Text.Size = New System.Drawing.Size(232, 26)
        Me.LBL_Text.TabIndex = 8
        Me.LBL_Text.Text = "Please check the files which you need to save :"
        '
        'BTN_Yes
        '
        Me.BTN_Yes.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Yes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Yes.Location = New System.Drawing.Point(95, 196)
        Me.BTN_Yes.Name = "BTN_Yes"
        Me.BTN_Yes.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Yes.TabIndex = 7
        Me.BTN_Yes.Text = "Yes"
        Me.BTN_Yes.UseVisualStyleBackColor = True
        '
        'BTN_No
        '
        Me.BTN_No.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_No.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_No.Location = New System.Drawing.Point(176, 196)
        Me.BTN_No.Name = "BTN_No"
        Me.BTN_No.Size = New System.Drawing.Size(75, 23)
        Me.BTN_No.TabIndex = 6
        Me.BTN_No.Text = "No"
        Me.BTN_No.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Cancel.Location = New System.Drawing.Point(257, 196)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Cancel.TabIndex = 5
        Me.BTN_Cancel.Text = "Cancel"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'FrmSaveOnClose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 230)
        Me.Controls.Add(Me.lst)
        Me.Controls.Add(Me.LBL_Text)
        Me.Controls.Add(Me.BTN_Yes)
        Me.Controls.Add(Me.BTN_No)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSaveOnClose"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save before closing ?"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lst As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents LBL_Text As System.Windows.Forms.Label
    Friend WithEvents BTN_Yes As System.Windows.Forms.Button
    Friend WithEvents BTN_No As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
End Class
