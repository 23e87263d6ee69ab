<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cTabPage
    Inherits System.Windows.Forms.TabPage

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

    'Windows Form Designer uchun zarur
    Private components As System.ComponentModel.IContainer

    'NOTE: Quyidagi protsedura Windows Form Designer uchun zarur
    'Uni Windows Form Designer yordamida o'zgartirish mumkin. O'zgartirishni kodni
    'Kod muharriri yordamida solish tavsiya qilinmaydi.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RTB22 = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'RTB22
        '
        Me.RTB22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB22.DetectUrls = False
        Me.RTB22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTB22.EnableAutoDragDrop = True
        Me.RTB22.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.RTB22.Location = New System.Drawing.Point(0, 0)
        Me.RTB22.Name = "RTB22"
        Me.RTB22.Size = New System.Drawing.Size(0, 0)
        Me.RTB22.TabIndex = 0
        Me.RTB22.Text = ""
        '
        'cTabPage
        '
        Me.AllowDrop = True
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.RTB22)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Size = New System.Drawing.Size(0, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RTB22 As System.Windows.Forms.RichTextBox
End Class
