''' <summary>
''' Compresses the listed files into the archive named in TB_Archive with the 7-Zip program that
''' Zip7File names beside RichEdit; 7-Zip takes the archive type from its extension.
''' </summary>
Public Class _7Zip

    ''' <summary>
    ''' Every path picked in the dialog is appended, so a path already in the list is added again
    ''' and is then passed to 7-Zip once for each entry.
    ''' </summary>
    Private Sub BTN_Add_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Add.Click
        Using ofd As New OpenFileDialog
            ofd.Multiselect = True
            If ofd.ShowDialog() = DialogResult.OK Then LB_Files.Items.AddRange(ofd.FileNames)
        End Using
    End Sub

    Private Sub BTN_Remove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Remove.Click
        ' SelectedIndex is -1 when nothing is selected, so the click then does nothing; each click
        ' removes only one entry.
        If LB_Files.SelectedIndex >= 0 Then LB_Files.Items.RemoveAt(LB_Files.SelectedIndex)
    End Sub

    Private Sub BTN_Browse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Browse.Click
        Using sfd As New SaveFileDialog
            sfd.Filter = "7z (*.7z)|*.7z|Zip (*.zip)|*.zip"
            If sfd.ShowDialog() = DialogResult.OK Then TB_Archive.Text = sfd.FileName
        End Using
    End Sub

    Private Sub BTN_Compress_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Compress.Click
        ' No process is started unless there is at least one file and an archive path.
        If LB_Files.Items.Count = 0 Or TB_Archive.Text = "" Then Exit Sub
        Try
            ' Builds the 7-Zip add command, with -y to answer its prompts with yes, and every path
            ' in quotes so that spaces survive; for archive out.zip and files x.txt and y.txt the
            ' arguments become: a -y "out.zip" "x.txt" "y.txt".
            Dim args As String = "a -y """ & TB_Archive.Text & """"
            For Each f As String In LB_Files.Items
                args &= " """ & f & """"
            Next
            ' FrmMain.Zip7File is appended to the startup folder with no separator added, so it
            ' has to begin with one.
            Dim psi As New ProcessStartInfo(Application.StartupPath & FrmMain.Zip7File, args)
            psi.UseShellExecute = False
            psi.CreateNoWindow = True
            psi.RedirectStandardOutput = True
            psi.RedirectStandardError = True
            Me.Cursor = Cursors.WaitCursor
            Using p As Process = Process.Start(psi)
                ' Standard output and standard error are both redirected, so 7-Zip's own messages
                ' can be shown together in one box if it fails.
                Dim output As String = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
                p.WaitForExit()
                Me.Cursor = Cursors.Default
                ' On a non-zero exit the form stays open with its list intact, so the user can
                ' change the list and try again.
                If p.ExitCode <> 0 Then
                    MsgBox(output, MsgBoxStyle.Exclamation, "7-Zip")
                    Exit Sub
                End If
            End Using
            MsgBox(TB_Archive.Text, MsgBoxStyle.Information, "7-Zip")
            Me.Close()
        Catch ex As Exception
            ' Reached when the process cannot be started or its streams fail; the cursor is reset
            ' here because the Using block was left before it could be restored.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "7-Zip")
        End Try
    End Sub

    Private Sub BTN_Close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Close.Click
        Me.Close()
    End Sub
End Class
