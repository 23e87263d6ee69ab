''' <summary>RichEdit starts (with or without its welcome window), one copy at a time, and edits in tabs.</summary>
Public Class StartTests
    ''' <summary>
    ''' Appended to the shipped program.ini by Ui.Start. The first test shows that the don't-show
    ''' box writes ShowWelcome=True, and that the next start then opens the main window, so this
    ''' text skips the welcome.
    ''' </summary>
    Private Const NoWelcome As String = "[Program]" & vbCrLf & "ShowWelcome=True" & vbCrLf

    <Fact>
    Public Sub WelcomeShowsUntilItsDontShowBoxIsChecked()
        Ui.Run(Sub()
                   Try
                       ' With no settings text, the restored shipped files bring up the welcome
                       ' window.
                       Dim welcome = Assert.IsType(Of RichEdit.FrmWelcome)(Ui.Start())
                       Assert.False(welcome.CB_DontShow.Checked)
                       welcome.BTN_Start.PerformClick()
                       Dim main = RichEdit.My.MyProject.Forms.FrmMain
                       Assert.True(main.Visible)
                       Assert.False(welcome.Visible)
                       Assert.Equal(1, main.TabControl1.TabCount)
                       Ui.Close()

                       ' Left unchecked, the welcome comes back; checked, the next start opens the main window.
                       welcome = Assert.IsType(Of RichEdit.FrmWelcome)(Ui.StartAgain())
                       ' The box is checked before the click, and the file is read right after it,
                       ' which shows that the click itself saves the setting.
                       welcome.CB_DontShow.Checked = True
                       welcome.BTN_Start.PerformClick()
                       Assert.Contains("ShowWelcome=True", File.ReadAllText(Ui.Setting("program.ini")))
                       Ui.Close()
                       ' StartAgain is used here, not Start, because Start would restore
                       ' program.ini and drop the setting just written.
                       main = Assert.IsType(Of RichEdit.FrmMain)(Ui.StartAgain())
                       Assert.True(main.Visible)
                       Assert.Equal(1, main.TabControl1.TabCount)
                       Assert.Same(main.TabControl1.TabPages(0), main.TabControl1.SelectedTab)
                   Finally
                       ' Runs even after the Close above, so a failed assert leaves no form open
                       ' for the next test.
                       Ui.Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub OnlyOneCopyRunsUnlessTheSettingAllowsMore()
        Ui.Run(Sub()
                   Dim title As String
                   Try
                       ' The title is wrapped the way xwininfo prints a window's name, in quotes
                       ' followed by a colon, so lines of its listing can be matched.
                       title = """" & Ui.Start(NoWelcome).Text & """:"
                   Finally
                       Ui.Close()
                   End Try
                   ' Two copies started as a user would: the second finds the first and stops with its message.
                   Dim windows = TwoCopies(NoWelcome, title)
                   Assert.Equal(1, windows.Count(Function(line) line.Contains(title)))
                   Assert.Equal(1, windows.Count(Function(line) line.Contains("""OK""")))

                   ' With OneInstance=1, both copies open a main window and no OK window appears.
                   windows = TwoCopies(NoWelcome & "OneInstance=1" & vbCrLf, title)
                   Assert.Equal(2, windows.Count(Function(line) line.Contains(title)))
                   Assert.Equal(0, windows.Count(Function(line) line.Contains("""OK""")))
               End Sub)
    End Sub

    ''' <summary>Starts RichEdit.exe twice in processes of its own and returns the X window list once the second has answered.</summary>
    Private Function TwoCopies(ByVal settings As String, ByVal title As String) As String()
        ' Restore comes first, so the text lands on the shipped program.ini rather than on one an
        ' earlier test changed.
        Ui.Restore()
        File.AppendAllText(Ui.Setting("program.ini"), settings)
        Dim copies As New List(Of Process)
        Try
            Dim windows As String() = Nothing
            ' shown is how many matching windows to wait for: one after the first copy starts and
            ' two after the second, whether the second opens a main window or an OK window.
            For Each shown As Integer In {1, 2}
                ' Each copy runs through mono in the program's folder, so it reads the same files
                ' that Ui.Setting names.
                copies.Add(Process.Start(New ProcessStartInfo("mono", "RichEdit.exe") With {.WorkingDirectory = Application.StartupPath, .UseShellExecute = False}))
                ' Polls up to 60 times at 500 ms, about 30 s a copy; if the count is never
                ' reached, the last listing is returned and the caller's asserts fail.
                For i As Integer = 1 To 60
                    Ui.Wait(500)
                    Dim xwininfo = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
                    windows = xwininfo.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.None)
                    ' Titles and OK windows are counted together, so either outcome of the second
                    ' start ends its wait.
                    If windows.Count(Function(line) line.Contains(title) OrElse line.Contains("""OK""")) >= shown Then Exit For
                Next
            Next
            Return windows
        Finally
            ' Runs even when the wait threw, so no copy outlives the test.
            For Each copy In copies
                If Not copy.HasExited Then copy.Kill()
            Next
        End Try
    End Function

    <Fact>
    Public Sub FileNewTabOpensAnEmptySelectedTab()
        Ui.WithMain(NoWelcome, Sub(main)
                   Ui.Type(Ui.Editor(main), "first")
                   For count As Integer = 2 To 3
                       main.ITEM_NewTab.PerformClick()
                       Assert.Equal(count, main.TabControl1.TabCount)
                       ' Each new tab goes to the end and is selected: after the first click there
                       ' are 2 tabs and the index is 1.
                       Assert.Equal(count - 1, main.TabControl1.SelectedIndex)
                       Assert.Equal("", Ui.Editor(main).Text)
                       ' xUnit's StartsWith takes the expected start first, so this checks that
                       ' the window title begins with the tab's caption.
                       Assert.StartsWith(main.TabControl1.SelectedTab.Text, main.Text)
                   Next
                   Assert.Equal("first", DirectCast(main.TabControl1.TabPages(0).Controls(0), RichTextBox).Text)
               End Sub)
    End Sub

    ''' <summary>A new tab is the one shown: the selected page is the only visible one, after a start with a file and after each job that opens a tab.</summary>
    <Fact>
    Public Sub EachNewTabIsTheOneShown()
        Dim folder = NewFolder()
        Try
            Ui.Run(Sub()
                       Try
                           Dim a = Path.Combine(folder, "a.txt"), b = Path.Combine(folder, "b.txt")
                           File.WriteAllText(a, "alpha")
                           File.WriteAllText(b, "beta")
                           ' Set up by hand, because Ui.Start takes no files and StartAgain keeps
                           ' the settings as they are.
                           Ui.Restore()
                           File.AppendAllText(Ui.Setting("program.ini"), NoWelcome)
                           Dim main = Assert.IsType(Of RichEdit.FrmMain)(Ui.StartAgain(a))
                           Dim shown = Function() main.TabControl1.TabPages.Cast(Of TabPage)().Where(Function(p) p.Visible)
                           ' A start with a file gives two tabs, the empty one and a.txt's, and
                           ' only page 1 is visible.
                           Assert.Equal({main.TabControl1.TabPages(1)}, shown())
                           Assert.Equal("alpha", Ui.Editor(main).Text.TrimEnd())
                           ' b is arranged before the clicks, for the job in the loop that asks
                           ' for a file.
                           Dialogs.AnswerFile(b)
                           For Each item In {main.ITEM_NewTab, main.ITEM_FromFile, main.ITEM_DuplicateTab, main.ITEM_NewTabPaste}
                               item.PerformClick()
                               Assert.Equal({main.TabControl1.SelectedTab}, shown())
                           Next
                           ' Two pages from the start plus one per job gives 2 + 4 = 6.
                           Assert.Equal(6, main.TabControl1.TabCount)
                       Finally
                           Ui.Close()
                       End Try
                   End Sub)
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub TypingMarksTheTabChanged()
        Ui.WithMain(NoWelcome, Sub(main)
                   Dim tab = DirectCast(main.TabControl1.SelectedTab, RichEdit.cTabPage)
                   Assert.False(tab.DocChanged)
                   Ui.Type(Ui.Editor(main), "Hello world")
                   Assert.Equal("Hello world", Ui.Editor(main).Text)
                   Assert.True(tab.DocChanged)
                   ' The caption gains two spaces and a star once the text changes.
                   Assert.EndsWith("  *", tab.Text)
                   Assert.True(main.ITEM_Undo.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub EscClosesTheWindowOnlyWhenThatOptionIsOn()
        Ui.Run(Sub()
                   Try
                       Dim closing As Boolean
                       Dim main = Assert.IsType(Of RichEdit.FrmMain)(Ui.Start(NoWelcome))
                       AddHandler main.FormClosing, Sub(s, e)
                                                        closing = True
                                                        e.Cancel = True
                                                    End Sub
                       ' The shipped INI.ini has Exit-Escape-key=False, the text replaced below,
                       ' so Esc must not close the window here.
                       Ui.Type(Ui.Editor(main), "{ESC}")
                       Assert.False(closing)
                       Ui.Close()

                       Ui.Restore()
                       ' Restored first, so the Replace works on the shipped text; if that text
                       ' were absent, nothing would change and the assert below would fail.
                       File.WriteAllText(Ui.Setting("INI.ini"), File.ReadAllText(Ui.Setting("INI.ini")).Replace("Exit-Escape-key=False", "Exit-Escape-key=True"))
                       File.AppendAllText(Ui.Setting("program.ini"), NoWelcome)
                       main = Assert.IsType(Of RichEdit.FrmMain)(Ui.StartAgain())
                       ' The test keeps the window (and the test run) open: it only records the close.
                       AddHandler main.FormClosing, Sub(s, e)
                                                        closing = True
                                                        e.Cancel = True
                                                    End Sub
                       Ui.Type(Ui.Editor(main), "{ESC}")
                       Assert.True(closing)
                   Finally
                       Ui.Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub StatusBarShowsLineColumnAndCounts()
        Ui.WithMain(NoWelcome, Sub(main)
                   ' vbCr is sent as Enter, giving two lines. The caret ends after the five
                   ' characters of "cd, 3", so Ch is 5; the digits 1, 2 and 3 give Numbers 3; the
                   ' two spaces give Spaces 2.
                   Ui.Type(Ui.Editor(main), "ab 12" & vbCr & "cd, 3")
                   ' The labels are read only after 400 ms of message loop, so the program's
                   ' timers have time to tick.
                   Ui.Wait(400)
                   Assert.Equal("Line #: 2", main.lblLineInfo.Text)
                   Assert.Equal("Ch #: 5", main.lbChInfo.Text)
                   Assert.Equal("Numbers: 3", main.lblnum.Text)
                   Assert.Equal("Spaces: 2", main.lblspcchar.Text)

                   ' Back at the start of the text the caret is on line 1, column 0.
                   Ui.Editor(main).SelectionStart = 0
                   Ui.Wait(400)
                   Assert.Equal("Line #: 1", main.lblLineInfo.Text)
                   Assert.Equal("Ch #: 0", main.lbChInfo.Text)
               End Sub)
    End Sub
End Class
