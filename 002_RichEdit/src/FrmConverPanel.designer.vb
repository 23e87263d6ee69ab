<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConverPanel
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TB_ASC = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TB_DEC = New System.Windows.Forms.TextBox
        Me.TB_HEX = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TB_BIN = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TB_OCT = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.Divider2 = New Divider
        Me.Divider1 = New Divider
        Me.TB_ROT13 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ASCII:"
        '
        'TB_ASC
        '
        Me.TB_ASC.ForeColor = System.Drawing.Color.Red
        Me.TB_ASC.Location = New System.Drawing.Point(63, 12)
        Me.TB_ASC.MaxLength = 1
        Me.TB_ASC.Name = "TB_ASC"
        Me.TB_ASC.Size = New System.Drawing.Size(122, 21)
        Me.TB_ASC.TabIndex = 1
        Me.TB_ASC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Dec:"
        '
        'TB_DEC
        '
        Me.TB_DEC.Location = New System.Drawing.Point(63, 60)
        Me.TB_DEC.Name = "TB_DEC"
        Me.TB_DEC.ReadOnly = True
        Me.TB_DEC.Size = New System.Drawing.Size(122, 21)
        Me.TB_DEC.TabIndex = 3
        Me.TB_DEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_HEX
        '
        Me.TB_HEX.Location = New System.Drawing.Point(63, 86)
        Me.TB_HEX.Name = "TB_HEX"
        Me.TB_HEX.ReadOnly = True
        Me.TB_HEX.Size = New System.Drawing.Size(122, 21)
        Me.TB_HEX.TabIndex = 5
        Me.TB_HEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Hex:"
        '
        'TB_BIN
        '
        Me.TB_BIN.Location = New System.Drawing.Point(63, 112)
        Me.TB_BIN.Name = "TB_BIN"
        Me.TB_BIN.ReadOnly = True
        Me.TB_BIN.Size = New System.Drawing.Size(122, 21)
        Me.TB_BIN.TabIndex = 7
        Me.TB_BIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Bin:"
        '
        'TB_OCT
        '
        Me.TB_OCT.Location = New System.Drawing.Point(63, 138)
        Me.TB_OCT.Name = "TB_OCT"
        Me.TB_OCT.ReadOnly = True
        Me.TB_OCT.Size = New System.Drawing.Size(122, 21)
        Me.TB_OCT.TabIndex = 9
        Me.TB_OCT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Oct:"
        '
        'BTN_OK
        '
        Me.BTN_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTN_OK.Location = New System.Drawing.Point(15, 209)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(170, 23)
        Me.BTN_OK.TabIndex = 12
        Me.BTN_OK.Text = "Close"
        Me.BTN_OK.UseVisualStyleBackColor = True
        '
        'Divider2
        '
        Me.Divider2.Location = New System.Drawing.Point(15, 196)
        Me.Divider2.Name = "Divider2"
        Me.Divider2.Size = New System.Drawing.Size(170, 5)
        Me.Divider2.TabIndex = 11
        Me.Divider2.Text = "Divider2"
        '
        'Divider1
        '
        Me.Divider1.Location = New System.Drawing.Point(15, 42)
        Me.Divider1.Name = "Divider1"
        Me.Divider1.Size = New System.Drawing.Size(170, 5)
        Me.Divider1.TabIndex = 10
        Me.Divider1.Text = "Divider1"
        '
        'TB_ROT13
        '
        Me.TB_ROT13.Location = New System.Drawing.Point(63, 164)
        Me.TB_ROT13.Name = "TB_ROT13"
        Me.TB_ROT13.ReadOnly = True
        Me.TB_ROT13.Size = New System.Drawing.Size(122, 21)
        Me.TB_ROT13.TabIndex = 14
        Me.TB_ROT13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "ROT13:"
        '
        'FrmConverPanel
        '
        Me.AcceptButton = Me.BTN_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(197, 245)
        Me.Controls.Add(Me.TB_ROT13)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.Divider2)
        Me.Controls.Add(Me.Divider1)
        Me.Controls.Add(Me.TB_OCT)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TB_BIN)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TB_HEX)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TB_DEC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TB_ASC)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Plaster", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConverPanel"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Convertion Panel"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TB_ASC As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_DEC As System.Windows.Forms.TextBox
    Friend WithEvents TB_HEX As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TB_BIN As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TB_OCT As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Divider1 As Divider
    Friend WithEvents Divider2 As Divider
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents TB_ROT13 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
