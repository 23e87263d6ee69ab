' Lets the user rename the selected tab of FrmMain's TabControl1. On load it copies the tab's text
' into TextBox1, matches FrmMain's TopMost setting, and sets captions from whichever language menu
' item is checked. Confirm stores the text as the tab's DocName and then calls
' FrmMain.UpdateTitle. The Confirm button stays disabled while the text is blank.
Imports System.Windows.Forms

Public Class FrmRenameTab
    ' Make Form Disappear if clicked cancel.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub RenameTabpage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing here releases the form however it is closed, not only through the buttons.
        Me.Dispose()
    End Sub

    Private Sub RenameTabpage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If FrmMain.TopMost = True Then
            Me.TopMost = True
        Else : Me.TopMost = False
        End If
        Try
            If FrmMain.TabControl1.SelectedTab.Text.Contains("*") Then
                ' Trim strips asterisks only at the ends, so "notes*" becomes "notes" while "a*b"
                ' is kept whole.
                Me.TextBox1.Text = FrmMain.TabControl1.SelectedTab.Text.Trim("*"c)
            Else
                Me.TextBox1.Text = FrmMain.TabControl1.SelectedTab.Text
            End If
        Catch ex As Exception
        End Try
        Me.TextBox1.SelectAll()

        ' If no language item is checked, the captions set in the designer stay.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
            Me.Text = "Rename tab"
            LBL_ChangeText.Text = "Please enter new title"
            BTN_Confirm.Text = "Confirm"
            BTN_Cancel.Text = "Cancel"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked Then
            Me.Text = "Sekme ismi değiştirin"
            LBL_ChangeText.Text = "Lütfen yeni bir isim giriniz."
            BTN_Confirm.Text = "Onayla"
            BTN_Cancel.Text = "Vazgeç"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then
            Me.Text = "إعادة تسمية"
            LBL_ChangeText.Text = "يرجى إدخال عنوان جديد"
            BTN_Confirm.Text = "تأكيد"
            BTN_Cancel.Text = "إلغاء"
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Confirm.Click
        Try
            ' If the cast fails or no tab is selected, the empty Catch keeps the dialog open.
            CType(FrmMain.TabControl1.SelectedTab, cTabPage).DocName = Me.TextBox1.Text
            FrmMain.UpdateTitle()
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Whitespace-only text such as "   " counts as empty, but untrimmed text is what gets
        ' saved.
        If TextBox1.Text.Trim.Length = 0 Then
            BTN_Confirm.Enabled = False
        Else
            BTN_Confirm.Enabled = True
        End If
    End Sub
End Class
