' Menu and toolbar handlers for the main editor form, all acting on the RichTextBox that is the
' first control of the selected tab. The summary and reload handlers read the file path held in
' FrmFIN.TextBox1; reload also uses the checked format item (rich, plain or Unicode plain) to pick
' how the file is read. The line-move helpers work in a fixed order: a CouldMove check, then
' SelectCurrentLines widens the selection to whole lines, the index helpers turn positions into
' line numbers and back, and the text is cut and re-inserted at the target line. The other
' handlers capture the tab control as a bitmap, paste the clipboard into a new tab and open the
' URL dialog.
Imports System.IO
Imports System.Text.RegularExpressions


Imports System.Drawing.Text
Imports System.Drawing.Printing


Imports System.Data.OleDb


Imports RichEdit.cShareImports

Imports RichEdit.ApplicationState
Imports RichEdit.cShareImports.NSpellHelper

Imports RichEdit.My.Resources

Imports Spell = NetSpell.SpellChecker.Spelling

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


#Region "Declare"

#End Region

#Region "MenuItem click"
    ''' <summary>
    ''' Shows a summary message box for the current tab. With a file path it adds file details
    ''' (name, folder, times, read-only, size in KB and bytes), and without one it shows only text
    ''' counts. Any exception is caught and ignored, so a missing or unreadable file ends the
    ''' handler without a message.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ITEM_Summary.Click
        Try

            ' VB's <> against Nothing treats an empty string as Nothing, so an empty path also
            ' takes the Else branch.
            If CType(My.Forms.FrmFIN.TextBox1.Text, String) <> Nothing Then
                Dim paragraphCount As Integer
                ' The paragraph count is the number of matches of the pattern built below in the
                ' whole text of the box, not a count of Lines.
                paragraphCount = System.Text.RegularExpressions.Regex.Matches(DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Text,
                                                                       Chr(CInt(Math.Round((CDbl(1489) * CDbl(2) - 1118 - CDbl(1755.3333333333335)) / 19 - 3 + ((CDbl(0.9999999999999964) * CDbl(20) * CDbl(50) / 250) / 2))))).Count
                ' GetSizeKB runs before the message is built, so if the file is gone its
                ' FileInfo.Length throws here and no message appears.
                Dim sizeKB = GetSizeKB(My.Forms.FrmFIN.TextBox1.Text)
                Dim lSizeStr = String.Format("{0:0.00}", sizeKB) & " " & Chr(CInt(Math.Round((CDbl(1602) * CDbl(2) - 209 - CDbl(2900.6666666666665) + 1) / 6 + (CDbl(1.4695761589403975) * CDbl(379) * CDbl(1) / 138)))) & Chr(CInt(Math.Round((CDbl(5275) * CDbl(2) - 2 + 2 / 1 * 2 + (CDbl(2.090909090909091) * CDbl(3) * CDbl(3) / 3)))))
                ' Example: a 2048-byte file gives sizeKB 2.0, which "{0:0.00}" formats as "2.00".
                Dim info = My.Computer.FileSystem.GetFileInfo(My.Forms.FrmFIN.TextBox1.Text)
                ' TextLength is the number of characters in the box, which can differ from the
                ' file size on disk, most of all for rich text.
                MsgBox("Name : " & info.Name & vbCrLf &
                       "Path and Name : " & My.Forms.FrmFIN.TextBox1.Text & vbCrLf &
                       "Folder : " & info.DirectoryName & vbCrLf &
                       "Create Date : " & info.CreationTime & vbCrLf &
                       "Last Modify Date : " & info.LastWriteTime & vbCrLf &
                       "Last Access Date : " & info.LastAccessTime & vbCrLf &
                       "Read Only : " & info.IsReadOnly & vbCrLf & vbCrLf &
                       "File Size : " & lSizeStr & " (" & GetSizeByte(My.Forms.FrmFIN.TextBox1.Text) & Chr(CInt(Math.Round((CDbl(2810) * CDbl(1) - 116 + 1431.6666666666663 - 4099.6666666666661) / 2 + (CDbl(2.4999999999999964) * CDbl(97) * CDbl(0) / 51)))) &
                       ")" & Chr(13) & Chr(10) &
                       "Total Characters : " & DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).TextLength & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                       "Paragraphs : " & Chr(CInt(Math.Round((CDbl(7528) * CDbl(4) + 2 / 1 / 1 - 28393 - CDbl(1117.75) + 4 * 3 + (CDbl(4.8571428571428505) * CDbl(27) * CDbl(4) / 668))))) &
                       ": " & paragraphCount.ToString() & " " & Chr(CInt(Math.Round((CDbl(8403) * CDbl(3) / 3 / 1 + (CDbl(4.000000000000007) * CDbl(26) * CDbl(4) / 208))))) & Chr(CInt(Math.Round((CDbl(8492) + 1559 * 3 + CDbl(5076.999999999999) + 122 / 2 + (CDbl(4.415730337078638) * CDbl(56) * CDbl(3) / 74))))) &
                       Chr(CInt(Math.Round((CDbl(6510) / 5 + 81 - 379 * 4 + CDbl(143.99999999999636))))) &
                       ") " & Chr(CInt(Math.Round((CDbl(3599) * CDbl(3) + 4 / 4 / 4 * 4 - 3986.9999999999995 - CDbl(451.66666666666674) + (CDbl(2.6666666666666643) * CDbl(15) * CDbl(1) - 6))))) & Chr(CInt(Math.Round((CDbl(7475) * CDbl(4) - 1910 / 7 + 1 - 22235 - CDbl(4392.71428571428))))) &
                       " : " & DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Lines.Count.ToString() & " " & Chr(CInt(Math.Round((CDbl(3776) * CDbl(4) + 86 + (CDbl(3.090909090909093) * CDbl(11) * CDbl(0) / 11))))) & Chr(CInt(Math.Round((CDbl(2700) + 1173 * 1 + 1 / 3 + (CDbl(0.5999999999999943) * CDbl(80) * CDbl(0) / 50))))) &
                       " " & sc & " " & Chr(CInt(Math.Round((CDbl(6888) + 1686 / 7 - 695 - CDbl(1182.2857142857147) + (CDbl(4.999999999999993) * CDbl(11) * CDbl(1) / 11))))) &
                       " " & num & " " & Chr(CInt(Math.Round((CDbl(1866) * CDbl(6) - 3 - 3876 - CDbl(3505.333333333333) + 2 - 7 + (CDbl(3.9999999999999893) * CDbl(31) * CDbl(1) / 31))))) &
                       " " & DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionLength & " " &
                       Chr(CInt(Math.Round((CDbl(689) / 7 / 1 / 1 * 2 + 1 / 4 + (CDbl(1.8695652173913031) * CDbl(23) * CDbl(2) / 46))))) & " : " & DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).TextLength)

            Else
                ' This branch counts matches of its own multi-character pattern, so the paragraph
                ' figure can differ from the file branch's figure for the same text.
                Dim paragraphCount = System.Text.RegularExpressions.Regex.Matches(DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Text,
                                                                         Chr(CInt(Math.Round((CDbl(3458) * CDbl(4) / 4 * 4 / 1 - 1670 - 2121 + 7 + (CDbl(6.000000000000001) * CDbl(24) * CDbl(0) / 4))))) & Chr(CInt(Math.Round((CDbl(1619) * CDbl(2) + 3 / 1 / 1 * 2 + 1 + (CDbl(2.2666666666666693) * CDbl(14) * CDbl(0) / 15))))) &
                                                                         Chr(CInt(Math.Round((CDbl(4551) / 7 - 5 / 1 / 1 / 5 + 1 - 639 + (CDbl(6.999999999999994) * CDbl(16) * CDbl(3) / 48)))))).Count

                MsgBox(Chr(CInt(Math.Round((CDbl(8510) * CDbl(1) - 2 / 1 + 7 / 1 - 5502 - CDbl(3007.285714285714) / 1 * 1)))) & " : " & DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).TextLength & Chr(13) & Chr(10) &
                       Chr(CInt(Math.Round((CDbl(212) * CDbl(2) - 4 - 136 + (CDbl(0.19999999999998863) * CDbl(5) * CDbl(4) / 6))))) & " : " & paragraphCount.ToString() & Chr(13) & Chr(10) &
                       Chr(CInt(Math.Round((CDbl(9740) * CDbl(3) + 1770 - CDbl(8202.000000000004))))) &
                       " : " & DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Lines.Count.ToString() & Chr(13) & Chr(10) &
                       Chr(CInt(Math.Round((CDbl(1669) - 5 * 2 - 11 * 1 - 8 + 8 - 8 + (CDbl(3) * CDbl(14) * CDbl(0) / 9 - 5))))) & " : " & sc &
                       Chr(CInt(Math.Round((CDbl(9467) / 7 * 1 + 4 * 1 * 1 / 1 + (CDbl(2.7999999999999936) * CDbl(10) * CDbl(0) / 15))))) &
                       " : " & num &
                       Chr(CInt(Math.Round((CDbl(1639) * CDbl(1) / 1 / 1 * 1 - 2 / 2 / 2 * 2 / 1 / 1 - 1686 - CDbl(602.0000000000002) - 2 / 1 - 3 / 1 - 3 * 1 / 1 + (CDbl(0.7999999999999994) * CDbl(10) * CDbl(2) / 25))))) &
                       " : " & DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionLength & Chr(13) & Chr(10) &
                       Chr(CInt(Math.Round((CDbl(1911) * CDbl(1) * 3 / 6 / 1 * 3 - 6480 + 1 / 3 / 9 * 2 - CDbl(2859.499999999999))))) &
                       " : " & DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).TextLength)

            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Converts the file's byte length to kibibytes by dividing by 1024. FileInfo.Length throws if
    ''' the file does not exist.
    ''' </summary>
    Function GetSizeKB(ByVal filename As String) As Double

        Dim info As New System.IO.FileInfo(filename)

        Return info.Length / 1024

    End Function

    ''' <summary>
    ''' Returns the raw byte count as a Double, so it prints without a thousands separator.
    ''' </summary>
    Function GetSizeByte(ByVal filename As String) As Double

        Dim info As New System.IO.FileInfo(filename)

        Return info.Length

    End Function
    ''' <summary>
    ''' Scrolls the current tab's box so the caret is in view; errors such as having no selected tab
    ''' are ignored.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, _
   ByVal e As System.EventArgs) Handles ITEM_ScrollToCaret.Click

        Try

            DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).ScrollToCaret()

        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' The toolbar button forwards to the menu item through PerformClick, so the indent logic stays
    ''' in the menu item's handler only.
    ''' </summary>
    Private Sub IncreaseIndentToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_IncreaseIndent.Click
        ITEM_IncreaseIndent.PerformClick()
    End Sub

    Private Sub DecreaseIndentToolStripButton22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_DecreaseIndent.Click
        ITEM_DecreaseIndent.PerformClick()
    End Sub
    ''' <summary>
    ''' Reloads the current file from disk, but only when the tab has unsaved changes and the user
    ''' answers Yes; an unchanged tab is left as it is.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ITEM_ReloadFromDisk.Click

        Try

            ' DocChanged comes from the selected tab cast to cTabPage; a tab of any other type
            ' throws here and the Catch ends the handler.
            If DirectCast(TabControl1.SelectedTab, cTabPage).DocChanged Then
                Dim response As DialogResult = System.Windows.Forms.MessageBox.Show(Chr(CInt(Math.Round((CDbl(1934) * CDbl(1) / 1 + 750 / 2 + 1221 - 3319.8333333333339 * 3 / 3 + CDbl(2978.000000000001) + (CDbl(1.000000000000005) * CDbl(36) * CDbl(0) / 15))))) & Chr(CInt(Math.Round((CDbl(6213) * CDbl(3) / 3 * 2 + (CDbl(2.062500000000005) * CDbl(16) * CDbl(1) / 16))))) &
                                  Chr(CInt(Math.Round((CDbl(2042) * CDbl(2) / 2 + 5 / 5 + (CDbl(0.35294117647058765) * CDbl(17) * CDbl(5) / 51))))) & " " &
                                  Chr(CInt(Math.Round((CDbl(7523) / 5 - 3132.0000000000005 - 4 + 6 + (CDbl(0.000000000000454747350886) * CDbl(22000000000) * CDbl(1) / 22000000000))))),
                                               Chr(CInt(Math.Round((CDbl(2430) - 7 / 7 + (CDbl(4.769999999999991) * CDbl(100) * CDbl(1) / 500))))) & Chr(CInt(Math.Round((CDbl(5162) * CDbl(4) / 4 * 3 / 3 - 2000 - CDbl(1161.1999999999998))))) & " " & Chr(CInt(Math.Round((CDbl(4825) * CDbl(4) - 491 + 1000 - CDbl(11279.999999999993))))) & Chr(CInt(Math.Round((CDbl(3080) * CDbl(3) - 9696 + 4262 - 7 / 1 / 1 + 4 - 1 / 1 - 13 * 1 + (CDbl(4.133333333333326) * CDbl(15) * CDbl(1) / 75))))), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If response = System.Windows.Forms.DialogResult.No Then

                    Exit Sub

                ElseIf response = System.Windows.Forms.DialogResult.Yes Then

                    ' The checked format item decides the stream type; if none of the three is
                    ' checked, nothing is loaded.
                    If ITEM_RichText.Checked Then
                        DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).LoadFile(My.Forms.FrmFIN.TextBox1.Text, RichTextBoxStreamType.RichText)

                        ' MarkClean runs only after LoadFile returns, so a failed load leaves the
                        ' tab marked as changed.
                        DirectCast(TabControl1.SelectedTab, cTabPage).MarkClean()

                    ElseIf ITEM_PlainText.Checked Then
                        DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).LoadFile(My.Forms.FrmFIN.TextBox1.Text, RichTextBoxStreamType.PlainText)

                        DirectCast(TabControl1.SelectedTab, cTabPage).MarkClean()

                    ElseIf ITEM_PlainTextUni.Checked Then
                        DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).LoadFile(My.Forms.FrmFIN.TextBox1.Text, RichTextBoxStreamType.UnicodePlainText)

                        DirectCast(TabControl1.SelectedTab, cTabPage).MarkClean()

                    End If

                End If

            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reports whether the selection start lies below the first line; maximum receives that start's
    ''' line index.
    ''' </summary>
    Friend Shared Function CouldMoveUp(ByVal form As FrmMain, ByRef maximum As Integer) As Boolean

        Dim mainSplit = DirectCast(form.Controls("splitContainer"), SplitContainer)
        Dim tabs = form.TabControl1
        Dim currentPageTextBox = DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox)

        ' The line comes from splitting the text on line feeds, not from the control's own line
        ' mapping, which can differ when long lines wrap.
        maximum = ReadRTBLineFromCharIndex(form, currentPageTextBox.SelectionStart)

        Return maximum > 0

    End Function

    ''' <summary>
    ''' Reports whether any lines lie below the end of the selection; maximum receives how many.
    ''' </summary>
    Friend Shared Function CouldMoveDown(ByVal form As FrmMain, ByRef maximum As Integer) As Boolean

        Dim mainSplit = DirectCast(form.Controls("splitContainer"), SplitContainer)
        Dim currentPageTextBox = DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox)
        Dim selectionLength = currentPageTextBox.SelectionLength

        ' A selection that ends in a line feed is treated as ending on the line before it, so a
        ' whole selected line does not count as reaching the next one.
        If currentPageTextBox.SelectedText.EndsWith(vbLf) Then selectionLength -= 1

        maximum = Math.Abs(ReadRTBLineFromCharIndex(form, currentPageTextBox.SelectionStart + selectionLength) - (currentPageTextBox.Lines.Length - 1))

        Return maximum > 0 AndAlso currentPageTextBox.Lines.Length > 0

    End Function

    ''' <summary>
    ''' Maps a character index to a line index by adding up each line's length plus one for its line
    ''' feed.
    ''' </summary>
    Friend Shared Function ReadRTBLineFromCharIndex(ByVal form As FrmMain, ByVal charIndex As Integer) As Integer

        Dim lines = DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Text _
                                .Split(New String() {vbLf}, StringSplitOptions.None)

        Dim currentCharIndex As Integer = 0

        For i As Integer = 0 To lines.Length - 1
            currentCharIndex += (lines(i).Length + vbLf.Length)
            If currentCharIndex > charIndex Then Return i
        Next

        ' When the index is past every line the loop ends here, and Nothing in an Integer function
        ' returns 0.
        Return Nothing

    End Function

    ''' <summary>
    ''' Moves the lines touched by the selection up by the given count and leaves the moved text
    ''' selected.
    ''' </summary>
    Friend Shared Sub MoveSelectedLineUp(ByVal form As FrmMain, ByVal linesNumberToMoveUp As Integer)

        Dim maximum As Integer
        If Not CouldMoveUp(form, maximum) Then Exit Sub

        Dim lineNumber As Integer
        Dim currentCharIndex As Integer
        Dim selectedText As String

        ' SelectCurrentLines returns False when the selection ends on the last line, whose text
        ' then has no trailing line feed.
        Dim lineWasSelected = SelectCurrentLines(DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox))
        lineNumber = ReadRTBLineFromCharIndex(form, DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionStart)

        If lineNumber = 0 Then Exit Sub

        ' The insertion point is worked out before the cut, and stays valid because the lines
        ' above the block do not change.
        currentCharIndex = ReadRTBFirstCharIndexFromLine(form, lineNumber - linesNumberToMoveUp)
        selectedText = DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectedText
        ' For the last line the selection is widened back over the line feed before it, so the cut
        ' leaves no empty line behind; that line feed is added to the end of the inserted text
        ' instead.
        If Not lineWasSelected Then

            selectedText &= vbLf

            With DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox)
                ' Example: "ef" at index 6 in "ab\ncd\nef" becomes the selection "\nef" from index
                ' 5, and "ef\n" is what gets inserted.
                .SelectionStart -= vbLf.Length
                .SelectionLength += 1

            End With

        End If

        ' Cut puts the selected text on the clipboard, replacing whatever was there before.
        DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Cut()

        DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionStart = currentCharIndex
        DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionLength = 0
        ' Example: with "cd\n" cut from "ab\ncd\nef", inserting at index 0 gives "cd\nab\nef".
        DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectedText = selectedText

        ' The moved text is selected again so that repeated clicks keep moving the same block.
        DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionStart = currentCharIndex
        DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionLength = selectedText.Length

    End Sub

    ''' <summary>
    ''' Moves the lines touched by the selection down by the given count and leaves the moved text
    ''' selected.
    ''' </summary>
    Friend Shared Sub MoveSelectedLineDown(ByVal form As FrmMain, ByVal linesNumberToMoveDown As Integer)

        Dim maximum As Integer
        If Not CouldMoveDown(form, maximum) Then Exit Sub

        Dim firstLineNumber As Integer
        Dim lastLineNumber As Integer
        Dim currentCharIndex As Integer
        Dim selectedText As String

        SelectCurrentLines(DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox))
        firstLineNumber = ReadRTBLineFromCharIndex(form, DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionStart)
        ' The widened selection ends just past its trailing line feed, so the line found at its
        ' end, minus one, is the last selected line.
        lastLineNumber = ReadRTBLineFromCharIndex(form, DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionStart + DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionLength) - 1

        ' A block that already ends on the final line has nothing below it to move past.
        If lastLineNumber = DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Lines.Length - 1 Then Exit Sub

        ' Despite its name this holds a target line index, which ReadRTBFirstCharIndexFromLine
        ' later turns into a character index.
        currentCharIndex = firstLineNumber + linesNumberToMoveDown
        selectedText = DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectedText

        DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Cut()

        ' After the cut, a target one past the last line means the block must go at the very end.
        ' A line feed is appended and the block's own trailing line feed dropped, so the text ends
        ' without an extra empty line.
        If DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Lines.Length < currentCharIndex + 1 Then

            DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).AppendText(vbLf)

            selectedText = selectedText.Substring(0, selectedText.Length - 1)

        End If

        DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Select(ReadRTBFirstCharIndexFromLine(form, currentCharIndex), 0)
        DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectedText = selectedText

        DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Select(ReadRTBFirstCharIndexFromLine(form, currentCharIndex), selectedText.Length)

    End Sub

    ''' <summary>
    ''' Returns the character index where the given line starts, adding each earlier line's length
    ''' plus one. A line greater than the number of split lines throws an index error.
    ''' </summary>
    Friend Shared Function ReadRTBFirstCharIndexFromLine(ByVal form As FrmMain, ByVal line As Integer) As Integer

        Dim lines = DirectCast(My.Forms.FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Text _
                                .Split(New String() {vbLf}, StringSplitOptions.None)

        Dim currentCharIndex As Integer = 0

        For i As Integer = 0 To line - 1
            currentCharIndex += lines(i).Length + vbLf.Length
        Next

        Return currentCharIndex

    End Function

    ''' <summary>
    ''' Widens the selection to cover every line it touches and returns True when that block is
    ''' followed by a line feed, that is, when it does not end on the last line.
    ''' </summary>
    Friend Shared Function SelectCurrentLines(ByVal pageTextBox As TextBoxBase) As Boolean

        Dim firstCharPosition As Integer
        Dim lastCharPosition As Integer

        Dim isSelectedLine = GetCurrentLineIndexes(pageTextBox, firstCharPosition, lastCharPosition)

        pageTextBox.SelectionStart = firstCharPosition

        ' The length is clamped to zero so that an empty box, where both positions stay 0, sets a
        ' valid selection.
        Dim selectionLength = lastCharPosition - firstCharPosition
        If selectionLength < 0 Then selectionLength = 0
        pageTextBox.SelectionLength = selectionLength

        ' The line feed after the last selected line is added, so the block can be cut and
        ' reinserted as whole lines.
        If isSelectedLine AndAlso Not pageTextBox.SelectedText.EndsWith(vbLf) Then

            pageTextBox.SelectionLength += 1

        End If

        Return isSelectedLine

    End Function

    ''' <summary>
    ''' Walks the Lines array and outputs the start of the first selected line and the index of the
    ''' last character of the last selected line. It returns True only when the selection's last
    ''' line is not the final line.
    ''' </summary>
    Private Shared Function GetCurrentLineIndexes(ByVal pageTextBox As TextBoxBase, ByRef firstCharPosition As Integer, _
        ByRef lastCharPosition As Integer) As Boolean

        Dim selectionStart = pageTextBox.SelectionStart
        Dim selectionLength = pageTextBox.SelectionLength
        ' For a non-empty selection the end is its last selected character, so a selection ending
        ' just after a line feed stays on that line.
        Dim selectionEnd = If(selectionLength > 0, selectionStart + selectionLength - 1, selectionStart)

        firstCharPosition = 0
        lastCharPosition = 0
        Dim currentSelectionStart As Integer = 0
        Dim currentSelectionEnd As Integer = 0
        Dim isStartFound = False
        Dim isEndFound = False
        Dim isSelected = False

        Dim textBoxLines = pageTextBox.Lines

        ' Each line counts its length plus one for the line feed, and both selection positions are
        ' reduced line by line until they fall inside the current line.
        For lineIndex = 0 To textBoxLines.Length - 1

            Dim textBoxLine = textBoxLines(lineIndex)
            Dim lineLenght = textBoxLine.Length + 1

            If selectionStart >= lineLenght Then

                selectionStart -= lineLenght
                currentSelectionStart += lineLenght

            Else

                If Not isStartFound Then

                    firstCharPosition = currentSelectionStart
                    isStartFound = True

                End If

            End If

            If selectionEnd >= lineLenght Then

                selectionEnd -= lineLenght
                currentSelectionEnd += lineLenght

            Else

                If Not isEndFound Then

                    ' Continuing the example, lastCharPosition is 3 + 3 - 1 = 5, which is the line
                    ' feed after "cd"; the caller's length of 5 - 3 = 2 then selects "cd".
                    lastCharPosition = currentSelectionEnd + lineLenght - 1
                    isEndFound = True

                    ' A selection ending on the final line returns False, since that line has no
                    ' line feed after it.
                    If lineIndex < textBoxLines.Length - 1 Then isSelected = True

                End If

            End If

        Next

        Return isSelected

    End Function

    ''' <summary>
    ''' Moves the current lines up by one; errors such as an out-of-range line index are caught and
    ''' ignored.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ITEM_MoveLineUp.Click

        Try

            MoveSelectedLineUp(Me, 1)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ITEM_MoveLineDown.Click

        Try

            MoveSelectedLineDown(Me, 1)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub MenuItem19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ITEM_FromWebSource.Click

        My.Forms.FrmOpenFromURL.ShowDialog()

    End Sub

    ''' <summary>
    ''' Captures the pixels of the tab control's client area on screen and offers to save them as an
    ''' image file.
    ''' </summary>
    Friend Shared Sub TakeTabControlScreenshot(ByVal form As FrmMain)

        Dim tabs = form.TabControl1

        ' The client rectangle is converted to screen coordinates because CopyFromScreen reads
        ' from the screen, so any window lying over the control is captured too.
        Dim sourceRectangle As Rectangle = tabs.RectangleToScreen(tabs.ClientRectangle)

        Using bitmap_source As New Bitmap(sourceRectangle.Width, sourceRectangle.Height)

            Using graph As Graphics = Graphics.FromImage(bitmap_source)

                ' The Graphics is disposed when this Using block ends, before the bitmap is saved,
                ' while the bitmap lives until the outer Using ends.
                graph.CopyFromScreen(New Point(sourceRectangle.Left, sourceRectangle.Top), _
                                        Point.Empty, sourceRectangle.Size)

            End Using

            Try

                Dim lSaveFileDialog = New SaveFileDialog()

                With lSaveFileDialog

                    ' The suggested file name is ".bmp", an extension only, for the user to
                    ' complete.
                    .FileName = "." & "bmp"
                    .Filter = Chr(CInt(Math.Round((CDbl(4870) * CDbl(0) * CDbl(4) / 3 * 3 / 3 * 4 / 71)))) & Chr(CInt(Math.Round((CDbl(7679) + 4023 / 7 - 21 * 4 + 48 - 5 - CDbl(227.28571428570122)))))

                    Dim lDialogResult As System.Windows.Forms.DialogResult = lSaveFileDialog.ShowDialog()

                    ' Saves only when the dialog returns OK with a name; save errors are shown in
                    ' a critical message box.
                    If lDialogResult = System.Windows.Forms.DialogResult.OK AndAlso .FileName.Length > 0 Then

                        bitmap_source.Save(.FileName)

                    End If

                End With

            Catch ex As Exception

                MsgBox(ex.Message, MsgBoxStyle.Critical)

            End Try

        End Using

    End Sub
    Private Sub MenuItem22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ITEM_CaptureTab.Click

        TakeTabControlScreenshot(Me)

    End Sub

    ''' <summary>
    ''' Opens a new tab and pastes clipboard text into it; without text on the clipboard it shows a
    ''' warning instead and no tab is created.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ITEM_NewTabPaste.Click

        If My.Computer.Clipboard.ContainsText Then
            NewTab()
            DirectCast(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Paste()
        Else
            ' The warning depends on which language menu item is checked; if neither is checked,
            ' no message is shown.
            If EnglishdefaultToolStripMenuItem.Checked Then
                MsgBox(Chr(CInt(Math.Round((CDbl(5684) * CDbl(2) + 4 - 9646.5 + (CDbl(4.000000000000007) * CDbl(63) * CDbl(0) / 22.000000000000004))))) & Chr(CInt(Math.Round((CDbl(7371) * CDbl(1) / 1 - 7540.0000000000009 + (CDbl(8.33333333333333) * CDbl(36) * CDbl(0) / 18))))),
                       MsgBoxStyle.Exclamation)

            ElseIf ArabicToolStripMenuItem.Checked Then
                MsgBox(Chr(CInt(Math.Round((CDbl(1555) * CDbl(0) - 3883 + 924.00000000000023 + (CDbl(2.0000000000000018) * CDbl(143) * CDbl(4) / 143))))) &
                       Chr(CInt(Math.Round((CDbl(6831) * CDbl(1) - 8634.0000000000018 - 38 + 7 / 7 * 7 + (CDbl(2.0000000000000036) * CDbl(34) * CDbl(4) / 136))))), MsgBoxStyle.Exclamation)

            End If


        End If

    End Sub
#End Region

End Class
