<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class _7Zip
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
        Me.LBL_Archive = New System.Windows.Forms.Label()
        Me.TB_Archive = New System.Windows.Forms.TextBox()
        Me.BTN_Browse = New System.Windows.Forms.Button()
        Me.BTN_Compress = New System.Windows.Forms.Button()
        Me.BTN_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LB_Files
        '
        Me.LB_Files.HorizontalScrollbar = True
        Me.LB_Files.IntegralHeight = False
        Me.LB_Files.Location = New System.Drawing.Point(12, 12)
        Me.LB_Files.Name = "LB_Files"
        Me.LB_Files.Size = New System.Drawing.Size(300, 140)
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
        'LBL_Archive
        '
        Me.LBL_Archive.AutoSize = True
        Me.LBL_Archive.Location = New System.Drawing.Point(12, 160)
        Me.LBL_Archive.Name = "LBL_Archive"
        Me.LBL_Archive.Size = New System.Drawing.Size(46, 13)
        Me.LBL_Archive.TabIndex = 3
        Me.LBL_Archive.Text = "Archive:"
        '
        'TB_Archive
        '
        Me.TB_Archive.Location = New System.Drawing.Point(12, 176)
        Me.TB_Archive.Name = "TB_Archive"
        Me.TB_Archive.Size = New System.Drawing.Size(300, 21)
        Me.TB_Archive.TabIndex = 4
        '
        'BTN_Browse
        '
        Me.BTN_Browse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Browse.Location = New System.Drawing.Point(318, 175)
        Me.BTN_Browse.Name = "BTN_Browse"
        Me.BTN_Browse.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Browse.TabIndex = 5
        Me.BTN_Browse.Text = "Browse..."
        Me.BTN_Browse.UseVisualStyleBackColor = True
        '
        'BTN_Compress
        '
        Me.BTN_Compress.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Compress.Location = New System.Drawing.Point(237, 208)
        Me.BTN_Compress.Name = "BTN_Compress"
        Me.BTN_Compress.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Compress.TabIndex = 6
        Me.BTN_Compress.Text = "Compress"
        Me.BTN_Compress.UseVisualStyleBackColor = True
        '
        'BTN_Close
        '
        Me.BTN_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Close.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Close.Location = New System.Drawing.Point(318, 208)
        Me.BTN_Close.Name = "BTN_Close"
        Me.BTN_Close.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Close.TabIndex = 7
        Me.BTN_Close.Text = "Close"
        Me.BTN_Close.UseVisualStyleBackColor = True
        '
        '_7Zip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTN_Close
        Me.ClientSize = New System.Drawing.Size(405, 243)
        Me.Controls.Add(Me.BTN_Close)
        Me.Controls.Add(Me.BTN_Compress)
        Me.Controls.Add(Me.BTN_Browse)
        Me.Controls.Add(Me.TB_Archive)
        Me.Controls.Add(Me.LBL_Archive)
        Me.Controls.Add(Me.BTN_Remove)
        Me.Controls.Add(Me.BTN_Add)
        Me.Controls.Add(Me.LB_Files)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "_7Zip"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compress Files"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LB_Files As System.Windows.Forms.ListBox
    Friend WithEvents BTN_Add As System.Windows.Forms.Button
    Friend WithEvents BTN_Remove As System.Windows.Forms.Button
    Friend WithEvents LBL_Archive As System.Windows.Forms.Label
    Friend WithEvents TB_Archive As System.Windows.Forms.TextBox
    Friend WithEvents BTN_Browse As System.Windows.Forms.Button
    Friend WithEvents BTN_Compress As System.Windows.Forms.Button
    Friend WithEvents BTN_Close As System.Windows.Forms.Button
End Class
