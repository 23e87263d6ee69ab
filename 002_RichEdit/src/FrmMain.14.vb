' Menu handlers that edit the RichTextBox held as the first control of the selected tab page. They
' cover line operations, whitespace trimming and swapping, case changes, and conversion between
' characters and numeric codes. Each handler casts Controls(0) to RichTextBox again, reads either
' SelectedText or the whole Text or Lines, and writes the transformed string back. That write
' replaces only the selection or the entire document. Several handlers fill the shared _selLnx
' array through edit-control messages in a fixed order: index 1 is the caret's line number, index
' 0 is that line's first character index, and index 2 is its length.
Imports NetSpell.SpellChecker
Imports System.Text
Imports System.Text.RegularExpressions


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Works on the selection only. Any exception is shown in a message box, including a failed INI
    ''' read or a first control that is not a RichTextBox.
    ''' </summary>
    Private Sub JoinLinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_JoinLines.Click
        Try
            ' A stored value of "0" joins with the character of code 16. Any other value joins
            ' with the custom separator, which falls back to CUSTOM_SEPARATOR. The line breaks
            ' inside the selection are replaced, CR LF as well as LF alone.
            If INIRead(Application.StartupPath & DEFAULT_LANG_FILE, MNU_TEXT, ITEM_JoinSeparator, False) = "0" Then
                ' CR LF is first reduced to LF so that each pair yields one separator rather than
                ' a CR followed by a separator. For example, "a" CR LF "b" becomes "a" LF "b" and
                ' then "a", the separator, "b".
                DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.Replace(ControlChars.CrLf, ControlChars.Lf).Replace(ControlChars.Lf, ChrW(16))
            Else
                DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.Replace(ControlChars.CrLf, ControlChars.Lf).Replace(ControlChars.Lf, INIRead(Application.StartupPath & DEFAULT_LANG_FILE, MNU_TEXT, ITEM_CustomSeparator, CUSTOM_SEPARATOR))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole document by splitting Text on LF and dropping empty entries, so "a" LF LF
    ''' "b" becomes the two lines "a" and "b". A piece holding only a CR is not empty and is kept.
    ''' </summary>
    Private Sub RemoveBlankToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_RemoveBlankLines.Click
        Dim selectBox As RichTextBox = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox)
        selectBox.Lines = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
    End Sub

    ''' <summary>
    ''' Copies the caret's line and inserts the copy as a new line directly below it.
    ''' </summary>
    Private Sub DuplicateLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_DuplicateLines.Click
        ' With wParam -1, EM_LINEFROMCHAR returns the line holding the caret, or the start of the
        ' selection.
        _selLnx(1) = SendMessage(TabControl1.SelectedTab.Controls(0).Handle, EM_LINEFROMCHAR, -1, 0)
        ' EM_LINEINDEX turns that line number into the character index of the line's first
        ' character.
        _selLnx(0) = SendMessage(TabControl1.SelectedTab.Controls(0).Handle, EM_LINEINDEX, _selLnx(1), 0)
        ' EM_LINELENGTH takes a character index and returns the length of the line containing it,
        ' without its line break.
        _selLnx(2) = SendMessage(TabControl1.SelectedTab.Controls(0).Handle, EM_LINELENGTH, DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart, 0)
        ' Selects exactly the line's text so SelectedText can capture it.
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart = _selLnx(0)
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = _selLnx(2)
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart = _selLnx(0)
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = _selLnx(2)
        ' The line text is kept in the shared field _DupeString.
        _DupeString = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
        ' Collapsing the selection before moving the caret keeps the later insert from overwriting
        ' the line.
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0
        ' For a line "abc" starting at index 10, the caret goes to 13 and CR LF "abc" is inserted
        ' there.
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart = _selLnx(0) + _selLnx(2)
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = ControlChars.CrLf & _DupeString
    End Sub

    ''' <summary>
    ''' Works on the selection only. When the selection has no run of line breaks, it is just
    ''' collapsed.
    ''' </summary>
    Private Sub CompressLinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CompressLines.Click
        ' Matches two or more line breaks in a row, CR LF or LF alone, and keeps the last, so "a"
        ' CR LF CR LF "b" becomes "a" CR LF "b" and "a" LF LF "b" becomes "a" LF "b".
        Dim blankLines As New Regex("(" + vbCr + "?" + vbLf + "){2,}")
        If blankLines.IsMatch(DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText) Then
            ' "$1" holds the last capture of the repeated group, so a mixed run such as LF CR LF
            ' becomes one CR LF.
            DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = blankLines.Replace(DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText, "$1")
        Else
            DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Sorts every line of the document, not just the selection, and writes the sorted array back
    ''' through Lines.
    ''' </summary>
    Private Sub SortLinesAscendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SortLinesAscending.Click
        _selLnx(1) = SendMessage(Me.TabControl1.SelectedTab.Controls(0).Handle, EM_LINEFROMCHAR, -1, 0)
        _selLnx(0) = SendMessage(Me.TabControl1.SelectedTab.Controls(0).Handle, EM_LINEINDEX, _selLnx(1), 0)
        _selLnx(2) = SendMessage(Me.TabControl1.SelectedTab.Controls(0).Handle, EM_LINELENGTH, DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart, 0)

        Dim _seelnx = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Lines
        ' Array.Sort on strings without a comparer uses the default culture-sensitive string
        ' comparison.
        Array.Sort(_seelnx)
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Lines = _seelnx

        ' Clears any selection left after the document is replaced.
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Sorts all document lines, with the order decided entirely by ComparerClass.
    ''' </summary>
    Private Sub SortLinesDescendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SortLinesDescending.Click
        _selLnx(1) = SendMessage(Me.TabControl1.SelectedTab.Controls(0).Handle, EM_LINEFROMCHAR, -1, 0)
        _selLnx(0) = SendMessage(Me.TabControl1.SelectedTab.Controls(0).Handle, EM_LINEINDEX, _selLnx(1), 0)
        _selLnx(2) = SendMessage(Me.TabControl1.SelectedTab.Controls(0).Handle, EM_LINELENGTH, DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart, 0)
        Dim _seelnx = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Lines

        Dim comparer As New ComparerClass
        ' Each pair of lines is compared by the ComparerClass instance.
        Array.Sort(_seelnx, comparer)
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Lines = _seelnx
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0

    End Sub

    ''' <summary>
    ''' Uses the same three edit-control messages as the duplicate handler, then selects the caret's
    ''' line without its line break.
    ''' </summary>
    Private Sub SelectTheCurrentLineToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SelectCurrentLine.Click
        _selLnx(1) = SendMessage(TabControl1.SelectedTab.Controls(0).Handle, EM_LINEFROMCHAR, -1, 0)
        _selLnx(0) = SendMessage(TabControl1.SelectedTab.Controls(0).Handle, EM_LINEINDEX, _selLnx(1), 0)
        _selLnx(2) = SendMessage(TabControl1.SelectedTab.Controls(0).Handle, EM_LINELENGTH, _
                               DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart, 0)
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart = _selLnx(0)
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = _selLnx(2)
    End Sub

    ''' <summary>
    ''' Distinct keeps the first occurrence of each line in its original position and compares lines
    ''' exactly, case included. For example, "a", "b", "a" becomes "a", "b".
    ''' </summary>
    Private Sub DeleteDuplicateLinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_DeleteDuplicateLines.Click
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Lines = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Lines.Distinct().ToArray()
    End Sub

    ''' <summary>
    ''' Clears only the current selection, so a whole line goes only if it was selected first, for
    ''' example through Select Current Line.
    ''' </summary>
    Private Sub DeleteLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_DeleteLine.Click
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = ""
    End Sub

 
    ''' <summary>
    ''' Does nothing on an empty selection. Exceptions are discarded without a message.
    ''' </summary>
    Private Sub TrimLeadingSpacesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ITEM_TrimLeadingSpaces.Click
        Try
            Dim LinesArray As String()
            Dim S As String
            Dim FinalTrimmedText As String
            If DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText <> "" Then
                FinalTrimmedText = String.Empty
                ' Splitting on Environment.NewLine with None keeps empty lines, so the line count
                ' and the breaks between lines survive the rejoin.
                LinesArray = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                If LinesArray.Length = 1 Then
                    S = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.TrimStart()
                Else
                    ' Each line is trimmed of leading white space, tabs included, so "  a" CR LF "
                    ' b" becomes "a" CR LF "b".
                    S = String.Join(Environment.NewLine, LinesArray.Select(Function(l As String) l.TrimStart()))
                End If
                FinalTrimmedText = S
                DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = FinalTrimmedText
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Collapses every run of TrimChar into a single one and removes TrimChar from both ends, so "
    ''' a   b " becomes "a b". CtrlChar serves as a temporary marker, so any CtrlChar already in
    ''' TextIn is merged and converted along with the runs. On an exception, TextIn is returned
    ''' unchanged.
    ''' </summary>
    Public Function TrimAll(ByVal TextIn As String, Optional ByVal TrimChar As String = " ", _
                            Optional ByVal CtrlChar As String = ChrW(0)) As String
        Try
            TrimAll = Replace(TextIn, TrimChar, CtrlChar, 1, -1, CompareMethod.Binary)
            ' One Replace pass only halves a run, because matches do not overlap: four markers
            ' become two, then one. Looping until no pair remains finishes the collapse.
            While (InStr(TrimAll, CtrlChar & CtrlChar, CompareMethod.Binary) > 0)
                TrimAll = TrimAll.Replace(CtrlChar & CtrlChar, CtrlChar)
            End While
            ' Trim takes the first character of CtrlChar and strips the markers at both ends
            ' before they are turned back into TrimChar.
            TrimAll = TrimAll.Trim(CType(CtrlChar, Char))
            TrimAll = TrimAll.Replace(CtrlChar, TrimChar)
        Catch ex As Exception
            TrimAll = TextIn
        End Try
        Return TrimAll
    End Function

    ''' <summary>
    ''' Trims trailing white space on every line of the whole document, not only the selection. This
    ''' handler has no exception handling.
    ''' </summary>
    Private Sub TrimTrailingSpacesToolStripMenuItem_Click(ByVal sender As Object, _
ByVal e As System.EventArgs) Handles ITEM_TrimTrailingSpaces.Click
        Dim bcc() As String
        Dim FinalTrimmedText As String
        Dim S As String
        FinalTrimmedText = String.Empty
        ' Empty pieces are kept, so blank lines remain in place after the rejoin.
        bcc = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
        If bcc.Length = 1 Then
            S = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Text.TrimEnd()
        Else
            S = String.Join(Environment.NewLine, bcc.Select(Function(l As String) l.TrimEnd()))
        End If
        FinalTrimmedText = S
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Text = FinalTrimmedText
    End Sub

    ''' <summary>
    ''' All the work is done by RemoveLeadAndTrailSpaces. Any exception it raises is discarded.
    ''' </summary>
    Private Sub TrimLeadingAndTrailingSpacesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_TrimLeadingAndTrailingSpaces.Click
        Try
            RemoveLeadAndTrailSpaces()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EOLToSpaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_EOLToSpace.Click
        ' Whole document; each line break, CR LF or LF alone, becomes a space.
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Text = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Replace(ControlChars.CrLf, ControlChars.Lf).Replace(ControlChars.Lf, " ")
    End Sub

    ''' <summary>
    ''' Whole document; each tab becomes exactly one space.
    ''' </summary>
    Private Sub TABToSpaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_TABToSpace.Click
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Text = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Replace(ControlChars.Tab, " ")
    End Sub

    ''' <summary>
    ''' Whole document; each single space becomes one tab, so four spaces in a row become four tabs.
    ''' </summary>
    Private Sub SpaceToTABToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SpaceToTAB.Click
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Text = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Replace(" ", ControlChars.Tab)
    End Sub

    ''' <summary>
    ''' Whole document; each space becomes CR LF, so two spaces in a row leave an empty line between
    ''' the words.
    ''' </summary>
    Private Sub SpaceToNewLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SpaceToNewLine.Click
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Text = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Replace(" ", ControlChars.CrLf)
    End Sub

    ''' <summary>
    ''' Whole document; CR LF is reduced to LF first so each break yields one space, not two.
    ''' </summary>
    Private Sub NewLineToSpaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_NewLineToSpace.Click
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Text = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Replace(ControlChars.CrLf, ControlChars.Lf).Replace(ControlChars.Lf, " ")
    End Sub

    Private Sub UpperCaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_UpperCase.Click
        Dim upperText As String = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.ToUpper
        ' ToUpper follows the current culture's casing rules. Only the selection is replaced.
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.ToUpper()
    End Sub

    Private Sub LowercaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_LowerCase.Click
        Dim lowerText As String = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.ToLower
        ' ToLower follows the current culture's casing rules. Only the selection is replaced.
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.ToLower()
    End Sub

    Private Sub SentenceCaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SentenceCase.Click

        ' The selection is converted to a Char array for SentenceCase, and whatever it returns
        ' replaces the selection.
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = SentenceCase(CType(DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText, Char()))
    End Sub

    Private Sub TitlecaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_TitleCase.Click
        Dim titleText As String = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
        ' ProperCase capitalizes the first letter of each word and lowercases the rest, so "hELLO
        ' world" becomes "Hello World".
        titleText = StrConv(DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText, VbStrConv.ProperCase)
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = titleText
    End Sub

    Private Sub FunCaseToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_InvertedCase.Click
        ' The selection is replaced by whatever AlternateCase returns for it.
        DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = AlternateCase(DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText)
    End Sub

    Private Sub ReversedCaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_ReversedCase.Click
        Try
            ' The selection is replaced by the result of Reverse. Any failure is reported in a
            ' message box.
            DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = Reverse(DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the selection with each character's code in hexadecimal, each followed by a space,
    ''' so "AB" becomes "41 42 ".
    ''' </summary>
    Private Sub ASCIIHEXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ASCIIHEXToolStripMenuItem.Click
        Try
            Dim chars() As Char = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.ToCharArray()
            Dim final As String = ""
            For Each c As Char In chars
                ' Convert.ToInt32 on a Char gives its UTF-16 code unit, so characters beyond ASCII
                ' produce longer codes.
                final += System.Convert.ToString(System.Convert.ToInt32(c), 16) + " "
            Next
            DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = final
        Catch ex As Exception
            MessageBox.Show("Conversion Error:" & ex.Message, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the hexadecimal conversion. The trailing space written by that conversion is
    ''' trimmed, so "41 42 " becomes "AB".
    ''' </summary>
    Private Sub HEXASCIIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HEXASCIIToolStripMenuItem.Click
        Try
            ' Codes must be separated by single spaces, and each token is parsed in base 16.
            Dim charhex() As String = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.Trim(" "c).Split(" "c)
            Dim final As String = ""
            For Each atom As String In charhex
                ' A token that is not valid hexadecimal, or is out of Char range, throws and is
                ' reported as a conversion error.
                final += System.Convert.ToChar(System.Convert.ToInt32(atom, 16))
            Next
            DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = final
        Catch ex As Exception
            MessageBox.Show("Conversion Error:" & ex.Message, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same as the hexadecimal conversion but in base 10, so "AB" becomes "65 66 ".
    ''' </summary>
    Private Sub HEXDecToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HEXDecToolStripMenuItem.Click
        Try
            Dim chars() As Char = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.ToCharArray()
            Dim final As String = ""
            For Each c As Char In chars
                final += System.Convert.ToString(System.Convert.ToInt32(c), 10) + " "

            Next
            DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = final
        Catch ex As Exception
            MessageBox.Show("Conversion Error:" & ex.Message, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Parses space-separated decimal codes back into characters, so "65 66 " becomes "AB". Invalid
    ''' tokens are reported through the message box.
    ''' </summary>
    Private Sub DECHEXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DECHEXToolStripMenuItem.Click
        Try
            Dim charhex() As String = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.Trim(" "c).Split(" "c)
            Dim final As String = ""
            For Each atom As String In charhex
                final += System.Convert.ToChar(System.Convert.ToInt32(atom, 10))
            Next
            DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = final
        Catch ex As Exception
            MessageBox.Show("Conversion Error:" & ex.Message, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Writes each character's code in octal followed by a space, so "A" becomes "101 ".
    ''' </summary>
    Private Sub ASCIIOctToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ASCIIOctToolStripMenuItem.Click
        Try
            Dim chars() As Char = DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.ToCharArray()
            Dim final As String = ""
            For Each c As Char In chars
                final += System.Convert.ToString(System.Convert.ToInt32(c), 8) + " "

            Next
            DirectCast(Me.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = final
        Catch ex As Exception
            MessageBox.Show("Conversion Error:" & ex.Message, "Error")
        End Try
    End Sub

End Class
