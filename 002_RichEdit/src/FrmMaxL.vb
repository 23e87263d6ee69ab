''' <summary>
''' Sets the MaxLength of the rich text box that is the first control on FrmMain's selected tab,
''' from a whole number typed by the user. Keystrokes are filtered, and OK is enabled only while the
''' box holds text. Captions follow whichever language menu item is checked on FrmMain, both on load
''' and when input is rejected. Closing the form disposes it.
''' </summary>
Public Class FrmMaxL

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Try
            Dim maxl As String = Me.TextBox1.Text
            ' The cast assumes the tab's first control is a RichTextBox. Any failure here or in
            ' CInt goes to the Catch block and keeps the dialog open. For example, "99999999999"
            ' overflows CInt and shows the invalid label instead of applying a limit.
            Dim rich As Windows.Forms.RichTextBox = CType(FrmMain.TabControl1.SelectedTab.Controls.Item(0), Windows.Forms.RichTextBox)
            rich.MaxLength = CInt(maxl)
            Me.Close()
        Catch ex As Exception
            ' LBL_Invalid gets no text on load, so the captions are set again here, including that
            ' label's text in the checked language.
            Me.LBL_Invalid.Visible = True
            If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
                Me.Text = "Max limit"
                Me.LBL_MaxL.Text = "Type new max limit"
                Me.LBL_Invalid.Text = "Invalid value!"
                Me.BTN_OK.Text = "OK"
                Me.BTN_Cancel.Text = "Cancel"

            ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
                Me.Text = "Maksimum puan"
                Me.LBL_MaxL.Text = "Yeni maksimum puan miktarın? gir"
                Me.LBL_Invalid.Text = "Uygunsuz deðer!"
                Me.BTN_OK.Text = "Kabul"
                Me.BTN_Cancel.Text = "Ýptal"

            ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
                Me.Text = "ÇãßÓ ÇáÍÏ Ëßáã"
                Me.LBL_MaxL.Text = "ÇÏÎá ÚÏÏ ßáãÇÊ ÇáÍÏ ÇáÃÞÕí ÌÏíÏ"
                Me.LBL_Invalid.Text = "÷Uygunsuz deðer!"
                Me.BTN_OK.Text = "ÇÞÈá"
                Me.BTN_Cancel.Text = "Åáøãæ÷"

            End If
        End Try

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Backspace always passes so digits can be erased. Any other key is dropped by setting
        ' Handled unless Char.IsNumber accepts it.
        If e.KeyChar <> ChrW(Keys.Back) Then
            If Char.IsNumber(e.KeyChar) Then


            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub MaxL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Once disposed, this instance can't be shown again, so each use needs a new form.
        Me.Dispose()
    End Sub

    Private Sub MaxL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The dialog copies FrmMain's TopMost so a topmost main window can't cover it.
        If FrmMain.TopMost = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
            Me.Text = "Max limit"
            Me.BTN_Cancel.Text = "Cancel"
            Me.BTN_OK.Text = "OK"
            Me.LBL_MaxL.Text = "Type new max limit"

        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
            Me.Text = "Maksimum puan"
            Me.BTN_Cancel.Text = "Ýptal"
            Me.BTN_OK.Text = "Kabul"
            Me.LBL_MaxL.Text = "Yeni maksimum puan miktarın? gir"

        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
            Me.BTN_Cancel.Text = "Åáøãæ÷"
            Me.Text = "ÇãßÓ ÇáÍÏ Ëßáã"
            Me.BTN_OK.Text = "ÇÞÈá"
            Me.LBL_MaxL.Text = "ÇÏÎá ÚÏÏ ßáãÇÊ ÇáÍÏ ÇáÃÞÕí ÌÏíÏ"
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' With empty text, OK stays disabled, so a click never passes an empty string to CInt.
        If TextBox1.Text = "" Then
            BTN_OK.Enabled = False
        Else
            BTN_OK.Enabled = True
        End If
    End Sub
End Class
