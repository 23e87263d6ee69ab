' Lets the user pick a folder and lock or unlock it for the current Windows user by changing its
' access control list. The path in TextBox1 feeds both action handlers, which read the path's
' security descriptor, add or remove a Deny FullControl rule for Environment.UserName, and write
' it back. The Protect and Unprotect buttons are toggled after each attempt and whenever the path
' text changes. Captions and messages follow the language item checked on FrmMain's menu, read
' when the form loads.
Imports System.IO
Imports System.Security.AccessControl

Public Class FrmFolderLock
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Browse.Click
        With FolderBrowserDialog1
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBox1.Text = .SelectedPath
            End If
        End With
    End Sub
    ''' <summary>
    ''' The Deny rule names the user by Environment.UserName, so it targets the account running the
    ''' program, not one chosen by the user.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Protect.Click
        Try
            Dim fs As FileSystemSecurity = File.GetAccessControl(TextBox1.Text)
            fs.AddAccessRule(New FileSystemAccessRule(Environment.UserName, FileSystemRights.FullControl, AccessControlType.Deny))
            File.SetAccessControl(TextBox1.Text, fs)

            ' A success message appears only for English or Arabic, so with Turkish selected the
            ' protect succeeds silently.
            If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox("Folder protected.", MsgBoxStyle.Information, "Success")
            ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
            MsgBox("تم حماية المجلد بنجاح.", MsgBoxStyle.Information, "ناجح")
            End If

            BTN_Protect.Enabled = False
            BTN_Unprotect.Enabled = True

        Catch ex As Exception
            ' After any failure, such as a bad path or missing rights, both buttons stay enabled
            ' so the user can retry either action.
            MessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            BTN_Protect.Enabled = True
            BTN_Unprotect.Enabled = True
        End Try
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Unprotect.Click
        Try
            Dim fs As FileSystemSecurity = File.GetAccessControl(TextBox1.Text)
            ' The removed rule is built with the same user, rights and Deny type as in Protect, so
            ' it matches the rule that handler added.
            fs.RemoveAccessRule(New FileSystemAccessRule(Environment.UserName, FileSystemRights.FullControl, AccessControlType.Deny))
            File.SetAccessControl(TextBox1.Text, fs)

            If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox("Folder unprotected.", MsgBoxStyle.Information, "Success")
            ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
                MsgBox("تم التراجع عن حماية المجلد بنجاح.", MsgBoxStyle.Information, "ناجح")
            End If

            BTN_Unprotect.Enabled = False
            BTN_Protect.Enabled = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            BTN_Unprotect.Enabled = True
            BTN_Protect.Enabled = True
        End Try
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' In VB an empty string equals Nothing, so clearing the box disables both buttons, and any
        ' non-empty text enables both.
        If TextBox1.Text = Nothing Then
            BTN_Protect.Enabled = False
            BTN_Unprotect.Enabled = False
        Else
            BTN_Protect.Enabled = True
            BTN_Unprotect.Enabled = True
        End If
    End Sub
    Private Sub FolderLock_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Copies the main window's TopMost setting so this dialog is not hidden behind it.
        If FrmMain.TopMost = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        ' If no language item is checked, the designer's captions remain.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
            Me.Text = "Folder to protect"
            LBL_Path.Text = "Path:"
            BTN_Protect.Text = "Protect"
            BTN_Unprotect.Text = "Unprotect"
            BTN_Browse.Text = "Browse"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
            Me.Text = "Klasörü korumak için"
            LBL_Path.Text = "Yol:"
            BTN_Protect.Text = "Korumaya almak"
            BTN_Unprotect.Text = "Cancel protection"
            BTN_Browse.Text = "Gözat"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
            Me.Text = "مجلّد مراد حمايته"
            LBL_Path.Text = "المسار:"
            BTN_Protect.Text = "حماية"
            BTN_Unprotect.Text = "تراجع عن الحماية"
            BTN_Browse.Text = "تصفح"
        End If
    End Sub
End Class
