' Moves the caret to a typed line number in the rich text box on the main form's selected tab.
' Loading records that box's line count and copies the main form's TopMost and language choices.
' The entry takes digits only, Go is enabled only while the entry is not empty, and Enter on the
' form clicks Go. Go accepts lines from 1 to the recorded count and then closes the form.
Imports System.Windows.Forms

Public Class FrmGoLine
	Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
	Private Const EM_LINEINDEX As Int32 = &HBB
	''' <summary>
	''' Line count taken at load; Go rejects any entry above it.
	''' </summary>
	Dim maxLines As Long

	''' <summary>
	''' Doğrudan FrmMain formundaki olay değeri barındıran textbox'a erişerek klavyeden girilen değerin olduğu satıra gider.
	''' </summary>
	Public Sub GotoLine(ByVal line As Long)
		CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart = SendMessage(CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).Handle.ToInt32, &HBB, line - 1, 0)
	End Sub
	Private Sub GoLine_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.Enter Then
			BTN_GoTo.PerformClick()
		End If
	End Sub
	Private Sub GoLine_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

		txtLine.Clear()
		' An empty box has zero lines, so no entry can pass the range check.
		maxLines = CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).Lines.Length
		lblRange.Text = "0/" & maxLines

		If FrmMain.TopMost = True Then Me.TopMost = True Else Me.TopMost = False

		If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
			Me.Text = "Go to line"
			LBL_GoTo.Text = "Line &number:"
			BTN_GoTo.Text = "&Go"
			BTN_Cancel.Text = "&Cancel"
		ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
			Me.Text = "Satıra ziyaret et"
			LBL_GoTo.Text = "&Satır şuna:"
			BTN_GoTo.Text = "&Git"
			BTN_Cancel.Text = "İş&tal"
		ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
			Me.Text = "ﺵﺭل ﻉﻹﻯ ﺕﺫﻫﺏ"
			LBL_GoTo.Text = "ﻥﺩﻉﻡ ﺭﺹﻁﻝﻉ:"
			BTN_GoTo.Text = "ﺕﺫﻫﺏ"
			BTN_Cancel.Text = "ﻉﺭﻅﻕ"
		End If
	End Sub

	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Cancel.Click
		Me.Close()
	End Sub

	Private Sub btnGo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_GoTo.Click

		Try
			' Out-of-range numbers close the form without moving the caret; a value too large for
			' Long throws and shows the message instead.
			If (CLng(txtLine.Text) >= 1) And (CLng(txtLine.Text) <= maxLines) Then
				GotoLine(txtLine.Text)
			End If
			Me.Close()
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Dikkat!")
		End Try
	End Sub

	Private Sub txtLine_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLine.TextChanged
		If txtLine.Text = "" Then
			BTN_GoTo.Enabled = False
		Else
			BTN_GoTo.Enabled = True
		End If
	End Sub

	Private Sub txtLine_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtLine.KeyPress
		If e.KeyChar = Chr(Keys.Back) Then Return
		' Backspace is let through above because it is not a digit.
		If Char.IsNumber(CChar(e.KeyChar)) = False Then
			e.Handled = True
		End If
		'Do nothing if it is not between 0 to 9, user can enter only numerical keys.
	End Sub
End Class
