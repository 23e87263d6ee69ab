<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWindowList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWindowList))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TBAR_Activate = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Save = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBAR_Refresh = New System.Windows.Forms.ToolStripButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BTN_OK = New System.Windows.Forms.Button()
        Me.lst = New System.Windows.Forms.ListView()
        Me.Divider1 = New Divider()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBAR_Activate, Me.TBAR_Save, Me.TBAR_Close, Me.ToolStripSeparator1, Me.TBAR_Refresh})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(380, 25)
        Me.ToolStrip1.TabIndex = 13
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TBAR_Activate
        '
        Me.TBAR_Activate.Enabled = False
        Me.TBAR_Activate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBAR_Activate.Image = CType(resources.GetObject("TBAR_Activate.Image"), System.Drawing.Image)
        Me.TBAR_Activate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Activate.Name = "TBAR_Activate"
        Me.TBAR_Activate.Size = New System.Drawing.Size(70, 22)
        Me.TBAR_Activate.Text = "Activate"
        '
        'TBAR_Save
        '
        Me.TBAR_Save.Enabled = False
        Me.TBAR_Save.Image = CType(resources.GetObject("TBAR_Save.Image"), System.Drawing.Image)
        Me.TBAR_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Save.Name = "TBAR_Save"
        Me.TBAR_Save.Size = New System.Drawing.Size(51, 22)
        Me.TBAR_Save.Text = "Save"
        '
        'TBAR_Close
        '
        Me.TBAR_Close.Enabled = False
        Me.TBAR_Close.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBAR_Close.Image = CType(resources.GetObject("TBAR_Close.Image"), System.Drawing.Image)
        Me.TBAR_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Close.Name = "TBAR_Close"
        Me.TBAR_Close.Size = New System.Drawing.Size(55, 22)
        Me.TBAR_Close.Text = "Close"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TBAR_Refresh
        '
        Me.TBAR_Refresh.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBAR_Refresh.Image = CType(resources.GetObject("TBAR_Refresh.Image"), System.Drawing.Image)
        Me.TBAR_Refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Refresh.Name = "TBAR_Refresh"
        Me.TBAR_Refresh.Size = New System.Drawing.Size(66, 22)
        Me.TBAR_Refresh.Text = "Refresh"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'BTN_OK
        '
        Me.BTN_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_OK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_OK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_OK.Location = New System.Drawing.Point(281, 205)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(87, 23)
        Me.BTN_OK.TabIndex = 12
        Me.BTN_OK.Text = "Close"
        Me.BTN_OK.UseVisualStyleBackColor = True
        '
        'lst
        '
        Me.lst.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lst.Location = New System.Drawing.Point(12, 28)
        Me.lst.MultiSelect = False
        Me.lst.Name = "lst"
        Me.lst.Size = New System.Drawing.Size(356, 171)
        Me.lst.SmallImageList = Me.ImageList1
        Me.lst.TabIndex = 14
        Me.lst.UseCompatibleStateImageBehavior = False
        Me.lst.View = System.Windows.Forms.View.Details
        '
        'Divider1
        '
        Me.Divider1.Location = New System.Drawing.Point(12, 215)
        Me.Divider1.Name = "Divider1"
        Me.Divider1.Size = New System.Drawing.Size(252, 5)
        Me.Divider1.TabIndex = 15
        Me.Divider1.Text = "Divider1"
        '
        'FrmWindowList
        '
        Me.AcceptButton = Me.BTN_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 239)
        Me.Controls.Add(Me.Divider1)
        Me.Controls.Add(Me.lst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.BTN_OK)
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmWindowList"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Window List"
        Me.TopMost = True
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TBAR_Activate As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBAR_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TBAR_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents TBAR_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents lst As System.Windows.Forms.ListView
    Friend WithEvents Divider1 As Divider
End Class
