<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintPreviewDialog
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TBTN_Print = New System.Windows.Forms.ToolStripButton()
        Me.TBTN_Previous = New System.Windows.Forms.ToolStripButton()
        Me.TLBL_Page = New System.Windows.Forms.ToolStripLabel()
        Me.TBTN_Next = New System.Windows.Forms.ToolStripButton()
        Me.TBTN_Close = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBTN_Print, Me.TBTN_Previous, Me.TLBL_Page, Me.TBTN_Next, Me.TBTN_Close})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(584, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'TBTN_Print
        '
        Me.TBTN_Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TBTN_Print.Name = "TBTN_Print"
        Me.TBTN_Print.Size = New System.Drawing.Size(45, 22)
        Me.TBTN_Print.Text = "&Print..."
        '
        'TBTN_Previous
        '
        Me.TBTN_Previous.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TBTN_Previous.Name = "TBTN_Previous"
        Me.TBTN_Previous.Size = New System.Drawing.Size(23, 22)
        Me.TBTN_Previous.Text = "<"
        '
        'TLBL_Page
        '
        Me.TLBL_Page.Name = "TLBL_Page"
        Me.TLBL_Page.Size = New System.Drawing.Size(30, 22)
        Me.TLBL_Page.Text = "0 / 0"
        '
        'TBTN_Next
        '
        Me.TBTN_Next.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TBTN_Next.Name = "TBTN_Next"
        Me.TBTN_Next.Size = New System.Drawing.Size(23, 22)
        Me.TBTN_Next.Text = ">"
        '
        'TBTN_Close
        '
        Me.TBTN_Close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TBTN_Close.Name = "TBTN_Close"
        Me.TBTN_Close.Size = New System.Drawing.Size(40, 22)
        Me.TBTN_Close.Text = "&Close"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(584, 636)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'FrmPrintPreviewDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 661)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "FrmPrintPreviewDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Preview"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TBTN_Print As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBTN_Previous As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLBL_Page As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TBTN_Next As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBTN_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
