''' <summary>
''' A dialog that merges the text in its text box into the rich text box on the main form's selected
''' tab, either before or after the existing text, with a blank line between them. The Open button
''' passes the text box to Funcs.FileManipulation.OpenFileForAdding to fill it. The Append button
''' stays disabled while the box is empty. The chosen position is written to RichEditSettings.ini
''' whenever a radio button changes and is read back on load. Loading also copies the main form's
''' TopMost setting and applies English, Turkish or Arabic captions.
''' </summary>
Public Class FrmAppendFile

#Region " Buttons "
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        Me.Close()
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Open.Click
        Funcs.FileManipulation.OpenFileForAdding(TB_Text)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Append.Click
        ' If neither option is checked, nothing is added and the dialog stays open.
        If RB_AddToBegining.Checked = True Then
            AddToBegining()
        ElseIf RB_AddToEnd.Checked = True Then
            AddToEnd()
        End If
    End Sub

    Private Sub AddToBegining()
        ' For example, adding "abc" to the start of "xyz" gives "abc", two line breaks, then
        ' "xyz".
        Dim Appdtxt As String = TB_Text.Text & (vbNewLine + vbNewLine)
        ' The first control on the selected tab must be a RichTextBox, or the cast throws.
        Appdtxt = Appdtxt & CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).Text
        CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).Text = Appdtxt
        Me.Close()
    End Sub

    Private Sub AddToEnd()
        Dim apenddtxt As String = CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).Text & (vbNewLine + vbNewLine)
        apenddtxt = apenddtxt & TB_Text.Text
        CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).Text = apenddtxt
        Me.Close()
    End Sub

#End Region

#Region " TextChanged "
    Private Sub txt1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_Text.TextChanged
        ' In VB, comparing a string with Nothing also matches the empty string, so clearing the
        ' box disables Append.
        If TB_Text.Text = Nothing Then
            BTN_Append.Enabled = False
        Else
            BTN_Append.Enabled = True
        End If
    End Sub
#End Region

#Region " CheckedChanged "
    Private Sub rdBtnBegining_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_AddToBegining.CheckedChanged
        ' The checked state, True or False, is saved on every change, so the INI always records
        ' the latest choice.
        FrmMain.INIWrite(FrmMain.App_Path & "\RichEditSettings.ini", "AddingFile", "AddToBegining", RB_AddToBegining.Checked)
    End Sub

    Private Sub rdBtnEnd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_AddToEnd.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\RichEditSettings.ini", "AddingFile", "AddToEnd", RB_AddToEnd.Checked)
    End Sub
#End Region

    Private Sub AppendFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This saves My.Settings, which is separate from the INI file used for the radio buttons.
        My.Settings.Save()
    End Sub

    Private Sub AppendFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When the INI has no entries, these defaults select adding to the end.
        Me.RB_AddToBegining.Checked = FrmMain.INIRead(Application.StartupPath & "\RichEditSettings.ini", "AddingFile", "AddToBegining", False)
        Me.RB_AddToEnd.Checked = FrmMain.INIRead(Application.StartupPath & "\RichEditSettings.ini", "AddingFile", "AddToEnd", True)

        ' Following the main form keeps this dialog from opening behind a topmost main window.
        If FrmMain.TopMost = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        ' If no language item is checked, the designer captions stay in place.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then

            Me.Text = "Add..."
            Me.GB1.Text = "Add options"
            Me.RB_AddToBegining.Text = "Add to begining"
            Me.RB_AddToEnd.Text = "Add to end"

            Me.BTN_Append.Text = "Add file"
            Me.BTN_Open.Text = "Open..."
            Me.BTN_Cancel.Text = "Cancel"

        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then

            Me.Text = "Ekle..."
            Me.GB1.Text = "Seçenekler"
            Me.RB_AddToBegining.Text = "Başına ekle"
            Me.RB_AddToEnd.Text = "Sonuna ekle"

            Me.BTN_Append.Text = "Dosya ekle"
            Me.BTN_Open.Text = "Aç..."
            Me.BTN_Cancel.Text = "İptal"

        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then

            Me.Text = "...أضف"
            Me.GB1.Text = "خيارات"
            Me.RB_AddToBegining.Text = "أضف في البداية"
            Me.RB_AddToEnd.Text = "أضف في النهاية"

            Me.BTN_Append.Text = "إضافة ملف"
            Me.BTN_Open.Text = "...افتح"
            Me.BTN_Cancel.Text = "إلغاء"

        End If

    End Sub

End Class
