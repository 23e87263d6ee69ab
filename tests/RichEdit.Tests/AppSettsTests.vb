Imports System.Reflection
Imports Microsoft.Win32

''' <summary>Issue 12: the settings window's jobs (OK, Cancel, default headers, desktop shortcut, run command, Explorer).</summary>
Public Class AppSettsTests
    Private Const NoWelcome As String = "[Program]" & vbCrLf & "ShowWelcome=True" & vbCrLf

    ''' <summary>Starts RichEdit (afresh, or again from the kept settings), opens its settings window from the menu and lets the user work in it.</summary>
    Private Sub InSettings(ByVal action As Action(Of RichEdit.FrmAppSetts), Optional ByVal again As Boolean = False)
        Ui.Run(Sub()
                   Try
                       Dim main = Assert.IsType(Of RichEdit.FrmMain)(If(again, Ui.StartAgain(), Ui.Start(NoWelcome)))
                       Dim failure As Exception = Nothing
                       Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                       AddHandler timer.Tick, Sub()
                                                  Dim dialog = Application.OpenForms.OfType(Of RichEdit.FrmAppSetts)().FirstOrDefault(Function(f) f.Visible)
                                                  If dialog Is Nothing Then Return
                                                  timer.Stop()
                                                  Try
                                                      action(dialog)
                                                  Catch ex As Exception
                                                      failure = ex
                                                  End Try
                                                  If dialog.Visible Then dialog.Close()
                                              End Sub
                       timer.Start()
                       main.ITEM_GeneralSettings.PerformClick()
                       timer.Dispose()
                       If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
                   Finally
                       Ui.Close()
                   End Try
               End Sub)
    End Sub

    ''' <summary>A mouse click on a check box or link label: what the control's own OnClick/OnLinkClicked does.</summary>
    Private Sub Click(ByVal c As Control)
        If TypeOf c Is LinkLabel Then
            GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New LinkLabelLinkClickedEventArgs(DirectCast(c, LinkLabel).Links(0))})
        Else
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>Clicks the named button of the next message box once it can be clicked (Ui.Answer may find it before it shows).</summary>
    Private Sub Answer(ByVal text As String)
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Modal AndAlso TypeOf f IsNot RichEdit.FrmAppSetts).ToList()
                                   Dim button = box.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = text AndAlso b.CanSelect)
                                   If button Is Nothing Then Continue For
                                   t.Stop()
                                   button.PerformClick()
                                   Return
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>A key's value in program.ini under the given section, as the file holds it.</summary>
    Private Function Ini(ByVal section As String, ByVal key As String) As String
        Dim inside = False
        For Each line In File.ReadAllLines(Ui.Setting("program.ini"))
            If line.StartsWith("[") Then
                inside = (line.Trim() = "[" & section & "]")
            ElseIf inside AndAlso line.StartsWith(key & "=") Then
                Return line.Substring(key.Length + 1)
            End If
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub OkKeepsTheHeadersCancelDropsThemAndDefaultsRestore()
        InSettings(Sub(f)
                       f.TB_Header1.Text = "%p|mine|%d"
                       Click(f.LNK_RestoreDefault2)
                       Assert.Equal("%d| |%p", f.TB_Header2.Text)
                       f.BTN_OK.PerformClick()
                       Assert.Equal(DialogResult.OK, f.DialogResult)
                   End Sub)
        Assert.Equal("%p|mine|%d", Ini("Headers", "Header1"))
        Assert.Equal("%d| |%p", Ini("Headers", "Header2"))

        ' Cancel (closing the window) leaves the stored header as it was.
        InSettings(Sub(f)
                       Assert.Equal("%p|mine|%d", f.TB_Header1.Text)
                       Click(f.LNK_RestoreDefault1)
                       Assert.Equal("%p| |%d", f.TB_Header1.Text)
                       f.Close()
                   End Sub, True)
        Assert.Equal("%p|mine|%d", Ini("Headers", "Header1"))
    End Sub

    <Fact>
    Public Sub DesktopShortcutIsMadeOnceThenReportedAsThere()
        Dim desktop = Path.Combine(Path.GetTempPath(), "h12desktop" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(desktop)
        Dim before = Environment.GetEnvironmentVariable("XDG_DESKTOP_DIR")
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desktop)
        Try
            Dim link = Path.Combine(desktop, Application.ProductName & ".lnk")
            InSettings(Sub(f)
                           Answer("Yes")
                           Click(f.LNK_DesktopShortcut)
                           Assert.Contains("Exec=""" & Application.StartupPath & "\" & Application.ProductName & ".exe""", File.ReadAllText(link))
                           ' The mistake: asking again only says the shortcut is already there.
                           File.WriteAllText(link, "mine")
                           Answer("OK")
                           Click(f.LNK_DesktopShortcut)
                           Assert.Equal("mine", File.ReadAllText(link))
                       End Sub)
        Finally
            Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", before)
            Directory.Delete(desktop, True)
        End Try
    End Sub

    <Fact>
    Public Sub RunCommandAndExplorerIntegrationAreRegisteredAndRemoved()
        Dim appPath = "Software\Microsoft\Windows\CurrentVersion\App Paths\" & Path.GetFileName(Application.ExecutablePath)
        Dim shellPath = "Software\Classes\*\shell\Edit with Mini SC Edit"
        InSettings(Sub(f)
                       Assert.True(f.RB_RegisterRunCmd.Enabled)
                       Click(f.RB_RegisterRunCmd)
                       Using key = Registry.CurrentUser.OpenSubKey(appPath)
                           Assert.Equal(Application.ExecutablePath, key.GetValue(""))
                       End Using
                       Assert.Equal("True", Ini("RegisterRun", "AddToShell"))
                       Click(f.RB_RegisterRunCmd)
                       Assert.Null(Registry.CurrentUser.OpenSubKey(appPath))
                       Assert.Equal("False", Ini("RegisterRun", "AddToShell"))

                       f.RB_ExplorereIntegration.Checked = True
                       Using key = Registry.CurrentUser.OpenSubKey(shellPath & "\command")
                           Assert.Contains("Mini SC Edit.exe", CStr(key.GetValue("")))
                       End Using
                       Assert.Equal("True", Ini("File Association", "AddToShell"))
                       f.RB_ExplorereIntegration.Checked = False
                       Assert.Null(Registry.CurrentUser.OpenSubKey(shellPath))
                       Assert.Equal("False", Ini("File Association", "AddToShell"))
                       f.BTN_OK.PerformClick()
                   End Sub)
    End Sub
End Class
