''' <summary>
''' A dialog that lists the current date and time in every standard format, without duplicates, and
''' inserts the chosen string into the RichTextBox on the main form's selected tab. The text is
''' either appended at the end or placed at the caret. Enter, a double-click and the Insert button
''' all run the same insert handler. The "close after insert" choice is read from an INI file on
''' load and written back on every toggle, using the main form's INI helpers. Captions and messages
''' follow whichever language menu item is checked on the main form.
''' </summary>
Public Class FrmTimeDate

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        Me.Close()
    End Sub
    Private Sub TimeDate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Assigning Checked raises CheckedChanged whenever the stored value differs from the
        ' designer default, and that handler writes the value straight back to the INI file.
        CB_CloseAfter.Checked = CBool(My.Forms.FrmMain.INIRead(Application.StartupPath & StringDecoder.Decode(180676), StringDecoder.Decode(180706), StringDecoder.Decode(180724), StringDecoder.Decode(180748)))

        Try
            ' Rebuilding the DateTime from Now's parts drops the fractional seconds.
            ' GetDateTimeFormats then yields one string per standard specifier for the current
            ' culture, and several specifiers can give identical text.
            Dim datetimeobj As DateTime = New DateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
            Dim dateTimeStringArray As String() = Nothing
            dateTimeStringArray = datetimeobj.GetDateTimeFormats
            lstFormats.Items.AddRange(dateTimeStringArray)
            ' Sorting places equal strings next to each other, which the de-duplication loop below
            ' relies on.
            lstFormats.Sorted = True
            lstFormats.Refresh()
            Dim iCount As Integer = lstFormats.Items.Count
            ' The loop walks down from the end, comparing each item with the last kept string.
            ' Removing at i never shifts the indices still to be visited. Example: [A, B, B, C]
            ' gives i=2 B≠C (keep), i=1 B=B (remove), i=0 A (keep), leaving [A, B, C].
            If iCount > 1 Then
                Dim sCurrent As String = CStr(lstFormats.Items(iCount - 1))
                For i As Integer = iCount - 2 To 0 Step -1
                    If lstFormats.Items(i) = sCurrent Then
                        lstFormats.Items.RemoveAt(i)
                    Else
                        sCurrent = CStr(lstFormats.Items(i))
                    End If
                Next
            End If
        Catch ex As Exception
            ' A warning appears only when English or Arabic is checked, so with Turkish selected a
            ' failure here shows nothing.
            If My.Forms.FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox(StringDecoder.Decode(180760), MsgBoxStyle.Exclamation, StringDecoder.Decode(180918))
            ElseIf My.Forms.FrmMain.ArabicToolStripMenuItem.Checked = True Then
                MsgBox(StringDecoder.Decode(180932), MsgBoxStyle.Exclamation, StringDecoder.Decode(181104))
            End If
        End Try
        ' The dialog copies the main form's TopMost setting so it cannot end up behind a topmost
        ' main window.
        If My.Forms.FrmMain.TopMost = True Then
            Me.TopMost = True
        Else : Me.TopMost = False
        End If
        ' Only the first checked language applies, and if none is checked the designer captions
        ' remain. Arabic moves the label to x=281.
        If My.Forms.FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
            Me.Text = StringDecoder.Decode(181114)
            LBL_Text.Text = StringDecoder.Decode(181146)
            GB1.Text = StringDecoder.Decode(181186)
            RB_Append.Text = StringDecoder.Decode(181204)
            RB_InsertAtCursor.Text = StringDecoder.Decode(181256)
            CB_CloseAfter.Text = StringDecoder.Decode(181312)
            BTN_Insert.Text = StringDecoder.Decode(181368)
            BTN_Cancel.Text = StringDecoder.Decode(181384)
            LBL_Text.Location = New Point(9, 9)
        ElseIf My.Forms.FrmMain.TurkishToolStripMenuItem.Checked = True Then
            Me.Text = StringDecoder.Decode(181400)
            LBL_Text.Text = StringDecoder.Decode(181422)
            GB1.Text = StringDecoder.Decode(181446)
            RB_Append.Text = StringDecoder.Decode(181470)
            RB_InsertAtCursor.Text = StringDecoder.Decode(181510)
            CB_CloseAfter.Text = StringDecoder.Decode(181564)
            BTN_Insert.Text = StringDecoder.Decode(181612)
            BTN_Cancel.Text = StringDecoder.Decode(181624)
            LBL_Text.Location = New Point(9, 9)
        ElseIf My.Forms.FrmMain.ArabicToolStripMenuItem.Checked = True Then
            Me.Text = StringDecoder.Decode(181638)
            LBL_Text.Text = StringDecoder.Decode(181658)
            GB1.Text = StringDecoder.Decode(181690)
            RB_Append.Text = StringDecoder.Decode(181710)
            RB_InsertAtCursor.Text = StringDecoder.Decode(181750)
            CB_CloseAfter.Text = StringDecoder.Decode(181810)
            BTN_Insert.Text = StringDecoder.Decode(181860)
            BTN_Cancel.Text = StringDecoder.Decode(181874)
            LBL_Text.Location = New Point(281, 9)
        End If
    End Sub
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_Insert.Click
        Try
            ' The target is the first control on the selected tab, cast to RichTextBox. If there
            ' is no tab or the cast fails, the exception is caught below and nothing is shown.
            ' Append puts a decoded prefix before the chosen format.
            If RB_Append.Checked = True Then
                DirectCast(DirectCast(My.Forms.FrmMain.TabControl1, TabControl).SelectedTab.Controls.Item(0), RichTextBox).AppendText(CStr(StringDecoder.Decode(181888) & lstFormats.SelectedItem))
            ElseIf RB_InsertAtCursor.Checked = True Then
                Dim sATC As String = lstFormats.SelectedItem.ToString
                ' Collapsing the selection to length 0 makes the SelectedText assignment insert at
                ' the caret instead of replacing highlighted text.
                DirectCast(DirectCast(My.Forms.FrmMain.TabControl1, TabControl).SelectedTab.Controls.Item(0), RichTextBox).SelectionLength = 0
                DirectCast(DirectCast(My.Forms.FrmMain.TabControl1, TabControl).SelectedTab.Controls.Item(0), RichTextBox).SelectedText = sATC
            End If
            ' The form closes only after an insert that threw no exception.
            If CB_CloseAfter.Checked = True Then
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lstFormats_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstFormats.KeyDown
        ' PerformClick raises Click only when the button can be selected, so while Insert is
        ' disabled, Enter and double-click do nothing.
        If e.KeyCode = Keys.Enter Then
            BTN_Insert.PerformClick()
        End If
    End Sub
    Private Sub lstFormats_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstFormats.MouseDoubleClick
        BTN_Insert.PerformClick()
    End Sub
    Private Sub btnSelect_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles BTN_Insert.HelpRequested
        ' Each help handler shows a popup at the mouse position reported by the help request.
        Help.ShowPopup(Me, StringDecoder.Decode(181896), New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub btnCancel_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles BTN_Cancel.HelpRequested
        Help.ShowPopup(Me, StringDecoder.Decode(182014), New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub chkCloseSelect_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles CB_CloseAfter.HelpRequested
        Help.ShowPopup(Me, StringDecoder.Decode(182142), New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub lstFormats_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles lstFormats.HelpRequested
        Help.ShowPopup(Me, StringDecoder.Decode(182264), New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub lstFormats_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFormats.SelectedIndexChanged
        ' Insert is enabled only while an item is selected, so the insert paths normally have a
        ' SelectedItem to use.
        If lstFormats.SelectedItem = Nothing Then
            BTN_Insert.Enabled = False
        Else
            BTN_Insert.Enabled = True
        End If
    End Sub
    Private Sub chkCloseSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_CloseAfter.CheckedChanged
        ' Each toggle is persisted immediately, under App_Path, through the main form's INIWrite.
        My.Forms.FrmMain.INIWrite(My.Forms.FrmMain.App_Path() & StringDecoder.Decode(182368), StringDecoder.Decode(182398), StringDecoder.Decode(182416), CStr(CB_CloseAfter.Checked))
    End Sub
End Class
