' Menu command handlers for the main editor. Three commands strip whitespace from line ends, from
' both ends, or from line starts. A fourth offers to save a changed document before starting a new
' one, and a fifth toggles automatic bracket completion and writes the choice to an INI file. Each
' trim command works on the selection if there is one and otherwise on the whole text. It splits
' the text on Environment.NewLine, folds the lines back together through the AppendLine helpers
' below, and writes the result back in one assignment.
#Region "Imports"

Imports System.Drawing.Color
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.FileIO
Imports System.Resources
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports FastColoredTextBoxNS

#End Region

Partial Public Class FrmMainForm
	Inherits System.Windows.Forms.Form

#Region "Var"

	Private Sub MenuItem142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem142.Click
		Try
			' With a selection, only the selected text is rewritten; otherwise the whole document
			' is.
			If FastColoredTextBox1.SelectedText <> "" Then

				Dim outputString = ""
				' Only Environment.NewLine separates lines here, so text whose lines end in a bare
				' line feed stays one piece and only its overall end is trimmed.
				Dim s = FastColoredTextBox1.SelectedText.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
				' A single piece needs no fold; for example "ab  " becomes "ab".
				If s.Length = 1 Then
					outputString = FastColoredTextBox1.SelectedText.TrimEnd
				Else
					' The fold starts from an empty seed, so the helper puts a line break before
					' each line after the first; "a \r\nb " yields "a\r\nb".
					outputString = s.Aggregate(outputString, AddressOf AppendLineTrimEnd)
				End If
				FastColoredTextBox1.SelectedText = outputString
				Exit Sub
			Else
				' Empty text splits into one empty element, so an empty document passes through
				' the single-line branch unchanged.
				If FastColoredTextBox1.Text IsNot Nothing Then

					Dim result = ""
					Dim str = FastColoredTextBox1.Text.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
					If str.Length = 1 Then
						result = FastColoredTextBox1.Text.TrimEnd
					Else
						result = str.Aggregate(result, AddressOf AppendLineTrimEndCopy)
					End If
					FastColoredTextBox1.Text = result
					Exit Sub
				End If
			End If
		Catch ex As Exception
		End Try
	End Sub
	Private Sub MenuItem153_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem153.Click
		Try
			' This command tests with IsNullOrEmpty instead, so an empty selection falls through
			' to the document and an empty document skips the rewrite entirely.
			If String.IsNullOrEmpty(FastColoredTextBox1.SelectedText) = False Then

				Dim outputString = ""
				Dim s = FastColoredTextBox1.SelectedText.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
				If s.Length = 1 Then
					outputString = FastColoredTextBox1.SelectedText.Trim
				Else
					' Trim removes whitespace at both ends of each line, so indentation is lost
					' along with trailing spaces.
					outputString = s.Aggregate(outputString, AddressOf AppendLineTrimmed)
				End If
				FastColoredTextBox1.SelectedText = outputString
				Exit Sub
			Else
				If String.IsNullOrEmpty(FastColoredTextBox1.Text) = False Then

					Dim result = ""
					Dim str = FastColoredTextBox1.Text.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
					If str.Length = 1 Then
						result = FastColoredTextBox1.Text.Trim
					Else
						result = str.Aggregate(result, AddressOf AppendLineTrimmedCopy)
					End If
					FastColoredTextBox1.Text = result
					Exit Sub
				End If
			End If
		Catch ex As Exception
		End Try
	End Sub
	Private Sub MenuItem143_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem143.Click
		Try
			If FastColoredTextBox1.SelectedText <> "" Then

				Dim outputString = String.Empty
				Dim s = FastColoredTextBox1.SelectedText.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
				If s.Length = 1 Then
					' TrimStart keeps trailing whitespace and drops indentation; "  x " becomes "x
					' ".
					outputString = FastColoredTextBox1.SelectedText.TrimStart
				Else
					outputString = s.Aggregate(outputString, AddressOf AppendLineTrimStart)
				End If
				FastColoredTextBox1.SelectedText = outputString
				Exit Sub
			Else
				If FastColoredTextBox1.Text IsNot Nothing Then

					Dim result = String.Empty
					Dim str = FastColoredTextBox1.Text.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
					If str.Length = 1 Then
						result = FastColoredTextBox1.Text.TrimStart
					Else
						result = str.Aggregate(result, AddressOf AppendLineTrimStartCopy)
					End If
					FastColoredTextBox1.Text = result
					Exit Sub
				End If
			End If
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	''' Cancel leaves the current document untouched. Yes saves the selected tab before NewDoc
	''' runs; a save given up or failed leaves it untouched too.
	''' </summary>
	Private Sub MenuItem145_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem145.Click
		' The prompt appears only when the editor reports unsaved edits; an unchanged document
		' goes straight to NewDoc.
		If FastColoredTextBox1.IsChanged = True Then
			' Closing this YesNoCancel box without choosing a button returns Cancel, which keeps
			' the document.
			Select Case MessageBox.Show(String.Concat("Do you want save ", TabControl1.SelectedItem.Title, " ?"), "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
				Case DialogResult.Yes
					If Save(TabControl1.SelectedItem) Then NewDoc()
				Case DialogResult.Cancel
					Exit Sub
				Case DialogResult.No
					NewDoc()
			End Select
		Else
			NewDoc()
		End If
	End Sub

	Private Sub MenuItem146_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem146.Click
		' The menu check mark and the editor property are flipped together so they stay in step.
		If MenuItem146.Checked = False Then
			MenuItem146.Checked = True
			FastColoredTextBox1.AutoCompleteBrackets = True
		Else
			MenuItem146.Checked = False
			FastColoredTextBox1.AutoCompleteBrackets = False
		End If
		' CStr of a Boolean writes "True" or "False" under the HeadBooleans section of the
		' settings file.
		INIWrite(App_Path() & "/SCE_Settings.ini", "HeadBooleans", "AutoCompleteBrackets", CStr(MenuItem146.Checked))
	End Sub

	''' <summary>
	''' Folding steps of the Trim commands: each adds one trimmed line to the text built so far,
	''' joined by a line break. The Copy variants serve the whole-document branch.
	''' </summary>
	Private Function AppendLineTrimEnd(ByVal acc As String, ByVal line As String) As String
		' Worked example: acc "" and line "a  " give "a"; then acc "a" and line " b " give "a", a
		' line break, and " b".
		Return If(acc.Length = 0, "", acc & Environment.NewLine) & line.TrimEnd()
	End Function

	Private Function AppendLineTrimmed(ByVal acc As String, ByVal line As String) As String
		Return If(acc.Length = 0, "", acc & Environment.NewLine) & line.Trim()
	End Function

	Private Function AppendLineTrimStart(ByVal acc As String, ByVal line As String) As String
		Return If(acc.Length = 0, "", acc & Environment.NewLine) & line.TrimStart()
	End Function

	''' <summary>
	''' The Copy variants delegate unchanged, so both branches give identical output for the same
	''' lines.
	''' </summary>
	Private Function AppendLineTrimEndCopy(ByVal acc As String, ByVal line As String) As String
		Return AppendLineTrimEnd(acc, line)
	End Function

	Private Function AppendLineTrimmedCopy(ByVal acc As String, ByVal line As String) As String
		Return AppendLineTrimmed(acc, line)
	End Function

	Private Function AppendLineTrimStartCopy(ByVal acc As String, ByVal line As String) As String
		Return AppendLineTrimStart(acc, line)
	End Function


#End Region

End Class
