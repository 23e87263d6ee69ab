Imports System.ComponentModel
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGoLine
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
	<DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.lblRange = New System.Windows.Forms.Label()
		Me.txtLine = New System.Windows.Forms.TextBox()
		Me.BTN_Cancel = New System.Windows.Forms.Button()
		Me.BTN_GoTo = New System.Windows.Forms.Button()
		Me.LBL_GoTo = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'lblRange
		'
		Me.lblRange.AutoSize = True
		Me.lblRange.Location = New System.Drawing.Point(73, 9)
		Me.lblRange.Name = "lblRange"
		Me.lblRange.Size = New System.Drawing.Size(18, 13)
		Me.lblRange.TabIndex = 9
		Me.lblRange.Text = "0/0"
		'
		'txtLine
		'
		Me.txtLine.Location = New System.Drawing.Point(12, 25)
		Me.txtLine.Name = "txtLine"
		Me.txtLine.Size = New System.Drawing.Size(195, 21)
		Me.txtLine.TabIndex = 8
		'
		'BTN_Cancel
		'
		Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.BTN_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.BTN_Cancel.Location = New System.Drawing.Point(132, 54)
		Me.BTN_Cancel.Name = "BTN_Cancel"
		Me.BTN_Cancel.Size = New System.Drawing.Size(75, 23)
		Me.BTN_Cancel.TabIndex = 7
		Me.BTN_Cancel.Text = "İş&tal"
		Me.BTN_Cancel.UseVisualStyleBackColor = True
		'
		'BTN_GoTo
		'
		Me.BTN_GoTo.Enabled = False
		Me.BTN_GoTo.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.BTN_GoTo.Location = New System.Drawing.Point(51, 54)
		Me.BTN_GoTo.Name = "BTN_GoTo"
		Me.BTN_GoTo.Size = New System.Drawing.Size(75, 23)
		Me.BTN_GoTo.TabIndex = 6
		Me.BTN_GoTo.Text = "&Git"
		Me.BTN_GoTo.UseVisualStyleBackColor = True
		'
		'LBL_GoTo
		'
		Me.LBL_GoTo.AutoSize = True
		Me.LBL_GoTo.Location = New System.Drawing.Point(12, 9)
		Me.LBL_GoTo.Name = "LBL_GoTo"
		Me.LBL_GoTo.Size = New System.Drawing.Size(61, 13)
		Me.LBL_GoTo.TabIndex = 5
		Me.LBL_GoTo.Text = "&Satır şuna:"
		'
		'FrmGoLine
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(218, 89)
		Me.Controls.Add(Me.lblRange)
		Me.Controls.Add(Me.txtLine)
		Me.Controls.Add(Me.BTN_Cancel)
		Me.Controls.Add(Me.BTN_GoTo)
		Me.Controls.Add(Me.LBL_GoTo)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmGoLine"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Satıra ziyaret et"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents lblRange As System.Windows.Forms.Label
	Friend WithEvents txtLine As System.Windows.Forms.TextBox
	Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
	Friend WithEvents BTN_GoTo As System.Windows.Forms.Button
	Friend WithEvents LBL_GoTo As System.Windows.Forms.Label
End Class
