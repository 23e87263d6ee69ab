Imports System.Reflection

''' <summary>The Edit menu's paragraph jobs, the Format menu, the format bar and the editor's links and line numbers, clicked on the real main window.</summary>
Public Class FormatTests
    ''' <summary>
    ''' INI text handed to Ui.WithMain as settings, the same three lines as in the other test
    ''' classes.
    ''' </summary>
    Private Const NoWelcome As String = "[Program]" & vbCrLf & "ShowWelcome=True" & vbCrLf & "OneInstance=1" & vbCrLf
    Private main As RichEdit.FrmMain
    ''' <summary>
    ''' Cached editor of the selected tab; a test that opens a new tab must read it again, as the
    ''' line numbers test does.
    ''' </summary>
    Private box As RichTextBox

    Private Sub WithMain(ByVal body As Action)
        Ui.WithMain(NoWelcome, Sub(m)
                                   main = m
                                   ' The editor is taken once, at start, for the tab selected
                                   ' then.
                                   box = Ui.Editor(m)
                                   body()
                               End Sub)
    End Sub

    ''' <summary>Opens the colour dialog through open and answers it by clicking one of its base colours, then OK.</summary>
    Private Shared Sub PickColour(ByVal open As Action)
        WithDialog(Of Form)(open, Sub(f)
            ' Clicks the swatch at index 21 among its siblings in the colour dialog; the font
            ' colour test below expects it to give (64, 128, 128).
            Click(Descendants(f).First(Function(c) c.GetType().Name = "SmallColorControl" AndAlso c.Parent.Controls.IndexOf(c) = 21))
            FindButton(f, "OK").PerformClick()
        End Sub, Function(f) f.Text = "Color")
    End Sub

    <Fact>
    Public Sub ParagraphJobsAlignmentIndentsBulletsAndProtection()
        WithMain(Sub()
                     box.Text = "one" & vbLf & "two"
                     box.Select(0, 3)
                     main.ITEM_AlignCenter.PerformClick()
                     Assert.Equal(HorizontalAlignment.Center, box.SelectionAlignment)
                     main.ITEM_AlignRight.PerformClick()
                     Assert.Equal(HorizontalAlignment.Right, box.SelectionAlignment)
                     ' And, not AndAlso, so both marks are read; the toolbar's alignment buttons
                     ' follow the menu, and only the right one is checked.
                     Assert.True(main.TBAR_AlignRight.Checked And Not main.TBAR_AlignCenter.Checked)
                     main.ITEM_AlignLeft.PerformClick()
                     Assert.Equal(HorizontalAlignment.Left, box.SelectionAlignment)
                     ' The toolbar button sets the alignment too and clears the left button's
                     ' check.
                     main.TBAR_AlignCenter.PerformClick()
                     Assert.Equal(HorizontalAlignment.Center, box.SelectionAlignment)
                     Assert.False(main.TBAR_AlignLeft.Checked)
                     ' Bullet indent presets and the Format menu's +/- steps of 5.
                     Dim presets = {main.btIndent5, main.btIndent10, main.btIndent15, main.btIndent20, main.btIndent25}
                     ' Preset i sets a bullet indent of 5 * (i + 1): 5, 10, 15, 20 and then 25.
                     For i = 0 To 4
                         presets(i).PerformClick()
                         Assert.Equal(5 * (i + 1), box.BulletIndent)
                     Next
                     ' Increase adds 5 to the 25 left by the last preset, giving 30; decrease
                     ' takes it back to 25, and None sets 0.
                     main.ITEM_IncreaseIndent2.PerformClick()
                     Assert.Equal(30, box.BulletIndent)
                     main.ITEM_DecreaseIndent2.PerformClick()
                     Assert.Equal(25, box.BulletIndent)
                     main.ITEM_IndentNone2.PerformClick()
                     Assert.Equal(0, box.BulletIndent)
                     ' Mono's RichTextBox keeps no paragraph indent, bullet or protection: the clicks run, only the marks can be read.
                     For Each preset In {main.mnuIndent5, main.mnuIndent10, main.mnuIndent15, main.mnuIndent20, main.mnuIndent25, main.ITEM_IndentNone, main.ITEM_IncreaseIndent, main.ITEM_DecreaseIndent}
                         preset.PerformClick()
                     Next
                     main.ITEM_BulletStyle.PerformClick()
                     ' The menu item and the toolbar button share one check state: setting either
                     ' one checks both, and the toolbar click clears both.
                     Assert.True(main.ITEM_BulletStyle.Checked And main.TBAR_BulletPoints.Checked)
                     main.TBAR_BulletPoints.PerformClick()
                     Assert.False(main.ITEM_BulletStyle.Checked)
                     main.ITEM_ProtectSelectedText.PerformClick()
                     Assert.True(main.ITEM_ProtectSelectedText.Checked)
                     main.ITEM_ProtectSelectedText.PerformClick()
                     Assert.False(main.ITEM_ProtectSelectedText.Checked)
                     ' None of the paragraph jobs changed the text itself.
                     Assert.Equal("one" & vbLf & "two", box.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub FormatBarStylesFontsColoursAndOffsets()
        WithMain(Sub()
                     box.Text = "word"
                     box.Select(0, 4)
                     ' Each style is switched on and then off again, so every check starts from
                     ' plain text.
                     For Each pair In {Tuple.Create(main.TBAR_Bold, FontStyle.Bold), Tuple.Create(main.TBAR_Italic, FontStyle.Italic),
                                       Tuple.Create(main.TBAR_Underline, FontStyle.Underline), Tuple.Create(main.TBAR_Strikeout, FontStyle.Strikeout)}
                         pair.Item1.PerformClick()
                         Assert.True(box.SelectionFont.Style.HasFlag(pair.Item2))
                         pair.Item1.PerformClick()
                         Assert.False(box.SelectionFont.Style.HasFlag(pair.Item2))
                     Next
                     ' Font name typed with Enter; size picked from the list while the box has the focus.
                     main.cmbFont.Text = "DejaVu Serif"
                     ' The typed name only takes effect when Enter is sent to the combo box.
                     Ui.Type(main.cmbFont.ComboBox, vbCr)
                     Assert.Equal("DejaVu Serif", box.SelectionFont.Name)
                     box.Select(0, 4)
                     ' The size list applies a picked size only while it has the focus.
                     main.cmbFontSize.Focus()
                     main.cmbFontSize.SelectedItem = "20"
                     Assert.Equal(20.0F, box.SelectionFont.Size)
                     ' The chosen size is also written to INI.ini.
                     Assert.Contains("Size=20", File.ReadAllText(Ui.Setting("INI.ini")))
                     PickColour(AddressOf main.TBAR_SelFontColor.PerformClick)
                     Dim text = box.SelectionColor
                     Assert.Equal(Color.FromArgb(64, 128, 128).ToArgb(), text.ToArgb())
                     PickColour(AddressOf main.TBAR_SelBackColor.PerformClick)
                     ' The back colour is picked from the same swatch, so it must equal the text
                     ' colour just read.
                     Assert.Equal(text.ToArgb(), box.SelectionBackColor.ToArgb())
                     ' Cancelled: the colour stays.
                     WithDialog(Of Form)(AddressOf main.TBAR_SelFontColor.PerformClick, Sub(f) FindButton(f, "Cancel").PerformClick(), Function(f) f.Text = "Color")
                     Assert.Equal(text, box.SelectionColor)
                     ' Mono keeps no character offset; super- and subscript rule each other out.
                     main.TBAR_Superscript.PerformClick()
                     main.TBAR_Subscript.PerformClick()
                     ' Subscript clears superscript, so only the last one clicked stays checked.
                     Assert.True(main.TBAR_Subscript.Checked And Not main.TBAR_Superscript.Checked)
                 End Sub)
    End Sub

    <Fact>
    Public Sub FormatMenuCursorWordWrapAndFont()
        WithMain(Sub()
                     main.CrossToolStripMenuItem.PerformClick()
                     Assert.Equal(Cursors.Cross, box.Cursor)
                     main.IBeamToolStripMenuItem.PerformClick()
                     Assert.Equal(Cursors.IBeam, box.Cursor)
                     ' The menu item flips word wrap and the toolbar button flips it back, so each
                     ' click is checked against the starting value.
                     Dim wrap = box.WordWrap
                     main.ITEM_WordWrap.PerformClick()
                     Assert.NotEqual(wrap, box.WordWrap)
                     main.TBAR_WordWrap.PerformClick()
                     Assert.Equal(wrap, box.WordWrap)
                     WithDialog(Of Form)(AddressOf main.ITEM_Font.PerformClick, Sub(f)
                         ' The sizes list is found as the first list box that holds "20".
                         Dim sizes = Descendants(f).OfType(Of ListBox)().First(Function(l) l.Items.Contains("20"))
                         sizes.SelectedItem = "20"
                         FindButton(f, "OK").PerformClick()
                     End Sub, Function(f) f.Text = "Font")
                     Assert.Equal(20.0F, box.Font.Size)
                     ' Cancelled from the format bar's font button: the font stays.
                     WithDialog(Of Form)(AddressOf main.TBAR_SelFont.PerformClick, Sub(f) FindButton(f, "Cancel").PerformClick(), Function(f) f.Text = "Font")
                     Assert.Equal(20.0F, box.Font.Size)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ReadAloudSpeaksThroughEspeakAndStops()
        WithMain(Sub()
                     ' Any earlier wav file is deleted, so finding one afterwards shows that this
                     ' run spoke.
                     Dim wav = Path.Combine(Path.GetTempPath(), "SpeechSynthesizer.wav")
                     File.Delete(wav)
                     ' 3000 repetitions make the speech long enough to still be running after the
                     ' half-second wait.
                     box.Text = String.Join(" ", Enumerable.Repeat("Reading this text aloud.", 3000))
                     Ui.Wait(500)
                     Assert.Equal("&Read Text Aloud", main.ITEM_ReadText.Text)
                     main.ITEM_ReadText.PerformClick()
                     Ui.Wait(500)
                     ' While speaking, the item's caption turns into the stop command; a second
                     ' click stops and brings the first caption back.
                     Assert.Equal("&Stop Read Aloud", main.ITEM_ReadText.Text)
                     Assert.True(File.Exists(wav))
                     main.ITEM_ReadText.PerformClick()
                     Ui.Wait(500)
                     Assert.Equal("&Read Text Aloud", main.ITEM_ReadText.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SpellCheckReplacesAMisspeltWordAndReportsAMissingDictionary()
        WithMain(Sub()
                     box.Text = "speling is fine"
                     ' The check ends with its message that it is complete.
                     AnswerMessages(Sub() WithDialog(Of Form)(AddressOf main.ITEM_SpellCheck.PerformClick, Sub(f)
                         ' The suggestion "spelling" is chosen in the first list box and Replace
                         ' puts it in place of "speling".
                         Descendants(f).OfType(Of ListBox)().First().SelectedItem = "spelling"
                         FindButton(f, "Replace").PerformClick()
                     End Sub, Function(f) f.Text = "Spell Check"))
                     Assert.Equal("spelling is fine", box.Text)
                     Dim dic = Ui.Setting("En-US.dic")
                     ' The dictionary is moved aside to get the message that reports it missing,
                     ' and the Finally moves it back even when an assert fails.
                     File.Move(dic, dic & ".away")
                     Try
                         Assert.Contains("En-US.dic was not found", AnswerMessages(AddressOf main.ITEM_SpellCheck.PerformClick).Single())
                     Finally
                         File.Move(dic & ".away", dic)
                     End Try
                 End Sub)
    End Sub

    ''' <summary>Find and Replace open the finder on their page with the selected text; its searches are tested with the dialogs.</summary>
    <Fact>
    Public Sub FindAndReplaceOpenTheFinderWithTheSelection()
        WithMain(Sub()
                     box.Text = "a cat sat"
                     box.Select(2, 3)
                     main.ITEM_Find.PerformClick()
                     ' The finder is the project's default form instance, the same one both the
                     ' Find and Replace items open.
                     Dim finder = RichEdit.My.MyProject.Forms.FrmTextFinder
                     Assert.True(finder.Visible)
                     Assert.Equal(0, finder.TabControl1.SelectedIndex)
                     Assert.Equal("cat", finder.cmbFind1.Text)
                     main.TBAR_Replace.PerformClick()
                     ' Replace opens page 1 of the same finder and puts the selected "cat" in that
                     ' page's own search box.
                     Assert.Equal(1, finder.TabControl1.SelectedIndex)
                     Assert.Equal("cat", finder.cmbFind2.Text)
                     ' Nothing selected: an empty search, which cannot be started.
                     box.Select(0, 0)
                     main.TBAR_Find.PerformClick()
                     Assert.Equal("", finder.cmbFind1.Text)
                     ' With an empty search box, Find next stays disabled.
                     Assert.False(finder.BTN_FindNext.Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ScrollToCaretBringsTheCaretBackIntoView()
        WithMain(Sub()
                     ' 200 lines give enough text for the view to scroll.
                     box.Text = String.Join(vbLf, Enumerable.Range(1, 200).Select(Function(i) "line" & i))
                     box.SelectionStart = box.TextLength
                     Ui.Wait(100)
                     ' The character at the top-left corner records which part of the text is in
                     ' view with the caret at the end.
                     Dim atEnd = box.GetCharIndexFromPosition(New Point(1, 1))
                     For i = 1 To 5
                         ' OnMouseWheel is protected, so it is called through reflection; each
                         ' call with a delta of 120 scrolls the view toward the start.
                         GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New MouseEventArgs(MouseButtons.None, 0, 5, 5, 120)})
                     Next
                     Assert.True(box.GetCharIndexFromPosition(New Point(1, 1)) < atEnd)
                     main.ITEM_ScrollToCaret.PerformClick()
                     Ui.Wait(100)
                     ' After Scroll to caret the same character is at the top again as before the
                     ' wheel moves.
                     Assert.Equal(atEnd, box.GetCharIndexFromPosition(New Point(1, 1)))
                 End Sub)
    End Sub

    ''' <summary>The picture goes in through the clipboard, which under Mono takes no image, so the document stays as it is; a file that is no image is reported.</summary>
    <Fact>
    Public Sub ImageIsReadFromTheChosenFileAndAFileThatIsNoImageIsSkipped()
        WithMain(Sub()
                     Dim folder = NewFolder()
                     Try
                         Dim png = Path.Combine(folder, "dot.png")
                         ' A real 4 by 4 PNG is saved, next to a file that only has a .png name.
                         Using b As New Bitmap(4, 4)
                             b.Save(png, Imaging.ImageFormat.Png)
                         End Using
                         Dim bad = Path.Combine(folder, "bad.png")
                         File.WriteAllText(bad, "no image")
                         box.Text = "ab"
                         For Each name In {bad, png}
                             ' The clipboard gets text before each pick: the bad file leaves it
                             ' there, while the image job replaces it, so ContainsText is False
                             ' afterwards.
                             Clipboard.SetText("kept")
                             AnswerFile(name)
                             Dim said = AnswerMessages(AddressOf main.ITEM_Image.PerformClick)
                             Assert.Equal(name = bad, Clipboard.ContainsText())
                             ' Only the bad file brings up a message, so exactly one is said for
                             ' it and none for the image.
                             Assert.Equal(name = bad, said.Count = 1)
                         Next
                         ' Neither pick changed the document.
                         Assert.Equal("ab", box.Text)
                     Finally
                         Directory.Delete(folder, True)
                     End Try
                 End Sub)
    End Sub

    ''' <summary>Mono's Process.Start of a URL finds no handler, so following a link ends in its error path.</summary>
    <Fact>
    Public Sub LinksAskBeforeFollowingAndLineNumbersFollowTheLines()
        Dim ini = Ui.Setting("RichEdit.ini")
        ' Line numbers are switched on in RichEdit.ini before the window starts, and the Finally
        ' deletes the file again.
        File.WriteAllText(ini, "[RichEdit Settings]" & vbCrLf & "Line Numbers=True" & vbCrLf)
        Try
            WithMain(Sub()
                         ' A new tab is opened and its editor taken, so the numbers control found
                         ' next belongs to a tab created with the setting on.
                         main.ITEM_NewTab.PerformClick()
                         box = Ui.Editor(main)
                         Dim numbers = main.TabControl1.SelectedTab.Controls.OfType(Of RichEdit.LineNumbers_For_RichTextBox)().Single()
                         Assert.Same(box, numbers.ParentRichTextBox)
                         box.Text = String.Join(vbLf, Enumerable.Range(1, 9))
                         ' Going from nine lines to ten needs a second digit, so the numbers
                         ' control widens.
                         Dim narrow = numbers.Width
                         box.AppendText(vbLf & "10")
                         Assert.True(numbers.Width > narrow)
                         ' The numbers control stays level with the editor's top edge.
                         Assert.Equal(box.Top, numbers.Top)
                         ' OnLinkClicked is protected on RichTextBox, so a link click is raised
                         ' through reflection.
                         Dim click = GetType(RichTextBox).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance)
                         ' A unique URL, so the log check below cannot match a line written by
                         ' another run.
                         Dim url = "http://example.test/" & Guid.NewGuid().ToString("N")
                         ' The question names the URL and is answered "Yes"; Single shows it is
                         ' the only message.
                         Assert.Contains("browse to " & url, AnswerMessages(Sub() click.Invoke(box, {New LinkClickedEventArgs(url)}), "Yes").Single())
                         ' The log path comes from STUBS_BIN_LOG, or else stubs-bin.log in TMPDIR,
                         ' with /tmp when TMPDIR is not set.
                         Dim opened = If(Environment.GetEnvironmentVariable("STUBS_BIN_LOG"), Path.Combine(If(Environment.GetEnvironmentVariable("TMPDIR"), "/tmp"), "stubs-bin.log"))
                         Assert.False(File.Exists(opened) AndAlso File.ReadAllText(opened).Contains(url))
                         ' Not a link it may browse to: nothing is asked.
                         Assert.Empty(AnswerMessages(Sub()
                                                         ' The wait gives any late message time to appear
                                                         ' before AnswerMessages returns its list, which must
                                                         ' be empty.
                                                         click.Invoke(box, {New LinkClickedEventArgs("file:///etc/passwd")})
                                                         Ui.Wait(300)
                                                     End Sub))
                     End Sub)
        Finally
            File.Delete(ini)
        End Try
    End Sub

    ''' <summary>A line break counts one character, as in the RichTextBox's text. Mono loses a selection across a break after such an edit, so repeated moves are not tested.</summary>
    <Fact>
    Public Sub MoveLineUpAndDownSwapWithTheNeighbour()
        WithMain(Sub()
                     ' Typed Enter breaks are single LFs: "one" and its break cover offsets 0 to
                     ' 3, so offset 5 is inside "two".
                     Ui.Type(box, "one" & vbCr & "two" & vbCr & "three")
                     box.Select(5, 0)
                     ' The caret's line swaps with the one above it, giving "two", "one", "three".
                     main.ITEM_MoveLineUp.PerformClick()
                     Assert.Equal({"two", "one", "three"}, box.Lines)
                     box.Text = "a" & vbLf & "b" & vbLf & "c"
                     box.Select(0, 0)
                     ' The caret on the first line moves that line below its neighbour.
                     main.ITEM_MoveLineDown.PerformClick()
                     Assert.Equal("b" & vbLf & "a" & vbLf & "c", box.Text)
                     ' The first line has nothing above it: nothing moves.
                     box.Select(0, 0)
                     main.ITEM_MoveLineUp.PerformClick()
                     Assert.Equal("b" & vbLf & "a" & vbLf & "c", box.Text)
                 End Sub)
    End Sub
End Class
