''' <summary>
''' Offers a choice between the folder-lock and file-lock dialogs. The chosen dialog opens modally
''' and the chooser closes once it returns. On load the chooser copies FrmMain's TopMost state and
''' sets its captions from whichever language menu item on FrmMain is checked; if none is checked,
''' the designer texts stay.
''' </summary>
Public Class FrmChooseItem

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BTN_FolderProtection.Click
        FrmFolderLock.ShowDialog()
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BTN_FileProtection.Click
        FrmFileLock.ShowDialog()
        Me.Close()
    End Sub

    Private Sub ChooseItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If FrmMain.TopMost Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
            Me.Text = "Choose Item"
            BTN_FolderProtection.Text = "Folder Protection"
            BTN_FileProtection.Text = "File Protection"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked Then
            Me.Text = "Dosya Seçin"
            BTN_FolderProtection.Text = "Klasör Koruma"
            BTN_FileProtection.Text = "Dosya Koruma"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then
            Me.Text = "اختيار الملف"
            BTN_FolderProtection.Text = "حماية المجلد"
            BTN_FileProtection.Text = "حماية الملف"
        End If

    End Sub
End Class
