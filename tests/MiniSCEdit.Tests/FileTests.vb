Imports Mini_SC_Edit

''' <summary>Mini SC Edit's file jobs (File menu, recent files, clipboard, drop, command line, restored state) on real files.</summary>
Public Class FileTests

    ''' <summary>
    ''' Writes the text to a file of that name in the folder and returns its full path. An existing
    ''' file is overwritten, so each test starts from the text it gives.
    ''' </summary>
    Private Shared Function NewFile(dir As String, name As String, text As String) As String
        Dim file As String = Path.Combine(dir, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>
    ''' Reads a key from SCE_Settings.ini in the program's folder, so a test checks what the form
    ''' wrote to disk and not only what it holds in memory.
    ''' </summary>
    Private Shared Function Ini(f As FrmMainForm, section As String, key As String) As String
        Return f.INIRead(Path.Combine(Application.StartupPath, "SCE_Settings.ini"), section, key)
    End Function

    ''' <summary>Opens the file through File > Open..., answering the dialog as a user would.</summary>
    Private Shared Sub OpenByMenu(f As FrmMainForm, file As String)
        ' The file answer is armed before the click because the Open dialog is shown while the
        ' click runs and must find its answer ready.
        Dialogs.AnswerFile(file)
        f.MenuItem23.PerformClick()
    End Sub

    ''' <summary>Shows the main form again from the settings the last session left (a next start).</summary>
    Private Shared Function StartAgain() As FrmMainForm
        ' Takes the My.Forms default instance rather than a new form. In Visual Basic a default
        ' instance that was disposed is created again on access, so this form loads the settings
        ' the previous close wrote.
        Dim f = Mini_SC_Edit.My.MyProject.Forms.FrmMainForm
        f.Show()
        ' DoEvents lets the form's load and shown work and any queued messages run before the test
        ' reads it.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The id of a process started after the given ones whose command line holds the text (0 if none within 5 s).</summary>
    Private Shared Function NewProcess(text As String, before As HashSet(Of Integer)) As Integer
        ' Polls for up to five seconds with 5 ms pauses, because a process just launched may not
        ' be listed yet or may not have its command line filled in.
        Dim until As Date = Date.Now.AddSeconds(5)
        Do
            For Each p As Process In Process.GetProcesses()
                ' Processes running before the action are skipped, so the test process itself or
                ' an older copy of the program can't match.
                If Not before.Contains(p.Id) Then
                    Try
                        ' Reads the Linux /proc command line, whose arguments are separated by NUL
                        ' bytes, so the text matches inside any argument. A process that has ended
                        ' or can't be read throws, and the empty Catch skips it.
                        If IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(text) Then Return p.Id
                    Catch
                    End Try
                End If
            Next
            Threading.Thread.Sleep(5)
        Loop While Date.Now < until
        ' 0 means no match was found in time; callers assert a non-zero id.
        Return 0
    End Function

    ''' <summary>The command line as the application framework hands it to the program (its InternalCommandLine).</summary>
    Private Shared Sub CommandLine(ParamArray args As String())
        ' Sets the framework's non-public InternalCommandLine by reflection, so the form sees
        ' these arguments at its next start. Calling it with no arguments stores an empty list,
        ' which tests use in Finally to undo their arguments.
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Mini_SC_Edit.My.MyProject.Application, Array.AsReadOnly(args))
    End Sub

    Private Shared Function Pids() As HashSet(Of Integer)
        ' A snapshot of process ids taken just before an action and handed to NewProcess to tell
        ' new processes from old ones.
        Return New HashSet(Of Integer)(Process.GetProcesses().Select(Function(p) p.Id))
    End Function

    <Fact>
    Public Sub NewDocumentAsksToSaveAndClears()
        ' Cancel keeps the draft, and Yes followed by a save that is given up keeps it too. Only
        ' No discards the text.
        Ui.WithForm(Nothing, Sub(f)
                   f.FastColoredTextBox1.Text = "draft"
                   ' Armed before the click because the save prompt for the changed draft appears
                   ' during it.
                   Dialogs.Answer("Cancel")
                   f.MenuItem66.PerformClick()
                   Assert.Equal("draft", f.FastColoredTextBox1.Text)
                   ' Yes with the save given up keeps the text.
                   AnswerFile(New String() {Nothing})
                   ' AnswerMessages runs the click with Yes armed for the prompt. The save dialog
                   ' that follows takes the file answer armed just above.
                   AnswerMessages(AddressOf f.MenuItem66.PerformClick, "Yes")
                   Assert.Equal("draft", f.FastColoredTextBox1.Text)
                   Dialogs.Answer("No")
                   f.MenuItem66.PerformClick()
                   ' After No the document is empty, the tab is Untitled again, and IsChanged is
                   ' false, so a further New would not prompt.
                   Assert.Equal("", f.FastColoredTextBox1.Text)
                   Assert.Equal("Untitled", f.FaTabStripItem1.Title)
                   Assert.False(f.FastColoredTextBox1.IsChanged)
               End Sub)
    End Sub

    <Fact>
    Public Sub NewWindowStartsTheProgramBesideIt()
        ' The menu launches a second copy of the program. The test finds it by executable name
        ' among processes that were not running before the click, then kills it.
        Ui.Run(Sub()
                   Dim f As FrmMainForm = Ui.Start()
                   Try
                       Dim before = Pids()
                       f.MenuItem41.PerformClick()
                       ' Pids is taken right before the click so that only the copy launched by it
                       ' can match.
                       Dim pid As Integer = NewProcess("Mini SC Edit.exe", before)
                       Assert.NotEqual(0, pid)
                       Try
                           ' Kill can throw if the copy has already exited. That is ignored, since
                           ' the launch is what is being tested.
                           Process.GetProcessById(pid).Kill()
                       Catch
                       End Try
                   Finally
                       ' Finally closes the form even when an assert fails, so later tests start
                       ' without it.
                       Ui.Close(f)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenPicksTheSyntaxAndReloadReadsTheDiskAgain()
        Dim dir As String = NewFolder()
        Dim file As String = NewFile(dir, "prog.cs", "class A { }")
        Ui.WithForm(Nothing, Sub(f)
                   ' Cancelling the Open dialog leaves the untitled document untouched.
                   Dialogs.Answer("Cancel")
                   f.MenuItem23.PerformClick()
                   Assert.Equal("Untitled", f.FaTabStripItem1.Title)
                   OpenByMenu(f, file)
                   Pump()
                   Assert.Equal("class A { }", f.FastColoredTextBox1.Text)
                   Assert.Equal("prog.cs", f.FaTabStripItem1.Title)
                   Assert.Equal(file, f.FaTabStripItem1.Tag)
                   ' The .cs extension selects the C# syntax: its menu item is checked and the
                   ' status bar names it.
                   Assert.True(f.Csharp1.Checked)
                   Assert.Equal("Syntax: C#", f.StatusBarPanel2.Text)
                   Assert.False(f.FastColoredTextBox1.IsChanged)
                   ' Each open is also stored on disk as LastOpenedFile and put at the head of the
                   ' recent menu, with the full path as the item's Tag.
                   Assert.Equal(file, Ini(f, "MISC", "LastOpenedFile"))
                   Assert.Equal(file, f.MenuItem127.MenuItems(0).Tag)
                   ' The same file again: not saved (No), then a warning, nothing reopened.
                   f.FastColoredTextBox1.Text = "edited"
                   ' Two answers are armed for reopening the same file: No for the save prompt of
                   ' the edited text, then OK for the warning. The edit survives and nothing is
                   ' read from disk.
                   Dialogs.Answer("No")
                   Dialogs.Answer("OK")
                   OpenByMenu(f, file)
                   Pump()
                   Assert.Equal("edited", f.FastColoredTextBox1.Text)
                   ' The file changes on disk behind the editor, so a reload has new content to
                   ' read.
                   IO.File.WriteAllText(file, "class B { }")
                   ' Reload asks first. No keeps the edit; Yes reads the disk again and clears
                   ' IsChanged.
                   Dialogs.Answer("No")
                   f.MenuItem89.PerformClick()
                   Assert.Equal("edited", f.FastColoredTextBox1.Text)
                   Dialogs.Answer("Yes")
                   f.MenuItem89.PerformClick()
                   Assert.Equal("class B { }", f.FastColoredTextBox1.Text)
                   Assert.False(f.FastColoredTextBox1.IsChanged)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenAsksToSaveAChangedDocumentFirst()
        Dim dir As String = NewFolder()
        Dim second As String = NewFile(dir, "second.txt", "two"), third As String = NewFile(dir, "third.txt", "three")
        Ui.WithForm(Nothing, Sub(f)
                   f.FastColoredTextBox1.Text = "draft"
                   ' Yes with the save given up, and Cancel, keep the document and show no Open dialog: the answers armed here are taken by the save dialog and No's dialog.
                   Dialogs.AnswerFile(Nothing, second)
                   AnswerMessages(AddressOf f.MenuItem23.PerformClick, "Yes")
                   Assert.Equal("draft", f.FastColoredTextBox1.Text)
                   ' The prompt names the document by its tab title, here Untitled. Cancel is the
                   ' only answer and no dialog takes a file answer.
                   Assert.Equal({"Do you want save Untitled ?"}, AnswerMessages(AddressOf f.MenuItem23.PerformClick, "Cancel"))
                   Assert.Equal("draft", f.FastColoredTextBox1.Text)
                   ' No drops the draft without saving and opens second, using the file answer
                   ' left armed earlier.
                   AnswerMessages(AddressOf f.MenuItem23.PerformClick, "No")
                   Assert.Equal("two", f.FastColoredTextBox1.Text)
                   f.FastColoredTextBox1.Text = "edited"
                   ' With a named file open, Yes saves the edit back to second without a dialog.
                   ' The single file answer therefore goes to the Open dialog, which opens third.
                   Dialogs.AnswerFile(third)
                   AnswerMessages(AddressOf f.MenuItem23.PerformClick, "Yes")
                   Assert.Equal("edited", IO.File.ReadAllText(second))
                   Assert.Equal("three", f.FastColoredTextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AFileThatCannotBeReadIsReportedAndLeavesTheDocument()
        Ui.Run(Sub()
                   Dim dir As String = NewFolder()
                   Dim missing As String = Path.Combine(dir, "missing.txt")
                   Dim kept As String = NewFile(dir, "kept.txt", "kept"), gone As String = NewFile(dir, "gone.txt", "gone")
                   ' A missing file on the command line leads to exactly one message naming it.
                   ' The form still opens untitled, and nothing about the file is recorded in the
                   ' recent menu or in LastOpenedFile.
                   CommandLine(missing)
                   Dim f As FrmMainForm = Nothing
                   Try
                       Assert.Contains(missing, AnswerMessages(Sub() f = Ui.Start()).Single())
                   Finally
                       ' Restored in Finally so the missing name doesn't reach later starts.
                       CommandLine()
                   End Try
                   Try
                       Assert.Equal("Untitled", f.FaTabStripItem1.Title)
                       Assert.Equal("Mini SC Edit", f.Text)
                       Assert.DoesNotContain(f.MenuItem127.MenuItems.Cast(Of MenuItem)(), Function(m) missing.Equals(m.Tag))
                       Assert.NotEqual(missing, Ini(f, "MISC", "LastOpenedFile"))
                       ' A recent file deleted after the start.
                       OpenByMenu(f, gone)
                       OpenByMenu(f, kept)
                       IO.File.Delete(gone)
                       Dim recent = f.MenuItem127.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Tag).ToList()
                       Assert.Equal(gone, recent(1))
                       ' Clicking the deleted entry reports one message naming it. The document,
                       ' title, LastOpenedFile and the recent list (compared with the snapshot
                       ' taken before the click) all stay as they were.
                       Assert.Contains(gone, AnswerMessages(AddressOf f.MenuItem127.MenuItems(1).PerformClick).Single())
                       Assert.Equal("kept", f.FastColoredTextBox1.Text)
                       Assert.Equal("kept.txt", f.FaTabStripItem1.Title)
                       Assert.Equal(kept, Ini(f, "MISC", "LastOpenedFile"))
                       Assert.Equal(recent, f.MenuItem127.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Tag).ToList())
                   Finally
                       ' The form variable is still Nothing if the start threw inside
                       ' AnswerMessages.
                       If f IsNot Nothing Then Ui.Close(f)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveByItsKeyWritesAnOpenedFileBeforeTheFileMenuIsOpened()
        Dim dir As String = NewFolder()
        Dim file As String = NewFile(dir, "keyed.txt", "old")
        Ui.WithForm(Nothing, Sub(f)
                   OpenByMenu(f, file)
                   f.FastColoredTextBox1.Text = "new"
                   ' Ctrl+S sent to the editor must save even though the File menu was never
                   ' opened. The open file is overwritten and IsChanged is cleared.
                   Ui.Key(f.FastColoredTextBox1, Keys.Control Or Keys.S)
                   Assert.Equal("new", IO.File.ReadAllText(file))
                   Assert.False(f.FastColoredTextBox1.IsChanged)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheFileAndSaveAsMovesTheDocument()
        Dim dir As String = NewFolder()
        ' first and second are only paths here. Save on an untitled document asks for a name and
        ' creates first.
        Dim first As String = Path.Combine(dir, "first.txt"), second As String = Path.Combine(dir, "second.txt")
        Ui.WithForm(Nothing, Sub(f)
                   f.FastColoredTextBox1.Text = "one"
                   Dialogs.AnswerFile(first)
                   f.MenuItem7.PerformClick()
                   Assert.Equal("one", IO.File.ReadAllText(first))
                   Assert.Equal("first.txt", f.FaTabStripItem1.Title)
                   Assert.False(f.FastColoredTextBox1.IsChanged)
                   f.FastColoredTextBox1.Text = "two"
                   ' No answer is armed: the document now has a file, so this Save writes to first
                   ' directly.
                   f.MenuItem7.PerformClick()
                   Assert.Equal("two", IO.File.ReadAllText(first))
                   ' Save As cancelled: the document keeps its file.
                   Dialogs.Answer("Cancel")
                   f.MenuItem5.PerformClick()
                   Assert.Equal(first, f.FaTabStripItem1.Tag)
                   Assert.Equal("first.txt", f.FaTabStripItem1.Title)
                   f.FastColoredTextBox1.Text = "three"
                   ' Save As writes the text to second and moves the tab's Tag and title there.
                   ' first keeps its earlier content, two.
                   Dialogs.AnswerFile(second)
                   f.MenuItem5.PerformClick()
                   Assert.Equal("three", IO.File.ReadAllText(second))
                   Assert.Equal("two", IO.File.ReadAllText(first))
                   Assert.Equal(second, f.FaTabStripItem1.Tag)
                   Assert.Equal("second.txt", f.FaTabStripItem1.Title)
               End Sub)
    End Sub

    <Fact>
    Public Sub CloseDocumentAsksAndResets()
        Dim dir As String = NewFolder()
        Dim file As String = NewFile(dir, "note.txt", "kept")
        Ui.WithForm(Nothing, Sub(f)
                   ' Yes with the save given up keeps the text.
                   f.FastColoredTextBox1.Text = "draft"
                   AnswerFile(New String() {Nothing})
                   AnswerMessages(AddressOf f.MenuItem145.PerformClick, "Yes")
                   Assert.Equal("draft", f.FastColoredTextBox1.Text)
                   ' No is armed for the prompt on the still-changed draft, so opening the file
                   ' replaces the draft.
                   Dialogs.Answer("No")
                   OpenByMenu(f, file)
                   f.FastColoredTextBox1.Text = "changed"
                   ' Cancel keeps the changed document open under its own name.
                   Dialogs.Answer("Cancel")
                   f.MenuItem145.PerformClick()
                   Assert.Equal("note.txt", f.FaTabStripItem1.Title)
                   ' Yes saves to the open file without a dialog, then resets to an empty Untitled
                   ' tab whose Tag is null.
                   Dialogs.Answer("Yes")
                   f.MenuItem145.PerformClick()
                   Assert.Equal("changed", IO.File.ReadAllText(file))
                   Assert.Equal("Untitled", f.FaTabStripItem1.Title)
                   Assert.Null(f.FaTabStripItem1.Tag)
                   Assert.Equal("", f.FastColoredTextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub MoveToRecycleBinRemovesTheFileAndClosesIt()
        Dim dir As String = NewFolder()
        Dim file As String = NewFile(dir, "old.txt", "bin me")
        Ui.WithForm(Nothing, Sub(f)
                   OpenByMenu(f, file)
                   ' The move asks first. No leaves the file on disk and the document open; Yes
                   ' deletes the file and resets the tab to Untitled.
                   Dialogs.Answer("No")
                   f.MenuItem132.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   Assert.Equal("old.txt", f.FaTabStripItem1.Title)
                   Dialogs.Answer("Yes")
                   f.MenuItem132.PerformClick()
                   Assert.False(IO.File.Exists(file))
                   Assert.Equal("Untitled", f.FaTabStripItem1.Title)
               End Sub)
    End Sub

    <Fact(Skip:="Mono 6.8 (Debian) never runs xdg-open for Process.Start of a folder: it finds the handler on PATH and then returns 'Cannot find the specified file'")>
    Public Sub OpenContainingFolderHandsTheFolderToTheFileManager()
        Dim dir As String = NewFolder()
        Dim file As String = NewFile(dir, "here.txt", "x")
        ' The log is deleted before the click and read after it, so only lines written during this
        ' test can match.
        Dim log As String = Path.Combine(Path.GetTempPath(), "stubs-bin.log")
        IO.File.Delete(log)
        Ui.WithForm(Nothing, Sub(f)
                   OpenByMenu(f, file)
                   f.MenuItem88.PerformClick()
                   ' Process.Start returns without waiting for the launched program, so the test
                   ' pauses before reading the log.
                   Threading.Thread.Sleep(500)
                   Assert.Contains("xdg-open " & dir, IO.File.ReadAllText(log))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesHtmlAndRtfWithTheSyntaxColours()
        Dim dir As String = NewFolder()
        Dim file As String = NewFile(dir, "show.cs", "public class Shown { }")
        Dim html As String = Path.Combine(dir, "out.html"), rtf As String = Path.Combine(dir, "out.rtf")
        Ui.WithForm(Nothing, Sub(f)
                   ' A .cs file is opened so that C# syntax colours appear in both exports.
                   OpenByMenu(f, file)
                   Pump()
                   Dialogs.Answer("Cancel")
                   ' Cancelling the HTML save dialog must not create any .html file in the folder.
                   f.MenuItem8.PerformClick()
                   Assert.Empty(Directory.GetFiles(dir, "*.html"))
                   Dialogs.AnswerFile(html)
                   f.MenuItem8.PerformClick()
                   Dim h As String = IO.File.ReadAllText(html)
                   Assert.Contains("Shown", h)
                   ' The HTML carries the text inside spans with fctb classes and inline colour
                   ' styles.
                   Assert.Contains("<span class=""fctb", h)
                   Assert.Contains("color:", h)
                   Dialogs.AnswerFile(rtf)
                   f.MenuItem54.PerformClick()
                   Dim r As String = IO.File.ReadAllText(rtf)
                   ' The RTF starts with the rtf1 header and switches to a foreground colour from
                   ' its colour table (\cf2).
                   Assert.StartsWith("{\rtf1", r)
                   Assert.Contains("Shown", r)
                   Assert.Contains("\cf2", r)
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintShowsThePagesInAPreview()
        Ui.Run(Sub()
                   Dim dir As String = NewFolder()
                   Dim file As String = NewFile(dir, "paper.txt", "line" & vbLf & "line")
                   Dim f As FrmMainForm = Ui.Start()
                   Dim seen As String = Nothing
                   Try
                       OpenByMenu(f, file)
                       ' The preview is found by its Name and inspected inside WithDialog, then
                       ' closed with its own close button so that the click showing it can return.
                       ' seen records the title and the number of controls named page1.
                       WithDialog(Of Form)(AddressOf f.MenuItem10.PerformClick, Sub(preview)
                           seen = preview.Text & "|" & preview.Controls.Find("page1", True).Length
                           DirectCast(preview.Controls.Find("btClose", True)(0), Button).PerformClick()
                       End Sub, Function(x) x.Name = "PrintPreview")
                       ' A two-line file fits on one page, and the preview title carries the file
                       ' name.
                       Assert.Equal("Print preview - paper.txt|1", seen)
                   Finally
                       Ui.Close(f)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub RecentFilesOpenMoreAndClear()
        Dim dir As String = NewFolder()
        ' Eleven files, r1 to r11, are opened in order: one more than the recent menu keeps.
        Dim files = Enumerable.Range(1, 11).Select(Function(i) NewFile(dir, "r" & i & ".txt", "text " & i)).ToList()
        Ui.WithForm(Nothing, Sub(f)
                   For Each file In files
                       OpenByMenu(f, file)
                   Next
                   Pump()
                   Dim items = f.MenuItem127.MenuItems
                   Assert.Equal(files(10), items(0).Tag)
                   ' Ten recent entries plus three further items make 13. Newest comes first, so
                   ' the entries run r11 down to r2 and r1 has dropped off.
                   Assert.Equal(10 + 3, items.Count)
                   ' Index 4 is five entries down from r11, so it is r7.
                   items(4).PerformClick()
                   Assert.Equal("text 7", f.FastColoredTextBox1.Text)
                   Assert.Equal("r7.txt", f.FaTabStripItem1.Title)
                   ' More... lists all eleven; Open takes the selected (first) one.
                   Dim more = items.Cast(Of MenuItem)().First(Function(m) m.Text.StartsWith("More"))
                   Dialogs.Answer("Open")
                   more.PerformClick()
                   Assert.Equal("text 11", f.FastColoredTextBox1.Text)
                   Dim clear = items.Cast(Of MenuItem)().First(Function(m) m.Text = "Clear Recent Files")
                   ' Clear asks first. No keeps the menu enabled; Yes empties it and disables it.
                   Dialogs.Answer("No")
                   clear.PerformClick()
                   Assert.True(f.MenuItem127.Enabled)
                   Dialogs.Answer("Yes")
                   clear.PerformClick()
                   Assert.Equal(0, f.MenuItem127.MenuItems.Count)
                   Assert.False(f.MenuItem127.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub RecentListAndWindowPlaceAreKeptForTheNextStartWithoutMissingFiles()
        Ui.Run(Sub()
                   Dim dir As String = NewFolder()
                   Dim kept As String = NewFile(dir, "kept.txt", "k"), gone As String = NewFile(dir, "gone.txt", "g")
                   ' Size and location set before closing must come back at the next start. gone,
                   ' deleted between the two starts, must be left out of the recent list while
                   ' kept stays.
                   Dim f As FrmMainForm = Ui.Start(vbLf & "[AppSLP]" & vbLf & "FirstRun=False" & vbLf)
                   Try
                       OpenByMenu(f, kept)
                       OpenByMenu(f, gone)
                       f.Size = New Size(640, 480)
                       f.Location = New Point(40, 30)
                       Pump()
                   Finally
                       Ui.Close(f)
                   End Try
                   ' The recent list is already on disk in SCE_Recent Files.xml after the close.
                   ' gone is deleted only now, so leaving it out is the next start's job.
                   IO.File.Delete(gone)
                   Assert.Contains(kept, IO.File.ReadAllText(Path.Combine(Application.StartupPath, "SCE_Recent Files.xml")))
                   f = StartAgain()
                   Try
                       Assert.Equal(New Size(640, 480), f.Size)
                       Assert.Equal(New Point(40, 30), f.Location)
                       ' kept was opened before gone, so it heads the list once gone is left out.
                       Assert.Equal(kept, f.MenuItem127.MenuItems(0).Tag)
                       Assert.DoesNotContain(f.MenuItem127.MenuItems.Cast(Of MenuItem)(), Function(m) gone.Equals(m.Tag))
                   Finally
                       Ui.Close(f)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub RestartClosesAndStartsTheProgramAgain()
        Ui.Run(Sub()
                   Dim f As FrmMainForm = Ui.Start()
                   Dim before = Pids()
                   ' IsChanged is cleared first so that no save prompt holds up the restart.
                   f.FastColoredTextBox1.IsChanged = False
                   f.MenuItem65.PerformClick()
                   ' The old form must be closed or hidden, and a new process of the same
                   ' executable must appear.
                   Assert.True(f.IsDisposed OrElse Not f.Visible)
                   Assert.NotEqual(0, NewProcess(Path.GetFileName(Application.ExecutablePath), before))
               End Sub)
    End Sub

    ''' <summary>Yes is answered in a second run of this test (SCE_EXIT_FILE set), so a program that ended at once would be seen from here; the window closes through its closing handler, which keeps the recent list.</summary>
    <Fact>
    Public Sub ExitAsksAndEndsTheProgram()
        Dim file As String = Environment.GetEnvironmentVariable("SCE_EXIT_FILE")
        ' In the second run the variable holds a file made by the first run. The second run opens
        ' it, answers Yes to exit, and then checks that the form is disposed and the file reached
        ' the recent list on the way out.
        If file IsNot Nothing Then
            Ui.Run(Sub()
                       Dim child As FrmMainForm = Ui.Start()
                       OpenByMenu(child, file)
                       Dialogs.Answer("Yes")
                       child.MenuItem12.PerformClick()
                       Assert.True(child.IsDisposed)
                       Assert.Contains(file, IO.File.ReadAllText(Path.Combine(Application.StartupPath, "SCE_Recent Files.xml")))
                   End Sub)
            Return
        End If
        Ui.WithForm(Nothing, Sub(f)
                   ' In the first run, No to the exit question keeps the window shown.
                   Dialogs.Answer("No")
                   f.MenuItem12.PerformClick()
                   Assert.True(f.Visible)
                   ' Closing asks to save a changed document: a save given up keeps the window and the text.
                   f.FastColoredTextBox1.Text = "unsaved"
                   AnswerFile(New String() {Nothing})
                   AnswerMessages(AddressOf f.Close, "Yes")
                   Assert.True(f.Visible)
                   Assert.Equal("unsaved", f.FastColoredTextBox1.Text)
               End Sub)
        ' The first run starts this single test method again in a new mono xunit process, working
        ' in the program's folder with its output captured.
        Dim info As New ProcessStartInfo("mono", "xunit.console.exe MiniSCEdit.Tests.dll -noappdomain -noshadow -method MiniSCEdit.Tests.FileTests.ExitAsksAndEndsTheProgram") With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Application.StartupPath}
        ' SCE_EXIT_FILE both sends the second run into the branch above and tells it which file to
        ' open.
        info.EnvironmentVariables("SCE_EXIT_FILE") = NewFile(NewFolder(), "last.txt", "x")
        Using p As Process = Process.Start(info)
            ' Output is read to the end before waiting, so a full output pipe can't block the
            ' second run from exiting.
            Dim output As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(60000))
            Assert.Equal(0, p.ExitCode)
            Assert.Contains("Starting:", output)
            ' Exit code 0 and a summary of one test with no errors or failures show that the
            ' second run started and passed.
            Assert.Contains("Total: 1, Errors: 0, Failed: 0", output)
        End Using
    End Sub

    <Fact>
    Public Sub CopyToClipboardFileNamePathDirectoryAndRtf()
        Dim dir As String = NewFolder()
        Dim file As String = NewFile(dir, "clip.txt", "clip text")
        Ui.WithForm(Nothing, Sub(f)
                   OpenByMenu(f, file)
                   ' Three items copy the open file's name, full path and folder; a fourth copies
                   ' the document as RTF.
                   f.MenuItem139.PerformClick()
                   Assert.Equal("clip.txt", Clipboard.GetText())
                   f.MenuItem140.PerformClick()
                   Assert.Equal(file, Clipboard.GetText())
                   f.MenuItem141.PerformClick()
                   Assert.Equal(dir, Clipboard.GetText())
                   f.MenuItem133.PerformClick()
                   Assert.StartsWith("{\rtf1", Clipboard.GetText(TextDataFormat.Rtf))
                   Assert.Contains("clip text", Clipboard.GetText(TextDataFormat.Rtf))
                   ' An untitled document has no path: the clipboard is left as it was.
                   f.MenuItem66.PerformClick()
                   f.MenuItem140.PerformClick()
                   ' The RTF from before is still there, so the path item changed nothing.
                   Assert.StartsWith("{\rtf1", Clipboard.GetText(TextDataFormat.Rtf))
               End Sub)
    End Sub

    <Fact>
    Public Sub DroppedFileOpens()
        Dim dir As String = NewFolder()
        Dim file As String = NewFile(dir, "drop.py", "print(1)")
        Ui.WithForm(Nothing, Sub(f)
                   ' OnDragDrop is protected, so it is reached by reflection and invoked on the
                   ' editor control the way a real drop would arrive.
                   Dim onDrop = GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   ' A drop without files opens nothing.
                   onDrop.Invoke(f.FastColoredTextBox1, {New DragEventArgs(New DataObject(DataFormats.Text, "just text"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
                   Pump()
                   Assert.Equal("Untitled", f.FaTabStripItem1.Title)
                   ' FileDrop data carries an array of paths. The .py file opens with the Python
                   ' syntax checked.
                   Dim data As New DataObject(DataFormats.FileDrop, New String() {file})
                   onDrop.Invoke(f.FastColoredTextBox1, {New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
                   Pump()
                   Assert.Equal("print(1)", f.FastColoredTextBox1.Text)
                   Assert.Equal("drop.py", f.FaTabStripItem1.Title)
                   Assert.True(f.PYTHON1.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub FileNamedOnTheCommandLineOpensAtStart()
        Ui.Run(Sub()
                   Dim dir As String = NewFolder()
                   Dim file As String = NewFile(dir, "arg.txt", "from the command line")
                   ' An extension in upper case is known too, and the files after it still open.
                   Dim upper As String = NewFile(dir, "UP.TXT", "upper")
                   ' UP.TXT is given first and arg.txt last. The last one is left showing and tops
                   ' the recent menu, with UP.TXT second.
                   CommandLine(upper, file)
                   Dim f As FrmMainForm = Nothing
                   Try
                       f = Ui.Start()
                       Assert.Equal("from the command line", f.FastColoredTextBox1.Text)
                       Assert.EndsWith("arg.txt - Mini SC Edit", f.Text)
                       Assert.Equal(file, f.MenuItem127.MenuItems(0).Tag)
                       Assert.Equal(upper, f.MenuItem127.MenuItems(1).Tag)
                   Finally
                       ' Reset in Finally so later starts see no arguments.
                       CommandLine()
                       If f IsNot Nothing Then Ui.Close(f)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub AutoOpenLastFileReopensItAtTheNextStart()
        Ui.Run(Sub()
                   Dim dir As String = NewFolder()
                   Dim file As String = NewFile(dir, "last.sql", "select 1")
                   ' Cleared so that a command line left over from another test doesn't decide
                   ' what opens.
                   CommandLine()
                   Dim f As FrmMainForm = Ui.Start()
                   Try
                       ' The menu switches the setting on and writes True to the INI file right
                       ' away.
                       f.MenuItem135.PerformClick()
                       Assert.Equal("True", Ini(f, "GeneralSettings", "AutoOpenLastFile"))
                       OpenByMenu(f, file)
                   Finally
                       Ui.Close(f)
                   End Try
                   f = StartAgain()
                   Try
                       Assert.Equal("select 1", f.FastColoredTextBox1.Text)
                       Assert.Equal("last.sql", f.FaTabStripItem1.Title)
                       ' The reopened file brings its .sql syntax back as well.
                       Assert.True(f.SQL1.Checked)
                   Finally
                       Ui.Close(f)
                   End Try
                   ' The last file is gone: the next start shows an empty document.
                   IO.File.Delete(file)
                   f = StartAgain()
                   Try
                       Assert.Equal("", f.FastColoredTextBox1.Text)
                       Assert.Equal("Untitled", f.FaTabStripItem1.Title)
                   Finally
                       Ui.Close(f)
                   End Try
               End Sub)
    End Sub
End Class
