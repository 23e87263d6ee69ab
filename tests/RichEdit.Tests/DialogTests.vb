''' <summary>Each secondary form of RichEdit does its jobs from where the main window opens it.</summary>
Public Class DialogTests
    ''' <summary>
    ''' Settings text for Ui.WithMain. The welcome test below starts without it and gets the welcome
    ''' window instead of the main one.
    ''' </summary>
    Private Const NoWelcome As String = "[Program]" & vbCrLf & "ShowWelcome=True" & vbCrLf

    ''' <summary>Starts RichEdit at its main window, runs the body with it and the document of its tab, and closes it.</summary>
    Private Shared Sub WithMain(ByVal body As Action(Of RichEdit.FrmMain, RichTextBox))
        Ui.WithMain(NoWelcome, Sub(main)
                                   ' Cleared first so that only the forms shown during this test
                                   ' are disposed in Finally.
                                   Dialogs.Shown.Clear()
                                   Try
                                       ' The body receives the RichTextBox that Ui.Editor returns
                                       ' for the main window, the document of the tab it starts
                                       ' with.
                                       body(main, Ui.Editor(main))
                                   Finally
                                       ' Dialogs end hidden, not disposed: they are disposed with the test, not by the finalizer.
                                       Dialogs.Shown.ForEach(Sub(f) f.Dispose())
                                   End Try
                               End Sub)
    End Sub

    <Fact>
    Public Sub GoLineMovesTheCaretToTheTypedLineAndIgnoresALineOutOfRange()
        WithMain(Sub(main, doc)
                     ' The lines start at these offsets: "one" at 0, "two" at 4, "three" at 8,
                     ' because each line feed takes one character.
                     doc.Text = "one" & vbLf & "two" & vbLf & "three"
                     WithDialog(Of RichEdit.FrmGoLine)(AddressOf main.ITEM_GoTo.PerformClick, Sub(f)
                         ' Typing "x3" key by key shows that the box drops the letter and keeps
                         ' the digit.
                         Ui.Type(f.txtLine, "x3")
                         Assert.Equal("3", f.txtLine.Text)
                         f.BTN_GoTo.PerformClick()
                     End Sub)
                     Assert.Equal(8, doc.SelectionStart)
                     ' The caret is put back at 0 so that an unchanged position after the next
                     ' jump can be seen.
                     doc.SelectionStart = 0
                     WithDialog(Of RichEdit.FrmGoLine)(AddressOf main.ITEM_GoTo.PerformClick, Sub(f)
                         f.txtLine.Text = "9"
                         f.BTN_GoTo.PerformClick()
                     End Sub)
                     ' A line out of range leaves the caret where it was.
                     Assert.Equal(0, doc.SelectionStart)
                 End Sub)
    End Sub

    <Fact>
    Public Sub MaxLengthIsSetAndANumberTooBigIsRefused()
        WithMain(Sub(main, doc)
                     Dim invalid As Boolean
                     WithDialog(Of RichEdit.FrmMaxL)(AddressOf main.ITEM_MaxTextLength.PerformClick, Sub(f)
                         ' 3000000000 is above Integer.MaxValue (2147483647), so it cannot become
                         ' a maximum length.
                         f.TextBox1.Text = "3000000000"
                         f.BTN_OK.PerformClick()
                         ' Read right after the refused OK, before a valid value could hide the
                         ' label again.
                         invalid = f.LBL_Invalid.Visible
                         f.TextBox1.Text = "50"
                         f.BTN_OK.PerformClick()
                     End Sub)
                     Assert.True(invalid)
                     ' The document's MaxLength took the accepted value 50.
                     Assert.Equal(50, doc.MaxLength)
                 End Sub)
    End Sub

    <Fact>
    Public Sub RenameTabRenamesAndABlankTitleCannotBeConfirmed()
        WithMain(Sub(main, doc)
                     Dim blankEnabled As Boolean = True
                     WithDialog(Of RichEdit.FrmRenameTab)(AddressOf main.CITEM_RenameTab.PerformClick, Sub(f)
                         ' Whitespace counts as blank: three spaces must keep Confirm disabled.
                         f.TextBox1.Text = "   "
                         ' The state is read while the title is blank, before a real title enables
                         ' Confirm again.
                         blankEnabled = f.BTN_Confirm.Enabled
                         f.TextBox1.Text = "Notes"
                         f.BTN_Confirm.PerformClick()
                     End Sub)
                     Assert.False(blankEnabled)
                     ' The new name goes into the tab page's DocName. The shown tab text starts
                     ' with it and may carry more after it.
                     Assert.Equal("Notes", DirectCast(main.TabControl1.SelectedTab, RichEdit.cTabPage).DocName)
                     Assert.StartsWith("Notes", main.TabControl1.SelectedTab.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ConversionPanelShowsTheCodesAndRot13OfTypedText()
        WithMain(Sub(main, doc)
                     Dim shown As String() = Nothing
                     WithDialog(Of RichEdit.FrmConverPanel)(AddressOf main.ITEM_ConvPanel.PerformClick, Sub(f)
                         ' "A" is code 65 and "b" is code 98.
                         f.TB_ASC.Text = "Ab"
                         shown = {f.TB_DEC.Text, f.TB_HEX.Text, f.TB_BIN.Text, f.TB_OCT.Text, f.TB_ROT13.Text}
                         f.BTN_OK.PerformClick()
                     End Sub)
                     ' Each character's code is written in the given base and the results are
                     ' joined with no separator. Decimal gives 65 and 98, hex 41 and 62, binary
                     ' 1000001 and 1100010, octal 101 and 142. ROT13 turns "A" into "N" and "b"
                     ' into "o".
                     Assert.Equal({"6598", "4162", "10000011100010", "101142", "No"}, shown)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AppendFileAddsAFileAtTheStartOrEndAndKeepsTheChoice()
        WithMain(Sub(main, doc)
                     doc.Text = "B"
                     ' The settings file is deleted so the remembered choice starts unset, and the
                     ' later check sees only what this test wrote.
                     Dim ini = Ui.Setting("RichEditSettings.ini")
                     File.Delete(ini)
                     WithDialog(Of RichEdit.FrmAppendFile)(AddressOf main.ITEM_AppendFile.PerformClick, Sub(f)
                         ' Append starts disabled.
                         Assert.False(f.BTN_Append.Enabled)
                         f.RB_AddToBegining.Checked = True
                         f.TB_Text.Text = "A"
                         f.BTN_Append.PerformClick()
                     End Sub)
                     ' The text was added at the start with a blank line between: "A", two line
                     ' feeds, then "B". Carriage returns are stripped before the comparison.
                     Assert.Equal("A" & vbLf & vbLf & "B", doc.Text.Replace(vbCr, ""))
                     WithDialog(Of RichEdit.FrmAppendFile)(AddressOf main.ITEM_AppendFile.PerformClick, Sub(f)
                         ' The begin choice is remembered from the first append.
                         Assert.True(f.RB_AddToBegining.Checked)
                         f.RB_AddToEnd.Checked = True
                         f.TB_Text.Text = "C"
                         f.BTN_Append.PerformClick()
                     End Sub)
                     ' Added at the end with the same two-line-feed gap after "B".
                     Assert.Equal("A" & vbLf & vbLf & "B" & vbLf & vbLf & "C", doc.Text.Replace(vbCr, ""))
                     ' The last choice, add to end, is what the settings file now holds.
                     Assert.Contains("AddToEnd=True", File.ReadAllText(ini))
                 End Sub)
    End Sub

    <Fact>
    Public Sub InsertUrlAtTheCaretOrAppendedKeepsTheChoice()
        WithMain(Sub(main, doc)
                     doc.Text = "ab"
                     ' The caret sits between "a" and "b" with nothing selected.
                     doc.Select(1, 0)
                     WithDialog(Of RichEdit.FrmInsURL)(AddressOf main.ITEM_URL.PerformClick, Sub(f)
                         ' Insert starts disabled before any part of the address is given.
                         Assert.False(f.BTN_Insert.Enabled)
                         f.RB_InsertAtCursor.Checked = True
                         ' The first prefix in the list is chosen. Its text is read back after the
                         ' dialog, so the test does not fix what the prefix is.
                         f.ComboBox2.SelectedIndex = 0
                         f.TextBox2.Text = "example"
                         f.ComboBox1.Text = ".org"
                         f.CB_CloseAfter.Checked = True
                         f.BTN_Insert.PerformClick()
                     End Sub)
                     ' The prefix is read from the default FrmInsURL instance's list, the same
                     ' list index 0 was chosen from.
                     Dim prefix = RichEdit.My.MyProject.Forms.FrmInsURL.ComboBox2.Items(0).ToString()
                     ' The address is prefix, name and domain joined together, placed at the caret
                     ' between "a" and "b".
                     Assert.Equal("a" & prefix & "example.org" & "b", doc.Text)
                     WithDialog(Of RichEdit.FrmInsURL)(AddressOf main.ITEM_URL.PerformClick, Sub(f)
                         ' The at-cursor choice is remembered from the first insert.
                         Assert.True(f.RB_InsertAtCursor.Checked)
                         f.RB_AppendExisting.Checked = True
                         f.ComboBox2.SelectedIndex = 0
                         f.TextBox2.Text = "x"
                         f.ComboBox1.Text = ".net"
                         f.CB_CloseAfter.Checked = True
                         f.BTN_Insert.PerformClick()
                     End Sub)
                     ' With append chosen, the address goes after the existing text, so the
                     ' document ends with "b" followed by the new address.
                     Assert.EndsWith("b" & prefix & "x.net", doc.Text)
                     ' The append choice is stored in Settings/RichEdit2.ini as "Append To
                     ' Existing=True".
                     Assert.Contains("Append To Existing=True", File.ReadAllText(Ui.Setting("Settings/RichEdit2.ini")))
                 End Sub)
    End Sub

    <Fact>
    Public Sub TimeDateInsertsTheChosenFormatAtTheCaretOrAppended()
        WithMain(Sub(main, doc)
                     doc.Text = "ab"
                     doc.Select(1, 0)
                     Dim chosen As String = Nothing
                     ' Opened from the toolbar's date-time button rather than a menu item.
                     WithDialog(Of RichEdit.FrmTimeDate)(AddressOf main.TBAR_DateTime.PerformClick, Sub(f)
                         ' Insert starts disabled until a format is chosen.
                         Assert.False(f.BTN_Insert.Enabled)
                         f.RB_InsertAtCursor.Checked = True
                         f.CB_CloseAfter.Checked = True
                         f.lstFormats.SelectedIndex = 0
                         ' The inserted text is read from the chosen list entry rather than
                         ' computed, so the check does not depend on the clock.
                         chosen = f.lstFormats.SelectedItem.ToString()
                         f.BTN_Insert.PerformClick()
                     End Sub)
                     ' The format went in at the caret between "a" and "b".
                     Assert.Equal("a" & chosen & "b", doc.Text)
                     WithDialog(Of RichEdit.FrmTimeDate)(AddressOf main.TBAR_DateTime.PerformClick, Sub(f)
                         f.RB_Append.Checked = True
                         f.CB_CloseAfter.Checked = True
                         f.lstFormats.SelectedIndex = 1
                         chosen = f.lstFormats.SelectedItem.ToString()
                         f.BTN_Insert.PerformClick()
                     End Sub)
                     ' With append chosen, the document now ends with the second format.
                     Assert.EndsWith(chosen, doc.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ClipsPasteWithOrWithoutANewLineAndAnEmptyClipCannotBePasted()
        WithMain(Sub(main, doc)
                     doc.Text = "clip"
                     doc.SelectAll()
                     ' The document's text is copied into one clip. After Clear All, the now empty
                     ' selection is copied into the other clip.
                     main.CITEM_CopyTo2.PerformClick()
                     main.ITEM_ClearAll.PerformClick()
                     doc.SelectAll()
                     main.CITEM_CopyTo1.PerformClick()
                     doc.Text = ""
                     Dim emptyEnabled As Boolean = True
                     WithDialog(Of RichEdit.FrmShowClips)(AddressOf main.ITEM_ViewAll.PerformClick, Sub(f)
                         ' The paste button of the empty clip must be disabled.
                         emptyEnabled = f.BTN_Paste2.Enabled
                         f.CB_CloseAfter.Checked = False
                         f.CB_NewLine.Checked = True
                         ' The first paste has New Line checked and keeps the dialog open for the
                         ' second paste.
                         f.BTN_Paste1.PerformClick()
                         f.CB_CloseAfter.Checked = True
                         f.CB_NewLine.Checked = False
                         ' The second paste has no new line.
                         f.BTN_Paste1.PerformClick()
                     End Sub)
                     Assert.False(emptyEnabled)
                     ' The result is "clip", a line break, "clip", so New Line put the break after
                     ' the first pasted clip.
                     Assert.Equal("clip" & vbLf & "clip", doc.Text.Replace(vbCr, ""))
                 End Sub)
    End Sub

    <Fact>
    Public Sub TextFinderFindsWithItsOptionsReplacesKeepsItsOptionsAndFadesWhileInactive()
        WithMain(Sub(main, doc)
                     ' Settings.ini is deleted so the options check below reads only what this
                     ' search wrote.
                     File.Delete(Ui.Setting("Settings.ini"))
                     doc.Text = "Cat cat catalog cat"
                     doc.Select(0, 0)
                     main.ITEM_Find.PerformClick()
                     ' The finder is driven through its default instance rather than WithDialog,
                     ' and it stays open through all the steps below.
                     Dim f = RichEdit.My.MyProject.Forms.FrmTextFinder
                     Dim messages As New List(Of String)
                     ' Where Find Next selects the match, or -1 when it says there is none.
                     Dim find = Function(text As String, matchCase As Boolean, word As Boolean, up As Boolean) As Integer
                                    f.CB_MatchCase.Checked = matchCase
                                    f.CB_MatchWord.Checked = word
                                    f.RB_Up.Checked = up
                                    f.RB_Down.Checked = Not up
                                    f.cmbFind1.Text = text
                                    Dim before = messages.Count
                                    AnswerMessages(AddressOf f.BTN_FindNext.PerformClick, "OK", messages)
                                    ' A new message means Find Next reported no match. Otherwise
                                    ' the selection start is where the match was found.
                                    Return If(messages.Count = before, doc.SelectionStart, -1)
                                End Function
                     ' Case, whole word and upward are all set at once so that their stored values
                     ' can be checked afterwards.
                     Assert.Equal(-1, find("dog", True, True, True))
                     Assert.Equal({"No More Occurences of: 'dog'"}, messages)
                     ' The searched text is put at the top of the find history.
                     Assert.Equal("dog", f.cmbFind1.Items(0))
                     Dim ini = File.ReadAllText(Ui.Setting("Settings.ini"))
                     Assert.Contains("MatchCase=True", ini)
                     Assert.Contains("MatchWord=True", ini)
                     Assert.Contains("Up=True", ini)
                     ' The search starts again from the top for the downward searches.
                     doc.Select(0, 0)
                     ' Match Case skips "Cat" at 0 and whole word skips "catalog" at 8, so the
                     ' matches found are at 4 and then at 16.
                     Assert.Equal(4, find("cat", True, True, False))
                     Assert.Equal(16, find("cat", True, True, False))
                     ' There is no whole-word "cat" after 16, so a message appears and -1 is
                     ' returned.
                     Assert.Equal(-1, find("cat", True, True, False))
                     ' Searching up from 16 with case ignored finds "catalog" at 8 and selects all
                     ' of its 7 characters.
                     Assert.Equal(8, find("catalog", False, True, True))
                     Assert.Equal(7, doc.SelectionLength)
                     ' Replace: a selection that is not the text (Match Case) only finds the next match; a match is replaced and the next one found.
                     main.ITEM_Replace.PerformClick()
                     ' The replace page has its own find box, cmbFind2.
                     f.cmbFind2.Text = "cat"
                     f.cmbReplace.Text = "dog"
                     f.CB_MatchCase.Checked = True
                     f.RB_Down.Checked = True
                     ' "Cat" is selected, which does not equal "cat" under Match Case.
                     doc.Select(0, 3)
                     AnswerMessages(AddressOf f.BTN_Replace.PerformClick, "OK", messages)
                     ' The text is unchanged and the selection moved on to the next match at 4.
                     Assert.Equal("Cat cat catalog cat", doc.Text)
                     Assert.Equal(4, doc.SelectionStart)
                     AnswerMessages(AddressOf f.BTN_Replace.PerformClick, "OK", messages)
                     ' The selected "cat" at 4 became "dog". The next match, still at 16 because
                     ' the length did not change, is now selected.
                     Assert.Equal("Cat dog catalog cat", doc.Text)
                     Assert.Equal(16, doc.SelectionStart)
                     ' With whole word off, Replace All also changes the "cat" inside "catalog",
                     ' while "Cat" stays because Match Case is still on.
                     f.CB_MatchWord.Checked = False
                     AnswerMessages(AddressOf f.BTN_ReplaceAll.PerformClick, "OK", messages)
                     Assert.Equal("Cat dog dogalog dog", doc.Text)
                     ' Two replacements were made: the start of "catalog" and the "cat" at 16.
                     Assert.Equal("2 Replacement(s) Made.", messages.Last())
                     f.CB_EnableTrans.Checked = True
                     f.TrackBar1.Value = 40
                     ' OnDeactivate is called through reflection so the form runs its deactivate
                     ' handling without another window taking the focus.
                     f.GetType().GetMethod("OnDeactivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                     ' A trackbar value of 40 gives an opacity of 0.4, compared to two decimal
                     ' places.
                     Assert.Equal(0.4, f.Opacity, 2)
                     ' The transparency option is stored as Enable=True.
                     Assert.Contains("Enable=True", File.ReadAllText(Ui.Setting("Settings.ini")))
                 End Sub)
    End Sub

    <Fact>
    Public Sub FindInFilesSearchesAFolderTreeReplacesInTheFoundFilesAndReportsAMissingFolder()
        WithMain(Sub(main, doc)
                     ' In the tree, a.txt, sub/b.txt and d.txt contain "hello", and c.txt does
                     ' not.
                     Dim dir = NewFolder()
                     Directory.CreateDirectory(Path.Combine(dir, "sub"))
                     File.WriteAllText(Path.Combine(dir, "a.txt"), "hello world")
                     File.WriteAllText(Path.Combine(dir, "sub", "b.txt"), "say hello")
                     File.WriteAllText(Path.Combine(dir, "c.txt"), "bye")
                     ' A binary file (NUL characters, as in a .doc) is found but not rewritten.
                     File.WriteAllText(Path.Combine(dir, "d.txt"), "hello" & vbNullChar)
                     Dim messages As New List(Of String)
                     Dim listed As String() = Nothing
                     WithDialog(Of RichEdit.FrmFindinFiles)(AddressOf main.ITEM_FindInFiles.PerformClick, Sub(f)
                         ' A folder that does not exist, so the first search fails with a message.
                         f.cmbDir.Text = Path.Combine(dir, "none")
                         ' a.txt matches both patterns and is taken once.
                         f.ComboBox1.Text = "*.txt;a.*"
                         f.ComboBox2.Text = "hello"
                         f.ComboBox3.Text = "hi"
                         ' Searching the missing folder gives the first message, which names the
                         ' folder.
                         AnswerMessages(AddressOf f.BTN_FndNext.PerformClick, "OK", messages)
                         f.cmbDir.Text = dir
                         ' The real folder is searched with its subfolder, and three files match:
                         ' a.txt, sub/b.txt and d.txt.
                         AnswerMessages(AddressOf f.BTN_FndNext.PerformClick, "OK", messages)
                         Assert.True(f.BTN_Replace.Enabled)
                         ' Replace rewrites a.txt and sub/b.txt only, leaving the NUL-holding
                         ' d.txt, so it reports 2 files.
                         AnswerMessages(AddressOf f.BTN_Replace.PerformClick, "OK", messages)
                         ' The list is read before Close, while the dialog still holds it.
                         listed = f.lstFilePaths.Items.Cast(Of String)().ToArray()
                         f.BTN_Close.PerformClick()
                     End Sub)
                     ' One message for each action: the missing folder, the found count and the
                     ' replaced count.
                     Assert.Equal(3, messages.Count)
                     Assert.Contains("none", messages(0))
                     Assert.Equal({"Found in 3 files!", "Replaced in 2 files!"}, messages.Skip(1))
                     ' After Replace the list holds two paths.
                     Assert.Equal(2, listed.Length)
                     ' d.txt keeps its content, NUL character included.
                     Assert.Equal("hello" & vbNullChar, File.ReadAllText(Path.Combine(dir, "d.txt")))
                     Assert.Equal("hi world", File.ReadAllText(Path.Combine(dir, "a.txt")))
                     Assert.Equal("say hi", File.ReadAllText(Path.Combine(dir, "sub", "b.txt")))
                     ' c.txt had no match and is untouched.
                     Assert.Equal("bye", File.ReadAllText(Path.Combine(dir, "c.txt")))
                 End Sub)
    End Sub
    <Fact>
    Public Sub SpecialCharactersGoInAtTheCaret()
        WithMain(Sub(main, doc)
                     doc.Text = "ab"
                     ' The caret sits between "a" and "b".
                     doc.Select(1, 0)
                     WithDialog(Of RichEdit.FrmSpecialChars)(AddressOf main.ITEM_SpecialChar.PerformClick, Sub(f)
                         f.CB_CloseAfter.Checked = True
                         ' Buttons are matched by their text, so the one labelled with character
                         ' U+20AC is clicked.
                         f.FLP_Chars.Controls.Cast(Of Button)().First(Function(b) b.Text = ChrW(&H20AC)).PerformClick()
                     End Sub)
                     ' The character went in at the caret between "a" and "b".
                     Assert.Equal("a" & ChrW(&H20AC) & "b", doc.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub MergeFilesAppendsTheListedFilesAndReportsAMissingOne()
        WithMain(Sub(main, doc)
                     Dim dir = NewFolder()
                     File.WriteAllText(Path.Combine(dir, "1.txt"), "one")
                     File.WriteAllText(Path.Combine(dir, "2.txt"), "two")
                     doc.Text = "start"
                     Dim messages As New List(Of String)
                     ' The files as the Add button's file dialog lists them; Remove with nothing selected updates Merge.
                     WithDialog(Of RichEdit.FrmMergeFile)(AddressOf main.ITEM_MergeFiles.PerformClick, Sub(f)
                         ' A path that does not exist is listed first.
                         f.LB_Files.Items.Add(Path.Combine(dir, "missing.txt"))
                         f.BTN_Remove.PerformClick()
                         ' Merging the missing file gives one message that names it.
                         AnswerMessages(AddressOf f.BTN_Merge.PerformClick, "OK", messages)
                         f.LB_Files.SelectedIndex = 0
                         ' The missing entry is now selected, so Remove takes it out.
                         f.BTN_Remove.PerformClick()
                         f.LB_Files.Items.AddRange({Path.Combine(dir, "1.txt"), Path.Combine(dir, "2.txt")})
                         f.LB_Files.SelectedIndex = -1
                         ' Remove with nothing selected leaves both real files in the list.
                         f.BTN_Remove.PerformClick()
                         ' Not wrapped in AnswerMessages, because this merge must show no message.
                         f.BTN_Merge.PerformClick()
                     End Sub)
                     Assert.Single(messages)
                     Assert.Contains("missing.txt", messages(0))
                     ' Each file goes on its own line after the existing text, in list order.
                     Assert.Equal("start" & vbLf & "one" & vbLf & "two", doc.Text.Replace(vbCr, ""))
                 End Sub)
    End Sub

    <Fact>
    Public Sub WindowListSwitchesSavesClosesAndRefreshes()
        WithMain(Sub(main, doc)
                     Dim dir = NewFolder()
                     Dim saved = Path.Combine(dir, "saved.rtf")
                     ' A minimal RTF file, so it opens in a tab tied to a path on disk.
                     File.WriteAllText(saved, "{\rtf1 old}")
                     ' The file opens in a second tab next to the starting one.
                     main.NewTab(saved, True, False)
                     Assert.Equal(2, main.TabControl1.TabCount)
                     ' The edit goes to the newly opened tab, which the list shows second.
                     Ui.Editor(main).Text = "new text"
                     main.ITEM_Windows.PerformClick()
                     ' The window list is driven through its default instance and stays open
                     ' between the steps.
                     Dim f = RichEdit.My.MyProject.Forms.FrmWindowList
                     Assert.Equal(2, f.lst.Items.Count)
                     ' Item 1 is the tab opened from saved.rtf.
                     f.lst.Items(1).Selected = True
                     f.TBAR_Save.PerformClick()
                     ' Save wrote the edited text into the file.
                     Assert.Contains("new text", File.ReadAllText(saved))
                     main.NewTab()
                     ' Refresh picks up the third tab that was added after the list was filled.
                     f.TBAR_Refresh.PerformClick()
                     Assert.Equal(3, f.lst.Items.Count)
                     ' All selections are cleared first, because the list can hold more than one
                     ' selected item.
                     f.lst.SelectedItems.Cast(Of ListViewItem)().ToList().ForEach(Sub(i) i.Selected = False)
                     f.lst.Items(2).Selected = True
                     ' Closing item 2 removes the tab that was just added.
                     f.TBAR_Close.PerformClick()
                     Assert.Equal(2, main.TabControl1.TabCount)
                     f.lst.SelectedItems.Cast(Of ListViewItem)().ToList().ForEach(Sub(i) i.Selected = False)
                     f.lst.Items(0).Selected = True
                     ' Activating the first tab selects it and hides the list window.
                     f.TBAR_Activate.PerformClick()
                     Assert.Same(main.TabControl1.TabPages(0), main.TabControl1.SelectedTab)
                     Assert.False(f.Visible)
                 End Sub)
    End Sub

    ''' <summary>The main window's closing asks which changed documents to save. No ends the program (End), so only Yes and Cancel run here.</summary>
    <Fact>
    Public Sub SaveOnCloseSavesTheCheckedDocumentsOnYesAndCancelKeepsTheWindow()
        WithMain(Sub(main, doc)
                     Dim dir = NewFolder()
                     Dim one = Path.Combine(dir, "one.rtf"), two = Path.Combine(dir, "two.rtf")
                     File.WriteAllText(one, "{\rtf1 1}")
                     File.WriteAllText(two, "{\rtf1 2}")
                     ' Two files are each opened in a tab and changed, so closing has two changed
                     ' documents to ask about.
                     main.NewTab(one, True, False)
                     Ui.Editor(main).Text = "first change"
                     main.NewTab(two, True, False)
                     Ui.Editor(main).Text = "second change"
                     ' OnFormClosing is called through reflection with prepared event args, so the
                     ' outcome can be read from e.Cancel without really closing the window.
                     Dim closing = main.GetType().GetMethod("OnFormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                     Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
                     ' Cancel in the save dialog cancels the close.
                     WithDialog(Of RichEdit.FrmSaveOnClose)(Sub() closing.Invoke(main, {e}), Sub(f) f.BTN_Cancel.PerformClick())
                     Assert.True(e.Cancel)
                     ' New args, because the previous ones now have Cancel set.
                     e = New FormClosingEventArgs(CloseReason.UserClosing, False)
                     Dim yesWithNone As Boolean = True
                     Dim listed = 0
                     WithDialog(Of RichEdit.FrmSaveOnClose)(Sub() closing.Invoke(main, {e}), Sub(f)
                         listed = f.lst.Items.Count
                         ' With every entry unchecked, Yes must be disabled.
                         f.lst.Items.Cast(Of ListViewItem)().ToList().ForEach(Sub(i) i.Checked = False)
                         yesWithNone = f.BTN_Yes.Enabled
                         ' Only the second entry is checked, and the asserts below show that it
                         ' stands for two.rtf.
                         f.lst.Items(1).Checked = True
                         f.BTN_Yes.PerformClick()
                     End Sub)
                     Assert.Equal(2, listed)
                     Assert.False(yesWithNone)
                     ' Yes lets the close go on.
                     Assert.False(e.Cancel)
                     ' one.rtf was unchecked and keeps its first content, while two.rtf received
                     ' its change.
                     Assert.Contains("{\rtf1 1}", File.ReadAllText(one))
                     Assert.Contains("second change", File.ReadAllText(two))
                 End Sub)
    End Sub

    ''' <summary>No ends the program (End) without saving: the test runs it in a test runner of its own, which End stops before its summary.</summary>
    <Fact>
    Public Sub SaveOnCloseNoEndsTheProgramWithoutSaving()
        ' RE12_NO is set only in the child runner started below, which then takes the No path
        ' itself.
        Dim target = Environment.GetEnvironmentVariable("RE12_NO")
        If target IsNot Nothing Then
            ' Prints at process exit, so the parent can see in the output that the process ended.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Console.WriteLine("Program ended")
            Ui.WithMain(NoWelcome & "OneInstance=1" & vbCrLf, Sub(main)
                                                                 main.NewTab(target, True, False)
                                                                 Ui.Editor(main).Text = "change"
                                                                 ' No is given in advance for the save prompt that
                                                                 ' the close brings up.
                                                                 Dialogs.Answer("No")
                                                                 main.GetType().GetMethod("OnFormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {New FormClosingEventArgs(CloseReason.UserClosing, False)})
                                                             End Sub)
            ' Reached only if the process is still running after No.
            Assert.True(False, "No did not end the program")
        End If
        ' In the parent run, a fresh file is made that the child must leave unsaved.
        target = Path.Combine(NewFolder(), "one.rtf")
        File.WriteAllText(target, "{\rtf1 1}")
        ' The same test method is run by xunit's console runner under mono, without app domains or
        ' shadow copies, from the test folder, with its output captured.
        Dim info As New ProcessStartInfo("mono", "xunit.console.exe RichEdit.Tests.dll -noappdomain -noshadow -method RichEdit.Tests.DialogTests.SaveOnCloseNoEndsTheProgramWithoutSaving") With {.WorkingDirectory = Application.StartupPath, .UseShellExecute = False, .RedirectStandardOutput = True}
        ' The file path reaches the child through the environment variable checked above.
        info.EnvironmentVariables("RE12_NO") = target
        Dim output As String
        Using runner = Process.Start(info)
            ' All output is read before WaitForExit, so the child cannot block on a full output
            ' pipe.
            output = runner.StandardOutput.ReadToEnd()
            runner.WaitForExit()
        End Using
        ' The child's exit handler ran.
        Assert.Contains("Program ended", output)
        ' The runner never printed its summary, so the process ended before the run finished.
        Assert.DoesNotContain("Finished:", output)
        ' The file is unchanged. The child's output serves as the failure message.
        Assert.True("{\rtf1 1}" = File.ReadAllText(target), output)
    End Sub

    <Fact>
    Public Sub WelcomeClosedByTheUserKeepsItsDontShowChoice()
        Ui.Run(Sub()
                   Try
                       ' No settings text is given, so Ui.Start returns the welcome window,
                       ' checked by its type.
                       Dim welcome = Assert.IsType(Of RichEdit.FrmWelcome)(Ui.Start())
                       welcome.CB_DontShow.Checked = True
                       welcome.Close()
                       ' Closing the window with CB_DontShow checked leaves ShowWelcome=True in
                       ' program.ini.
                       Assert.Contains("ShowWelcome=True", File.ReadAllText(Ui.Setting("program.ini")))
                   Finally
                       ' Ui.Close runs even when an assertion fails.
                       Ui.Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ThanksAndAboutShowTheirListsAndClose()
        WithMain(Sub(main, doc)
                     Dim credits = 0
                     WithDialog(Of RichEdit.FrmThanks)(AddressOf main.ITEM_Thanks.PerformClick, Sub(f)
                         credits = f.ListView1.Items.Count
                         f.BTN_OK.PerformClick()
                     End Sub)
                     ' The credits list holds 12 entries.
                     Assert.Equal(12, credits)
                     Dim version As String = Nothing
                     ' The About window is Mini_SC_Edit's form, opened from RichEdit's menu.
                     WithDialog(Of Mini_SC_Edit.FrmAbout)(AddressOf main.ITEM_About.PerformClick, Sub(f)
                         version = f.Label6.Text
                         f.Button1.PerformClick()
                     End Sub)
                     ' Label6 holds a line that starts with "Version ".
                     Assert.StartsWith("Version ", version)
                 End Sub)
    End Sub

    ''' <summary>Mono cannot read or set NTFS access rules: protecting and unprotecting show that error, as the forms' Catch does.</summary>
    <Fact>
    Public Sub FileAndFolderProtectionShowTheirErrorPath()
        WithMain(Sub(main, doc)
                     Dim dir = NewFolder()
                     Dim target = Path.Combine(dir, "secret.txt")
                     File.WriteAllText(target, "x")
                     Dim messages As New List(Of String)
                     Dim emptyEnabled As Boolean = True
                     WithDialog(Of RichEdit.FrmChooseItem)(AddressOf main.ITEM_ManageFiles.PerformClick, Sub(f)
                         ' The file lock window opens from the chooser's button, so the dialogs
                         ' are nested.
                         WithDialog(Of RichEdit.FrmFileLock)(AddressOf f.BTN_FileProtection.PerformClick, Sub(l)
                             l.TextBox1.Text = ""
                             ' An empty path must keep Protect disabled.
                             emptyEnabled = l.BTN_Protect.Enabled
                             l.TextBox1.Text = target
                             ' Protect and Unprotect each show one message.
                             AnswerMessages(AddressOf l.BTN_Protect.PerformClick, "OK", messages)
                             AnswerMessages(AddressOf l.BTN_Unprotect.PerformClick, "OK", messages)
                             l.Close()
                         End Sub)
                     End Sub)
                     Assert.False(emptyEnabled)
                     ' The file lock window showed two messages.
                     Assert.Equal(2, messages.Count)
                     WithDialog(Of RichEdit.FrmChooseItem)(AddressOf main.ITEM_ManageFiles.PerformClick, Sub(f)
                         WithDialog(Of RichEdit.FrmFolderLock)(AddressOf f.BTN_FolderProtection.PerformClick, Sub(l)
                             l.TextBox1.Text = dir
                             ' Folder protection adds one more message.
                             AnswerMessages(AddressOf l.BTN_Protect.PerformClick, "OK", messages)
                             l.Close()
                         End Sub)
                     End Sub)
                     Assert.Equal(3, messages.Count)
                     ' The file's content is untouched.
                     Assert.Equal("x", File.ReadAllText(target))
                 End Sub)
    End Sub
    ''' <summary>Starts a server program on a free port of 127.0.0.1 and waits until it answers; the port is passed as {0}.</summary>
    Friend Shared Function Serve(ByVal program As String, ByVal args As String, ByRef port As Integer) As Process
        ' Port 0 lets the system pick a free loopback port, which is read and then released for
        ' the server.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        port = DirectCast(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ' The {0} in args becomes the port, so "-m http.server {0}" with port 40123 becomes "-m
        ' http.server 40123".
        Dim server = Process.Start(New ProcessStartInfo(program, String.Format(args, port)) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        ' Up to 100 connection attempts, with Ui.Wait(100) between them.
        For i As Integer = 1 To 100
            Try
                ' A connection that succeeds means the server is listening, and the probe client
                ' is closed at once.
                Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
                    Return server
                End Using
            Catch ex As Net.Sockets.SocketException
                ' A refused connection means the server is not ready yet.
                Ui.Wait(100)
            End Try
        Next
        ' A server that never answered is killed so it does not outlive the test.
        server.Kill()
        Throw New Exception(program & " did not start")
    End Function

    <Fact>
    Public Sub OpenFromUrlReplacesOrAppendsAPageAndReportsAMissingOne()
        Dim dir = NewFolder()
        File.WriteAllText(Path.Combine(dir, "page.html"), "<p>hello</p>")
        Dim port As Integer
        ' python3's http.server serves the folder on the loopback port.
        Dim server = Serve("python3", "-m http.server {0} --bind 127.0.0.1 --directory """ & dir & """", port)
        Try
            WithMain(Sub(main, doc)
                         doc.Text = "old"
                         Dim messages As New List(Of String)
                         Dim url = "http://127.0.0.1:" & port & "/"
                         WithDialog(Of RichEdit.FrmOpenFromURL)(AddressOf main.ITEM_FromWebSource.PerformClick, Sub(f)
                             f.TextBox1.Text = url & "missing.html"
                             ' A page the server does not have gives one message.
                             AnswerMessages(AddressOf f.BTN_Download.PerformClick, "OK", messages)
                             ' With append off, the download replaces the document.
                             f.CB_Append.Checked = False
                             f.TextBox1.Text = url & "page.html"
                             f.BTN_Download.PerformClick()
                         End Sub)
                         Assert.Equal({"Unable to download the file"}, messages)
                         ' "old" was replaced by the page's HTML source.
                         Assert.Equal("<p>hello</p>", doc.Text)
                         WithDialog(Of RichEdit.FrmOpenFromURL)(AddressOf main.ITEM_FromWebSource.PerformClick, Sub(f)
                             ' With append on, the page is added after a line break.
                             f.CB_Append.Checked = True
                             f.TextBox1.Text = url & "page.html"
                             f.BTN_Download.PerformClick()
                         End Sub)
                         Assert.Equal("<p>hello</p>" & vbLf & "<p>hello</p>", doc.Text.Replace(vbCr, ""))
                     End Sub)
        Finally
            ' Killed even when the test fails.
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub UploadFtpSendsAFileWithProgressCancelsAndKeepsTheSettingsButThePassword()
        Dim dir = NewFolder()
        Dim root = Path.Combine(dir, "server")
        Directory.CreateDirectory(root)
        Dim small = Path.Combine(dir, "small.txt"), big = Path.Combine(dir, "big.bin")
        ' 5000 numbered lines, a small file that is uploaded in full.
        File.WriteAllText(small, String.Join(vbCrLf, Enumerable.Range(1, 5000)))
        Using stream = File.Create(big)
            ' SetLength makes a 500000000-byte file without writing data, large enough that the
            ' upload is still running when it is stopped.
            stream.SetLength(500000000)
        End Using
        Dim port As Integer
        ' pyftpdlib with write access, user tester and password secret, rooted at the server
        ' folder.
        Dim server = Serve("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p {0} -w -u tester -P secret -d """ & root & """", port)
        Try
            WithMain(Sub(main, doc)
                         ' Config.ini is deleted so the settings checked at the end come from this
                         ' test.
                         File.Delete(Ui.Setting("Config.ini"))
                         main.ITEM_ToFTP.PerformClick()
                         ' The upload form is driven through its default instance.
                         Dim f = RichEdit.My.MyProject.Forms.FrmUploadFTP
                         Dim progress As New List(Of Integer)
                         Dim completed As ComponentModel.RunWorkerCompletedEventArgs = Nothing
                         ' Progress and completion are recorded from the BackgroundWorker's
                         ' events.
                         AddHandler f.BackgroundWorker1.ProgressChanged, Sub(s, e) progress.Add(e.ProgressPercentage)
                         AddHandler f.BackgroundWorker1.RunWorkerCompleted, Sub(s, e) completed = e
                         f.TB_Host.Text = "127.0.0.1"
                         f.TB_User.Text = "tester"
                         f.TB_Port.Text = port.ToString()
                         f.TB_Timeout.Text = "10000"
                         ' Next stays disabled until the password is filled in.
                         Assert.False(f.BTN_Next.Enabled)
                         f.TB_Pass.Text = "secret"
                         f.BTN_Next.PerformClick()
                         ' Next moves to the second tab, where the file is chosen.
                         Assert.Same(f.TabPage2, f.TabControl1.SelectedTab)
                         ' An empty remote directory sends the file to the server root.
                         f.TB_Dir.Text = ""
                         f.TB_File.Text = small
                         f.BTN_Upload.PerformClick()
                         ' Waits for the worker to finish, up to 200 rounds of Ui.Wait(100).
                         For i As Integer = 1 To 200
                             If completed IsNot Nothing Then Exit For
                             Ui.Wait(100)
                         Next
                         Assert.NotNull(completed)
                         Assert.Null(completed.Error)
                         Assert.Equal(File.ReadAllText(small), File.ReadAllText(Path.Combine(root, "small.txt")))
                         ' The last progress reported is 100 percent.
                         Assert.Equal(100, progress.Last())
                         ' Stop while the big file is on its way.
                         completed = Nothing
                         progress.Clear()
                         f.TB_File.Text = big
                         ' A second handler clicks Upload again on the first progress report,
                         ' which stops the running upload.
                         AddHandler f.BackgroundWorker1.ProgressChanged, Sub(s, e)
                                                                              If progress.Count = 1 Then f.BTN_Upload.PerformClick()
                                                                          End Sub
                         f.BTN_Upload.PerformClick()
                         For i As Integer = 1 To 200
                             If completed IsNot Nothing Then Exit For
                             Ui.Wait(100)
                         Next
                         ' The worker ended cancelled, before reaching 100.
                         Assert.True(completed.Cancelled)
                         Assert.True(progress.Last() < 100)
                         ' The first tab can be used again after the stop.
                         Assert.True(f.TabPage1.Enabled)
                         ' A refused login and a file that is gone end as errors, each shown once, not as a success.
                         For Each failing In {({"wrong", small}), ({"secret", Path.Combine(dir, "gone.txt")})}
                             completed = Nothing
                             ' First a wrong password, then a file that does not exist.
                             f.TB_Pass.Text = failing(0)
                             f.TB_File.Text = failing(1)
                             ' AnswerMessages returns the texts shown while the action ran.
                             Dim said = AnswerMessages(Sub()
                                                           f.BTN_Upload.PerformClick()
                                                           For i As Integer = 1 To 200
                                                               If completed IsNot Nothing Then Exit For
                                                               Ui.Wait(100)
                                                           Next
                                                       End Sub)
                             Assert.NotNull(completed.Error)
                             ' Exactly one message was shown, equal to the worker's error text.
                             Assert.Equal({completed.Error.Message}, said)
                             ' The status bar reads "Error" followed by two spaces.
                             Assert.Equal("Error  ", f.StatusBar1.Text)
                         Next
                         ' Closing the form writes Config.ini.
                         f.Close()
                         Dim ini = File.ReadAllText(Ui.Setting("Config.ini"))
                         Assert.Contains("host=127.0.0.1", ini)
                         Assert.Contains("user=tester", ini)
                         Assert.Contains("port=" & port, ini)
                         ' The password is not stored.
                         Assert.DoesNotContain("secret", ini)
                     End Sub)
        Finally
            server.Kill()
            ' The whole folder goes, the large file included.
            Directory.Delete(dir, True)
        End Try
    End Sub
    <Fact>
    Public Sub CustomizeToolbarAddsRemovesMovesAppliesAndCancels()
        WithMain(Sub(main, doc)
                     Dim messages As New List(Of String)
                     Dim removed As String = Nothing, first As String = Nothing, second As String = Nothing
                     WithDialog(Of RichEdit.FrmCustomizeDialog)(AddressOf main.ITEM_CustomizeToolbar.PerformClick, Sub(f)
                         ' Add a separator at the top; a separator cannot move.
                         Pick(f.ListView1.Items(0))
                         ' The first available item is the separator, as the check after Add
                         ' confirms.
                         Pick(f.ListView2.Items(0))
                         ' Button6 adds the picked item to the toolbar list and leaves it selected
                         ' there.
                         f.Button6.PerformClick()
                         Assert.Equal("ToolBarSeparator", f.ListView1.SelectedItems(0).Name)
                         ' Moving the separator up gives a message instead.
                         AnswerMessages(AddressOf f.BTN_MoveUp.PerformClick, "OK", messages)
                         ' Button7 removes the selected separator again.
                         f.Button7.PerformClick()
                         ' The toolbar's buttons other than separators, in toolbar order.
                         Dim items = f.ListView1.Items.Cast(Of ListViewItem)().Where(Function(i) i.Name <> "ToolBarSeparator").ToList()
                         removed = items(0).Name
                         Pick(items(0))
                         ' A removed button returns to the available list.
                         f.Button7.PerformClick()
                         Assert.Contains(f.ListView2.Items.Cast(Of ListViewItem)(), Function(i) i.Name = removed)
                         first = items(1).Name
                         second = items(2).Name
                         ' The second button is moved below the third.
                         Pick(items(1))
                         f.BTN_MoveDown.PerformClick()
                         ' Apply updates the layout text in FrmFIN.TextBox3 and the main toolbar.
                         f.BTN_Apply.PerformClick()
                     End Sub)
                     Assert.Equal({"Separators cannot be moved up or down."}, messages)
                     Dim layout = RichEdit.My.MyProject.Forms.FrmFIN.TextBox3.Text
                     ' The layout is a list of names divided by "|". A "|" is appended so the last
                     ' name is matched too.
                     Assert.DoesNotContain("|" & removed & "|", layout & "|")
                     Assert.True(layout.IndexOf("|" & second & "|") < layout.IndexOf("|" & first & "|"))
                     ' The removed button stays in the toolbar but is no longer Available.
                     Assert.False(main.ToolStrip1.Items(removed).Available)
                     Assert.True(main.ToolStrip1.Items.IndexOf(main.ToolStrip1.Items(second)) < main.ToolStrip1.Items.IndexOf(main.ToolStrip1.Items(first)))
                     ' Cancel leaves the toolbar as it is.
                     WithDialog(Of RichEdit.FrmCustomizeDialog)(AddressOf main.ITEM_CustomizeToolbar.PerformClick, Sub(f)
                         Pick(f.ListView1.Items(0))
                         f.Button7.PerformClick()
                         f.BTN_Cancel.PerformClick()
                     End Sub)
                     ' After Cancel the layout text is still what Apply left.
                     Assert.Equal(layout, RichEdit.My.MyProject.Forms.FrmFIN.TextBox3.Text)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Leaves only the given item selected, so the buttons act on that one item.
    ''' </summary>
    Private Shared Sub Pick(ByVal item As ListViewItem)
        For Each other As ListViewItem In item.ListView.Items
            other.Selected = other Is item
        Next
    End Sub

    ''' <summary>7-Zip beside RichEdit as the code looks for it: Debian's 7zip program linked in as 7z.exe.</summary>
    <Fact>
    Public Sub CompressFilesMakesAnArchiveWith7ZipAndWithoutItSaysSo()
        ' The link is made at this path and removed again at the end.
        Dim link = Ui.Setting("7z.exe")
        WithMain(Sub(main, doc)
                     Dim dir = NewFolder()
                     File.WriteAllText(Path.Combine(dir, "a.txt"), "alpha")
                     File.WriteAllText(Path.Combine(dir, "b.txt"), "beta")
                     Dim archive = Path.Combine(dir, "out.7z")
                     ' Without 7z.exe, the menu item shows only a message.
                     File.Delete(link)
                     Dim messages As New List(Of String)
                     AnswerMessages(AddressOf main.ITEM_CompressFiles.PerformClick, "OK", messages)
                     Assert.Single(messages)
                     ' A symbolic link to /usr/bin/7zz under the name the program looks for.
                     Process.Start("ln", "-s /usr/bin/7zz """ & link & """").WaitForExit()
                     ' The files and archive name as the Add and Browse file dialogs give them.
                     WithDialog(Of RichEdit._7Zip)(AddressOf main.ITEM_CompressFiles.PerformClick, Sub(f)
                         f.LB_Files.Items.AddRange({Path.Combine(dir, "a.txt"), Path.Combine(dir, "b.txt")})
                         f.TB_Archive.Text = archive
                         AnswerMessages(AddressOf f.BTN_Compress.PerformClick, "OK", messages)
                     End Sub)
                     ' The last message is the archive's path.
                     Assert.Equal(archive, messages.Last())
                     ' Listing the archive with 7zz shows both files inside it.
                     Dim list = Process.Start(New ProcessStartInfo("/usr/bin/7zz", "l """ & archive & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                     Dim listing = list.StandardOutput.ReadToEnd()
                     Assert.Contains("a.txt", listing)
                     Assert.Contains("b.txt", listing)
                 End Sub)
        ' The link is removed once the test body has run.
        File.Delete(link)
    End Sub
End Class
