''' <summary>The Clips, View, Window, More and Help menus' jobs, clicked on the real main window.</summary>
Public Class ViewTests
    ''' <summary>
    ''' Same text as in StartTests: appended to program.ini, it makes each start open the main
    ''' window.
    ''' </summary>
    Private Const NoWelcome As String = "[Program]" & vbCrLf & "ShowWelcome=True" & vbCrLf

    ''' <summary>Runs the action with the host programs' stand-ins logging to a fresh file, and returns its lines once the count is reached.</summary>
    Private Shared Function Started(ByVal count As Integer, ByVal action As Action) As String()
        ' A fresh, empty temporary file for each call, so lines from earlier calls are never
        ' counted.
        Dim log = Path.GetTempFileName()
        ' Set before the action, so any program the action starts inherits the variable naming the
        ' log file.
        Environment.SetEnvironmentVariable("STUBS_BIN_LOG", log)
        Try
            action()
            ' Waits up to 10 s for count lines; with count 0 the loop ends at once, so only the
            ' lines already written are returned.
            Dim until = DateTime.Now.AddSeconds(10)
            While File.ReadAllLines(log).Length < count AndAlso DateTime.Now < until
                Ui.Wait(100)
            End While
            ' Lines are trimmed so that callers can compare the names exactly.
            Return File.ReadAllLines(log).Select(Function(l) l.Trim()).ToArray()
        Finally
            ' Cleared and deleted even if the action throws, so later starts have no log to write
            ' to.
            Environment.SetEnvironmentVariable("STUBS_BIN_LOG", Nothing)
            File.Delete(log)
        End Try
    End Function

    <Fact>
    Public Sub ClipsCopyToEachSlotPasteFromItAndAClearedClipCannotBePasted()
        Ui.WithMain(NoWelcome, Sub(main)
                                   Dim doc = Ui.Editor(main)
                                   ' The six copy items and six paste items pair by index: slot n
                                   ' is copied by copies(n - 1) and pasted by pastes(n - 1).
                                   Dim copies = {main.CITEM_CopyTo1, main.CITEM_CopyTo2, main.CITEM_CopyTo3, main.CITEM_CopyTo4, main.CITEM_CopyTo5, main.CITEM_CopyTo6}
                                   Dim pastes = {main.ITEM_PasteFrom1, main.ITEM_PasteFrom2, main.ITEM_PasteFrom3, main.ITEM_PasteFrom4, main.ITEM_PasteFrom5, main.ITEM_PasteFrom6}
                                   For i = 0 To 5
                                       ' Each slot gets its own text, c1 to c6, selected in full
                                       ' before the copy.
                                       doc.Text = "c" & (i + 1)
                                       doc.SelectAll()
                                       copies(i).PerformClick()
                                   Next
                                   doc.Text = "[]"
                                   ' Enabled is read after the Clips menu pops up, with all six
                                   ' slots filled.
                                   Popup(main.MITEM_Clips)
                                   ' The selected "]" stays: each clip goes in before it.
                                   doc.Select(1, 1)
                                   ' Pasting slots 1 to 6 in order, each before the kept "]",
                                   ' builds [c1c2c3c4c5c6].
                                   For Each item In pastes
                                       Assert.True(item.Enabled)
                                       item.PerformClick()
                                   Next
                                   Assert.Equal("[c1c2c3c4c5c6]", doc.Text)
                                   ' Clear All empties every slot, and the next popup disables all
                                   ' six paste items.
                                   main.ITEM_ClearAll.PerformClick()
                                   Popup(main.MITEM_Clips)
                                   Assert.All(pastes, Sub(item) Assert.False(item.Enabled))
                                   ' Clicked anyway; the unchanged text shows that a cleared slot
                                   ' inserts nothing.
                                   main.ITEM_PasteFrom3.PerformClick()
                                   Assert.Equal("[c1c2c3c4c5c6]", doc.Text)
                               End Sub)
    End Sub

    <Fact>
    Public Sub ViewTogglesTopMostTransparencyFullScreenAndTheBarsAndKeepsTheChoice()
        Ui.WithMain(NoWelcome, Sub(main)
                                   ' The menu item and the toolbar button must show the same
                                   ' state.
                                   main.ITEM_TopMost.PerformClick()
                                   Assert.True(main.TopMost AndAlso main.TBAR_TopMost.Checked)
                                   main.ITEM_TransparentMode.PerformClick()
                                   ' Compared to two decimals, since Opacity is a Double.
                                   Assert.Equal(0.8, main.Opacity, 2)
                                   ' Two clicks check that the label's availability follows the
                                   ' item's check both ways, on and off.
                                   For Each time In {1, 2}
                                       main.ITEM_RulerValue.PerformClick()
                                       Assert.Equal(main.ITEM_RulerValue.Checked, main.ToolStripStatusLabel3.Available)
                                   Next
                                   main.ITEM_Toolbar.PerformClick()
                                   main.ITEM_FormatBar.PerformClick()
                                   main.ITEM_StatusBar.PerformClick()
                                   main.ITEM_MinimizeToTray.PerformClick()
                                   ' Or over the three flags, so all three bars must be hidden.
                                   Assert.False(main.ToolStrip1.Visible Or main.FormatBar.Visible Or main.SS1.Visible)
                                   ' Read while the window is still open, so the choices must be
                                   ' written at once and not on close.
                                   Dim ini = File.ReadAllText(Ui.Setting("program.ini"))
                                   For Each key In {"Toolbar=False", "FormatBar=False", "StatusBar=False", "MinimizeToTray=True", "ItemChecked=True", "ToolBarChecked=True"}
                                       Assert.Contains(key, ini)
                                   Next
                                   ' A second click of each toggle turns it back, as the asserts
                                   ' below check.
                                   main.ITEM_TopMost.PerformClick()
                                   main.ITEM_TransparentMode.PerformClick()
                                   main.ITEM_Toolbar.PerformClick()
                                   main.ITEM_FormatBar.PerformClick()
                                   main.ITEM_StatusBar.PerformClick()
                                   Assert.False(main.TopMost)
                                   Assert.Equal(1.0, main.Opacity, 2)
                                   Assert.True(main.ToolStrip1.Visible And main.FormatBar.Visible And main.SS1.Visible)
                                   ' Full screen drops the border and covers the primary monitor
                                   ' from its top left corner.
                                   main.ITEM_FullScreen.PerformClick()
                                   Assert.Equal(FormBorderStyle.None, main.FormBorderStyle)
                                   Assert.Equal(SystemInformation.PrimaryMonitorSize, main.Size)
                                   Assert.Equal(Point.Empty, main.Location)
                                   ' The second click brings back the border and a 551 by 365
                                   ' size.
                                   main.ITEM_FullScreen.PerformClick()
                                   Assert.Equal(FormBorderStyle.Sizable, main.FormBorderStyle)
                                   Assert.Equal(New Size(551, 365), main.Size)
                               End Sub)
    End Sub

    <Fact>
    Public Sub SelectTabByNumberNextAndPreviousAndATabNumberNotOpen()
        Ui.WithMain(NoWelcome, Sub(main)
                                   ' Two more tabs make three, at indexes 0 to 2.
                                   main.NewTab()
                                   main.NewTab()
                                   Dim tabs = main.TabControl1
                                   main.ITEM_FirstTab.PerformClick()
                                   Assert.Equal(0, tabs.SelectedIndex)
                                   ' Previous on the first tab stays at 0; there is no wrap to the
                                   ' end.
                                   main.ITEM_PerviousTab.PerformClick()
                                   Assert.Equal(0, tabs.SelectedIndex)
                                   main.ITEM_ThirdTab.PerformClick()
                                   Assert.Equal(2, tabs.SelectedIndex)
                                   ' With only three tabs, the fourth-tab item leaves the
                                   ' selection where it was.
                                   main.ITEM_FourthTab.PerformClick()
                                   Assert.Equal(2, tabs.SelectedIndex)
                                   ' Next on the last tab also stays put.
                                   main.ITEM_NextTab.PerformClick()
                                   Assert.Equal(2, tabs.SelectedIndex)
                                   main.ITEM_SecondTab.PerformClick()
                                   Assert.Equal(1, tabs.SelectedIndex)
                                   main.ITEM_NextTab.PerformClick()
                                   Assert.Equal(2, tabs.SelectedIndex)
                                   main.ITEM_PerviousTab.PerformClick()
                                   Assert.Equal(1, tabs.SelectedIndex)
                                   ' Once a fourth tab exists, the same item selects index 3.
                                   main.NewTab()
                                   main.ITEM_FourthTab.PerformClick()
                                   Assert.Equal(3, tabs.SelectedIndex)
                               End Sub)
    End Sub

    <Fact>
    Public Sub WindowMenuListsTheTabsLiveAndAnEntrySwitchesTab()
        Ui.WithMain(NoWelcome, Sub(main)
                                   main.NewTab()
                                   main.NewTab()
                                   Dim menu = main.MITEM_Window
                                   ' Popped up twice, the list is rebuilt rather than added to.
                                   ' The count stays 6: three fixed items plus one per tab, at
                                   ' indexes 3 to 5.
                                   Popup(menu)
                                   Popup(menu)
                                   Assert.Equal(6, menu.MenuItems.Count)
                                   ' Entries are numbered from 1, so tab 0 shows as "1. " followed
                                   ' by its caption.
                                   Assert.Equal("1. " & main.TabControl1.TabPages(0).Text, menu.MenuItems(3).Text)
                                   ' Item 5, for the third tab, is checked, so that tab is the
                                   ' selected one.
                                   Assert.True(menu.MenuItems(5).Checked)
                                   menu.MenuItems(3).PerformClick()
                                   Assert.Equal(0, main.TabControl1.SelectedIndex)
                                   ' Clicking an entry switches tab and also moves the check to
                                   ' that entry.
                                   Assert.True(menu.MenuItems(3).Checked)
                                   Assert.False(menu.MenuItems(5).Checked)
                                   ' A closed tab leaves the list when the menu opens next.
                                   main.CITEM_CloseTab.PerformClick()
                                   Popup(menu)
                                   ' Two tabs left plus the three fixed items gives 5.
                                   Assert.Equal(5, menu.MenuItems.Count)
                               End Sub)
    End Sub

    <Fact>
    Public Sub HostProgramsStartAndAMissingOneIsReported()
        Ui.WithMain(NoWelcome, Sub(main)
                                   ' Four programs are started, so the wait is for four log lines.
                                   Dim log = Started(4, Sub()
                                                            main.ITEM_OnScreenKeyboard.PerformClick()
                                                            main.ITEM_Calc.PerformClick()
                                                            main.ITEM_WindowsExplorer.PerformClick()
                                                            main.ITEM_SystemInformation.PerformClick()
                                                        End Sub)
                                   ' Ordinal order puts the capital OSK.exe before calc.exe,
                                   ' matching the expected array; the programs run separately and
                                   ' may log in any order.
                                   Assert.Equal({"OSK.exe", "calc.exe", "explorer.exe", "msinfo32.exe"}, log.OrderBy(Function(l) l, StringComparer.Ordinal))
                                   ' With no calculator on the path its error is shown.
                                   Dim path = Environment.GetEnvironmentVariable("PATH")
                                   ' PATH is narrowed to the system folders for this one click and
                                   ' restored in Finally, so later tests keep the full PATH.
                                   Environment.SetEnvironmentVariable("PATH", "/usr/bin:/bin")
                                   Try
                                       ' Exactly one message is answered for the missing program.
                                       Assert.Single(AnswerMessages(AddressOf main.ITEM_Calc.PerformClick))
                                   Finally
                                       Environment.SetEnvironmentVariable("PATH", path)
                                   End Try
                               End Sub)
    End Sub

    ''' <summary>Both kinds of summary build their text from hidden characters over 255 (FrmMain.18.vb:48 and :73), which throw here; the handler's Catch then shows nothing.</summary>
    <Fact>
    Public Sub DocumentSummaryStopsAtItsHiddenTextWithOrWithoutAFile()
        Ui.WithMain(NoWelcome, Sub(main)
                                   ' A two-line document with no file behind its tab.
                                   Ui.Editor(main).Text = "one" & vbLf & "two"
                                   ' The empty list means the click shows no message.
                                   Assert.Empty(AnswerMessages(AddressOf main.ITEM_Summary.PerformClick))
                                   Dim file = Path.GetTempFileName()
                                   ' A minimal RTF file, so a tab can have a file behind it.
                                   IO.File.WriteAllText(file, "{\rtf1 x}")
                                   main.NewTab(file, True, False)
                                   ' After the tab opens, the path is expected in TextBox1 of the
                                   ' FrmFIN default instance.
                                   Assert.Equal(file, RichEdit.My.MyProject.Forms.FrmFIN.TextBox1.Text)
                                   Assert.Empty(AnswerMessages(AddressOf main.ITEM_Summary.PerformClick))
                                   IO.File.Delete(file)
                               End Sub)
    End Sub

    <Fact>
    Public Sub SourceCodeEditorStartsMiniScEditAndAMissingOneIsReported()
        Ui.WithMain(NoWelcome, Sub(main)
                                   ' The editor's program is expected beside RichEdit.exe, in the
                                   ' startup folder.
                                   Dim exe = Path.Combine(Application.StartupPath, "Mini SC Edit.exe")
                                   ' Process ids taken before the click, so the new process can be
                                   ' told apart by its id.
                                   Dim before = Process.GetProcesses().Select(Function(p) p.Id).ToList()
                                   Assert.Empty(AnswerMessages(AddressOf main.ITEM_SourceCodeEditor.PerformClick))
                                   Dim editor As Process = Nothing
                                   Dim until = DateTime.Now.AddSeconds(10)
                                   While editor Is Nothing AndAlso DateTime.Now < until
                                       ' Matched by its command line in /proc, which holds the
                                       ' program's path even when it runs through mono; polled for
                                       ' up to 10 s.
                                       editor = Process.GetProcesses().FirstOrDefault(Function(p) Not before.Contains(p.Id) AndAlso IO.File.Exists("/proc/" & p.Id & "/cmdline") AndAlso IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains("Mini SC Edit.exe"))
                                       Ui.Wait(100)
                                   End While
                                   Assert.NotNull(editor)
                                   ' Still running two seconds later, so the start worked and the
                                   ' process did not fail at once.
                                   Ui.Wait(2000)
                                   Assert.False(editor.HasExited)
                                   editor.Kill()
                                   ' Moved away for the missing case and moved back in Finally, so
                                   ' later tests still find it.
                                   IO.File.Move(exe, exe & ".away")
                                   Try
                                       ' The exact text of the one message shown.
                                       Assert.Equal({"Could not find the Source Code Editor!"}, AnswerMessages(AddressOf main.ITEM_SourceCodeEditor.PerformClick))
                                   Finally
                                       IO.File.Move(exe & ".away", exe)
                                   End Try
                               End Sub)
    End Sub

    ''' <summary>The screenshot's save filter is made of hidden characters (FrmMain.18.vb:515), which throw here: its Catch shows the error. The searches open a hidden address (FrmMain.19.vb:44, 51, 283, 290), which is no program here: their Catch shows nothing.</summary>
    <Fact>
    Public Sub ScreenshotAndSearchesStopAtTheirHiddenStrings()
        Ui.WithMain(NoWelcome, Sub(main)
                                   Dim doc = Ui.Editor(main)
                                   doc.Text = "word"
                                   doc.SelectAll()
                                   ' The capture's Catch shows the error's message, which is
                                   ' compared word for word.
                                   Assert.Equal({"Procedure call or argument is not valid."}, AnswerMessages(AddressOf main.ITEM_CaptureTab.PerformClick))
                                   ' A count of 0 means no wait afterwards; the Wait(500) inside
                                   ' gives any program the clicks start time to write its line
                                   ' first.
                                   Dim log = Started(0, Sub() Assert.Empty(AnswerMessages(Sub()
                                                                                        main.ITEM_GoogleSearch.PerformClick()
                                                                                        main.ITEM_YahooSearch.PerformClick()
                                                                                        main.ITEM_WikipediaSearch.PerformClick()
                                                                                        main.ITEM_AskfmSearch.PerformClick()
                                                                                        Ui.Wait(500)
                                                                                    End Sub)))
                                   ' No lines, so none of the four searches started a program that
                                   ' logged.
                                   Assert.Empty(log)
                                   ' The searches leave the document text as it was.
                                   Assert.Equal("word", doc.Text)
                               End Sub)
    End Sub
End Class
