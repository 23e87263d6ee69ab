Imports System.Drawing.Printing

''' <summary>
''' Shows the pages of Document, rendered into a PageImageList when the dialog loads, one at a
''' time; Print sends Document to the printer the user picks.
''' </summary>
Public Class FrmPrintPreviewDialog
    Public Property Document As PrintPreviewRichTextBox.RichTextBoxDocument
    Private ReadOnly Pages As New CoolPrintPreview.PageImageList
    Private PageIndex As Integer

    Private Sub PrintPreviewDialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Document Is Nothing Then Exit Sub
        Document.RenderPages(Pages)
        ShowPage(0)
    End Sub

    Private Sub ShowPage(ByVal index As Integer)
        If Pages.Count = 0 Then Exit Sub
        PageIndex = Math.Max(0, Math.Min(Pages.Count - 1, index))
        PictureBox1.Image = Pages(PageIndex)
        TLBL_Page.Text = (PageIndex + 1) & " / " & Pages.Count
        TBTN_Previous.Enabled = PageIndex > 0
        TBTN_Next.Enabled = PageIndex < Pages.Count - 1
    End Sub

    Private Sub TBTN_Previous_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBTN_Previous.Click
        ShowPage(PageIndex - 1)
    End Sub

    Private Sub TBTN_Next_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBTN_Next.Click
        ShowPage(PageIndex + 1)
    End Sub

    Private Sub TBTN_Print_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBTN_Print.Click
        Using pd As New PrintDialog
            pd.Document = Document
            Try
                If pd.ShowDialog(Me) = DialogResult.OK Then Document.Print()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End Using
    End Sub

    Private Sub TBTN_Close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBTN_Close.Click
        Me.Close()
    End Sub

    Private Sub PrintPreviewDialog_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
