Imports System.Text.RegularExpressions

''' <summary>The Edit menu's jobs, each clicked on the real main window and read from the document or the clipboard.</summary>
Public Class EditTests
    ''' <summary>
    ''' Settings text in INI form that each test hands to Ui.WithMain; its lines sit under the
    ''' [Program] section, and other test classes start their windows with the same three lines.
    ''' </summary>
    Private Const NoWelcome As String = "[Program]" & vbCrLf & "ShowWelcome=True" & vbCrLf & "OneInstance=1" & vbCrLf
    ''' <summary>
    ''' Set by WithMain before the body runs, so Apply, ApplyLines and the test lambdas reach the
    ''' window without it being passed to them; it is only valid inside a WithMain body.
    ''' </summary>
    Private main As RichEdit.FrmMain

    ''' <summary>Starts the main window and runs the test body on it, closing it afterwards.</summary>
    Private Sub WithMain(ByVal body As Action)
        ' The window is stored in the field first and the body is called afterwards, so any use of
        ' main has to happen inside the body.
        Ui.WithMain(NoWelcome, Sub(m)
                                   main = m
                                   body()
                               End Sub)
    End Sub

    ''' <summary>Puts the text into the editor, selects from start for length, clicks the item and returns the document.</summary>
    Private Function Apply(ByVal item As MenuItem, ByVal text As String, Optional ByVal start As Integer = 0, Optional ByVal length As Integer = -1) As String
        ' Each call overwrites the whole document, so one test can run many jobs in a row with no
        ' state carried from one job's text to the next.
        Dim box = Ui.Editor(main)
        box.Text = text
        ' A negative length selects from start to the end: for "abc" with start 1 the selection is
        ' 1 to 3, "bc". A length of 0 leaves only a caret at start, which the "nothing selected"
        ' cases use.
        box.Select(start, If(length < 0, box.TextLength - start, length))
        ' PerformClick runs the item's Click handler on this thread, so the document can be read
        ' straight after it returns.
        item.PerformClick()
        Return box.Text
    End Function

    ''' <summary>As Apply, returning the document's lines.</summary>
    Private Function ApplyLines(ByVal item As MenuItem, ByVal text As String, Optional ByVal start As Integer = 0, Optional ByVal length As Integer = -1) As String()
        ' The returned string is discarded and the lines are read from the editor instead, so a
        ' comparison does not depend on which break characters the job wrote.
        Apply(item, text, start, length)
        Return Ui.Editor(main).Lines
    End Function

    <Fact>
    Public Sub LineJobsSplitJoinSortMoveAndDelete()
        WithMain(Sub()
                     ' Split and Duplicate are expected to write CR LF breaks: "a[br]b" becomes
                     ' "a", CR LF, "b".
                     Dim n = vbCrLf
                     Assert.Equal("a" & n & "b", Apply(main.ITEM_SplitLines, "a[br]b"))
                     ' Join: with no separator set the lines run together; then a custom one, then code 16.
                     Dim language = Ui.Setting("Language.ini")
                     Try
                         Assert.Equal("ab", Apply(main.ITEM_JoinLines, "a" & n & "b"))
                         ' With CustomSeparator set to ";", the two lines "a" and "b" join as
                         ' "a;b".
                         File.WriteAllText(language, "[Menu]" & vbCrLf & "CustomSeparator=;" & vbCrLf)
                         Assert.Equal("a;b", Apply(main.ITEM_JoinLines, "a" & n & "b"))
                         ' JoinSeparator=0 makes the join insert character code 16 between the
                         ' lines instead of the custom separator.
                         File.WriteAllText(language, "[Menu]" & vbCrLf & "JoinSeparator=0" & vbCrLf)
                         Assert.Equal("a" & ChrW(16) & "b", Apply(main.ITEM_JoinLines, "a" & n & "b"))
                     Finally
                         File.Delete(language)
                     End Try
                     ' A [SplitLines] section is appended to User-sett.ini with Separator=Space,
                     ' after which Split breaks at spaces and "a b" becomes two lines.
                     File.AppendAllText(Ui.Setting("User-sett.ini"), vbCrLf & "[SplitLines]" & vbCrLf & "Separator=Space" & vbCrLf)
                     Assert.Equal("a" & n & "b", Apply(main.ITEM_SplitLines, "a b"))
                     ' The text uses LF breaks and one blank line; the result is checked through
                     ' Lines so the break characters the job leaves behind are not compared.
                     Apply(main.ITEM_RemoveBlankLines, "a" & vbLf & vbLf & "b")
                     Assert.Equal({"a", "b"}, Ui.Editor(main).Lines)
                     ' Caret at offset 1 with nothing selected: the whole line "ab" is duplicated
                     ' below itself, giving "ab", "ab", "c".
                     Assert.Equal("ab" & n & "ab" & n & "c", Apply(main.ITEM_DuplicateLines, "ab" & n & "c", 1, 0))
                     ' Three breaks in a row (two blank lines) shrink to a single break.
                     Assert.Equal("a" & n & "b", Apply(main.ITEM_CompressLines, "a" & n & n & n & "b"))
                     Assert.Equal({"a", "b", "c"}, ApplyLines(main.ITEM_SortLinesAscending, "b" & n & "c" & n & "a"))
                     Assert.Equal({"c", "b", "a"}, ApplyLines(main.ITEM_SortLinesDescending, "b" & n & "c" & n & "a"))
                     ' Offset 4 lies on the middle line whether a break counts as one character or
                     ' two, so the item selects "cde".
                     Apply(main.ITEM_SelectCurrentLine, "ab" & n & "cde" & n & "f", 4, 0)
                     Assert.Equal("cde", Ui.Editor(main).SelectedText)
                     ' The later "a" is removed and the first one is kept, so the order of first
                     ' appearances stays.
                     Assert.Equal({"a", "b"}, ApplyLines(main.ITEM_DeleteDuplicateLines, "a" & n & "b" & n & "a"))
                     ' The selection starts at offset 2, next to the middle line; that line is
                     ' removed together with its break, leaving "a", CR LF, "c".
                     Assert.Equal("a" & n & "c", Apply(main.ITEM_DeleteLine, "a" & n & "b" & n & "c", 2, 2))
                     ' Nothing selected: split has nothing to split.
                     Assert.Equal("a[br]b", Apply(main.ITEM_SplitLines, "a[br]b", 0, 0))
                 End Sub)
    End Sub

    ''' <summary>Typed lines are broken by LF alone: Join, Compress blank lines, EOL to space and New line to space act on them as on CR LF text.</summary>
    <Fact>
    Public Sub LineJobsOnTypedLines()
        WithMain(Sub()
                     Dim box = Ui.Editor(main)
                     ' Clears the editor, types the text as keystrokes so each vbCr goes in as
                     ' Enter, selects everything and clicks the item. The returned document has LF
                     ' breaks, not the CR LF that Apply puts in.
                     Dim typed = Function(text As String, item As MenuItem) As String
                                     box.Clear()
                                     Ui.Type(box, text)
                                     box.SelectAll()
                                     item.PerformClick()
                                     Return box.Text
                                 End Function
                     Dim language = Ui.Setting("Language.ini")
                     Try
                         ' The same separator as in the first test, so joining typed lines must
                         ' give "one;two;three".
                         File.WriteAllText(language, "[Menu]" & vbCrLf & "CustomSeparator=;" & vbCrLf)
                         Assert.Equal("one;two;three", typed("one" & vbCr & "two" & vbCr & "three", main.ITEM_JoinLines))
                     Finally
                         File.Delete(language)
                     End Try
                     ' Compression keeps the LF of typed text: three breaks become the single
                     ' break "one", LF, "two".
                     Assert.Equal("one" & vbLf & "two", typed("one" & vbCr & vbCr & vbCr & "two", main.ITEM_CompressLines))
                     Assert.Equal("one two three", typed("one" & vbCr & "two" & vbCr & "three", main.ITEM_EOLToSpace))
                     Assert.Equal("one two three", typed("one" & vbCr & "two" & vbCr & "three", main.ITEM_NewLineToSpace))
                 End Sub)
    End Sub

    <Fact>
    Public Sub WhitespaceConversions()
        WithMain(Sub()
                     ' Environment.NewLine is the platform's break, so these cases hold for
                     ' whichever break the system uses.
                     Dim n = Environment.NewLine
                     ' Trimming works line by line: the spaces before "b" on the second line go as
                     ' well as those before "a".
                     Assert.Equal("a" & n & "b", Apply(main.ITEM_TrimLeadingSpaces, "  a" & n & "  b"))
                     Assert.Equal("a" & n & "b", Apply(main.ITEM_TrimTrailingSpaces, "a  " & n & "b  "))
                     ' Only the ends are trimmed; the space between "a" and "b" stays.
                     Assert.Equal("a b", Apply(main.ITEM_TrimLeadingAndTrailingSpaces, " a b "))
                     Assert.Equal("a b", Apply(main.ITEM_EOLToSpace, "a" & vbCrLf & "b"))
                     Assert.Equal("a b", Apply(main.ITEM_TABToSpace, "a" & vbTab & "b"))
                     Assert.Equal("a" & vbTab & "b", Apply(main.ITEM_SpaceToTAB, "a b"))
                     ' Space to new line writes CR LF, the same break the Split job writes.
                     Assert.Equal("a" & vbCrLf & "b", Apply(main.ITEM_SpaceToNewLine, "a b"))
                     Assert.Equal("a b", Apply(main.ITEM_NewLineToSpace, "a" & vbCrLf & "b"))
                     ' Nothing selected: leading spaces stay.
                     Assert.Equal("  a", Apply(main.ITEM_TrimLeadingSpaces, "  a", 0, 0))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CaseConversions()
        WithMain(Sub()
                     ' Only the first five characters are selected, so "world" keeps its case.
                     Assert.Equal("HELLO world", Apply(main.ITEM_UpperCase, "hello world", 0, 5))
                     Assert.Equal("hello", Apply(main.ITEM_LowerCase, "HeLLo"))
                     ' A capital is placed at the start of the text and after ". ", and no other
                     ' letter is touched.
                     Assert.Equal("Hello world. Again", Apply(main.ITEM_SentenceCase, "hello world. again"))
                     ' Each word gets a capital first letter and the rest of the word is
                     ' lowercased, so "hELLO" becomes "Hello".
                     Assert.Equal("Hello World", Apply(main.ITEM_TitleCase, "hELLO world"))
                     ' Case alternates from letter to letter, starting lower: the second and
                     ' fourth letters of "hello" become capitals.
                     Assert.Equal("hElLo", Apply(main.ITEM_InvertedCase, "hello"))
                     ' This item reverses the order of the characters and leaves their case as it
                     ' is.
                     Assert.Equal("cba", Apply(main.ITEM_ReversedCase, "abc"))
                     ' Nothing selected: nothing changes.
                     Assert.Equal("abc", Apply(main.ITEM_UpperCase, "abc", 0, 0))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CodeConversionsAndRot13()
        WithMain(Sub()
                     ' Each character becomes its two-digit hex code followed by a space: H is 72,
                     ' 48 in hex, and i is 105, 69 in hex, so the output ends with a space.
                     Assert.Equal("48 69 ", Apply(main.ASCIIHEXToolStripMenuItem, "Hi"))
                     Assert.Equal("Hi", Apply(main.HEXASCIIToolStripMenuItem, "48 69 "))
                     ' This item writes decimal codes, 72 and 105, each followed by a space, as
                     ' the hex item does.
                     Assert.Equal("72 105 ", Apply(main.HEXDecToolStripMenuItem, "Hi"))
                     Assert.Equal("Hi", Apply(main.DECHEXToolStripMenuItem, "72 105 "))
                     ' Octal codes in the same layout: 72 is 110 in octal and 105 is 151.
                     Assert.Equal("110 151 ", Apply(main.ASCIIOctToolStripMenuItem, "Hi"))
                     Assert.Equal("Hi", Apply(main.OctASCIIToolStripMenuItem, "110 151 "))
                     ' Eight binary digits per character with no separator: 01001000 for H, then
                     ' 01101001 for i.
                     Assert.Equal("0100100001101001", Apply(main.ASCIIBINToolStripMenuItem, "Hi"))
                     Assert.Equal("Hi", Apply(main.BINASCIIToolStripMenuItem, "0100100001101001"))
                     Assert.Equal("SGk=", Apply(main.ASCIIBase64ToolStripMenuItem, "Hi"))
                     Assert.Equal("Hi", Apply(main.Base64ASCIIToolStripMenuItem, "SGk="))
                     ' Letters move 13 places through the alphabet, keeping their case (H to U, e
                     ' to r), while digits, commas and "!" stay as they are.
                     Assert.Equal("Uryyb, 1!", Apply(main.MenuItem27, "Hello, 1!"))
                     ' Not hex: the conversion error is shown and the text stays.
                     Dialogs.Answer("OK")
                     Assert.Equal("zz", Apply(main.HEXASCIIToolStripMenuItem, "zz"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub ClipboardJobs()
        WithMain(Sub()
                     Dim box = Ui.Editor(main)
                     ' Typing goes through the editor's own input, so the undo history holds it
                     ' and Undo empties the box.
                     Ui.Type(box, "ab")
                     main.ITEM_Undo.PerformClick()
                     Assert.Equal("", box.Text)
                     main.ITEM_Redo.PerformClick()
                     Assert.Equal("ab", box.Text)
                     ' Cut removes the selected "a" from the document and places it on the
                     ' clipboard.
                     Assert.Equal("b", Apply(main.ITEM_Cut, "ab", 0, 1))
                     Assert.Equal("a", Clipboard.GetText())
                     Apply(main.ITEM_Copy, "xyz", 1, 1)
                     Assert.Equal("y", Clipboard.GetText())
                     ' The clipboard's "y" replaces the selected "x"; only the start of the result
                     ' is checked.
                     Assert.StartsWith("yz", Apply(main.ITEM_Paste, "xz", 0, 1))
                     Assert.Equal("z", Apply(main.ITEM_Delete, "yz", 0, 1))
                     ' Copy-append adds the selected "q" after the "y" already on the clipboard
                     ' instead of replacing it.
                     Apply(main.ITEM_CopyAppend, "q", 0, 1)
                     Assert.Equal("yq", Clipboard.GetText())
                     ' The selected "a" is replaced by the clipboard's "yq", giving "yqb", and the
                     ' "a" goes to the clipboard in exchange.
                     Assert.Equal("yqb", Apply(main.ITEM_SwapWithClipborad, "ab", 0, 1))
                     Assert.Equal("a", Clipboard.GetText())
                     ' After clearing, the clipboard holds no text, which sets up the case below
                     ' where there is nothing to swap with.
                     main.ITEM_ClearClipboard.PerformClick()
                     Assert.False(Clipboard.ContainsText())
                     ' Nothing on the clipboard to swap with: a message, the text stays.
                     Dialogs.Answer("OK")
                     ' The empty clipboard brings up a message, answered with the OK queued above,
                     ' and the document stays "ab".
                     Assert.Equal("ab", Apply(main.ITEM_SwapWithClipborad, "ab", 0, 1))
                 End Sub)
    End Sub

    <Fact>
    Public Sub SelectCaretReadOnlyAndMarkClean()
        WithMain(Sub()
                     Dim box = Ui.Editor(main)
                     Apply(main.ITEM_SelectAll, "abcdef", 0, 0)
                     Assert.Equal("abcdef", box.SelectedText)
                     main.ITEM_DeselectAll.PerformClick()
                     Assert.Equal(0, box.SelectionLength)
                     ' Caret moves with no selection: the end of the six-character text is offset
                     ' 6, the middle 6 / 2 = 3, and the start 0.
                     main.ITEM_EndOfDoc.PerformClick()
                     Assert.Equal(6, box.SelectionStart)
                     main.ITEM_MiddleOfDoc.PerformClick()
                     Assert.Equal(3, box.SelectionStart)
                     main.ITEM_BeginningOfDoc.PerformClick()
                     Assert.Equal(0, box.SelectionStart)
                     ' The status label shows the caret offset, 0 after moving to the beginning.
                     Assert.Equal("Ch #: 0", main.lbChInfo.Text)
                     ' Set read-only works as a toggle: the first click sets ReadOnly and the
                     ' second clears it.
                     main.ITEM_SetReadOnly.PerformClick()
                     Assert.True(box.ReadOnly)
                     main.ITEM_SetReadOnly.PerformClick()
                     Assert.False(box.ReadOnly)
                     ' The tab is cast to cTabPage because the changed flag lives on the tab, not
                     ' on the editor.
                     Dim tab = DirectCast(main.TabControl1.SelectedTab, RichEdit.cTabPage)
                     Ui.Type(box, "x")
                     Assert.True(tab.DocChanged)
                     ' Mark clean clears the changed flag and takes the "*" off the tab's title
                     ' without saving anything.
                     main.ITEM_MarkClean.PerformClick()
                     Assert.False(tab.DocChanged)
                     Assert.False(tab.Text.EndsWith("*"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub InsertSymbolsDatesBreaksStatisticsAndLorem()
        WithMain(Sub()
                     ' Three nested Applys: each inserts its symbol at the caret of the previous
                     ' result, at offsets 0, 1 and 2, which builds "©®™" from an empty document.
                     Assert.Equal("©®™", Apply(main.ITEM_Trademark, Apply(main.ITEM_Registered, Apply(main.ITEM_Copyright, "", 0, 0), 1, 0), 2, 0))
                     ' The date part is today's date as DateValue and CStr render it in the
                     ' current culture, escaped for the pattern; a space and an h:mm:ss time
                     ' follow.
                     Assert.Matches("^" & Regex.Escape(CStr(DateValue(Now))) & " \d+:\d\d:\d\d$", Apply(main.ITEM_TimeDate, "", 0, 0))
                     Assert.Matches("^\d+:\d\d:\d\d$", Apply(main.ITEM_TimeOnly, "", 0, 0))
                     Assert.Equal(CStr(DateValue(Now)), Apply(main.ITEM_DateOnly, "", 0, 0))
                     ' Caret at offset 1 in "ab": a single LF is inserted there, splitting the
                     ' line.
                     Assert.Equal("a" & vbLf & "b", Apply(main.ITEM_LineAfter, "ab", 1, 0))
                     Ui.Wait(400)
                     Assert.Contains("Line #: 2", Apply(main.ITEM_Statistics, "a" & vbLf & "b", 3, 0))
                     Assert.Contains("Lorem ipsum", Apply(main.ITEM_LoremIpsum, "x"))
                     ' Go to line: line 2 of three puts the caret at its start.
                     Apply(main.ITEM_SelectAll, "ab" & vbLf & "cd" & vbLf & "ef", 0, 0)
                     WithDialog(Of RichEdit.FrmGoLine)(AddressOf main.ITEM_GoTo.PerformClick, Sub(go)
                         go.txtLine.Text = "2"
                         go.BTN_GoTo.PerformClick()
                     End Sub)
                     Assert.Equal(3, Ui.Editor(main).SelectionStart)
                 End Sub)
    End Sub
End Class
