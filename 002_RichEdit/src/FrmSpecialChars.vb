''' <summary>
''' One button per special character; a click inserts it at the caret of the current document,
''' and closes the dialog when CB_CloseAfter is checked.
''' </summary>
Public Class FrmSpecialChars

    Private Sub SpecialChars_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If FrmMain.TopMost Then Me.TopMost = True Else Me.TopMost = False
        If FLP_Chars.Controls.Count > 0 Then Exit Sub
        Dim chars As String = ChrW(&H2013) & ChrW(&H2014) & ChrW(&H2018) & ChrW(&H2019) & ChrW(&H201C) & ChrW(&H201D) & ChrW(&H2020) & ChrW(&H2021) & ChrW(&H2022) & ChrW(&H2026) & ChrW(&H2030) & ChrW(&H20AC) & ChrW(&H2122) & ChrW(&H2190) & ChrW(&H2191) & ChrW(&H2192) & ChrW(&H2193) & ChrW(&H2194) & ChrW(&H221E) & ChrW(&H2260) & ChrW(&H2264) & ChrW(&H2265) & ChrW(&H2660) & ChrW(&H2663) & ChrW(&H2665) & ChrW(&H2666)
        For c As Integer = &HA1 To &HFF
            If c <> &HAD Then chars &= ChrW(c)
        Next
        For Each ch As Char In chars
            Dim btn As New Button
            btn.Text = ch
            btn.Size = New Size(28, 28)
            btn.Margin = New Padding(1)
            btn.Font = New Font("Arial", 10.0!)
            AddHandler btn.Click, AddressOf Char_Click
            FLP_Chars.Controls.Add(btn)
        Next
    End Sub

    Private Sub Char_Click(ByVal sender As Object, ByVal e As EventArgs)
        CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = CType(sender, Button).Text
        If CB_CloseAfter.Checked Then Me.Close()
    End Sub

    Private Sub BTN_Close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Close.Click
        Me.Close()
    End Sub
End Class
