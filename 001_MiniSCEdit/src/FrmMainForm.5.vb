' These handlers connect the form's menu items and toolbar buttons to the FastColoredTextBox
' editor. The line-number and word-wrap options flip a checked state, apply it to the editor, and
' save it to SCE_Settings.ini under HeadBooleans. The first set of edit items forwards to the
' second set by PerformClick, so the second set's handlers hold the actual editor calls. A timer
' polls the clipboard so the paste and clear-clipboard items follow its contents, and Select All
' enables a long list of items that need a selection.
Imports FastColoredTextBoxNS
Partial Public Class FrmMainForm
    Inherits System.Windows.Forms.Form

#Region " Buttons / Click Events "
    ' Options \ Show Line Numbers
    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MenuItem17.Click
        ' The checked state is the single source of truth: it is flipped first and the editor is
        ' set to match, so the two cannot drift apart.
        If MenuItem17.Checked = False Then ' Enable option
            FastColoredTextBox1.ShowLineNumbers = True ' Show line numbers
            MenuItem17.Checked = True
        Else ' Disable option
            MenuItem17.Checked = False
            FastColoredTextBox1.ShowLineNumbers = False
        End If
        ' Runs after either branch, so the ini value under key LineNum always holds the state just
        ' set rather than the old one.
        INIWrite(App_Path() & "/SCE_Settings.ini", "HeadBooleans", "LineNum", MenuItem17.Checked)
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Cut, Copy, Delete, Select All Functions
    Private Sub CutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CutToolStripMenuItem1.Click
        ' Forwarding via PerformClick runs CutToolStripMenuItem2_Click, so any change to cut
        ' behaviour belongs in that one handler.
        CutToolStripMenuItem2.PerformClick()
    End Sub
    Private Sub CopyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CopyToolStripMenuItem1.Click
        CopyToolStripMenuItem2.PerformClick()
    End Sub
    Private Sub PasteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles PasteToolStripMenuItem1.Click
        PasteToolStripMenuItem2.PerformClick()
    End Sub
    Private Sub DeleteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles DeleteToolStripMenuItem1.Click
        DeleteToolStripMenuItem2.PerformClick()
    End Sub
    Private Sub SelectAllToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles SelectAllToolStripMenuItem1.Click
        FastColoredTextBox1.SelectAll()
        ' After SelectAll the selection spans the whole text, so this normally holds; with an
        ' empty editor both lengths are 0, so the items are still enabled.
        If CInt(FastColoredTextBox1.SelectedText.Length) = CInt(FastColoredTextBox1.Text.Length) Then
            CutToolStripMenuItem2.Enabled = True
            CutToolStripMenuItem1.Enabled = True
            ToolBarButton12.Enabled = True
            ToolBarButton13.Enabled = True
            MenuItem33.Enabled = True
            CopyToolStripMenuItem2.Enabled = True
            CopyToolStripMenuItem1.Enabled = True
            DeleteToolStripMenuItem2.Enabled = True
            DeleteToolStripMenuItem1.Enabled = True
            MenuItem45.Enabled = True
            MenuItem170.Enabled = True
            MenuItem46.Enabled = True
            MenuItem47.Enabled = True
            MenuItem59.Enabled = True
            MenuItem77.Enabled = True
            MenuItem78.Enabled = True
            MenuItem79.Enabled = True
            MenuItem90.Enabled = True
            MenuItem84.Enabled = True
            MenuItem85.Enabled = True
            MenuItem92.Enabled = True
            MenuItem93.Enabled = True
            MenuItem24.Enabled = True
            MenuItem169.Enabled = True
            MenuItem25.Enabled = True
            MenuItem27.Enabled = True
            MenuItem96.Enabled = True
            MenuItem104.Enabled = True
            MenuItem113.Enabled = True
            MenuItem114.Enabled = True
            MenuItem116.Enabled = True
            MenuItem117.Enabled = True
            MenuItem119.Enabled = True
            MenuItem120.Enabled = True
            MenuItem122.Enabled = True
            MenuItem123.Enabled = True
            MenuItem125.Enabled = True
            MenuItem126.Enabled = True
            MenuItem147.Enabled = True
        End If
    End Sub
    Private Sub ClearClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ClearClipboardToolStripMenuItem.Click
        ' The paste and clear items are disabled here at once instead of waiting for the next
        ' Timer1 tick to notice the empty clipboard.
        Clipboard.Clear()
        PasteToolStripMenuItem2.Enabled = False
        PasteToolStripMenuItem1.Enabled = False
        ClearClipboardToolStripMenuItem.Enabled = False
        ToolBarButton14.Enabled = False
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Timer1.Tick
        ' Clipboard access can throw when another process holds the clipboard; the empty catch
        ' leaves the item states unchanged until a later tick succeeds.
        Try
            If Clipboard.ContainsText Then
                PasteToolStripMenuItem2.Enabled = True
                PasteToolStripMenuItem1.Enabled = True
                ClearClipboardToolStripMenuItem.Enabled = True
                ToolBarButton14.Enabled = True
            Else
                PasteToolStripMenuItem2.Enabled = False
                PasteToolStripMenuItem1.Enabled = False
                ClearClipboardToolStripMenuItem.Enabled = False
                ToolBarButton14.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub WordWrapMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles WordWrapMenuItem.Click
        ' ToolBarButton15's pushed state is kept in step with the menu check, so both controls
        ' show the same word-wrap state.
        If WordWrapMenuItem.Checked = False Then ' Enable
            WordWrapMenuItem.Checked = True
            FastColoredTextBox1.WordWrap = True
            ToolBarButton15.Pushed = True
        Else ' Disable
            WordWrapMenuItem.Checked = False
            FastColoredTextBox1.WordWrap = False
            ToolBarButton15.Pushed = False
        End If
        ' Saved under key WordWrap alongside LineNum, reusing the same ini file and section as the
        ' line-number option.
        INIWrite(App_Path() & "/SCE_Settings.ini", "HeadBooleans", "WordWrap", WordWrapMenuItem.Checked)
    End Sub
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) _
    Handles UndoToolStripMenuItem.Click
        FastColoredTextBox1.Undo()
    End Sub
    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) _
    Handles RedoToolStripMenuItem.Click
        FastColoredTextBox1.Redo()
    End Sub
    Private Sub CutToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles CutToolStripMenuItem2.Click
        FastColoredTextBox1.Cut()
    End Sub
    Private Sub CopyToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles CopyToolStripMenuItem2.Click
        FastColoredTextBox1.Copy()
    End Sub
    Private Sub PasteToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles PasteToolStripMenuItem2.Click
        FastColoredTextBox1.Paste()
    End Sub
    Private Sub DeleteToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles DeleteToolStripMenuItem2.Click
        ' Assigning an empty string replaces the selection, so the text is removed without
        ' touching the clipboard, unlike Cut.
        FastColoredTextBox1.SelectedText = ""
    End Sub
#End Region
End Class
