Imports System.Reflection
Imports Microsoft.Win32

''' <summary>The settings window's jobs (OK, Cancel, default headers, desktop shortcut, run command, Explorer).</summary>
Public Class AppSettsTests
    ''' <summary>
    ''' Settings text that each test in this class passes to Ui.WithMain: a [Program] section
    ''' holding the one key ShowWelcome=True.
    ''' </summary>
    Private Const NoWelcome As String = "[Program]" & vbCrLf & "ShowWelcome=True" & vbCrLf

    ''' <summary>Opens the settings window from the main window's menu and lets the user work in it; it is closed after if still open.</summary>
    Private Sub InSettings(ByVal main As RichEdit.FrmMain, ByVal action As Action(Of RichEdit.FrmAppSetts))
        ' The settings window is opened by clicking the main window's General Settings menu item,
        ' and the body then works on the FrmAppSetts that this click showed.
        WithDialog(Of RichEdit.FrmAppSetts)(AddressOf main.ITEM_GeneralSettings.PerformClick, Sub(f)
            action(f)
            ' A body that ended with OK or Close has already hidden the window, so Close runs only
            ' when neither happened, and the next InSettings call starts from a closed window.
            If f.Visible Then f.Close()
        End Sub)
    End Sub

    ''' <summary>A key's value in program.ini under the given section, as the file holds it.</summary>
    Private Function Ini(ByVal section As String, ByVal key As String) As String
        ' Tracks whether the lines being read lie under the wanted section header, and each new
        ' header line sets it again.
        Dim inside = False
        ' The file is read again on every call, so each check sees what the program has written up
        ' to that moment.
        For Each line In File.ReadAllLines(Ui.Setting("program.ini"))
            If line.StartsWith("[") Then
                ' Only an exact bracketed name after trimming matches: section "Headers" matches
                ' "[Headers]", and a following "[Headers2]" line ends the section.
                inside = (line.Trim() = "[" & section & "]")
            ElseIf inside AndAlso line.StartsWith(key & "=") Then
                ' The value is everything after "key=". For the line "Header1=%p|mine|%d" and key
                ' "Header1", 8 characters are skipped and "%p|mine|%d" is returned. Because the
                ' equals sign is part of the match, "Header1" never matches a line "Header10=...",
                ' and the first matching line wins.
                Return line.Substring(key.Length + 1)
            End If
        Next
        ' Nothing is returned when the section or the key is absent, and Assert.Equal then reports
        ' it as a mismatch.
        Return Nothing
    End Function

    <Fact>
    Public Sub OkKeepsTheHeadersCancelDropsThemAndDefaultsRestore()
        Ui.WithMain(NoWelcome, Sub(main)
                                   InSettings(main, Sub(f)
                                                        ' A header that differs from both defaults, so
                                                        ' finding it in the file later proves that OK stored
                                                        ' it.
                                                        f.TB_Header1.Text = "%p|mine|%d"
                                                        ' Restoring the second header's default must leave
                                                        ' the first header as typed, because both values are
                                                        ' checked after OK.
                                                        Click(f.LNK_RestoreDefault2)
                                                        ' The second header's default is "%d| |%p".
                                                        Assert.Equal("%d| |%p", f.TB_Header2.Text)
                                                        f.BTN_OK.PerformClick()
                                                        Assert.Equal(DialogResult.OK, f.DialogResult)
                                                    End Sub)
                                   ' OK has written program.ini by now, so both headers are read
                                   ' straight from the file.
                                   Assert.Equal("%p|mine|%d", Ini("Headers", "Header1"))
                                   Assert.Equal("%d| |%p", Ini("Headers", "Header2"))

                                   ' Cancel (closing the window) leaves the stored header as it was.
                                   InSettings(main, Sub(f)
                                                        ' On reopening, the window loads the header that the
                                                        ' first OK stored.
                                                        Assert.Equal("%p|mine|%d", f.TB_Header1.Text)
                                                        Click(f.LNK_RestoreDefault1)
                                                        ' The first header's default is "%p| |%d", the
                                                        ' mirror of the second header's default.
                                                        Assert.Equal("%p| |%d", f.TB_Header1.Text)
                                                        f.Close()
                                                    End Sub)
                                   ' Closing without OK leaves the file holding the header stored
                                   ' by the first OK, not the default restored in the window.
                                   Assert.Equal("%p|mine|%d", Ini("Headers", "Header1"))
                               End Sub)
    End Sub

    ''' <summary>The ruler's look and zoom apply at once (the zoom is not kept); the header delimiter chosen from its list is kept on OK.</summary>
    <Fact>
    Public Sub ToolbarImagesRulerLookAndZoomApplyAtOnceAndTheDelimiterIsKeptOnOk()
        Ui.WithMain(NoWelcome, Sub(main)
                                   Dim delimiter As String = Nothing
                                   InSettings(main, Sub(f)
                                                        ' Text is checked first so that checking Images
                                                        ' afterwards is a real change of choice.
                                                        f.RB_Text.Checked = True
                                                        f.RB_Images.Checked = True
                                                        ' The main window's toolbar already shows images
                                                        ' only while the settings window is still open,
                                                        ' before any OK.
                                                        Assert.Equal(ToolStripItemDisplayStyle.Image, main.TBAR_NewTab.DisplayStyle)
                                                        f.RB_Bottom.Checked = True
                                                        f.RB_Pixels.Checked = True
                                                        f.RB_Flat.Checked = True
                                                        ' The alignment, scale and border choices reach the
                                                        ' main window's ruler at once, without OK.
                                                        Assert.Equal(Lyquidity.UtilityLibrary.Controls.enumRulerAlignment.raBottomOrRight, main.RulerControl1.RulerAlignment)
                                                        Assert.Equal(Lyquidity.UtilityLibrary.Controls.enumScaleMode.smPixels, main.RulerControl1.ScaleMode)
                                                        Assert.Equal(Border3DStyle.Flat, main.RulerControl1.BorderStyle)
                                                        f.TrackBar1.Value = 2
                                                        ' Setting Value does not raise Scroll, so OnScroll
                                                        ' is called through reflection to run the handler
                                                        ' that applies the zoom.
                                                        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.TrackBar1, {EventArgs.Empty})
                                                        ' A trackbar value of 2 gives a ruler zoom factor of
                                                        ' 2.0.
                                                        Assert.Equal(2.0, main.RulerControl1.ZoomFactor)
                                                        f.CB_Delimiter.SelectedIndex = 1
                                                        ' The delimiter is read back from the combo box
                                                        ' rather than written here, so the test does not
                                                        ' depend on what the list holds at index 1.
                                                        delimiter = f.CB_Delimiter.Text
                                                        f.BTN_OK.PerformClick()
                                                    End Sub)
                                   ' After OK the chosen delimiter is kept in the Header&Footer
                                   ' section under HeadersDelimiter.
                                   Assert.Equal(delimiter, Ini("Header&Footer", "HeadersDelimiter"))
                                   ' The images choice is stored as the text True.
                                   Assert.Equal("True", Ini("AppSettings", "Images"))
                                   ' Reopening the window shows the stored delimiter already
                                   ' selected.
                                   InSettings(main, Sub(f) Assert.Equal(delimiter, f.CB_Delimiter.Text))
                               End Sub)
    End Sub

    ''' <summary>
    ''' Restart as administrator starts the program's own executable again (Mono ignores the runas verb; under the runner
    ''' it is the runner's) and quits through Application.Exit, which the test stops at the main window's closing.
    ''' </summary>
    <Fact>
    Public Sub RestartAsAdministratorStartsTheProgramAgainAndQuits()
        Ui.WithMain(NoWelcome, Sub(main)
                                   ' Stays None unless the closing handler below runs and records
                                   ' the real reason.
                                   Dim reason = CloseReason.None
                                   Dim started As New List(Of Process)
                                   ' The handler records why the window was closing, kills the
                                   ' processes started for the program's executable and cancels
                                   ' the close. This keeps the test's window open and leaves no
                                   ' second program running.
                                   AddHandler main.FormClosing, Sub(s, e)
                                                                    reason = e.CloseReason
                                                                    ' The children are looked up while the window is
                                                                    ' closing, when the restart has already started the
                                                                    ' new process.
                                                                    started.AddRange(Children(Application.ExecutablePath))
                                                                    started.ForEach(Sub(p) p.Kill())
                                                                    e.Cancel = True
                                                                End Sub
                                   ' Clicking the admin label starts the program again and then
                                   ' asks the application to exit.
                                   InSettings(main, Sub(f) Click(f.LBL_Admin))
                                   ' ApplicationExitCall shows that the close came from
                                   ' Application.Exit rather than from the user or the system.
                                   Assert.Equal(CloseReason.ApplicationExitCall, reason)
                                   ' Exactly one child process was found with the executable on
                                   ' its command line.
                                   Assert.Single(started)
                                   ' Cancelling the close kept the main window shown.
                                   Assert.True(main.Visible)
                               End Sub)
    End Sub

    ''' <summary>The running processes that this one started with the file on their command line.</summary>
    Private Function Children(ByVal file As String) As List(Of Process)
        ' Parent ids read from /proc are compared as text, so this process's id is turned into a
        ' string once.
        Dim mine = Process.GetCurrentProcess().Id.ToString()
        ' Every running process is checked. One that ends during the check, or whose /proc files
        ' cannot be read, counts as not matching.
        Return Process.GetProcesses().Where(Function(p)
                                                Try
                                                    Dim stat = IO.File.ReadAllText("/proc/" & p.Id & "/stat")
                                                    ' The command name in /proc stat is in parentheses
                                                    ' and can hold spaces, so the text is cut two
                                                    ' characters after the last ")". Field 0 is then the
                                                    ' state and field 1 the parent id: "1234 (mono) S
                                                    ' 987 ..." leaves "S 987 ...", so field 1 is "987".
                                                    ' The process's command line must also contain the
                                                    ' file path.
                                                    Return stat.Substring(stat.LastIndexOf(")"c) + 2).Split(" "c)(1) = mine AndAlso IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(file)
                                                Catch ex As IOException
                                                    ' A process that disappears between listing and
                                                    ' reading throws IOException and is skipped.
                                                    Return False
                                                End Try
                                            End Function).ToList()
    End Function

    <Fact>
    Public Sub DesktopShortcutIsMadeOnceThenReportedAsThere()
        ' A fresh empty folder is named as the desktop through XDG_DESKTOP_DIR, so the shortcut is
        ' written where the test can read it and delete it.
        Dim desktop = NewFolder()
        ' The old value is kept so that Finally can put it back for the tests that run later.
        Dim before = Environment.GetEnvironmentVariable("XDG_DESKTOP_DIR")
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desktop)
        Try
            ' The shortcut file is named after the product, with a .lnk extension.
            Dim link = Path.Combine(desktop, Application.ProductName & ".lnk")
            Ui.WithMain(NoWelcome, Sub(main) InSettings(main, Sub(f)
                                                                  ' The answer Yes is given before the click, for the
                                                                  ' prompt that the click shows.
                                                                  Dialogs.Answer("Yes")
                                                                  Click(f.LNK_DesktopShortcut)
                                                                  ' The shortcut's Exec line quotes the program path,
                                                                  ' which is joined with a backslash and the product
                                                                  ' name plus ".exe".
                                                                  Assert.Contains("Exec=""" & Application.StartupPath & "\" & Application.ProductName & ".exe""", File.ReadAllText(link))
                                                                  ' The mistake: asking again only says the shortcut is already there.
                                                                  File.WriteAllText(link, "mine")
                                                                  ' This time only an OK message is expected, the
                                                                  ' notice that the shortcut already exists.
                                                                  Dialogs.Answer("OK")
                                                                  Click(f.LNK_DesktopShortcut)
                                                                  ' The marker text is still there, so the second
                                                                  ' click did not write the shortcut.
                                                                  Assert.Equal("mine", File.ReadAllText(link))
                                                                  ' The settings window stays open after the message.
                                                                  Assert.True(f.Visible)
                                                              End Sub))
        Finally
            ' Restored even when an assertion fails, so later tests see the real desktop setting.
            Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", before)
            Directory.Delete(desktop, True)
        End Try
    End Sub

    <Fact>
    Public Sub RunCommandAndExplorerIntegrationAreRegisteredAndRemoved()
        ' The run-command key is named after the executable's file name under the current user's
        ' App Paths.
        Dim appPath = "Software\Microsoft\Windows\CurrentVersion\App Paths\" & Path.GetFileName(Application.ExecutablePath)
        ' The Explorer context-menu entry lives under the current user's classes for every file
        ' type (*).
        Dim shellPath = "Software\Classes\*\shell\Edit with Mini SC Edit"
        Ui.WithMain(NoWelcome, Sub(main) InSettings(main, Sub(f)
                                                              ' The option must be available to the user before it
                                                              ' is clicked.
                                                              Assert.True(f.RB_RegisterRunCmd.Enabled)
                                                              ' The first click registers the command, and a
                                                              ' second click on the same control removes it again.
                                                              Click(f.RB_RegisterRunCmd)
                                                              Using key = Registry.CurrentUser.OpenSubKey(appPath)
                                                                  ' The key's default value holds the executable's
                                                                  ' full path.
                                                                  Assert.Equal(Application.ExecutablePath, key.GetValue(""))
                                                              End Using
                                                              ' While registered, program.ini holds
                                                              ' AddToShell=True under RegisterRun.
                                                              Assert.Equal("True", Ini("RegisterRun", "AddToShell"))
                                                              Click(f.RB_RegisterRunCmd)
                                                              ' OpenSubKey gives Nothing once the key has been
                                                              ' deleted.
                                                              Assert.Null(Registry.CurrentUser.OpenSubKey(appPath))
                                                              Assert.Equal("False", Ini("RegisterRun", "AddToShell"))

                                                              ' Explorer integration reacts to a change of
                                                              ' Checked, so it is set directly with no click.
                                                              f.RB_ExplorereIntegration.Checked = True
                                                              Using key = Registry.CurrentUser.OpenSubKey(shellPath & "\command")
                                                                  ' The shell command's default value must name the
                                                                  ' program's exe.
                                                                  Assert.Contains("Mini SC Edit.exe", CStr(key.GetValue("")))
                                                              End Using
                                                              Assert.Equal("True", Ini("File Association", "AddToShell"))
                                                              f.RB_ExplorereIntegration.Checked = False
                                                              ' Unchecking removes the whole shell entry, not only
                                                              ' its command subkey.
                                                              Assert.Null(Registry.CurrentUser.OpenSubKey(shellPath))
                                                              Assert.Equal("False", Ini("File Association", "AddToShell"))
                                                              ' OK closes the window, so InSettings finds it
                                                              ' hidden and does not close it again.
                                                              f.BTN_OK.PerformClick()
                                                          End Sub))
    End Sub
End Class
