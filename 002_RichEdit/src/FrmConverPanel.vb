' Shows the text typed in TB_ASC in several forms at once. Whenever that text changes, each
' character's code goes to four boxes in binary, decimal, hex and octal, and then ConvToROT13
' fills the ROT13 box. On load the form copies the main form's TopMost setting and takes its
' captions from the language menu item checked there.
Imports System.Text

Public Class FrmConverPanel

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub ConvToROT13()
        Try
            Dim Value As String = TB_ASC.Text
            Dim StrResult As New StringBuilder
            Dim Offset, Pos, Dimm As Integer
            For Each ch As Char In Value
                ' Only ASCII letters are rotated; digits, punctuation and accented letters pass
                ' through unchanged.
                If Not ((ch >= "A"c AndAlso ch <= "Z"c) OrElse (ch >= "a"c AndAlso ch <= "z"c)) Then
                    StrResult.Append(ch)
                Else
                    ' A True Boolean converts to -1 here, so uppercase gives 97 - 32 = 65 ("A") as
                    ' the base and lowercase keeps 97.
                    Dimm = Asc("a"c) - (Char.IsUpper(ch)) * -32
                    ' Example: "N" is 78, so (78 - 65 + 13) Mod 26 = 0, which maps back to "A".
                    Pos = (Asc(ch) - Dimm + 13) Mod 26
                    StrResult.Append(Chr(Pos + Dimm))
                End If
            Next
            TB_ROT13.Text = StrResult.ToString
        Catch ex As Exception

        End Try
    End Sub
    
    Private Sub TB_ASC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_ASC.TextChanged
        Try
            ' Codes are appended with no separator, so "AB" gives decimal "6566" and hex "4142".
            Dim ArrChars() As Char = TB_ASC.Text.ToCharArray()
            Dim binary, decimals, hex, octal As String
            binary = ""
            decimals = ""
            hex = ""
            octal = ""

            For Each ch As Char In ArrChars
                binary += Convert.ToString(Convert.ToInt32(ch), 2)
                decimals += Convert.ToString(Convert.ToInt32(ch), 10)
                hex += Convert.ToString(Convert.ToInt32(ch), 16)
                octal += Convert.ToString(Convert.ToInt32(ch), 8)
            Next
            TB_BIN.Text = binary
            TB_DEC.Text = decimals
            TB_HEX.Text = hex
            TB_OCT.Text = octal
            ConvToROT13()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error")
        End Try
    End Sub

    Private Sub ConverPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If FrmMain.TopMost = True Then Me.TopMost = True Else Me.TopMost = False
        ' If none of the three items is checked, the designer's captions stay.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
            Me.Text = "Convertions Panel"
            BTN_OK.Text = "Close"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
            Me.Text = "Convertions Paneli"
            BTN_OK.Text = "Kapat"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
            Me.Text = "عدل"
            BTN_OK.Text = "إغلاق"
        End If
    End Sub
End Class
