' A dialog builds a link string from ComboBox2's selected item, TextBox2's text and ComboBox1's
' text, then puts it into the RichTextBox of FrmMain's selected tab. It either appends the string
' or places it at the caret. On load, the placement choice is read from an INI file, and each
' radio button change is written straight back. Captions follow whichever language menu item is
' checked on FrmMain.
Imports System.Windows.Forms

Public Class FrmInsURL

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        Me.Close()
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        ' In Visual Basic, comparing a string to Nothing with = is true for an empty string, so
        ' Insert stays disabled until something is typed.
        If Me.TextBox2.Text = Nothing Then
            Me.BTN_Insert.Enabled = False
        Else
            Me.BTN_Insert.Enabled = True

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_Insert.Click
        ' If neither radio button is checked, nothing is inserted, but the close-after option
        ' still applies.
        If Me.RB_AppendExisting.Checked = True Then
            ' The CType cast throws if the selected tab's first control is not a RichTextBox. A
            ' missing ComboBox2 selection concatenates as an empty string.
            CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).AppendText(Me.ComboBox2.SelectedItem & Me.TextBox2.Text & Me.ComboBox1.Text)
        Else
            If Me.RB_InsertAtCursor.Checked = True Then
                Dim temp As Object

                temp = Me.ComboBox2.SelectedItem & Me.TextBox2.Text & Me.ComboBox1.Text
                ' Collapsing the selection first makes the text go in at the caret instead of
                ' replacing highlighted text. For example, with the caret at 5 and 3 characters
                ' selected, the link is inserted at 5 and nothing is lost.
                CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0
                CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = temp
            End If
        End If

        If Me.CB_CloseAfter.Checked = True Then
            Me.Close()
        End If
    End Sub

    Private Sub InsURL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting Checked here raises the CheckedChanged handlers, which write the loaded values
        ' back to the INI file.
        Me.RB_AppendExisting.Checked = FrmMain.INIRead(Application.StartupPath + "\Settings\RichEdit2.ini", "Insert URL", "Append To Existing", "False")
        Me.RB_InsertAtCursor.Checked = FrmMain.INIRead(Application.StartupPath + "\Settings\RichEdit2.ini", "Insert URL", "Insert at Cursor", "True")
        If FrmMain.TopMost = True Then Me.TopMost = True Else Me.TopMost = False
        ' If no language item is checked, the designer captions remain.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
            Me.Text = "Insert URL"
            Me.GB1.Text = "Insert At"
            Me.RB_AppendExisting.Text = "Append to Existing"
            Me.RB_InsertAtCursor.Text = "Insert at Current Cursor Position"
            Me.CB_CloseAfter.Text = "Close this window after inserting URL"
            Me.BTN_Insert.Text = "Insert"
            Me.BTN_Cancel.Text = "Close"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked Then
            Me.Text = "Bağlantı ekle"
            Me.GB1.Text = "Bağlantının ekleneceği yer"
            Me.RB_AppendExisting.Text = "Mevcut metine eklensin"
            Me.RB_InsertAtCursor.Text = "İmlecin bulunduğu konuma eklensin"
            Me.CB_CloseAfter.Text = "Bağlantı eklendikten sonra bu pencere kapatılsın"
            Me.BTN_Insert.Text = "Yerleştir"
            Me.BTN_Cancel.Text = "Kapat"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then
            Me.Text = "إدخال رابط"
            Me.GB1.Text = "إدخال النص"
            Me.RB_AppendExisting.Text = "إلحاقه بالنص الحالي"
            Me.RB_InsertAtCursor.Text = "إدخال في مكان المؤشر"
            Me.CB_CloseAfter.Text = "إغلاق هذه النافذة بعد الانتهاء "
            Me.BTN_Insert.Text = "إدخال"
            Me.BTN_Cancel.Text = "إلغاء الأمر"
        End If
    End Sub

    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        ' Swallowing keystrokes means the prefix can only be chosen from the list, never typed.
        e.Handled = True
    End Sub

    Private Sub ComboBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox2.KeyPress
        e.Handled = True
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_AppendExisting.CheckedChanged
        ' CStr writes "True" or "False", the same form Load reads back. Switching options fires
        ' both handlers, so both keys stay in step.
        FrmMain.INIWrite(FrmMain.App_Path & "\Settings\RichEdit2.ini", "Insert URL", "Append To Existing", CStr(RB_AppendExisting.Checked))
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_InsertAtCursor.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\Settings\RichEdit2.ini", "Insert URL", "Insert at Cursor", CStr(RB_InsertAtCursor.Checked))
    End Sub

End Class
