Public Class FrmOpenFromURL

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' In Visual Basic, comparing a string with Nothing is true for an empty string, so
        ' clearing the box disables the button.
        If TextBox1.Text = Nothing Then
            BTN_Download.Enabled = False
        ElseIf TextBox1.Text = "http://" Then
            BTN_Download.Enabled = False
        Else
            BTN_Download.Enabled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Download.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim html As String
            Using NewWebClient As New System.Net.WebClient()
                ' The download blocks the UI thread, and the wait cursor shows this; a bad address
                ' or network failure jumps to the Catch block.
                html = NewWebClient.DownloadString(TextBox1.Text)
            End Using
            If CB_Append.Checked = True Then
                ' This assumes the selected tab's first control is a RichTextBox; if it is not,
                ' the cast throws and the user sees the download-failure message.
                DirectCast(FrmMain.TabControl1.SelectedTab.Controls.Item(0), System.Windows.Forms.RichTextBox).AppendText(vbCrLf & html)
            Else
                DirectCast(FrmMain.TabControl1.SelectedTab.Controls.Item(0), System.Windows.Forms.RichTextBox).Text = (html)
            End If
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            ' If no language item is checked, no message appears, but the cursor is still reset.
            If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox("Unable to download the file", MsgBoxStyle.Exclamation)
            ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
                MsgBox("Dosya indirilemedi", MsgBoxStyle.Exclamation)
            ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
                MsgBox("فشل في تحميل الملف", MsgBoxStyle.Exclamation)
            End If
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
    End Sub

    Private Sub FrmOpenFromURL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FrmMain.TopMost = True Then Me.TopMost = True Else Me.TopMost = False
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
            Me.Text = "Open URL"
            LBL_Address.Text = "F&ile address:"
            CB_Append.Text = "Append in a new tab"
            BTN_Download.Text = "&Download"
            BTN_Cancel.Text = "&Cancel"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
            Me.Text = "URL Açmak"
            LBL_Address.Text = "Y&eni sekmede ekle:"
            CB_Append.Text = "Yeni sekmede ekle"
            BTN_Download.Text = "&İndirmek"
            BTN_Cancel.Text = "&İptal etmek"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
            Me.Text = "فتح عنوان الموقع"
            LBL_Address.Text = "عنوان الملف:"
            CB_Append.Text = "أضافة الى علامة تبويب جديدة"
            BTN_Download.Text = "تنزيل"
            BTN_Cancel.Text = "إلغاء"
        End If
    End Sub
End Class
