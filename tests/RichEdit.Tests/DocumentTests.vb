Imports System.Reflection

''' <summary>Recent files, the file format, print, languages, exit, file jobs, the tab menu and strip and autosave, on the real main window with real files.</summary>
Public Class DocumentTests
    ''' <summary>
    ''' Appended to program.ini in WithMain, ahead of any test's own settings. The closing vbCrLf
    ''' puts a following section header, such as "[Headers]", on its own line.
    ''' </summary>
    Private Const NoWelcome As String = "[Program]" & vbCrLf & "ShowWelcome=True" & vbCrLf & "OneInstance=1" & vbCrLf
    ''' <summary>
    ''' Protected and private instance members. Used to reach the controls' On... methods, WndProc,
    ''' GetCloseButtonRect and a colour control's fields.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>
    ''' Temp folder of the running test. WithMain sets it before prepare and body run, so Doc only
    ''' gives a useful path inside those two.
    ''' </summary>
    Private dir As String

    ''' <summary>Starts the main window as Ui.Start does (prepare runs on the restored settings first), in a fresh temp folder.</summary>
    Private Sub WithMain(ByVal body As Action(Of RichEdit.FrmMain), Optional ByVal settings As String = "", Optional ByVal prepare As Action = Nothing)
        ' The folder is made before Ui.Run, so prepare, body and the outer Finally all share it,
        ' and it is removed even when an assertion fails.
        dir = NewFolder()
        Try
            ' The inner Finally closes the window before the outer Finally deletes the folder. A
            ' test that restarts the window, as the language test does, has that second window
            ' closed here.
            Ui.Run(Sub()
                       Try
                           ' Order matters. The settings are restored first, then program.ini gets
                           ' the extra lines, and prepare runs last before the start, so prepare
                           ' can edit User-sett.ini or mru.indx before the window reads them.
                           Ui.Restore()
                           File.AppendAllText(Ui.Setting("program.ini"), NoWelcome & settings)
                           If prepare IsNot Nothing Then prepare()
                           ' DirectCast throws InvalidCastException if StartAgain hands back a
                           ' form of another type.
                           body(DirectCast(Ui.StartAgain(), RichEdit.FrmMain))
                       Finally
                           Ui.Close()
                       End Try
                   End Sub)
        Finally
            ' Files left read-only, such as the one the tab-menu test flags, are reset to Normal
            ' first, since a recursive delete can fail on read-only files.
            For Each f In Directory.GetFiles(dir, "*", SearchOption.AllDirectories)
                File.SetAttributes(f, FileAttributes.Normal)
            Next
            Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a path inside the test folder. A file is written only when text is given, so
    ''' Doc("x.txt") names a file that does not exist yet, for a save target or a missing recent
    ''' entry. An empty string still writes an empty file.
    ''' </summary>
    Private Function Doc(ByVal name As String, Optional ByVal text As String = Nothing) As String
        Dim p = Path.Combine(dir, name)
        If text IsNot Nothing Then File.WriteAllText(p, text)
        Return p
    End Function

    ''' <summary>
    ''' With the default -1 the selected tab is returned, otherwise the page at that index. The cast
    ''' throws if the page is not a cTabPage.
    ''' </summary>
    Private Shared Function Tab(ByVal main As RichEdit.FrmMain, Optional ByVal index As Integer = -1) As RichEdit.cTabPage
        Return DirectCast(If(index < 0, main.TabControl1.SelectedTab, main.TabControl1.TabPages(index)), RichEdit.cTabPage)
    End Function

    ''' <summary>Raises a control's event through its On... method, as the mouse or a drop would.</summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        ' The overload is looked up by the exact runtime type of e. A DragEventArgs finds
        ' OnDragEnter(DragEventArgs), but when no overload matches, GetMethod returns Nothing and
        ' the Invoke fails with NullReferenceException.
        target.GetType().GetMethod(name, Flags, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Private Shared Function Center(ByVal r As Rectangle) As Point
        ' Integer division rounds down. For example, Rectangle(10, 4, 31, 20) gives (10 + 15, 4 +
        ' 10) = (25, 14).
        Return New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Function

    <Fact>
    Public Sub RecentFilesOpenAnItemOrOneFromMoreAndClear()
        ' Declared empty here but filled in by prepare, which runs before the body, so the body's
        ' lambda sees the real paths through the closure.
        Dim a = "", b = "", c = ""
        WithMain(Sub(main)
                     ' A function rather than a list, so each assertion reads the menu as it
                     ' stands after the clicks before it.
                     Dim recent = Function() main.ITEM_RecentFiles.MenuItems.Cast(Of MenuItem)().ToList()
                     ' The file gone before the start is left out; two are shown, then More..., a separator and Clear.
                     Assert.Equal({a, c}, recent().Take(2).Select(Function(i) CStr(i.Tag)))
                     ' b is listed third in mru.indx, so it is reached only through More...
                     ' further on.
                     Assert.Equal(5, recent().Count)
                     ' A listed file deleted since: the load error only, no tab.
                     File.Delete(c)
                     ' Item 1 is c, deleted after the menu was built. Single requires exactly one
                     ' message, and the count of 1 is the starting tab alone.
                     Assert.StartsWith("Could not open file", AnswerMessages(Sub() recent()(1).PerformClick()).Single())
                     Assert.Equal(1, main.TabControl1.TabCount)
                     ' Opening a adds a second tab. The .txt file switches the checked format to
                     ' plain text.
                     recent()(0).PerformClick()
                     Assert.Equal("alpha", Ui.Editor(main).Text)
                     Assert.True(main.ITEM_PlainText.Checked)
                     ' Item 2 is More.... In its "Recently Opened" list the third entry is b, as
                     ' the beta text and the RTF format afterwards show; b's tab is the third.
                     WithDialog(Of Form)(Sub() recent()(2).PerformClick(), Sub(f)
                                                                             f.Controls.OfType(Of ListBox)().Single().SelectedIndex = 2
                                                                             FindButton(f, "Open").PerformClick()
                                                                         End Sub, Function(f) f.Text = "Recently Opened")
                     Assert.Equal(3, main.TabControl1.TabCount)
                     Assert.Equal("beta", Ui.Editor(main).Text)
                     Assert.True(main.ITEM_RichText.Checked)
                     ' The answer is queued before the click, because the confirmation shown by
                     ' Clear would otherwise wait for a user.
                     Dialogs.Answer("Yes")
                     ' The last item is Clear. Afterwards the submenu has no items at all and is
                     ' disabled.
                     recent().Last().PerformClick()
                     Assert.Empty(recent())
                     Assert.False(main.ITEM_RecentFiles.Enabled)
                 End Sub, prepare:=Sub()
                                       ' Written in the same order as the recent list that
                                       ' follows. gone.txt is named through Doc without text, so
                                       ' it never exists.
                                       a = Doc("a.txt", "alpha")
                                       c = Doc("c.txt", "gamma")
                                       b = Doc("b.rtf", "{\rtf1 beta}")
                                       ' The recent list is an XML file with one item element per
                                       ' path, in the order a, c, b, gone.
                                       File.WriteAllText(Ui.Setting("mru.indx"), "<mruList>" & String.Concat({a, c, b, Doc("gone.txt")}.Select(Function(p) "<item path=""" & p & """ />")) & "</mruList>")
                                       Dim sett = Ui.Setting("User-sett.ini")
                                       ' The test expects two entries before More... after this
                                       ' value goes from 10 to 2. Replace leaves the file as it
                                       ' was if "Spellcheck=10" is not in it.
                                       File.WriteAllText(sett, File.ReadAllText(sett).Replace("Spellcheck=10", "Spellcheck=2"))
                                   End Sub)
    End Sub

    ''' <summary>Mono's RichTextBox writes plain text as ASCII, reads RTF without its bold and UnicodePlainText byte by byte: those are checked on disk only.</summary>
    <Fact>
    Public Sub FormatChoiceDecidesWhatSaveWritesAndOpenReads()
        WithMain(Sub(main)
                     Dim box = Ui.Editor(main)
                     ' Rich text is chosen before the text is typed. Bold is then applied to the
                     ' whole selection through SelectionFont.
                     main.ITEM_RichText.PerformClick()
                     box.Text = "Grüße"
                     box.SelectAll()
                     box.SelectionFont = New Font(box.Font, FontStyle.Bold)
                     ' A changed document's tab caption ends in "*". After the save it shows only
                     ' the file name.
                     Assert.EndsWith("*", Tab(main).Text)
                     Dim rtf = Doc("doc.rtf")
                     ' Queues the path for the save dialog that ITEM_CurrentFile opens for a
                     ' document without a file.
                     AnswerFile(rtf)
                     main.ITEM_CurrentFile.PerformClick()
                     Assert.Equal("doc.rtf", Tab(main).Text)
                     Assert.StartsWith("{\rtf", File.ReadAllText(rtf))
                     ' RTF writes non-ASCII letters as \'hh hex bytes. Here ü is FC and ß is DF,
                     ' after the \b control word for bold.
                     Assert.Contains("\b Gr\'FC\'DFe", File.ReadAllText(rtf))

                     ' Plain text is checked before the new tab is opened. The save below writes
                     ' plain text because of this choice.
                     main.ITEM_PlainText.PerformClick()
                     main.ITEM_NewTab.PerformClick()
                     Ui.Editor(main).Text = "plain Grüße"
                     ' A subfolder, so that deleting it later makes a save to the same path fail.
                     Directory.CreateDirectory(Path.Combine(dir, "sub"))
                     Dim txt = Doc(Path.Combine("sub", "doc.txt"))
                     AnswerFile(txt)
                     main.ITEM_CurrentFile.PerformClick()
                     ' TrimEnd drops any line end the save adds after the text.
                     Assert.Equal("plain Grüße", File.ReadAllText(txt).TrimEnd())

                     main.ITEM_PlainTextUni.PerformClick()
                     main.ITEM_NewTab.PerformClick()
                     Ui.Editor(main).Text = "wide ü"
                     Dim uni = Doc("wide.txt")
                     AnswerFile(uni)
                     main.ITEM_CurrentFile.PerformClick()
                     ' UTF-16 little-endian bytes for "wi": 'w' is 119, 'i' is 105, each followed
                     ' by 0. No byte-order mark comes before them.
                     Assert.Equal(New Byte() {119, 0, 105, 0}, File.ReadAllBytes(uni).Take(4))

                     ' The saved plain file's folder is gone: Save shows the error and the document stays changed.
                     main.TabControl1.SelectedIndex = 1
                     ' Tab 1 is the plain-text document saved in the subfolder (tab 0 holds the
                     ' RTF, tab 2 the wide file).
                     Directory.Delete(Path.Combine(dir, "sub"), True)
                     Ui.Editor(main).Text = "lost"
                     ' Save goes to the known path without a dialog. Exactly one message is shown
                     ' for the failure.
                     Assert.Single(AnswerMessages(AddressOf main.ITEM_CurrentFile.PerformClick))
                     Assert.True(Tab(main).DocChanged)
                     ' Every tab is marked clean so Close All closes them without a save prompt.
                     For Each page As RichEdit.cTabPage In main.TabControl1.TabPages
                         page.MarkClean()
                     Next
                     main.ITEM_CloseAll.PerformClick()
                     ' Read back: the RTF file's letters; a UTF-8 file opens as plain text.
                     main.ITEM_RichText.PerformClick()
                     ' The rich-text format is chosen before opening, so the file is read as RTF.
                     ' Only the letters are compared.
                     AnswerFile(rtf)
                     main.ITEM_FromFile.PerformClick()
                     Assert.Equal("Grüße", Ui.Editor(main).Text.TrimEnd())
                     main.ITEM_PlainText.PerformClick()
                     ' File.WriteAllText writes UTF-8 without a byte-order mark, and the euro sign
                     ' needs three bytes, so the plain-text reader has to decode UTF-8 to get it
                     ' back.
                     Dim utf8 = Doc("utf8.txt", "Grüße €")
                     AnswerFile(utf8)
                     main.ITEM_FromFile.PerformClick()
                     Assert.Equal("Grüße €", Ui.Editor(main).Text.TrimEnd())
                     main.ITEM_PlainTextUni.PerformClick()
                     ' Read with the Unicode plain-text format checked, the bytes checked above
                     ' give back the text.
                     AnswerFile(uni)
                     main.ITEM_FromFile.PerformClick()
                     Assert.Equal("wide ü", Ui.Editor(main).Text.TrimEnd())
                 End Sub)
    End Sub

    <Fact>
    Public Sub SaveAllAsAsksANameForEachTab()
        WithMain(Sub(main)
                     main.ITEM_PlainText.PerformClick()
                     Ui.Editor(main).Text = "one"
                     main.ITEM_NewTab.PerformClick()
                     Ui.Editor(main).Text = "two"
                     main.ITEM_NewTab.PerformClick()
                     Ui.Editor(main).Text = "three"
                     ' Only two target names. The third answer is Nothing, which cancels that
                     ' dialog.
                     Dim one = Doc("one.txt"), two = Doc("two.txt")
                     ' The third tab's dialog is cancelled: that tab keeps no file.
                     AnswerFile(one, two, Nothing)
                     ' One save dialog per tab, in tab order, each taking the next queued answer.
                     main.ITEM_AllFilesAs.PerformClick()
                     Assert.Equal("one", File.ReadAllText(one).TrimEnd())
                     Assert.Equal("two", File.ReadAllText(two).TrimEnd())
                     ' Only two files in the folder: the cancelled third tab wrote nothing.
                     Assert.Equal(2, Directory.GetFiles(dir).Length)
                     ' Checks the second tab ("two") and the third, the one whose dialog was
                     ' cancelled.
                     Assert.True(Tab(main, 1).DocSaved)
                     Assert.False(Tab(main, 2).DocSaved)
                 End Sub)
    End Sub

    <Fact>
    Public Sub PrintPreviewShowsTheDocumentWithHeaderAndFooter()
        WithMain(Sub(main)
                     Ui.Editor(main).Text = "print me"
                     ' Captured inside the dialog callback and asserted after it returns, once the
                     ' preview is closed.
                     Dim header = "", footer = "", page = "", image As Boolean
                     ' WithDialog clicks Print, waits for the preview form, runs the callback on
                     ' it and returns after Close.
                     WithDialog(Of RichEdit.FrmPrintPreviewDialog)(AddressOf main.ITEM_Print.PerformClick, Sub(f)
                                                                                                           header = f.Document.Header
                                                                                                           footer = f.Document.Footer
                                                                                                           page = f.TLBL_Page.Text
                                                                                                           image = f.PictureBox1.Image IsNot Nothing
                                                                                                           f.TBTN_Close.PerformClick()
                                                                                                       End Sub)
                     ' Header1 and Header2 from the [Headers] section passed to WithMain, joined
                     ' by a tab.
                     Assert.Equal("Report" & vbTab & "Draft", header)
                     ' The footer starts with today's short date and a space. The rest is not
                     ' checked.
                     Assert.StartsWith(DateTime.Today.ToShortDateString() & " ", footer)
                     ' The short text fits on one page, so the counter reads page 1 of 1.
                     Assert.Equal("1 / 1", page)
                     Assert.True(image)
                     ' Nothing to print: a hint instead of the preview.
                     Ui.Editor(main).Text = ""
                     ' An empty editor makes Print show only this message, as the array of one
                     ' shows.
                     Assert.Equal({"There is nothing to print."}, AnswerMessages(AddressOf main.ITEM_Print.PerformClick))
                 End Sub, "[Headers]" & vbCrLf & "Header1=Report" & vbCrLf & "Header2=Draft" & vbCrLf)
    End Sub

    ''' <summary>The language items change the captions and the stored flags, not the reading order; English's are hidden strings (FrmMain.6.vb:22-24).</summary>
    <Fact>
    Public Sub LanguagesRecaptionTheMenusAndAreStored()
        WithMain(Sub(main)
                     Dim sett = Ui.Setting("User-sett.ini")
                     ' Arabic is checked and English unchecked. The window's RightToLeft stays No,
                     ' so the layout is not mirrored.
                     main.ArabicToolStripMenuItem.PerformClick()
                     Assert.True(main.ArabicToolStripMenuItem.Checked)
                     Assert.False(main.EnglishdefaultToolStripMenuItem.Checked)
                     Assert.Equal("мs", main.MITEM_File.Text)
                     ' The choice is written at once to User-sett.ini, section Language, one key
                     ' per language.
                     Assert.Equal("True", main.INIRead(sett, "Language", "Arabic"))
                     Assert.Equal(RightToLeft.No, main.RightToLeft)
                     ' Switching to Turkish sets Arabic back to False in the file, so one language
                     ' is stored as True at a time here.
                     main.TurkishToolStripMenuItem.PerformClick()
                     ' Captions are compared literally, including the trailing space of the reload
                     ' item.
                     Assert.Equal("Manage Absolutly", main.Text)
                     Assert.Equal("Reload from Disk ", main.ITEM_ReloadFromDisk.Text)
                     Assert.Equal("False", main.INIRead(sett, "Language", "Arabic"))
                     Assert.Equal("True", main.INIRead(sett, "Language", "Turkish"))
                     ' English's captions and INI names are hidden strings: their stand-ins show.
                     Dim english = {"80338", "80402", "80466"}.Select(Function(n) Path.Combine(Application.StartupPath, n)).ToArray()
                     Try
                         main.EnglishdefaultToolStripMenuItem.PerformClick()
                         Assert.Equal("80530", main.MITEM_File.Text)
                         ' Reads the first of those files.
                         Assert.Equal("True", main.INIRead(english(0), "80368", "80388"))
                     Finally
                         Array.ForEach(english, AddressOf File.Delete)
                     End Try
                     ' The start clicks the stored language again.
                     main.TurkishToolStripMenuItem.PerformClick()
                     Ui.Close()
                     ' The new window starts on the same settings folder. The body's main now
                     ' refers to it, and WithMain's Finally closes this one.
                     main = DirectCast(Ui.StartAgain(), RichEdit.FrmMain)
                     Assert.True(main.TurkishToolStripMenuItem.Checked)
                     Assert.Equal("Reload from Disk ", main.ITEM_ReloadFromDisk.Text)
                 End Sub)
    End Sub

    ''' <summary>No in the save prompt and a completed Save and exit call End, which would end the test run: not run here.</summary>
    <Fact>
    Public Sub ExitAsksToSaveAndSaveAndExitCanBeCancelled()
        WithMain(Sub(main)
                     ' A guard after the program's own handler: whatever it decided, the test run stays.
                     Dim cancelled As New List(Of Boolean)
                     ' Added after the program's own handler, so it sees the program's decision in
                     ' e.Cancel, records it once per close attempt, and then always cancels.
                     AddHandler main.FormClosing, Sub(s, e)
                                                      cancelled.Add(e.Cancel)
                                                      e.Cancel = True
                                                  End Sub
                     Ui.Editor(main).Text = "unsaved"
                     ' Starts at -1 so a dialog that never showed fails the check.
                     Dim listed = -1
                     WithDialog(Of RichEdit.FrmSaveOnClose)(AddressOf main.ITEM_Exit.PerformClick, Sub(f)
                                                                                                   ' The save-on-close list holds the one changed
                                                                                                   ' document.
                                                                                                   listed = f.lst.Items.Count
                                                                                                   f.BTN_Cancel.PerformClick()
                                                                                               End Sub)
                     Assert.Equal(1, listed)
                     ' Cancel in the save prompt made the program cancel the close.
                     Assert.Equal({True}, cancelled)
                     ' Yes with the Save As given up keeps the window too.
                     AnswerFile(New String() {Nothing})
                     WithDialog(Of RichEdit.FrmSaveOnClose)(AddressOf main.ITEM_Exit.PerformClick, Sub(f) f.BTN_Yes.PerformClick())
                     Assert.Equal({True, True}, cancelled)
                     ' Save and exit of a document without a file asks for a name; cancelled, nothing is written.
                     AnswerFile(New String() {Nothing})
                     ' Save and exit with no file asks for a name. The cancelled dialog leaves the
                     ' window open and the folder empty.
                     main.ITEM_SaveAndExit.PerformClick()
                     Assert.False(main.IsDisposed)
                     Assert.Empty(Directory.GetFiles(dir))
                 End Sub)
    End Sub

    <Fact>
    Public Sub DeleteFileAndEmptyRecycleBin()
        WithMain(Sub(main)
                     Dim victim = Doc("victim.txt", "x")
                     ' The file dialog takes the path. The confirmation then gets No, so the file
                     ' stays.
                     AnswerFile(victim)
                     Dialogs.Answer("No")
                     main.ITEM_DeleteFile.PerformClick()
                     Assert.True(File.Exists(victim))
                     AnswerFile(victim)
                     Dialogs.Answer("Yes")
                     ' With Yes the file is deleted and exactly this one message is shown.
                     Assert.Equal({"The file(s) were deleted."}, AnswerMessages(AddressOf main.ITEM_DeleteFile.PerformClick))
                     Assert.False(File.Exists(victim))
                     ' The Recycle Bin is this desktop's trash, here under a temporary XDG_DATA_HOME.
                     Dim old = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
                     Environment.SetEnvironmentVariable("XDG_DATA_HOME", dir)
                     Try
                         ' The freedesktop trash layout: deleted items in files, one .trashinfo
                         ' per item in info. A subfolder is included so that folders must be
                         ' emptied too.
                         Dim trash = Path.Combine(dir, "Trash")
                         Directory.CreateDirectory(Path.Combine(trash, "files", "folder"))
                         Directory.CreateDirectory(Path.Combine(trash, "info"))
                         File.WriteAllText(Path.Combine(trash, "files", "old.txt"), "old")
                         File.WriteAllText(Path.Combine(trash, "info", "old.txt.trashinfo"), "[Trash Info]")
                         main.ITEM_EmptyRecycleBin.PerformClick()
                         ' Both folders are emptied, while the folders themselves remain.
                         Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(trash, "files")))
                         Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(trash, "info")))
                     Finally
                         Environment.SetEnvironmentVariable("XDG_DATA_HOME", old)
                     End Try
                 End Sub)
    End Sub

    <Fact>
    Public Sub CopyFileNamePathAndFolder()
        WithMain(Sub(main)
                     Dim named = Doc("named.txt", "n")
                     main.ITEM_PlainText.PerformClick()
                     AnswerFile(named)
                     main.ITEM_FromFile.PerformClick()
                     ' The name without the folder is copied.
                     main.ITEM_CurrentFileName.PerformClick()
                     Assert.Equal("named.txt", Clipboard.GetText())
                     ' A changed document: its tab ends in the changed mark, which is not part of the name.
                     Ui.Type(Ui.Editor(main), "x")
                     main.ITEM_CurrentFileName.PerformClick()
                     Assert.Equal("named.txt", Clipboard.GetText())
                     main.ITEM_CurrentFilePath.PerformClick()
                     Assert.Equal(named, Clipboard.GetText())
                     main.ITEM_CurrentFileDirectory.PerformClick()
                     ' The folder is copied without a trailing separator, as it equals dir.
                     Assert.Equal(dir, Clipboard.GetText())
                     ' A new tab has no file: the warning, the clipboard keeps its text.
                     main.ITEM_NewTab.PerformClick()
                     ' The new tab has no file, so copying its path shows this message. The
                     ' clipboard still holds the folder copied before.
                     Assert.Equal({"There is no open tab."}, AnswerMessages(AddressOf main.ITEM_CurrentFilePath.PerformClick))
                     Assert.Equal(dir, Clipboard.GetText())
                 End Sub)
    End Sub

    ''' <summary>Open folder and Command prompt here start programs whose names are hidden strings (FrmMain.19.vb:380, :413-416): each start fails and its message shows.</summary>
    <Fact>
    Public Sub TabMenuReadOnlyAttributeTextColourFolderAndPrompt()
        WithMain(Sub(main)
                     Dim flagged = Doc("flag.txt", "f")
                     main.ITEM_PlainText.PerformClick()
                     AnswerFile(flagged)
                     main.ITEM_FromFile.PerformClick()
                     Dim seen As New List(Of String)
                     ' "OK" answers each message; every shown text is appended to seen, in click
                     ' order.
                     AnswerMessages(AddressOf main.CITEM_ReadOnlyFlag.PerformClick, "OK", seen)
                     Assert.True(New FileInfo(flagged).IsReadOnly)
                     ' A second Read-only click on a flagged file shows a different message and
                     ' leaves the flag set.
                     AnswerMessages(AddressOf main.CITEM_ReadOnlyFlag.PerformClick, "OK", seen)
                     Assert.True(New FileInfo(flagged).IsReadOnly)
                     AnswerMessages(AddressOf main.CITEM_ClearReadOnlyFlag.PerformClick, "OK", seen)
                     Assert.False(New FileInfo(flagged).IsReadOnly)
                     ' Clearing an already cleared flag leaves it cleared.
                     AnswerMessages(AddressOf main.CITEM_ClearReadOnlyFlag.PerformClick, "OK", seen)
                     Assert.False(New FileInfo(flagged).IsReadOnly)
                     ' Four messages, one per click, in order.
                     Assert.Equal({"Set as Read-Only.", "File is already set as Read-Only. click again to unset it.", "151806", "151918"}, seen)

                     Dim chosen As Color
                     ' The colour dialog is found by its "Color" title. The sixth
                     ' SmallColorControl (index 5) is used.
                     WithDialog(Of Form)(AddressOf main.CITEM_TabColor.PerformClick, Sub(f)
                                                                                        Dim small = Descendants(f).Where(Function(x) x.GetType().Name = "SmallColorControl").ElementAt(5)
                                                                                        ' The swatch's colour is read from its first
                                                                                        ' non-public field of type Color, before the click.
                                                                                        chosen = DirectCast(small.GetType().GetFields(Flags).First(Function(x) x.FieldType Is GetType(Color)).GetValue(small), Color)
                                                                                        Click(small)
                                                                                        FindButton(f, "OK").PerformClick()
                                                                                    End Sub, Function(f) f.Text = "Color")
                     ' Compared with ToArgb because Color equality also compares whether a colour
                     ' is named, so equal ARGB values could still be unequal.
                     Assert.NotEqual(Color.Black, chosen)
                     Assert.Equal(chosen.ToArgb(), Tab(main).ForeColor.ToArgb())

                     ' File.Delete does nothing when the file is absent, so the Finally is
                     ' harmless when no file was written.
                     Dim script = Application.StartupPath & "151472"
                     Try
                         AnswerMessages(AddressOf main.CITEM_OpenInExplorer.PerformClick, "OK", seen)
                         AnswerMessages(AddressOf main.CITEM_OpenInCMD.PerformClick, "OK", seen)
                         ' Six messages: the four from the flag clicks and one each from the two
                         ' start items.
                         Assert.Equal(6, seen.Count)
                         Assert.Equal("150892", seen(4))
                     Finally
                         File.Delete(script)
                     End Try
                 End Sub)
    End Sub

    <Fact>
    Public Sub TabStripOpensDroppedFilesFollowsTheTabReordersAndClosesOnDoubleClick()
        WithMain(Sub(main)
                     Dim strip = main.TabControl1
                     Dim a = Doc("a.txt", "alpha"), b = Doc("b.rtf", "{\rtf1 beta}")
                     ' A file drop carrying two paths, a text file and an RTF file.
                     Dim files As New DataObject(DataFormats.FileDrop, New String() {a, b})
                     ' The effect starts at None. The drag-enter handler must set Move for a file
                     ' drop.
                     Dim enter As New DragEventArgs(files, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                     Raise(strip, "OnDragEnter", enter)
                     Assert.Equal(DragDropEffects.Move, enter.Effect)
                     ' Both files open, so the strip goes from one tab to three, with the last
                     ' dropped file selected. The wait gives the window time to handle the drop
                     ' before the checks.
                     Raise(strip, "OnDragDrop", New DragEventArgs(files, 0, 0, 0, DragDropEffects.All, DragDropEffects.Move))
                     Ui.Wait(300)
                     Assert.Equal(3, strip.TabCount)
                     Assert.Equal("beta", Ui.Editor(main).Text)
                     ' Dropped text is no file: nothing opens.
                     Raise(strip, "OnDragDrop", New DragEventArgs(New DataObject("just text"), 0, 0, 0, DragDropEffects.All, DragDropEffects.Move))
                     Ui.Wait(100)
                     Assert.Equal(3, strip.TabCount)

                     ' The window title and the path tooltip follow the selected tab.
                     strip.SelectedIndex = 1
                     Assert.StartsWith("a.txt - ", main.Text)
                     ' A hover sets tab 1's tooltip to the full path of its file.
                     Raise(strip, "OnMouseHover", EventArgs.Empty)
                     Assert.Equal(a, strip.TabPages(1).ToolTipText)

                     ' Double-click closes the selected tab (its switch is a hidden-named INI key, FrmMain.19.vb:152; on by default).
                     main.ITEM_NewTab.PerformClick()
                     Dim extra = strip.SelectedTab
                     ' A changed tab: Yes with the Save As given up keeps it, No closes it.
                     Ui.Editor(main).Text = "unsaved"
                     AnswerFile(New String() {Nothing})
                     ' Yes leads to a Save As that the queued Nothing cancels, so all four tabs
                     ' remain.
                     AnswerMessages(Sub() Raise(strip, "OnDoubleClick", EventArgs.Empty), "Yes")
                     Assert.Equal(4, strip.TabCount)
                     AnswerMessages(Sub() Raise(strip, "OnDoubleClick", EventArgs.Empty), "No")
                     Assert.Equal(3, strip.TabCount)
                     Assert.DoesNotContain(extra, strip.TabPages.Cast(Of TabPage)())
                     ' Tab 1 (a.txt) is selected again before the drag.
                     strip.SelectedIndex = 1

                     ' Drag: a press on tab 2 and a move past the drag size start a drag of that tab (the button is let go at once).
                     Dim dragged = strip.TabPages(1)
                     Dim from = Center(strip.GetTabRect(1))
                     ' The cursor is put on the tab's centre in screen coordinates, matching the
                     ' positions given to the mouse events.
                     Cursor.Position = strip.PointToScreen(from)
                     Dim queried = 0
                     ' QueryContinueDrag is raised only while a drag started by DoDragDrop is
                     ' running, so a nonzero count shows that a drag began.
                     AddHandler strip.QueryContinueDrag, Sub(s, e) queried += 1
                     ' DoDragDrop blocks until the mouse button is released. The timer posts a
                     ' left-button-up message (0x202) through the toolkit's internal
                     ' XplatUI.PostMessage so the drag loop ends and the test goes on.
                     Dim release As New Windows.Forms.Timer With {.Interval = 200}
                     AddHandler release.Tick, Sub()
                                                  Dim xplat = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
                                                  Dim post = xplat.GetMethods(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(m) m.Name = "PostMessage")
                                                  ' The second parameter is an enum type, so the
                                                  ' message number is converted with Enum.ToObject
                                                  ' before Invoke.
                                                  post.Invoke(Nothing, {strip.Handle, [Enum].ToObject(post.GetParameters()(1).ParameterType, &H202), IntPtr.Zero, IntPtr.Zero})
                                              End Sub
                     release.Start()
                     Raise(strip, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, from.X, from.Y, 0))
                     ' A move of one pixel stays within the drag size, so no drag starts.
                     Raise(strip, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, from.X + 1, from.Y, 0))
                     Assert.Equal(0, queried)
                     Raise(strip, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, from.X, from.Y, 0))
                     ' A move of 20 pixels starts the drag. The call returns once the posted
                     ' button-up ends it, and the timer is then stopped.
                     Raise(strip, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, from.X + 20, from.Y, 0))
                     release.Stop()
                     Assert.NotEqual(0, queried)
                     ' Over the third tab the two swap places and the dragged one stays selected.
                     Dim third = strip.TabPages(2)
                     Dim over = strip.PointToScreen(Center(strip.GetTabRect(2)))
                     Cursor.Position = over
                     ' The dragged data is the TabPage itself, at the screen centre of the third
                     ' tab.
                     Dim e2 As New DragEventArgs(New DataObject(dragged), 0, over.X, over.Y, DragDropEffects.All, DragDropEffects.None)
                     Raise(strip, "OnDragOver", e2)
                     Assert.Equal(DragDropEffects.Move, e2.Effect)
                     Assert.Equal({third, dragged}, {strip.TabPages(1), strip.TabPages(2)})
                     ' The swap moves pages and neither adds nor removes one.
                     Assert.Equal(3, strip.TabCount)
                     Assert.Same(dragged, strip.SelectedTab)
                 End Sub)
    End Sub

    ''' <summary>A tab's close button: a changed tab asks to save; Yes saves it first (a Save As given up keeps it), No closes it unsaved.</summary>
    <Fact>
    Public Sub CloseButtonAsksToSaveAChangedTab()
        WithMain(Sub(main)
                     Dim strip = main.TabControl1
                     Dim saved = Doc("closed.rtf")
                     Dim press = Sub()
                                     ' The close button's rectangle of tab 1, from the strip's
                                     ' private GetCloseButtonRect.
                                     Dim r = DirectCast(strip.GetType().GetMethod("GetCloseButtonRect", Flags).Invoke(strip, {1}), Rectangle)
                                     Cursor.Position = strip.PointToScreen(Center(r))
                                     ' A move with no button pressed puts the pointer over the
                                     ' close button first, then WndProc gets a left-button-down
                                     ' message (0x201) directly, as a real press would arrive.
                                     Raise(strip, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, Center(r).X, Center(r).Y, 0))
                                     strip.GetType().GetMethod("WndProc", Flags).Invoke(strip, {Message.Create(strip.Handle, &H201, IntPtr.Zero, IntPtr.Zero)})
                                 End Sub
                     main.ITEM_NewTab.PerformClick()
                     Ui.Editor(main).Text = "first"
                     ' The first Yes leads to a Save As that is cancelled, so the tab stays and
                     ' two remain.
                     AnswerFile(New String() {Nothing})
                     AnswerMessages(press, "Yes")
                     Assert.Equal(2, strip.TabCount)
                     ' Now the Save As gets a path. Yes saves the tab there and closes it;
                     ' Contains allows for the RTF markup around the text.
                     AnswerFile(saved)
                     AnswerMessages(press, "Yes")
                     Assert.Equal(1, strip.TabCount)
                     Assert.Contains("first", File.ReadAllText(saved))
                     ' The new tab takes index 1 again, where the press lands.
                     main.ITEM_NewTab.PerformClick()
                     Ui.Editor(main).Text = "second"
                     ' No closes the changed tab without saving.
                     AnswerMessages(press, "No")
                     Assert.Equal(1, strip.TabCount)
                 End Sub)
    End Sub

    ''' <summary>More new tabs than one row holds: the strip scrolls to the selected tab and paints it and every other tab it shows.</summary>
    <Fact>
    Public Sub AnyNumberOfTabsOpensAndTheShownOnesArePainted()
        WithMain(Sub(main)
                     Dim strip = main.TabControl1
                     ' Nineteen clicks add to the starting tab, so there are 20 in all. The last
                     ' one is selected.
                     For count As Integer = 2 To 20
                         main.ITEM_NewTab.PerformClick()
                     Next
                     Assert.Equal(20, strip.TabCount)
                     Using shot As New Bitmap(strip.Width, strip.Height)
                         ' The whole strip is drawn into a bitmap of its own size.
                         strip.DrawToBitmap(shot, New Rectangle(Point.Empty, strip.Size))
                         Dim selected = strip.GetTabRect(strip.SelectedIndex)
                         ' The pixel just inside the selected tab's top-left corner is gray,
                         ' compared by ARGB value.
                         Assert.Equal(Color.Gray.ToArgb(), shot.GetPixel(selected.X + 1, selected.Y + 1).ToArgb())
                         ' A shown tab left of it carries its caption's dark pixels.
                         Dim other = strip.GetTabRect(strip.SelectedIndex - 1)
                         ' GetBrightness runs from 0 to 1. Some pixel across the middle row of
                         ' that tab must be below 0.3.
                         Assert.Contains(Enumerable.Range(other.X, other.Width).Select(Function(x) shot.GetPixel(x, other.Y + other.Height \ 2).GetBrightness()), Function(b) b < 0.3)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub AutosaveOnTheTimerAndOnLosingFocus()
        WithMain(Sub(main)
                     Dim a = Doc("a.txt", "a0"), b = Doc("b.txt", "b0")
                     main.ITEM_PlainText.PerformClick()
                     ' a and b open in tabs 1 and 2. Tab 0 is the starting tab with no file.
                     main.NewTab(a, True, False)
                     main.NewTab(b, True, False)
                     Dim sett = Ui.Setting("User-sett.ini")
                     ' Sets the text of a page's first control, taken as its editor, without
                     ' selecting that tab.
                     Dim text = Sub(i As Integer, s As String) DirectCast(main.TabControl1.TabPages(i).Controls(0), RichTextBox).Text = s
                     ' Timer, all open files.
                     main.INIWrite(sett, "AutosaveAllOpenFiles", "AutosaveAllOpenFiles", "True")
                     text(1, "a1")
                     text(2, "b1")
                     ' The shown tab has no file yet: the others are written all the same.
                     main.TabControl1.SelectedIndex = 0
                     ' A 100 ms interval over a 400 ms wait gives the timer several ticks.
                     main.AutoSaveTMR.Interval = 100
                     main.AutoSaveTMR.Start()
                     Ui.Wait(400)
                     main.AutoSaveTMR.Stop()
                     Assert.Equal("a1", File.ReadAllText(a).TrimEnd())
                     Assert.Equal("b1", File.ReadAllText(b).TrimEnd())
                     ' The autosave also clears the changed state of the tab it wrote.
                     Assert.False(Tab(main, 1).DocChanged)
                     main.TabControl1.SelectedIndex = 2
                     ' Losing focus, the current file only.
                     main.INIWrite(sett, "Settings", "AutosaveLoseFocus", "True")
                     main.INIWrite(sett, "AutosaveCurrentFile", "AutosaveCurrentFile", "True")
                     text(1, "a2")
                     text(2, "b2")
                     ' OnDeactivate is raised directly, as the window losing focus would.
                     Raise(main, "OnDeactivate", EventArgs.Empty)
                     Assert.Equal("b2", File.ReadAllText(b).TrimEnd())
                     Assert.Equal("a1", File.ReadAllText(a).TrimEnd())
                     ' A new document has no file: losing focus writes nothing and asks nothing.
                     main.ITEM_NewTab.PerformClick()
                     Ui.Editor(main).Text = "new"
                     Raise(main, "OnDeactivate", EventArgs.Empty)
                     ' Still only a and b in the folder: the new document without a file was not
                     ' written.
                     Assert.Equal(2, Directory.GetFiles(dir).Length)
                     ' It also stays marked as changed.
                     Assert.True(Tab(main).DocChanged)
                 End Sub)
    End Sub
End Class
