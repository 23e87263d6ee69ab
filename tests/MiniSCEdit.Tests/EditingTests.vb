Imports Mini_SC_Edit
Imports FastColoredTextBoxNS

''' <summary>The Edit, Format, View, Language, More and Help menus, the toolbar, the right-click menu and the status bar of Mini SC Edit, through the real main form.</summary>
Public Class EditingTests

    ''' <summary>
    ''' Settings file the tests read back to check what the form saved. It lies in the program's own
    ''' folder, and IniValue rereads it on every call, so each check sees the latest write.
    ''' </summary>
    Private Shared ReadOnly IniFile As String = Path.Combine(Application.StartupPath, "SCE_Settings.ini")

    ''' <summary>
    ''' Returns the editor text with every carriage return removed. The asserts can then compare
    ''' against strings joined only with vbLf, whatever line ending the control reports.
    ''' </summary>
    Private Shared Function Txt(ByVal f As FrmMainForm) As String
        Return f.FastColoredTextBox1.Text.Replace(vbCr, "")
    End Function

    ''' <summary>Selects from (line1, char1) to (line2, char2), the caret at the start.</summary>
    Private Shared Sub SelectText(ByVal f As FrmMainForm, ByVal line1 As Integer, ByVal char1 As Integer, ByVal line2 As Integer, ByVal char2 As Integer)
        f.FastColoredTextBox1.Selection.Start = New Place(char1, line1)
        f.FastColoredTextBox1.Selection.End = New Place(char2, line2)
    End Sub

    ''' <summary>The given section of an INI text, header included.</summary>
    Private Shared Function Section(ByVal ini As String, ByVal name As String) As String
        ' Multiline lets ^ match at any line start. The match runs from the header up to the first
        ' "[" after it, which is normally the next section header.
        Dim m = Text.RegularExpressions.Regex.Match(ini, "^\[" & Text.RegularExpressions.Regex.Escape(name) & "\][^\[]*", Text.RegularExpressions.RegexOptions.Multiline)
        ' The line feeds on both sides keep joined sections apart. In Section(ini, "HeadBooleans")
        ' & Section(ini, "GeneralSettings"), each header still starts on its own line.
        Return vbLf & m.Value & vbLf
    End Function

    Private Shared Function IniValue(ByVal section As String, ByVal key As String) As String
        ' The lazy [^\[]*? finds the first line in the named section that begins with key and "=",
        ' without crossing into a later section. The key itself is not escaped, so it is read as
        ' regex text. The capture stops before an optional carriage return, so CRLF and LF files
        ' give the same value.
        Dim m = Text.RegularExpressions.Regex.Match(File.ReadAllText(IniFile), "^\[" & Text.RegularExpressions.Regex.Escape(section) & "\][^\[]*?^" & key & "=(.*?)\r?$", Text.RegularExpressions.RegexOptions.Multiline)
        ' Gives Nothing rather than a string when the section or key is missing, so a comparison
        ' with "True" or "False" fails plainly.
        Return If(m.Success, m.Groups(1).Value, Nothing)
    End Function

    ''' <summary>The first style colour of the character at index i (Empty where unstyled).</summary>
    Private Shared Function ColorAt(ByVal f As FrmMainForm, ByVal i As Integer) As Color
        ' The colour is read from the first RichTextBox inside the editor control; First throws if
        ' there is none.
        Dim box = f.FastColoredTextBox1.Controls.OfType(Of RichTextBox)().First()
        ' Selecting one character moves the inner box's selection, and later selection checks in
        ' the same test see that change.
        box.Select(i, 1)
        Return box.SelectionColor
    End Function

    ''' <summary>
    ''' The first run starts with word wrap and line numbers on, turns both off and expects False in
    ''' the INI. The second run is handed the saved HeadBooleans section and must show both off. It
    ''' then opens the bookmarks dialog and jumps to a bookmark from it.
    ''' </summary>
    <Fact>
    Public Sub WordWrapAndLineNumbersAreRestoredAtNextStartAndBookmarksDialogOpens()
        Ui.WithForm(Nothing, Sub(f)
                   ' Word wrap shows in three places at once: the menu check, the editor property
                   ' and the pushed toolbar button.
                   Assert.True(f.WordWrapMenuItem.Checked AndAlso f.FastColoredTextBox1.WordWrap AndAlso f.ToolBarButton15.Pushed)
                   Assert.True(f.MenuItem17.Checked AndAlso f.FastColoredTextBox1.ShowLineNumbers)
                   f.WordWrapMenuItem.PerformClick()
                   f.MenuItem17.PerformClick()
                   Assert.False(f.FastColoredTextBox1.WordWrap OrElse f.ToolBarButton15.Pushed OrElse f.FastColoredTextBox1.ShowLineNumbers)
               End Sub)
        ' The INI is read after the first WithForm call has returned, so these values are what the
        ' form had written to the file by then.
        Assert.Equal("False", IniValue("HeadBooleans", "WordWrap"))
        Assert.Equal("False", IniValue("HeadBooleans", "LineNum"))
        Dim ini = File.ReadAllText(IniFile)
        ' Only the HeadBooleans section, as just read from the file, is passed in.
        Ui.WithForm(Section(ini, "HeadBooleans"), Sub(f)
                   Assert.False(f.WordWrapMenuItem.Checked OrElse f.FastColoredTextBox1.WordWrap OrElse f.ToolBarButton15.Pushed)
                   Assert.False(f.MenuItem17.Checked OrElse f.FastColoredTextBox1.ShowLineNumbers)
                   f.FastColoredTextBox1.Text = "alpha" & vbLf & "  beta" & vbLf & "gamma"
                   ' Place(2, 1) puts the caret in line index 1, "  beta", where MenuItem29 then
                   ' sets the bookmark.
                   f.FastColoredTextBox1.Selection.Start = New Place(2, 1)
                   f.MenuItem29.PerformClick()
                   f.FastColoredTextBox1.GoHome()
                   Dim rows As New List(Of String)
                   WithDialog(Of FrmBookmarks)(AddressOf f.MenuItem172.PerformClick, Sub(d)
                       For Each it As ListViewItem In d.ListView1.Items
                           ' Each row is read as sub-items 1 and 2. The expected "2:beta" shows
                           ' line index 1 listed as number 2, with its text lacking the two
                           ' leading spaces.
                           rows.Add(it.SubItems(1).Text & ":" & it.SubItems(2).Text)
                       Next
                       ' CheckBox1's state is what the BookmarksDLG section stores as CloseAfter,
                       ' checked once the dialog is done.
                       d.CheckBox1.Checked = True
                       d.ListView1.Items(0).Selected = True
                       ' OnDoubleClick is protected, so it is called through reflection. This
                       ' raises DoubleClick on the list with row 0 selected, as a user's
                       ' double-click would.
                       GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.ListView1, {EventArgs.Empty})
                   End Sub)
                   ' The main form must be enabled again once the dialog is gone.
                   Assert.True(f.Enabled)
                   Assert.Equal({"2:beta"}, rows)
                   Assert.Equal(1, f.FastColoredTextBox1.Selection.Start.iLine)
                   Assert.Equal("True", IniValue("BookmarksDLG", "CloseAfter"))
               End Sub)
    End Sub

    ''' <summary>
    ''' Ten menu items are clicked from their defaults, and the first run checks every changed
    ''' property plus the INI keys. A second run is then handed both saved sections and must show
    ''' the same checks and states.
    ''' </summary>
    <Fact>
    Public Sub EveryToggleIsSavedAndRestoredAtNextStart()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   Assert.False(f.TopMost OrElse tb.VirtualSpace OrElse tb.WideCaret)
                   Assert.True(tb.ShowFoldingLines AndAlso tb.AutoCompleteBrackets AndAlso f.ToolBar1.Visible AndAlso f.StatusBar1.Visible)
                   Assert.Equal(Color.DimGray, tb.CurrentLineColor)
                   Assert.Equal(BracketsHighlightStrategy.Strategy1, tb.BracketsHighlightStrategy)
                   ' The asserts and INI keys below pair them in order: TopMost, virtual space,
                   ' wide caret, folding lines, current-line highlight, bracket completion,
                   ' toolbar, status bar, outside bracket highlight and auto-open of the last
                   ' file.
                   For Each item As MenuItem In {f.MenuItem14, f.MenuItem43, f.MenuItem171, f.MenuItem48, f.MenuItem50, f.MenuItem146, f.MenuItem73, f.MenuItem157, f.MenuItem162, f.MenuItem135}
                       item.PerformClick()
                   Next
                   Assert.True(f.TopMost AndAlso tb.VirtualSpace AndAlso tb.WideCaret)
                   Assert.False(tb.ShowFoldingLines OrElse tb.AutoCompleteBrackets OrElse f.ToolBar1.Visible OrElse f.StatusBar1.Visible)
                   ' A hidden current-line highlight is the colour Transparent instead of the
                   ' default DimGray.
                   Assert.Equal(Color.Transparent, tb.CurrentLineColor)
                   Assert.Equal(BracketsHighlightStrategy.Strategy2, tb.BracketsHighlightStrategy)
                   ' MenuItem161 and MenuItem162 act as a pair of choices: checking 162 clears
                   ' 161.
                   Assert.False(f.MenuItem161.Checked)
                   ' the same choice again changes nothing
                   f.MenuItem162.PerformClick()
                   ' Choosing the already chosen item keeps it checked instead of toggling it off.
                   Assert.True(f.MenuItem162.Checked)
               End Sub)
        ' Each pair is split on "=" into key and expected value, and all are looked up in
        ' HeadBooleans.
        For Each kv In {"TopMost=True", "VirSpace=True", "WideCaret=True", "FoldLines=False", "HighlightCurrent=False", "AutoCompleteBrackets=False", "VisibleToolbar=False", "VisibleStatusbar=False"}
            Assert.Equal(kv.Split("="c)(1), IniValue("HeadBooleans", kv.Split("="c)(0)))
        Next
        ' The bracket strategy is stored as two booleans in GeneralSettings: Outside for Strategy2
        ' and Inside for Strategy1.
        Assert.Equal("True", IniValue("GeneralSettings", "BracketsHighlightOutside"))
        Assert.Equal("False", IniValue("GeneralSettings", "BracketsHighlightInside"))
        Assert.Equal("True", IniValue("GeneralSettings", "AutoOpenLastFile"))
        Dim ini = File.ReadAllText(IniFile)
        ' The second run gets both saved sections, and each item must show the state the first run
        ' left.
        Ui.WithForm(Section(ini, "HeadBooleans") & Section(ini, "GeneralSettings"), Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   For Each item As MenuItem In {f.MenuItem14, f.MenuItem43, f.MenuItem171, f.MenuItem162, f.MenuItem135}
                       ' item.Text is the failure message, so a failing assert names the menu
                       ' entry.
                       Assert.True(item.Checked, item.Text)
                   Next
                   For Each item As MenuItem In {f.MenuItem48, f.MenuItem50, f.MenuItem146, f.MenuItem73, f.MenuItem157, f.MenuItem161}
                       Assert.False(item.Checked, item.Text)
                   Next
                   Assert.True(f.TopMost AndAlso tb.VirtualSpace AndAlso tb.WideCaret)
                   Assert.False(tb.ShowFoldingLines OrElse tb.AutoCompleteBrackets OrElse f.ToolBar1.Visible OrElse f.StatusBar1.Visible)
                   Assert.Equal(Color.Transparent, tb.CurrentLineColor)
                   Assert.Equal(BracketsHighlightStrategy.Strategy2, tb.BracketsHighlightStrategy)
               End Sub)
    End Sub

    ''' <summary>
    ''' Append-to-clipboard adds the selection to the existing clipboard text. Clearing the
    ''' clipboard empties it and disables pasting.
    ''' </summary>
    <Fact>
    Public Sub CopyAppendAndClearClipboard()
        Ui.WithForm(Nothing, Sub(f)
                   ' The clipboard starts with "x" so the test can see that the append keeps what
                   ' was there.
                   Clipboard.SetText("x")
                   f.FastColoredTextBox1.Text = "ab cd"
                   SelectText(f, 0, 0, 0, 2)
                   ' Each click adds the selected "ab" to the end of the clipboard text: "x"
                   ' becomes "xab", then "xabab".
                   f.MenuItem147.PerformClick()
                   f.MenuItem147.PerformClick()
                   Assert.Equal("xabab", Clipboard.GetText())
                   f.ClearClipboardToolStripMenuItem.PerformClick()
                   Assert.False(Clipboard.ContainsText())
                   ' With no text on the clipboard, both paste entries (the menu item and the
                   ' toolbar button) are disabled.
                   Assert.False(f.PasteToolStripMenuItem2.Enabled OrElse f.ToolBarButton14.Enabled)
                   ' paste with an empty clipboard leaves the text as it is
                   f.PasteToolStripMenuItem2.PerformClick()
                   Assert.Equal("ab cd", Txt(f))
               End Sub)
    End Sub

    ''' <summary>
    ''' Upper and lower case act only on the selected characters. With no selection the Edit menu
    ''' disables them.
    ''' </summary>
    <Fact>
    Public Sub CaseConversionOfTheSelection()
        Ui.WithForm(Nothing, Sub(f)
                   f.FastColoredTextBox1.Text = "Hello World"
                   SelectText(f, 0, 0, 0, 5)
                   ' MenuItem77 upper-cases the selected "Hello" to "HELLO".
                   f.MenuItem77.PerformClick()
                   Assert.Equal("HELLO World", Txt(f))
                   SelectText(f, 0, 6, 0, 11)
                   ' MenuItem81 lower-cases the selected "World", columns 6 to 11.
                   f.MenuItem81.PerformClick()
                   Assert.Equal("HELLO world", Txt(f))
                   SelectText(f, 0, 0, 0, 5)
                   ' MenuItem78 and then MenuItem80 on the same five characters leave "HELLO" as
                   ' it was.
                   f.MenuItem78.PerformClick()
                   SelectText(f, 0, 0, 0, 5)
                   f.MenuItem80.PerformClick()
                   Assert.Equal("HELLO world", Txt(f))
                   ' nothing selected: the Edit menu disables the items and the text stays
                   f.FastColoredTextBox1.GoEnd()
                   ' The caret at the end leaves no selection. The Edit menu is selected and
                   ' popped up before Enabled is read.
                   f.MenuItem2.PerformSelect()
                   Popup(f.MenuItem2)
                   Assert.False(f.MenuItem77.Enabled OrElse f.MenuItem78.Enabled)
                   ' Clicking the disabled item must still leave the text untouched.
                   f.MenuItem77.PerformClick()
                   Assert.Equal("HELLO world", Txt(f))
               End Sub)
    End Sub

    ''' <summary>
    ''' Five conversions each take "Hi" to a textual form and back again. A failed back conversion
    ''' reports an error and keeps the text.
    ''' </summary>
    <Fact>
    Public Sub AsciiConversionsToHexDecBinOctBase64AndBack()
        Ui.WithForm(Nothing, Sub(f)
                   ' Each tuple holds the forward item, the back item and the text "Hi" must
                   ' become. H is 72 and i is 105. That gives hex "48 69 ", decimal "72 105 ",
                   ' eight bits each with no gap, octal "110 151 " (72 = 64 + 8) and Base64
                   ' "SGk=". Hex, decimal and octal keep a trailing space.
                   Dim cases = {Tuple.Create(f.MenuItem113, f.MenuItem114, "48 69 "), Tuple.Create(f.MenuItem116, f.MenuItem117, "72 105 "), Tuple.Create(f.MenuItem119, f.MenuItem120, "0100100001101001"), Tuple.Create(f.MenuItem122, f.MenuItem123, "110 151 "), Tuple.Create(f.MenuItem125, f.MenuItem126, "SGk=")}
                   For Each c In cases
                       f.FastColoredTextBox1.Text = "Hi"
                       f.FastColoredTextBox1.SelectAll()
                       c.Item1.PerformClick()
                       Assert.Equal(c.Item3, Txt(f))
                       f.FastColoredTextBox1.SelectAll()
                       c.Item2.PerformClick()
                       ' The back conversion must give exactly "Hi", so each pair round-trips.
                       Assert.Equal("Hi", Txt(f))
                   Next
                   ' text that is no hex number: the error is shown and the text stays
                   f.FastColoredTextBox1.Text = "zz"
                   f.FastColoredTextBox1.SelectAll()
                   ' "zz" is no hex number, so exactly one message appears, starting with
                   ' "Conversion Error", and the text stays.
                   Assert.StartsWith("Conversion Error", AnswerMessages(AddressOf f.MenuItem114.PerformClick).Single())
                   Assert.Equal("zz", Txt(f))
               End Sub)
    End Sub

    ''' <summary>
    ''' Commenting follows the chosen syntax. Plain text adds nothing, C# and VB prefix each line,
    ''' and HTML wraps the selection in a block comment.
    ''' </summary>
    <Fact>
    Public Sub CommentAndUncommentSelectedLines()
        Ui.WithForm(Nothing, Sub(f)
                   f.FastColoredTextBox1.Text = "int a;" & vbLf & "int b;"
                   ' plain text has no comment characters: nothing changes
                   f.FastColoredTextBox1.SelectAll()
                   ' Under the default plain text syntax, MenuItem24 has no comment characters to
                   ' add.
                   f.MenuItem24.PerformClick()
                   Assert.Equal("int a;" & vbLf & "int b;", Txt(f))
                   ' After C# is chosen, each selected line gets "// " in front, and MenuItem169
                   ' takes it off again.
                   f.Csharp1.PerformClick()
                   f.FastColoredTextBox1.SelectAll()
                   f.MenuItem24.PerformClick()
                   Assert.Equal("// int a;" & vbLf & "// int b;", Txt(f))
                   f.FastColoredTextBox1.SelectAll()
                   f.MenuItem169.PerformClick()
                   Assert.Equal("int a;" & vbLf & "int b;", Txt(f))
                   f.VisualBasicMenuItem.PerformClick()
                   SelectText(f, 1, 0, 1, 0)
                   f.MenuItem45.PerformClick()
                   Assert.Equal("int a;" & vbLf & "' int b;", Txt(f))
                   f.MenuItem170.PerformClick()
                   Assert.Equal("int a;" & vbLf & "int b;", Txt(f))
                   ' HTML has no line comment, so the selected line is wrapped in "<!--" and "-->"
                   ' placed on lines of their own.
                   f.HtmlMenuItem.PerformClick()
                   SelectText(f, 0, 0, 0, 6)
                   f.MenuItem24.PerformClick()
                   Assert.Equal("<!--" & vbLf & "int a;" & vbLf & "-->" & vbLf & "int b;", Txt(f))
               End Sub)
    End Sub

    ''' <summary>
    ''' Covers cloning the caret line, cloning it with a commented copy, duplicating it, and moving
    ''' single lines and selected blocks up and down.
    ''' </summary>
    <Fact>
    Public Sub CloneLineCloneAndCommentDuplicateAndMoveLines()
        Ui.WithForm(Nothing, Sub(f)
                   f.Csharp1.PerformClick()
                   f.FastColoredTextBox1.Text = "one" & vbLf & "two"
                   ' With the caret inside "one", MenuItem25 inserts a copy of the whole line
                   ' below it.
                   SelectText(f, 0, 1, 0, 1)
                   f.MenuItem25.PerformClick()
                   Assert.Equal("one" & vbLf & "one" & vbLf & "two", Txt(f))
                   SelectText(f, 2, 0, 2, 0)
                   ' MenuItem47 on "two" leaves a "// two" line followed by the plain line. The
                   ' prefix comes from the C# syntax chosen above.
                   f.MenuItem47.PerformClick()
                   Assert.Equal("one" & vbLf & "one" & vbLf & "// two" & vbLf & "two", Txt(f))
                   f.FastColoredTextBox1.Text = "a" & vbLf & "b" & vbLf & "c"
                   SelectText(f, 1, 0, 1, 0)
                   ' MenuItem96 on "b" gives "b", an empty line, then "b" again.
                   f.MenuItem96.PerformClick()
                   Assert.Equal("a" & vbLf & "b" & vbLf & vbLf & "b" & vbLf & "c", Txt(f))
                   f.FastColoredTextBox1.Text = "a" & vbLf & "b" & vbLf & "c"
                   SelectText(f, 2, 0, 2, 0)
                   ' MenuItem92 moves the caret line up one, so "c" swaps with "b".
                   f.MenuItem92.PerformClick()
                   Assert.Equal("a" & vbLf & "c" & vbLf & "b", Txt(f))
                   ' The caret moved with the line, so MenuItem93 moves that same line back down.
                   f.MenuItem93.PerformClick()
                   Assert.Equal("a" & vbLf & "b" & vbLf & "c", Txt(f))
                   ' the first line cannot move up
                   SelectText(f, 0, 0, 0, 0)
                   f.MenuItem92.PerformClick()
                   Assert.Equal("a" & vbLf & "b" & vbLf & "c", Txt(f))
                   ' whole lines selected move as one block, one line
                   f.FastColoredTextBox1.Text = "l0" & vbLf & "l1" & vbLf & "l2" & vbLf & "l3" & vbLf & "l4"
                   ' The selection from (1, 0) to (2, 2) covers the whole of l1 and l2, which move
                   ' together above l0.
                   SelectText(f, 1, 0, 2, 2)
                   f.MenuItem92.PerformClick()
                   Assert.Equal("l1" & vbLf & "l2" & vbLf & "l0" & vbLf & "l3" & vbLf & "l4", Txt(f))
                   ' The block is already at the top, so a second move up changes nothing.
                   f.MenuItem92.PerformClick()
                   Assert.Equal("l1" & vbLf & "l2" & vbLf & "l0" & vbLf & "l3" & vbLf & "l4", Txt(f))
                   f.MenuItem93.PerformClick()
                   f.MenuItem93.PerformClick()
                   Assert.Equal("l0" & vbLf & "l3" & vbLf & "l1" & vbLf & "l2" & vbLf & "l4", Txt(f))
               End Sub)
    End Sub

    ''' <summary>
    ''' Trims line ends, line starts or both, over the whole document or over a selection, and on an
    ''' empty document.
    ''' </summary>
    <Fact>
    Public Sub TrimLeadingTrailingAndBothInSelectionAndDocument()
        Ui.WithForm(Nothing, Sub(f)
                   ' The source has two spaces on each side of "a", a tab before and a space after
                   ' "b", and a bare "c".
                   Dim src As String = "  a  " & vbLf & vbTab & "b " & vbLf & "c"
                   f.FastColoredTextBox1.Text = src
                   ' MenuItem142 trims the end of each line and keeps the leading spaces and tab.
                   f.MenuItem142.PerformClick()
                   Assert.Equal("  a" & vbLf & vbTab & "b" & vbLf & "c", Txt(f))
                   f.FastColoredTextBox1.Text = src
                   ' MenuItem143 trims only line starts; the tab counts as leading white space.
                   f.MenuItem143.PerformClick()
                   Assert.Equal("a  " & vbLf & "b " & vbLf & "c", Txt(f))
                   f.FastColoredTextBox1.Text = src
                   ' MenuItem153 trims both sides.
                   f.MenuItem153.PerformClick()
                   Assert.Equal("a" & vbLf & "b" & vbLf & "c", Txt(f))
                   f.FastColoredTextBox1.Text = src
                   SelectText(f, 0, 0, 1, 3)
                   f.MenuItem153.PerformClick()
                   Assert.Equal("a" & vbLf & "b" & vbLf & "c", Txt(f))
                   f.FastColoredTextBox1.Text = " x "
                   f.FastColoredTextBox1.SelectAll()
                   ' With " x " fully selected, only the trailing space goes.
                   f.MenuItem142.PerformClick()
                   Assert.Equal(" x", Txt(f))
                   ' an empty document: nothing to trim
                   f.FastColoredTextBox1.Text = ""
                   ' Both trims run on an empty document and must neither fail nor add text.
                   f.MenuItem153.PerformClick()
                   f.MenuItem142.PerformClick()
                   Assert.Equal("", Txt(f))
               End Sub)
    End Sub

    ''' <summary>
    ''' Converts tabs to spaces and spaces to tabs, and spaces to line breaks and back.
    ''' </summary>
    <Fact>
    Public Sub TabSpaceAndNewLineConversions()
        Ui.WithForm(Nothing, Sub(f)
                   f.FastColoredTextBox1.Text = "a" & vbTab & "b c"
                   ' MenuItem107 turns the tab into a single space, so "a" & vbTab & "b c" becomes
                   ' "a b c".
                   f.MenuItem107.PerformClick()
                   Assert.Equal("a b c", Txt(f))
                   ' MenuItem108 turns every space into a tab, including the one that came from
                   ' the tab.
                   f.MenuItem108.PerformClick()
                   Assert.Equal("a" & vbTab & "b" & vbTab & "c", Txt(f))
                   f.FastColoredTextBox1.Text = "a b"
                   ' MenuItem110 turns the space into a line break, and MenuItem111 turns it back.
                   f.MenuItem110.PerformClick()
                   Assert.Equal("a" & vbLf & "b", Txt(f))
                   f.MenuItem111.PerformClick()
                   Assert.Equal("a b", Txt(f))
               End Sub)
    End Sub

    ''' <summary>
    ''' Bookmarks are set and removed on the caret's line through the menu and through the toolbar.
    ''' </summary>
    <Fact>
    Public Sub BookmarkAndUnbookmarkLines()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   tb.Text = "a" & vbLf & "b" & vbLf & "c"
                   SelectText(f, 2, 0, 2, 0)
                   f.MenuItem29.PerformClick()
                   SelectText(f, 0, 0, 0, 0)
                   f.MenuItem29.PerformClick()
                   f.MenuItem29.PerformClick()
                   Assert.Equal({0, 2}, tb.Bookmarks.Select(Function(b) b.LineIndex).OrderBy(Function(i) i).ToArray())
                   f.MenuItem30.PerformClick()
                   ' a line with no bookmark: unbookmarking it changes nothing
                   SelectText(f, 1, 0, 1, 0)
                   f.MenuItem30.PerformClick()
                   Assert.Equal({2}, tb.Bookmarks.Select(Function(b) b.LineIndex).ToArray())
                   ' the toolbar's two bookmark buttons
                   ClickButton(f, 13)
                   Assert.Equal(2, tb.Bookmarks.Count())
                   ClickButton(f, 14)
                   Assert.Equal(1, tb.Bookmarks.Count())
               End Sub)
    End Sub

    ''' <summary>
    ''' Covers auto-indent of C# braces, one-step indent and outdent of the caret line, and the two
    ''' shortcut keys for them.
    ''' </summary>
    <Fact>
    Public Sub AutoIndentAndIncreaseDecreaseIndent()
        Ui.WithForm(Nothing, Sub(f)
                   f.Csharp1.PerformClick()
                   f.FastColoredTextBox1.Text = "void f() {" & vbLf & "x();" & vbLf & "}"
                   f.FastColoredTextBox1.SelectAll()
                   ' Under C#, MenuItem33 indents the body of the braces by four spaces.
                   f.MenuItem33.PerformClick()
                   Assert.Equal("void f() {" & vbLf & "    x();" & vbLf & "}", Txt(f))
                   SelectText(f, 2, 0, 2, 0)
                   ' MenuItem34 adds one four-space step to the caret's line, and MenuItem35
                   ' removes it.
                   f.MenuItem34.PerformClick()
                   Assert.Equal("void f() {" & vbLf & "    x();" & vbLf & "    }", Txt(f))
                   f.MenuItem35.PerformClick()
                   ' a line with no indent: decreasing it changes nothing
                   SelectText(f, 0, 0, 0, 0)
                   f.MenuItem35.PerformClick()
                   Assert.Equal("void f() {" & vbLf & "    x();" & vbLf & "}", Txt(f))
                   ' by their keys, Shift+Insert and Shift+Delete, with text on the clipboard
                   Clipboard.SetText("pasted")
                   Ui.Key(f.FastColoredTextBox1, Keys.Shift Or Keys.Insert)
                   Assert.Equal("    void f() {" & vbLf & "    x();" & vbLf & "}", Txt(f))
                   Ui.Key(f.FastColoredTextBox1, Keys.Shift Or Keys.Delete)
                   Assert.Equal("void f() {" & vbLf & "    x();" & vbLf & "}", Txt(f))
               End Sub)
    End Sub

    ''' <summary>
    ''' Folding is measured by where "y" is drawn in the inner RichTextBox. It is checked for VB and
    ''' C# regions, for plain text, and for a selection folded from the right-click menu.
    ''' </summary>
    <Fact>
    Public Sub CollapseAndExpandAllRegionsAndFoldSelectedText()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   For Each lang In {Tuple.Create(f.VisualBasicMenuItem, "#Region ""R""", "#End Region"), Tuple.Create(f.Csharp1, "#region R", "#endregion")}
                       ' The text is set first and the language chosen after, so the region
                       ' markers are read under that language.
                       tb.Text = lang.Item2 & vbLf & "x" & vbLf & lang.Item3 & vbLf & "y"
                       lang.Item1.PerformClick()
                       f.MenuItem56.PerformClick()
                       Dim box = tb.Controls.OfType(Of RichTextBox)().First()
                       ' With the region collapsed, "y" lies less than two line heights below the
                       ' first character, so "x" and the end marker are hidden. lang.Item2 names
                       ' the language if the check fails.
                       Assert.True(box.GetPositionFromCharIndex(tb.Text.Replace(vbCr, "").IndexOf("y")).Y - box.GetPositionFromCharIndex(0).Y < 2 * box.Font.Height, lang.Item2)
                       f.MenuItem55.PerformClick()
                       ' Once expanded, "y" is back on the fourth line, at least three line
                       ' heights down, with 2 pixels of slack.
                       Assert.True(box.GetPositionFromCharIndex(tb.Text.Replace(vbCr, "").IndexOf("y")).Y - box.GetPositionFromCharIndex(0).Y >= 3 * box.Font.Height - 2, lang.Item2)
                   Next
                   ' plain text knows no regions: Collapse All leaves every line shown
                   f.Custom1.PerformClick()
                   ' Custom1 is the TXT syntax, which has no regions.
                   f.MenuItem56.PerformClick()
                   Dim b2 = tb.Controls.OfType(Of RichTextBox)().First()
                   Assert.True(b2.GetPositionFromCharIndex(Txt(f).IndexOf("y")).Y - b2.GetPositionFromCharIndex(0).Y >= 3 * b2.Font.Height - 2)
                   ' right-click Fold Selected Text hides the lines after the first
                   SelectText(f, 0, 0, 2, 0)
                   f.MenuItem90.PerformClick()
                   ' Afterwards "y" sits within two line heights of the top, so the folded lines
                   ' after the first are hidden.
                   Assert.True(b2.GetPositionFromCharIndex(Txt(f).IndexOf("y")).Y - b2.GetPositionFromCharIndex(0).Y < 2 * b2.Font.Height)
               End Sub)
    End Sub

    ''' <summary>
    ''' Find Next steps through matches and reports a missing word. Replace All replaces every match
    ''' and reports the count. Go To Line and the start/end items move the caret.
    ''' </summary>
    <Fact>
    Public Sub FindReplaceAndGoToLine()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   tb.Text = "red green" & vbLf & "blue red"
                   tb.GoHome()
                   f.MenuItem20.PerformClick()
                   ' The Find window is looked up among the open forms by name, and its controls
                   ' are reached by name too.
                   Dim find = Application.OpenForms.OfType(Of Form)().First(Function(x) x.Name = "FindForm")
                   find.Controls("tbFind").Text = "red"
                   DirectCast(find.Controls("btFindNext"), Button).PerformClick()
                   Assert.Equal(0, tb.Selection.Start.iLine)
                   DirectCast(find.Controls("btFindNext"), Button).PerformClick()
                   Assert.Equal("red", tb.SelectedText)
                   Assert.Equal(1, tb.Selection.Start.iLine)
                   Dim msgs As New List(Of String)
                   find.Controls("tbFind").Text = "purple"
                   ' A missing word raises one message, answered OK and collected in msgs, which
                   ' must name the word.
                   AnswerMessages(Sub() DirectCast(find.Controls("btFindNext"), Button).PerformClick(), "OK", msgs)
                   Assert.Contains("purple", msgs.Single())
                   DirectCast(find.Controls("btClose"), Button).PerformClick()
                   f.MenuItem67.PerformClick()
                   Dim rep = Application.OpenForms.OfType(Of Form)().First(Function(x) x.Name = "ReplaceForm")
                   rep.Controls("tbFind").Text = "red"
                   rep.Controls("tbReplace").Text = "pink"
                   ' Replace All turns both "red" into "pink". Its message is msgs(1), after the
                   ' earlier find message, and it must report 2.
                   AnswerMessages(Sub() DirectCast(rep.Controls("btReplaceAll"), Button).PerformClick(), "OK", msgs)
                   Assert.Equal("pink green" & vbLf & "blue pink", Txt(f))
                   Assert.Contains("2", msgs(1))
                   DirectCast(rep.Controls("btClose"), Button).PerformClick()
                   tb.GoHome()
                   WithDialog(Of Form)(AddressOf f.MenuItem68.PerformClick, Sub(d)
                       ' The box takes a 1-based number, so "2" puts the caret on line index 1.
                       d.Controls("tbLineNumber").Text = "2"
                       DirectCast(d.Controls("btOk"), Button).PerformClick()
                   End Sub, Function(d) d.Name = "GoToForm")
                   Assert.Equal(1, tb.Selection.Start.iLine)
                   ' a line number past the end goes to the last line
                   tb.GoHome()
                   WithDialog(Of Form)(AddressOf f.MenuItem68.PerformClick, Sub(d)
                       ' 99 is past the end, so the caret lands on the last line, index 1.
                       d.Controls("tbLineNumber").Text = "99"
                       DirectCast(d.Controls("btOk"), Button).PerformClick()
                   End Sub, Function(d) d.Name = "GoToForm")
                   Assert.Equal(1, tb.Selection.Start.iLine)
                   f.MenuItem129.PerformClick()
                   ' MenuItem129 goes to the document start and MenuItem130 to its end. Place(9,
                   ' 1) lies after the nine characters of "blue pink".
                   Assert.Equal(New Place(0, 0), tb.Selection.Start)
                   f.MenuItem130.PerformClick()
                   Assert.Equal(New Place(9, 1), tb.Selection.Start)
               End Sub)
    End Sub

    ''' <summary>
    ''' Records typing as a macro, replays it, then clears it so that a replay does nothing.
    ''' </summary>
    <Fact>
    Public Sub MacrosRecordExecuteAndClear()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   tb.Text = ""
                   ' MenuItem39 starts recording, and its second click stops it.
                   f.MenuItem39.PerformClick()
                   Assert.True(tb.MacrosManager.IsRecording)
                   Ui.Type(tb, "ab")
                   f.MenuItem39.PerformClick()
                   Assert.False(tb.MacrosManager.IsRecording)
                   ' Replaying types the recorded "ab" again at the caret, after the first "ab",
                   ' giving "abab".
                   f.MenuItem40.PerformClick()
                   Assert.Equal("abab", Txt(f))
                   ' MenuItem87 clears the macro, so the next replay has nothing to do.
                   f.MenuItem87.PerformClick()
                   ' nothing recorded: executing does nothing
                   f.MenuItem40.PerformClick()
                   Assert.Equal("abab", Txt(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadOnlyDocumentAndReadOnlySelection()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   tb.Text = "abc def"
                   tb.GoEnd()
                   ' MenuItem37 makes the whole document read-only, shown by the menu check and
                   ' the pushed toolbar button. Typing then adds nothing.
                   f.MenuItem37.PerformClick()
                   Assert.True(tb.ReadOnly AndAlso f.MenuItem37.Checked AndAlso f.ToolBarButton16.Pushed)
                   Ui.Type(tb, "x")
                   Assert.Equal("abc def", Txt(f))
                   f.MenuItem37.PerformClick()
                   Assert.False(tb.ReadOnly OrElse f.ToolBarButton16.Pushed)
                   Ui.Type(tb, "x")
                   ' With read-only off, the same key appends at the caret.
                   Assert.Equal("abc defx", Txt(f))
                   ' right-click Read Only [selected text]
                   SelectText(f, 0, 0, 0, 3)
                   ' MenuItem59 marks only the selected "abc" as read-only, so InsertText over
                   ' that selection is refused.
                   f.MenuItem59.PerformClick()
                   Assert.True(f.MenuItem59.Checked)
                   tb.InsertText("zzz")
                   Assert.Equal("abc defx", Txt(f))
                   SelectText(f, 0, 0, 0, 3)
                   f.MenuItem59.PerformClick()
                   ' Toggling it off on the same range lets the insert replace "abc" with "zzz".
                   tb.InsertText("zzz")
                   Assert.Equal("zzz defx", Txt(f))
               End Sub)
    End Sub

    ''' <summary>
    ''' Checks bracket completion on and off, wide caret, virtual space, and the two bracket
    ''' highlight choices with their INI keys.
    ''' </summary>
    <Fact>
    Public Sub FormatWideCaretVirtualSpaceAndBrackets()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   ' The message carries the menu check, the stored INI value, visibility and
                   ' text, to show why completion was off.
                   Assert.True(tb.AutoCompleteBrackets, f.MenuItem146.Checked & " " & IniValue("HeadBooleans", "AutoCompleteBrackets") & " " & f.Visible & tb.Text)
                   tb.Text = ""
                   ' With completion on, typing "(" adds its ")".
                   Ui.Type(tb, "f(")
                   Assert.Equal("f()", Txt(f))
                   ' MenuItem146 turns completion off, after which the "(" stays alone.
                   f.MenuItem146.PerformClick()
                   tb.Text = ""
                   Ui.Type(tb, "f(")
                   Assert.Equal("f(", Txt(f))
                   f.MenuItem171.PerformClick()
                   Assert.True(tb.WideCaret)
                   f.MenuItem171.PerformClick()
                   Assert.False(tb.WideCaret)
                   f.MenuItem43.PerformClick()
                   Assert.True(tb.VirtualSpace)
                   tb.Text = "ab"
                   tb.GoEnd()
                   ' The inner box gets focus so the arrow keys reach it.
                   tb.Controls.OfType(Of RichTextBox)().First().Focus()
                   ' With virtual space on, two Right presses carry the caret past the end of
                   ' "ab". Typing there fills the gap with two spaces, giving "ab  c".
                   Ui.Key(tb, Keys.Right)
                   Ui.Key(tb, Keys.Right)
                   Ui.Type(tb, "c")
                   Assert.Equal("ab  c", Txt(f))
                   ' MenuItem161 picks Strategy1 and 162 picks Strategy2. Each stores its own key
                   ' as True: Inside for 161 and Outside for 162.
                   f.MenuItem161.PerformClick()
                   Assert.Equal(BracketsHighlightStrategy.Strategy1, tb.BracketsHighlightStrategy)
                   f.MenuItem162.PerformClick()
                   Assert.Equal(BracketsHighlightStrategy.Strategy2, tb.BracketsHighlightStrategy)
                   Assert.Equal("True", IniValue("GeneralSettings", "BracketsHighlightOutside"))
                   f.MenuItem161.PerformClick()
                   Assert.Equal(BracketsHighlightStrategy.Strategy1, tb.BracketsHighlightStrategy)
                   Assert.Equal("True", IniValue("GeneralSettings", "BracketsHighlightInside"))
               End Sub)
    End Sub

    ''' <summary>
    ''' Covers window placement items, bars, margins, the current-line highlight, the document map
    ''' and zoom, each switched on and back off.
    ''' </summary>
    <Fact>
    Public Sub ViewWindowBarsMarginsDocumentMapAndZoom()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   f.MenuItem14.PerformClick()
                   Assert.True(f.TopMost)
                   f.MenuItem14.PerformClick()
                   Assert.False(f.TopMost)
                   ' MenuItem15 fills the primary screen: no border, topmost, at 0,0 and at the
                   ' monitor's size. The second click restores a sizable window that is not
                   ' topmost.
                   f.MenuItem15.PerformClick()
                   Assert.True(f.FormBorderStyle = FormBorderStyle.None AndAlso f.TopMost AndAlso f.Location = Point.Empty, f.Location.ToString() & f.TopMost)
                   Assert.Equal(SystemInformation.PrimaryMonitorSize, f.Size)
                   f.MenuItem15.PerformClick()
                   Assert.True(f.FormBorderStyle = FormBorderStyle.Sizable AndAlso Not f.TopMost)
                   ' MenuItem72 puts the window in the bottom right of the working area: its
                   ' location is the working size minus the window size.
                   f.MenuItem72.PerformClick()
                   Dim wa = Screen.PrimaryScreen.WorkingArea
                   Assert.Equal(New Point(wa.Width - f.Width, wa.Height - f.Height), f.Location)
                   f.MenuItem73.PerformClick()
                   f.MenuItem157.PerformClick()
                   Assert.False(f.ToolBar1.Visible OrElse f.StatusBar1.Visible)
                   f.MenuItem73.PerformClick()
                   f.MenuItem157.PerformClick()
                   Assert.True(f.ToolBar1.Visible AndAlso f.StatusBar1.Visible)
                   ' MenuItem17 and MenuItem48 switch line numbers and folding lines.
                   f.MenuItem17.PerformClick()
                   f.MenuItem48.PerformClick()
                   Assert.False(tb.ShowLineNumbers OrElse tb.ShowFoldingLines)
                   f.MenuItem17.PerformClick()
                   f.MenuItem48.PerformClick()
                   Assert.True(tb.ShowLineNumbers AndAlso tb.ShowFoldingLines)
                   ' MenuItem50 hides the current-line highlight by making it Transparent, and its
                   ' second click restores DimGray.
                   f.MenuItem50.PerformClick()
                   Assert.Equal(Color.Transparent, tb.CurrentLineColor)
                   f.MenuItem50.PerformClick()
                   Assert.Equal(Color.DimGray, tb.CurrentLineColor)
                   ' MenuItem137 places one DocumentMap bound to the editor in Panel2 and shows
                   ' it. The second click collapses Panel2 and removes the map.
                   f.MenuItem137.PerformClick()
                   Dim map = f.SplitContainer1.Panel2.Controls.OfType(Of DocumentMap)().Single()
                   Assert.Same(tb, map.Target)
                   Assert.False(f.SplitContainer1.Panel2Collapsed)
                   f.MenuItem137.PerformClick()
                   Assert.True(f.SplitContainer1.Panel2Collapsed)
                   Assert.Empty(f.SplitContainer1.Panel2.Controls)
                   ' Each zoom step is 10 percent. MenuItem98 goes from 100 to 110, two MenuItem99
                   ' clicks go down to 90, and MenuItem101 resets to 100. Status panel 3 follows
                   ' each change.
                   f.MenuItem98.PerformClick()
                   Assert.Equal(110, tb.Zoom)
                   Assert.Equal("Zoom: 110%", f.StatusBarPanel3.Text)
                   f.MenuItem99.PerformClick()
                   f.MenuItem99.PerformClick()
                   Assert.Equal("Zoom: 90%", f.StatusBarPanel3.Text)
                   f.MenuItem101.PerformClick()
                   Assert.Equal("Zoom: 100%", f.StatusBarPanel3.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' The summary message counts lines, words and characters, and the selected part.
    ''' </summary>
    <Fact>
    Public Sub FileSummaryCountsLinesWordsAndLetters()
        Ui.WithForm(Nothing, Sub(f)
                   f.FastColoredTextBox1.Text = "one two" & vbLf & "three"
                   SelectText(f, 0, 0, 0, 3)
                   ' The single message is taken without carriage returns so it can be matched
                   ' against vbLf-joined lines.
                   Dim m As String = AnswerMessages(AddressOf f.MenuItem131.PerformClick).Single().Replace(vbCr, "")
                   ' "one two" and "three" give 2 lines and 3 words. 13 is one more than the 12
                   ' characters on the two lines, space included, and the selection covers 3 of
                   ' them.
                   Assert.Contains("Total Lines: 2" & vbLf & "Total Words : 3" & vbLf & "Total Letters: 13" & vbLf & "Selected Characters: 3 / 13", m)
               End Sub)
    End Sub

    ''' <summary>
    ''' Choosing Dark saves its scheme and choice to the INI. A later form shows the dark theme, and
    ''' switching to Light saves that scheme too.
    ''' </summary>
    <Fact>
    Public Sub TextAreaThemesAreSavedAndLoaded()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   Assert.Equal(Color.White.ToArgb(), tb.BackColor.ToArgb())
                   ' MenuItem152 picks Dark and unchecks MenuItem150.
                   f.MenuItem152.PerformClick()
                   Assert.True(f.MenuItem152.Checked AndAlso Not f.MenuItem150.Checked)
                   Assert.Equal(Color.Black.ToArgb(), tb.BackColor.ToArgb())
                   Assert.Equal(Color.Khaki, tb.CurrentLineColor)
                   ' Colours are stored as the decimal text of ToArgb, and the theme choice as two
                   ' booleans under Theme Style.
                   Assert.Equal(Color.Black.ToArgb().ToString(), IniValue("Color Scheme - Dark", "BackColor"))
                   Assert.Equal("True", IniValue("Theme Style", "Dark"))
                   Assert.Equal("False", IniValue("Theme Style", "Light"))
               End Sub)
        ' The INI text is kept as the first run left it.
        Dim ini = File.ReadAllText(IniFile)
        Ui.Run(Sub()
                   Dim f As FrmMainForm = Ui.Start()
                   Try
                       ' The saved text is written back while the form started here is open, and
                       ' that form is closed before the next one is shown.
                       File.WriteAllText(IniFile, ini)
                   Finally
                       Ui.Close(f)
                   End Try
                   ' The next form is the project's default FrmMainForm instance, shown directly.
                   ' It must show the dark theme with white text and gold folding indicators.
                   Dim f2 As FrmMainForm = Mini_SC_Edit.My.MyProject.Forms.FrmMainForm
                   f2.Show()
                   Try
                       Dim tb = f2.FastColoredTextBox1
                       Assert.True(f2.MenuItem152.Checked)
                       Assert.Equal(Color.Black.ToArgb(), tb.BackColor.ToArgb())
                       Assert.Equal(Color.White.ToArgb(), tb.ForeColor.ToArgb())
                       Assert.Equal(Color.Gold.ToArgb(), tb.FoldingIndicatorColor.ToArgb())
                       ' Switching to Light stores the light BackColor in its own section.
                       f2.MenuItem150.PerformClick()
                       Assert.Equal(Color.White.ToArgb(), tb.BackColor.ToArgb())
                       Assert.Equal(Color.White.ToArgb().ToString(), IniValue("Color Scheme - Light", "BackColor"))
                       ' choosing the theme already chosen changes nothing
                       f2.MenuItem150.PerformClick()
                       Assert.True(f2.MenuItem150.Checked AndAlso Not f2.MenuItem152.Checked)
                   Finally
                       Ui.Close(f2)
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' Each of the 27 syntaxes must name itself in the status bar, check its menu item, colour the
    ''' keyword of a sample and leave its last character in the default colour.
    ''' </summary>
    <Fact>
    Public Sub EveryLanguageSetsTheStatusBarAndColoursAKeyword()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   ' Each entry pairs a syntax item with its status bar name and a sample line.
                   Dim samples = New Dictionary(Of MenuItem, String()) From {
                       {f.Custom1, {"TXT", "if x"}}, {f.AdaSyntaxMenuItem, {"Ada", "begin x"}}, {f.AsmSyntaxMenuItem, {"Assembly", "mov x"}},
                       {f.AUTOIT1, {"AutoIt", "Func x"}}, {f.Batch1, {"Batch", "echo x"}}, {f.Csharp1, {"C#", "class x"}}, {f.CppMenuItem, {"C++", "class x"}},
                       {f.CSS1, {"CSS", "color: red;"}}, {f.EIFFEL1, {"Eiffel", "class x"}}, {f.HASKELL1, {"Haskell", "where x"}}, {f.HtmlMenuItem, {"HTML", "<b> x"}},
                       {f.InfSyntaxMenuItem, {"INF", "[x] y"}}, {f.IniMenuItem, {"INI", "[x] y"}}, {f.JavaScriptMenuItem, {"JS", "var x"}}, {f.LISP1, {"LISP", "defun x"}},
                       {f.LuaMenuItem, {"Lua", "local x"}}, {f.ObjectiveCMenuItem, {"Obj-C", "self x"}}, {f.PASCAL1, {"Pascal", "begin x"}}, {f.PERL1, {"Perl", "my x"}},
                       {f.PhpMenuItem, {"PHP", "echo x"}}, {f.PYTHON1, {"Python", "def x"}}, {f.SCALA1, {"Scala", "val x"}}, {f.SHELL1, {"Shell", "echo x"}},
                       {f.SQL1, {"SQL", "select x"}}, {f.VisualBasicMenuItem, {"VB", "Dim x"}}, {f.VhdlSyntaxMenuItem, {"VHDL", "begin x"}}, {f.XML1, {"XML", "<b> x"}}}
                   ' Pinning the count at 27 keeps an entry from being dropped unnoticed.
                   Assert.Equal(27, samples.Count)
                   For Each kv In samples
                       tb.Text = kv.Value(1)
                       ' The text is set before the syntax is chosen, so choosing it must restyle
                       ' text already present.
                       kv.Key.PerformClick()
                       Assert.Equal("Syntax: " & kv.Value(0), f.StatusBarPanel2.Text)
                       Assert.True(kv.Key.Checked, kv.Value(0))
                       ' Index 1 is the second character of the sample, inside its first word.
                       Dim colour As Color = ColorAt(f, 1)
                       ' TXT colours nothing, so its character keeps ForeColor; every other syntax
                       ' must give it another colour.
                       If kv.Key Is f.Custom1 Then
                           Assert.Equal(tb.ForeColor.ToArgb(), colour.ToArgb())
                       Else
                           Assert.True(colour.ToArgb() <> tb.ForeColor.ToArgb(), kv.Value(0))
                       End If
                       ' The last character ("x", "y" or ";") must keep ForeColor under every
                       ' syntax. The message shows both colours read.
                       Assert.True(tb.ForeColor.ToArgb() = ColorAt(f, kv.Value(1).Length - 1).ToArgb(), kv.Value(0) & ColorAt(f, kv.Value(1).Length - 1).ToString() & colour.ToString())
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' ToolBar.OnButtonClick is protected, so it is invoked through reflection with the button at
    ''' index as the clicked one. Indices count every button, separators included.
    ''' </summary>
    Private Shared Sub ClickButton(ByVal f As FrmMainForm, ByVal index As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ToolBar1, {New ToolBarButtonClickEventArgs(f.ToolBar1.Buttons(index))})
    End Sub

    ''' <summary>Waits for the stand-in opener to log a line and returns the log.</summary>
    Private Shared Function WaitForLog(ByVal log As String, ByVal lines As Integer) As String()
        ' Polls up to 300 times, calling Pump(1) between reads, and returns the lines as soon as
        ' the log holds at least the wanted number.
        For i As Integer = 1 To 300
            If File.Exists(log) AndAlso File.ReadAllLines(log).Length >= lines Then Return File.ReadAllLines(log)
            Pump(1)
        Next
        ' When the polls run out, it returns whatever the log holds, or an empty array if no log
        ' exists, so the caller's assert shows what is missing.
        Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
    End Function

    ''' <summary>
    ''' The status panels show length and line count, syntax, zoom and 1-based caret place.
    ''' Selection-dependent buttons follow the selection.
    ''' </summary>
    <Fact>
    Public Sub StatusBarShowsLengthLinesPlaceSyntaxAndZoom()
        Ui.WithForm(Nothing, Sub(f)
                   ' Pump is called before the panels are read, here and after the text change.
                   Pump()
                   ' An empty document counts as length 0 with one line.
                   Assert.Equal("Length: 0 Lines: 1", f.StatusBarPanel1.Text)
                   Assert.Equal("Syntax: TXT", f.StatusBarPanel2.Text)
                   Assert.Equal("Zoom: 100%", f.StatusBarPanel3.Text)
                   f.FastColoredTextBox1.Text = "ab" & vbLf & "cde"
                   ' The caret at Place(2, 1) shows as the 1-based "Ln 2 Col 3".
                   SelectText(f, 1, 2, 1, 2)
                   Pump()
                   ' Length is compared with the control's own Text.Length, so the check holds for
                   ' whatever line ending the control uses.
                   Assert.Equal("Length: " & f.FastColoredTextBox1.Text.Length & " Lines: 2", f.StatusBarPanel1.Text)
                   Assert.Equal("Ln 2 Col 3", f.StatusBarPanel4.Text)
                   f.PYTHON1.PerformClick()
                   Assert.Equal("Syntax: Python", f.StatusBarPanel2.Text)
                   ' Setting Zoom directly, without the menu, must also update panel 3.
                   f.FastColoredTextBox1.Zoom = 150
                   Assert.Equal("Zoom: 150%", f.StatusBarPanel3.Text)
                   ' selection-dependent buttons follow the selection
                   Assert.False(f.ToolBarButton12.Enabled)
                   SelectText(f, 0, 0, 0, 2)
                   Assert.True(f.ToolBarButton12.Enabled AndAlso f.ToolBarButton13.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ToolbarButtonsDoTheirMenuJobs()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   tb.Text = "abc"
                   SelectText(f, 0, 0, 0, 1)
                   ' Index 7 copies the selected "a" and index 6 cuts it, leaving "bc". Index 8
                   ' then pastes at the end, giving "bca".
                   ClickButton(f, 7)
                   Assert.Equal("a", Clipboard.GetText())
                   ClickButton(f, 6)
                   Assert.Equal("bc", Txt(f))
                   tb.GoEnd()
                   ClickButton(f, 8)
                   Assert.Equal("bca", Txt(f))
                   Assert.True(f.ToolBarButton6.Enabled)
                   ' Index 10 undoes the paste and index 11 redoes it.
                   ClickButton(f, 10)
                   Assert.Equal("bc", Txt(f))
                   Assert.True(f.ToolBarButton7.Enabled)
                   ClickButton(f, 11)
                   Assert.Equal("bca", Txt(f))
                   ' Indices 13 and 14 bookmark and unbookmark the caret line.
                   ClickButton(f, 13)
                   Assert.Single(tb.Bookmarks)
                   ClickButton(f, 14)
                   Assert.Empty(tb.Bookmarks)
                   ' Index 16 turns word wrap off, which is on by default, and index 17 turns
                   ' read-only on. The second click on 17 turns it off again so the text can still
                   ' change.
                   ClickButton(f, 16)
                   Assert.False(tb.WordWrap OrElse f.ToolBarButton15.Pushed)
                   ClickButton(f, 17)
                   Assert.True(tb.ReadOnly AndAlso f.ToolBarButton16.Pushed)
                   ClickButton(f, 17)
                   ' buttons without a job (separators) change nothing
                   For Each i As Integer In {0, 5, 9, 12, 15}
                       ClickButton(f, i)
                   Next
                   Assert.Equal("bca", Txt(f))
                   ' The prompt raised by index 1 is answered No in advance. The document becomes
                   ' empty and the tab is titled Untitled.
                   Dialogs.Answer("No")
                   ClickButton(f, 1)
                   Assert.Equal("", Txt(f))
                   Assert.Equal("Untitled", f.FaTabStripItem1.Title)
               End Sub)
    End Sub

    ''' <summary>
    ''' Right-click menu items are enabled only when there is text. Line markers paint the caret
    ''' line, Clear Current Line removes it, and a new document drops the marks.
    ''' </summary>
    <Fact>
    Public Sub RightClickMenuClearLineAndLineMarkers()
        Ui.WithForm(Nothing, Sub(f)
                   Dim tb = f.FastColoredTextBox1
                   ' an empty document: Select All and Clear Current Line are disabled
                   Popup(f.ContextMenu1)
                   ' On an empty document, with the context menu popped up, Select All,
                   ' MenuItem168 and MenuItem90 are disabled.
                   Assert.False(f.SelectAllToolStripMenuItem1.Enabled OrElse f.MenuItem168.Enabled OrElse f.MenuItem90.Enabled)
                   tb.Text = "a" & vbLf & "b" & vbLf & "c"
                   SelectText(f, 0, 0, 0, 1)
                   Popup(f.ContextMenu1)
                   Assert.True(f.SelectAllToolStripMenuItem1.Enabled AndAlso f.MenuItem168.Enabled AndAlso f.MenuItem90.Enabled AndAlso f.MenuItem59.Enabled)
                   ' Each marker item paints the caret line's background with its colour;
                   ' MenuItem60 sets Transparent.
                   Dim marks = New Dictionary(Of MenuItem, Color) From {{f.MenuItem62, Color.LightCoral}, {f.MenuItem63, Color.Yellow}, {f.MenuItem31, Color.Violet}, {f.MenuItem64, Color.LightGreen}, {f.MenuItem70, Color.FromArgb(153, 180, 209)}, {f.MenuItem136, Color.LightGray}, {f.MenuItem60, Color.Transparent}}
                   For Each kv In marks
                       SelectText(f, 1, 0, 1, 0)
                       kv.Key.PerformClick()
                       Assert.Equal(kv.Value.ToArgb(), DirectCast(tb(1).BackgroundBrush, SolidBrush).Color.ToArgb())
                   Next
                   SelectText(f, 1, 0, 1, 0)
                   f.MenuItem168.PerformClick()
                   Assert.Equal("a" & vbLf & "c", Txt(f))
                   f.SelectAllToolStripMenuItem1.PerformClick()
                   ' SelectedText without carriage returns must equal the whole text.
                   Assert.Equal(Txt(f), tb.SelectedText.Replace(vbCr, ""))
                   ' a mark goes with its text: New Document leaves none
                   SelectText(f, 0, 0, 0, 0)
                   f.MenuItem62.PerformClick()
                   Dialogs.Answer("No")
                   f.MenuItem66.PerformClick()
                   Assert.Null(tb(0).BackgroundBrush)
               End Sub)
    End Sub

    ''' <summary>
    ''' The three web searches must each launch the search URL for the selected text. With no
    ''' selection, the More menu disables them.
    ''' </summary>
    <Fact(Skip:="Mono 6.8 (Debian) never runs xdg-open for Process.Start of a URL: it finds the handler on PATH and then returns 'Cannot find the specified file'")>
    Public Sub WebSearchesHandTheUrlToTheBrowser()
        Ui.Run(Sub()
                   ' A fresh log path per run, named by a new GUID, so lines left by earlier runs
                   ' cannot satisfy the wait.
                   Dim log As String = Path.Combine(Path.GetTempPath(), "sce-search-" & Guid.NewGuid().ToString("N") & ".log")
                   ' The variable is set before the form starts and cleared in Finally.
                   Environment.SetEnvironmentVariable("STUBS_BIN_LOG", log)
                   Dim f As FrmMainForm = Ui.Start()
                   Try
                       f.FastColoredTextBox1.Text = "mini editor & more"
                       f.FastColoredTextBox1.SelectAll()
                       Popup(f.MenuItem82)
                       Assert.True(f.MenuItem84.Enabled AndAlso f.MenuItem85.Enabled AndAlso f.MenuItem104.Enabled)
                       ' Each search is waited for before the next starts, so the log lines come
                       ' in order: Google, Yahoo, Wikipedia.
                       f.MenuItem84.PerformClick()
                       WaitForLog(log, 1)
                       f.MenuItem104.PerformClick()
                       WaitForLog(log, 2)
                       f.MenuItem85.PerformClick()
                       Dim lines = WaitForLog(log, 3)
                       ' The selected text is form-encoded: spaces become "+" and "&" becomes
                       ' "%26".
                       Assert.Contains("http://www.google.com/search?q=mini+editor+%26+more", lines(0))
                       Assert.Contains("http://search.yahoo.com/search?p=mini+editor+%26+more", lines(1))
                       Assert.Contains("http://wikipedia.org/wiki/Special:Search?search=mini+editor+%26+more", lines(2))
                       ' nothing selected: the More menu disables the searches
                       f.FastColoredTextBox1.GoEnd()
                       Popup(f.MenuItem82)
                       Assert.False(f.MenuItem84.Enabled OrElse f.MenuItem85.Enabled OrElse f.MenuItem104.Enabled)
                   Finally
                       Ui.Close(f)
                       Environment.SetEnvironmentVariable("STUBS_BIN_LOG", Nothing)
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' Execute Code refuses a document with no file. Once the document is saved as a script, it
    ''' runs that script, which the log proves.
    ''' </summary>
    <Fact>
    Public Sub ExecuteCodeRunsTheSavedFileAndRefusesAnUnsavedOne()
        Ui.Run(Sub()
                   Dim dir As String = NewFolder()
                   Dim log As String = Path.Combine(dir, "open.log"), file As String = Path.Combine(dir, "run.sh")
                   ' The script appends "ran" and its own path to the file named by STUBS_BIN_LOG,
                   ' so a log line proves it was started.
                   IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "echo ran ""$0"" >> ""$STUBS_BIN_LOG""" & vbLf)
                   ' chmod makes the script executable and is waited for before the form starts.
                   Process.Start("chmod", "+x """ & file & """").WaitForExit()
                   Environment.SetEnvironmentVariable("STUBS_BIN_LOG", log)
                   Dim f As FrmMainForm = Ui.Start()
                   Try
                       ' Before the document has a path, MenuItem71 shows one message starting
                       ' "File must be saved".
                       Assert.StartsWith("File must be saved", AnswerMessages(AddressOf f.MenuItem71.PerformClick).Single())
                       ' The next file dialog is answered with the script's path. MenuItem23 saves
                       ' there and stores the path in the tab's Tag.
                       Dialogs.AnswerFile(file)
                       f.MenuItem23.PerformClick()
                       Assert.Equal(file, f.FaTabStripItem1.Tag)
                       f.MenuItem71.PerformClick()
                       ' The single log line must contain the script path.
                       Assert.Contains(file, WaitForLog(log, 1).Single())
                   Finally
                       Ui.Close(f)
                       Environment.SetEnvironmentVariable("STUBS_BIN_LOG", Nothing)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ScreenshotOfTheTextAreaIsSavedAsAnImage()
        ' A unique temporary PNG path for each run.
        Dim file As String = Path.Combine(Path.GetTempPath(), "sce-shot-" & Guid.NewGuid().ToString("N") & ".png")
        Ui.WithForm(Nothing, Sub(f)
                   f.FastColoredTextBox1.Text = "shot"
                   Dialogs.AnswerFile(file)
                   ' MenuItem103 takes the answered file name and saves an image exactly the size
                   ' of the editor control.
                   f.MenuItem103.PerformClick()
                   ' Using disposes the image, which releases the file.
                   Using img As Image = Image.FromFile(file)
                       Assert.Equal(f.FastColoredTextBox1.Size, img.Size)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Checking MenuItem74 writes an "Edit with" shell command for every file type under the
    ''' current user's classes. Unchecking removes the key again, and each state is stored in the
    ''' INI.
    ''' </summary>
    <Fact>
    Public Sub WinContextMenuIntegrationWritesAndRemovesTheRegistryKeys()
        Const key As String = "Software\Classes\*\shell\Edit with Mini SC Edit"
        Ui.WithForm(Nothing, Sub(f)
                   f.MenuItem74.PerformClick()
                   Assert.True(f.MenuItem74.Checked)
                   Using k = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(key & "\command")
                       ' The command is the quoted path of "Mini SC Edit.exe" in the program
                       ' folder, followed by a quoted "%1" for the clicked file.
                       Assert.Equal("""" & Path.Combine(Application.StartupPath, "Mini SC Edit.exe") & """ ""%1""", CStr(k.GetValue("")))
                   End Using
                   Assert.Equal("True", IniValue("GeneralSettings", "WindowsIntegration"))
                   f.MenuItem74.PerformClick()
                   ' Unchecking deletes the whole key, not just its command subkey, and stores
                   ' False.
                   Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(key))
                   Assert.Equal("False", IniValue("GeneralSettings", "WindowsIntegration"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Ui.WithForm(Nothing, Sub(f)
                   Dim version As String = Nothing
                   ' MenuItem42 opens FrmAbout. Label6's text is kept, and Button1 closes the
                   ' dialog.
                   WithDialog(Of FrmAbout)(AddressOf f.MenuItem42.PerformClick, Sub(d)
                       version = d.Label6.Text
                       d.Button1.PerformClick()
                   End Sub)
                   Assert.StartsWith("Version ", version)
                   ' The main form must be enabled again after the About box closes.
                   Assert.True(f.Enabled)
               End Sub)
    End Sub

End Class
