' Lets the user pick any file and lock or unlock it by editing its Windows access-control list.
' Browsing fills TextBox1 with a path, and the TextChanged handler enables the buttons. Protect
' and Unprotect each read the file's security descriptor from that path, add or remove one Deny
' FullControl rule for the current user name, and write it back. Form load copies FrmMain's
' TopMost setting and its chosen language into this dialog.
Imports System.Security.AccessControl
Imports System.IO

Public Class FrmFileLock
    ''' <summary>
    ''' Full path from the last dialog selection; BeSpecific keeps just the file name part of the
    ''' same choice.
    ''' </summary>
    Private Fname As String
    Private BeSpecific As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Browse.Click
        Try
            Dim opf As New OpenFileDialog
            opf.FileName = ""
            opf.Filter = "All Files (*.*) |*.*"
            ' Cancelling the dialog leaves the fields and the text box untouched.
            If opf.ShowDialog = Windows.Forms.DialogResult.OK Then
                Fname = opf.FileName.ToString
                BeSpecific = opf.SafeFileName.ToString
                TextBox1.Text = Fname
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Adds a Deny rule granting no access to Environment.UserName, then saves the modified access
    ''' list back to the file.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Protect.Click
        Dim FILESECURITY As FileSystemSecurity
        Try
            ' The path comes from the text box rather than Fname, so a typed path is used as is.
            FILESECURITY = File.GetAccessControl(TextBox1.Text)
            FILESECURITY.AddAccessRule(New FileSystemAccessRule(Environment.UserName, FileSystemRights.FullControl, AccessControlType.Deny))
            File.SetAccessControl(TextBox1.Text, FILESECURITY)
            ' A message appears only for English or Arabic; with Turkish selected the file is
            ' still protected silently.
            If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
                MsgBox("The File Will be Protected !", MsgBoxStyle.Information, "Rich Edit")
            ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then
                MsgBox("انت الان تحمي الملف !", MsgBoxStyle.Information, "محرر الوثائق")
            End If
            BTN_Protect.Enabled = False
            BTN_Unprotect.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Both buttons are re-enabled on failure so either action can be retried.
            BTN_Protect.Enabled = True
            BTN_Unprotect.Enabled = True
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Unprotect.Click
        Dim FILESECURITY As FileSystemSecurity
        Try
            FILESECURITY = File.GetAccessControl(TextBox1.Text)
            ' RemoveAccessRule only drops a rule matching this identity, right and Deny type, so
            ' these arguments must stay identical to the ones in the Protect handler.
            FILESECURITY.RemoveAccessRule(New FileSystemAccessRule(Environment.UserName, FileSystemRights.FullControl, AccessControlType.Deny))
            File.SetAccessControl(TextBox1.Text, FILESECURITY)
            If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
                MsgBox("The File Has been UnProtected Successfully !", MsgBoxStyle.Information, "Rich Edit")
            ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then
                MsgBox("يتم فك الحماية بثبات للملف !", MsgBoxStyle.Information, "محرر الوثائق")
            End If
            BTN_Unprotect.Enabled = False
            BTN_Protect.Enabled = True
        Catch ex As Exception

            MessageBox.Show(ex.Message)
            BTN_Unprotect.Enabled = True
            BTN_Protect.Enabled = True
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' In VB, comparing a string to Nothing also matches an empty string, so clearing the box
        ' disables both buttons. Any text enables both, whether or not the file exists.
        If TextBox1.Text = Nothing Then
            BTN_Protect.Enabled = False
            BTN_Unprotect.Enabled = False

        Else
            BTN_Protect.Enabled = True
            BTN_Unprotect.Enabled = True
        End If
    End Sub

    Private Sub FileLock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Matching FrmMain's TopMost keeps this dialog from falling behind the main window when
        ' that window is pinned on top.
        If FrmMain.TopMost Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
        ' Each language reads the same resource keys, with a TR or AR suffix for Turkish or
        ' Arabic; if no language item is checked, the designer texts stay.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then

            Me.Text = My.Resources.ResourceManager.GetString("FileProtect", My.Resources.Culture)
            LBL_Path.Text = My.Resources.ResourceManager.GetString("Path", My.Resources.Culture)
            BTN_Protect.Text = My.Resources.ResourceManager.GetString("Protect", My.Resources.Culture)
            BTN_Unprotect.Text = My.Resources.ResourceManager.GetString("Unprotect", My.Resources.Culture)
            BTN_Browse.Text = My.Resources.ResourceManager.GetString("Browse", My.Resources.Culture)
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
            Me.Text = My.Resources.ResourceManager.GetString("FileProtectTR", My.Resources.Culture)
            LBL_Path.Text = My.Resources.ResourceManager.GetString("PathTR", My.Resources.Culture)
            BTN_Protect.Text = My.Resources.ResourceManager.GetString("ProtectTR", My.Resources.Culture)
            BTN_Unprotect.Text = My.Resources.ResourceManager.GetString("UnprotectTR", My.Resources.Culture)
            BTN_Browse.Text = My.Resources.ResourceManager.GetString("BrowseTR", My.Resources.Culture)
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
            Me.Text = My.Resources.ResourceManager.GetString("FileProtectAR", My.Resources.Culture)
            LBL_Path.Text = My.Resources.ResourceManager.GetString("PathAR", My.Resources.Culture)
            BTN_Protect.Text = My.Resources.ResourceManager.GetString("ProtectAR", My.Resources.Culture)
            BTN_Unprotect.Text = My.Resources.ResourceManager.GetString("UnprotectAR", My.Resources.Culture)
            BTN_Browse.Text = My.Resources.ResourceManager.GetString("BrowseAR", My.Resources.Culture)
        End If
    End Sub
End Class
