Imports System.ComponentModel
Imports System.Net

''' <summary>
''' Downloads the new version from the update server to a file the user chooses, showing the
''' progress. Cancel stops a running download and deletes the partial file.
''' </summary>
Public Class FrmDownlaodUpdate
    ''' <summary>
    ''' The new version on the update server that Check for Updates reads.
    ''' </summary>
    Friend DownloadAddress As String = "https://updates.example/RichEdit.exe"
    Private WithEvents Client As WebClient
    Private Target As String

    Private Sub BTN_Download_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Download.Click
        Using sfd As New SaveFileDialog
            sfd.FileName = IO.Path.GetFileName(New Uri(DownloadAddress).LocalPath)
            If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub
            Target = sfd.FileName
        End Using
        BTN_Download.Enabled = False
        ProgressBar1.Value = 0
        Client = New WebClient
        Client.DownloadFileAsync(New Uri(DownloadAddress), Target)
    End Sub

    Private Sub Client_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles Client.DownloadProgressChanged
        ProgressBar1.Value = Math.Min(100, Math.Max(0, e.ProgressPercentage))
        LBL_Status.Text = (e.BytesReceived \ 1024) & " KB / " & (e.TotalBytesToReceive \ 1024) & " KB"
    End Sub

    Private Sub Client_DownloadFileCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs) Handles Client.DownloadFileCompleted
        Client.Dispose()
        Client = Nothing
        BTN_Download.Enabled = True
        If e.Cancelled Or e.Error IsNot Nothing Then
            If IO.File.Exists(Target) Then IO.File.Delete(Target)
            If e.Error IsNot Nothing Then MsgBox(e.Error.Message, MsgBoxStyle.Exclamation, "Update")
            Exit Sub
        End If
        ProgressBar1.Value = 100
        MsgBox("Downloaded: " & Target, MsgBoxStyle.Information, "Update")
        Me.Close()
    End Sub

    Private Sub BTN_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Cancel.Click
        If Client IsNot Nothing Then Client.CancelAsync() Else Me.Close()
    End Sub

    Private Sub DownlaodUpdate_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Client IsNot Nothing Then Client.CancelAsync()
    End Sub
End Class
