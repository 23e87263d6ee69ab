''' <summary>The File menu's tab jobs, clicked on the real main window and read from its tabs.</summary>
Public Class FileTests
    ''' <summary>
    ''' INI text handed to Ui.WithMain as settings; the update test appends its own key under the
    ''' same [Program] section.
    ''' </summary>
    Private Const NoWelcome As String = "[Program]" & vbCrLf & "ShowWelcome=True" & vbCrLf & "OneInstance=1" & vbCrLf

    ''' <summary>
    ''' Clears the changed flag of every tab, so the close items that follow find no unsaved change
    ''' in any tab.
    ''' </summary>
    Private Shared Sub MarkAllClean(ByVal main As RichEdit.FrmMain)
        For Each tab As RichEdit.cTabPage In main.TabControl1.TabPages
            tab.MarkClean()
        Next
    End Sub

    <Fact>
    Public Sub TabJobsNewDuplicateFromClipboardAndClose()
        Ui.WithMain(NoWelcome, Sub(main)
                   Ui.Editor(main).Text = "one"
                   ' Duplicating adds a second tab and selects it; only the start of its text is
                   ' checked.
                   main.ITEM_DuplicateTab.PerformClick()
                   Assert.Equal(2, main.TabControl1.TabCount)
                   Assert.Equal(1, main.TabControl1.SelectedIndex)
                   Assert.StartsWith("one", Ui.Editor(main).Text)
                   Clipboard.SetText("clip")
                   ' The new tab takes its text from the clipboard set just above, becomes the
                   ' third tab and is selected.
                   main.ITEM_NewTabPaste.PerformClick()
                   Assert.Equal(3, main.TabControl1.TabCount)
                   Assert.Equal(2, main.TabControl1.SelectedIndex)
                   Assert.StartsWith("clip", Ui.Editor(main).Text)
                   main.ITEM_NewTab.PerformClick()
                   Assert.Equal(4, main.TabControl1.TabCount)
                   MarkAllClean(main)
                   ' After MarkAllClean, Close tab removes the selected fourth tab.
                   main.ITEM_CloseTab.PerformClick()
                   Assert.Equal(3, main.TabControl1.TabCount)
                   ' The first tab, the one holding "one", is selected before closing all others,
                   ' so it is the tab that is kept.
                   main.TabControl1.SelectedIndex = 0
                   main.ITEM_CloseAllButThis.PerformClick()
                   Assert.Equal(1, main.TabControl1.TabCount)
                   Assert.Equal("one", Ui.Editor(main).Text)
                   main.ITEM_NewTab.PerformClick()
                   MarkAllClean(main)
                   ' Close all still leaves one tab, and it is empty.
                   main.ITEM_CloseAll.PerformClick()
                   Assert.Equal(1, main.TabControl1.TabCount)
                   Assert.Equal("", Ui.Editor(main).Text)
                   ' Closing the last tab leaves a new empty one, never none.
                   main.ITEM_CloseTab.PerformClick()
                   Assert.Equal(1, main.TabControl1.TabCount)
               End Sub)
    End Sub
    <Fact>
    Public Sub SaveAsSaveOpenAndTheDuplicateCheck()
        Ui.WithMainIn(NoWelcome, Sub(main, folder)
                   ' The plain text mode is chosen first, so the saved file's content can be
                   ' compared with the typed text.
                   main.ITEM_PlainText.PerformClick()
                   Dim saved = Path.Combine(folder, "saved.txt")
                   Ui.Editor(main).Text = "hello"
                   ' The file name is queued for the next file dialog, which is the save dialog
                   ' opened by the click below.
                   Dialogs.AnswerFile(saved)
                   main.ITEM_FileAs.PerformClick()
                   ' TrimEnd allows for a trailing break after the text in the saved file.
                   Assert.Equal("hello", File.ReadAllText(saved).TrimEnd())
                   ' After Save as, the tab title takes the file name; StartsWith leaves room for
                   ' a changed marker after it.
                   Assert.StartsWith("saved.txt", main.TabControl1.SelectedTab.Text)
                   Ui.Editor(main).Text = "hello again"
                   ' Saving to the current file overwrites the path chosen above without asking
                   ' for a name again.
                   main.ITEM_CurrentFile.PerformClick()
                   Assert.Equal("hello again", File.ReadAllText(saved).TrimEnd())

                   Dim other = Path.Combine(folder, "other.txt")
                   File.WriteAllText(other, "other text")
                   Dialogs.AnswerFile(other)
                   ' Opening adds a second tab holding the file's text.
                   main.ITEM_FromFile.PerformClick()
                   Assert.Equal(2, main.TabControl1.TabCount)
                   Assert.Equal("other text", Ui.Editor(main).Text.TrimEnd())
                   ' The same file again: a warning, no second tab.
                   Dialogs.Answer("OK")
                   Dialogs.AnswerFile(other)
                   main.ITEM_FromFile.PerformClick()
                   Assert.Equal(2, main.TabControl1.TabCount)
               End Sub)
    End Sub
    ''' <summary>File > Open with several files chosen opens each in a tab and records the first as the last path; an already open one only gets its warning.</summary>
    <Fact>
    Public Sub OpenTakesSeveralFilesAtOnce()
        Ui.WithMainIn(NoWelcome, Sub(main, folder)
                   main.ITEM_PlainText.PerformClick()
                   ' Four files, each holding its own file name, in the test's folder.
                   Dim names = {"a", "b", "c", "d"}.Select(Function(n) Path.Combine(folder, n & ".txt")).ToArray()
                   For Each name In names
                       File.WriteAllText(name, Path.GetFileName(name))
                   Next
                   ' Builds the multi-select file dialog text: each path in double quotes, joined
                   ' by spaces.
                   Dim chosen = Function(files As String()) String.Join(" ", files.Select(Function(f) """" & f & """"))
                   ' Lists the file name of each tab's path; the starting tab has no file, so it
                   ' shows as "".
                   Dim opened = Function() main.TabControl1.TabPages.Cast(Of RichEdit.cTabPage)().Select(Function(t) Path.GetFileName(t.DocPath))
                   ' Reads the last saved path that the window records under the LSD-path key of
                   ' INI.ini.
                   Dim lastPath = Function() main.INIRead(Ui.Setting("INI.ini"), "Last-saved-document-path", "LSD-path")
                   Dialogs.AnswerFile(chosen({names(0), names(1)}))
                   main.ITEM_FromFile.PerformClick()
                   Assert.Equal({"", "a.txt", "b.txt"}, opened())
                   ' The first of the chosen files is recorded, not the last one opened.
                   Assert.Equal(names(0), lastPath())
                   ' Three, the first already open: its warning, then the other two.
                   Dialogs.AnswerFile(chosen({names(1), names(2), names(3)}))
                   ' AnswerMessages returns the messages shown during the click; b.txt, already
                   ' open, is the only one to bring a warning.
                   Assert.Single(AnswerMessages(AddressOf main.ITEM_FromFile.PerformClick))
                   Assert.Equal({"", "a.txt", "b.txt", "c.txt", "d.txt"}, opened())
                   ' The first chosen path, b.txt, is recorded even though it was not opened
                   ' again.
                   Assert.Equal(names(1), lastPath())
               End Sub)
    End Sub
    <Fact>
    Public Sub SaveACopyAndSaveAll()
        Ui.WithMainIn(NoWelcome, Sub(main, folder)
                   main.ITEM_PlainText.PerformClick()
                   Dim first = Path.Combine(folder, "first.txt")
                   Ui.Editor(main).Text = "first"
                   Dialogs.AnswerFile(first)
                   main.ITEM_FileAs.PerformClick()
                   Dim copy = Path.Combine(folder, "copy.txt")
                   Dialogs.AnswerFile(copy)
                   ' Saving a copy writes the text to the new path, while the tab stays tied to
                   ' first.txt, as the next assert shows.
                   main.ITEM_ACopyAs.PerformClick()
                   Assert.Equal("first", File.ReadAllText(copy).TrimEnd())
                   Assert.StartsWith("first.txt", main.TabControl1.SelectedTab.Text)

                   ' Save all: the saved tab goes to its file, the new one asks for a name.
                   Ui.Editor(main).Text = "first changed"
                   main.ITEM_NewTab.PerformClick()
                   Ui.Editor(main).Text = "second"
                   Dim second = Path.Combine(folder, "second.txt")
                   Dialogs.AnswerFile(second)
                   ' Save all writes the first tab to its own file with no dialog; the new tab has
                   ' no file, so the one queued answer names it.
                   main.ITEM_AllFiles.PerformClick()
                   Assert.Equal("first changed", File.ReadAllText(first).TrimEnd())
                   Assert.Equal("second", File.ReadAllText(second).TrimEnd())
               End Sub)
    End Sub
    <Fact>
    Public Sub SaveAsZipAndSaveAsPdfStopAtTheirHiddenFilter()
        Ui.WithMainIn(NoWelcome, Sub(main, folder)
                   main.ITEM_PlainText.PerformClick()
                   Dim doc = Path.Combine(folder, "doc.txt")
                   File.WriteAllText(doc, "zip me")
                   Dialogs.AnswerFile(doc)
                   main.ITEM_FromFile.PerformClick()
                   ' Both save dialogs take a hidden string as their filter; its stand-in (a number) is no
                   ' valid filter, so each job stops there before any dialog shows: ZIP in its Catch, PDF out of its handler.
                   main.ITEM_FileAsZip.PerformClick()
                   Assert.Throws(Of ArgumentException)(Sub() main.ITEM_FileAsPDF.PerformClick())
                   ' Only the opened document is in the folder, so neither job wrote a file.
                   Assert.Equal({doc}, Directory.GetFiles(folder))
               End Sub)
    End Sub
    <Fact>
    Public Sub HelpDocumentsOpenAsTabsOrThroughTheShell()
        ' Ui.Run with Ui.Start is used instead of Ui.WithMain because Settings.ini is rewritten
        ' partway through and must be put back after the window closes.
        Ui.Run(Sub()
                   Dim settings = Ui.Setting("Settings.ini")
                   ' The earlier content, or Nothing when there was no file, is kept so the
                   ' Finally can restore the file or delete it.
                   Dim before = If(File.Exists(settings), File.ReadAllText(settings), Nothing)
                   Try
                       Dim main = Assert.IsType(Of RichEdit.FrmMain)(Ui.Start(NoWelcome))
                       ' By default the documents go to the shell, which this Mono cannot start: Contents says so.
                       Assert.True(main.EnglishdefaultToolStripMenuItem.Checked)
                       Dialogs.Answer("OK")
                       ' Contents reports the failed start in a message, answered by the queued
                       ' OK, while Readme lets the Win32Exception out of the click.
                       main.ITEM_Contents.PerformClick()
                       Assert.Throws(Of ComponentModel.Win32Exception)(Sub() main.ITEM_Readme.PerformClick())
                       ' With EnableRTF each document opens in a tab of its own.
                       File.WriteAllText(settings, "[Settings]" & vbCrLf & "EnableRTF=True" & vbCrLf)
                       main.ITEM_Readme.PerformClick()
                       Assert.StartsWith("RichEdit Readme", Ui.Editor(main).Text)
                       main.ITEM_License.PerformClick()
                       Assert.StartsWith("RichEdit License", Ui.Editor(main).Text)
                       main.ITEM_Changelog.PerformClick()
                       Assert.StartsWith("RichEdit changes", Ui.Editor(main).Text)
                       ' Four tabs: the starting one and one each for Readme, License and
                       ' Changelog.
                       Assert.Equal(4, main.TabControl1.TabCount)
                   Finally
                       Ui.Close()
                       ' Restores Settings.ini only after the window is closed, so the restored
                       ' file is not overwritten by the window afterwards.
                       If before Is Nothing Then File.Delete(settings) Else File.WriteAllText(settings, before)
                   End Try
               End Sub)
    End Sub
    <Fact>
    Public Sub CheckForUpdatesAsksTheSetServerAndDownloads()
        Dim port As Integer
        Dim server = DialogTests.Serve("python3", "-m http.server {0} --bind 127.0.0.1 --directory """ & Path.Combine(Application.StartupPath, "UpdateServer") & """", port)
        Dim folder = NewFolder()
        Try
            ' The update address is added as one more key under NoWelcome's [Program] section,
            ' pointing at the local server.
            Ui.WithMain(NoWelcome & "UpdateAddress=http://127.0.0.1:" & port & "/" & vbCrLf, Sub(main)
                       Dim target = Path.Combine(folder, "RichEdit.exe")
                       ' The page holds another version: Yes, Download..., the file's name, then the closing note.
                       Dialogs.Answer("Yes")
                       Dialogs.Answer("Download...")
                       Dialogs.AnswerFile(target)
                       Dialogs.Answer("OK")
                       main.ITEM_CheckUpdates.PerformClick()
                       ' The downloaded file must equal the file the server holds.
                       Assert.Equal(File.ReadAllText(Path.Combine(Application.StartupPath, "UpdateServer", "RichEdit.exe")), File.ReadAllText(target))
                   End Sub)
        Finally
            ' The server process is killed and the folder deleted even when an assert fails.
            server.Kill()
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
