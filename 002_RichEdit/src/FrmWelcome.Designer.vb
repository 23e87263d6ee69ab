<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWelcome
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
        Me.LBL_Welcome = New System.Windows.Forms.Label()
        Me.CB_DontShow = New System.Windows.Forms.CheckBox()
        Me.BTN_Start = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LBL_Welcome
        '
        Me.LBL_Welcome.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Welcome.Location = New System.Drawing.Point(12, 12)
        Me.LBL_Welcome.Name = "LBL_Welcome"
        Me.LBL_Welcome.Size = New System.Drawing.Size(360, 80)
        Me.LBL_Welcome.TabIndex = 0
        Me.LBL_Welcome.Text = "Welcome to RichEdit"
        Me.LBL_Welcome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_DontShow
        '
        Me.CB_DontShow.AutoSize = True
        Me.CB_DontShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_DontShow.Location = New System.Drawing.Point(12, 110)
        Me.CB_DontShow.Name = "CB_DontShow"
        Me.CB_DontShow.Size = New System.Drawing.Size(160, 17)
        Me.CB_DontShow.TabIndex = 2
        Me.CB_DontShow.Text = "Don't show this again"
        Me.CB_DontShow.UseVisualStyleBackColor = True
        '
        'BTN_Start
        '
        Me.BTN_Start.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_Start.Location = New System.Drawing.Point(272, 106)
        Me.BTN_Start.Name = "BTN_Start"
        Me.BTN_Start.Size = New System.Drawing.Size(100, 23)
        Me.BTN_Start.TabIndex = 1
        Me.BTN_Start.Text = "&Start"
        Me.BTN_Start.UseVisualStyleBackColor = True
        '
        'FrmWelcome
        '
        Me.AcceptButton = Me.BTN_Start
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 141)
        Me.Controls.Add(Me.BTN_Start)
        Me.Controls.Add(Me.CB_DontShow)
        Me.Controls.Add(Me.LBL_Welcome)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmWelcome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RichEdit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LBL_Welcome As System.Windows.Forms.Label
    Friend WithEvents CB_DontShow As System.Windows.Forms.CheckBox
    Friend WithEvents BTN_Start As System.Windows.Forms.Button
End Class
