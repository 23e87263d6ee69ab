Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a file dropped on the tab strip in a new tab: a file that starts as RTF is loaded as
    ''' rich text, any other as plain text. An already open file only gets the warning when
    ''' showError is True.
    ''' </summary>
    Public Sub NewTab(ByVal path As String, ByVal showError As Boolean, ByVal addToRecent As Boolean)
        Try
            If checkExisting(path, showError) Then Exit Sub
            Dim head(4) As Char
            Using sr As New IO.StreamReader(path)
                sr.Read(head, 0, 5)
            End Using
            If New String(head) = "{\rtf" Then OpenTabRTF(path) Else OpenTabTXT(path)
            If addToRecent Then mruList.AddItem(path)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
