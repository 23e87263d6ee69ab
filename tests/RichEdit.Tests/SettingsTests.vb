Imports System.Reflection

''' <summary>A choice made in the settings window or a menu is kept and comes back at the next start.</summary>
Public Class SettingsTests
    Private Const NoWelcome As String = "[Program]" & vbCrLf & "ShowWelcome=True" & vbCrLf

    ''' <summary>Opens the settings window from the menu, lets the user change it, and clicks its OK.</summary>
    Private Sub InSettings(ByVal main As RichEdit.FrmMain, ByVal action As Action(Of RichEdit.FrmAppSetts))
        ' The click on ITEM_GeneralSettings is handed over as a delegate, so WithDialog decides
        ' when the window opens. The action runs on the open FrmAppSetts, and BTN_OK is clicked
        ' after it. Every change therefore goes through the window's own OK path. An action that
        ' only asserts, or does nothing, still ends with OK, and the last test relies on that to
        ' trigger a save.
        WithDialog(Of RichEdit.FrmAppSetts)(AddressOf main.ITEM_GeneralSettings.PerformClick, Sub(settings)
            action(settings)
            settings.BTN_OK.PerformClick()
        End Sub)
    End Sub

    ''' <summary>
    ''' Callers must assign the result back to main, because the old FrmMain has been closed.
    ''' Assert.IsType fails the test if the new start gives anything other than a FrmMain, and
    ''' returns it already typed.
    ''' </summary>
    Private Function Restart() As RichEdit.FrmMain
        Ui.Close()
        Return Assert.IsType(Of RichEdit.FrmMain)(Ui.StartAgain())
    End Function

    ''' <summary>Starts RichEdit from the shipped settings, without the RichEdit.ini that other tests leave, hands its main window to the test, closes it after and leaves no RichEdit.ini.</summary>
    Private Sub WithFresh(ByVal body As Action(Of RichEdit.FrmMain))
        ' Deleting first keeps a file left by another test from deciding what the first start
        ' reads. The Finally deletes it again even when an assertion inside body throws.
        ' File.Delete does not throw when the file is already absent, so both calls hold on a
        ' clean disk.
        Try
            File.Delete(Ui.Setting("RichEdit.ini"))
            Ui.WithMain(NoWelcome, body)
        Finally
            File.Delete(Ui.Setting("RichEdit.ini"))
        End Try
    End Sub

    <Fact>
    Public Sub TextFormatChosenInTheMenuComesBack()
        WithFresh(Sub(main)
                   ' After a restart, the two format items must flip together. The format bar's
                   ' Enabled state must follow the stored format.
                   main.ITEM_PlainText.PerformClick()
                   main = Restart()
                   Assert.True(main.ITEM_PlainText.Checked)
                   Assert.False(main.ITEM_RichText.Checked)
                   Assert.False(main.FormatBar.Enabled)

                   ' Switching back and restarting again proves the stored value is rewritten each
                   ' time, not only set once.
                   main.ITEM_RichText.PerformClick()
                   main = Restart()
                   Assert.True(main.ITEM_RichText.Checked)
                   Assert.False(main.ITEM_PlainText.Checked)
                   Assert.True(main.FormatBar.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowBoundsFontSizeAndRecentCountComeBack()
        WithFresh(Sub(main)
                   ' Location and size are set as one rectangle, and after the restart each is
                   ' checked on its own: (60, 70) and 700 by 500.
                   main.Bounds = New Rectangle(60, 70, 700, 500)
                   ' The combo box gets focus before its item is set, as when a user picks a size.
                   ' After the restart, the editor font must be 14 points.
                   main.cmbFontSize.Focus()
                   main.cmbFontSize.SelectedItem = "14"
                   ' Seven recent files set in the settings window must come back as
                   ' mruList.MaxItems after the restart.
                   InSettings(main, Sub(settings) settings.NumericUpDown1.Value = 7)
                   main = Restart()
                   Assert.Equal(New Size(700, 500), main.Size)
                   Assert.Equal(New Point(60, 70), main.Location)
                   Assert.Equal(14.0F, Ui.Editor(main).Font.Size)
                   Assert.Equal(7, main.mruList.MaxItems)
                   ' 7D is a Decimal literal because NumericUpDown.Value is Decimal, so
                   ' Assert.Equal compares values of the same type.
                   InSettings(main, Sub(settings) Assert.Equal(7D, settings.NumericUpDown1.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub NewTabOptionsComeBackAndApplyToNewTabs()
        WithFresh(Sub(main)
                   ' All four tab options are turned on in one pass through OK.
                   InSettings(main, Sub(settings)
                                        settings.CB_HighlightURLs.Checked = True
                                        settings.CB_ScrollVisible.Checked = True
                                        settings.CB_AutoFocusNewTabs.Checked = True
                                        settings.CB_AutoFocusSwapTabs.Checked = True
                                    End Sub)
                   ' DetectUrls is already true on the open editor before any restart, so OK
                   ' applies URL highlighting to the current tab as well.
                   Assert.True(Ui.Editor(main).DetectUrls)
                   main = Restart()
                   InSettings(main, Sub(settings)
                                        Assert.True(settings.CB_HighlightURLs.Checked)
                                        Assert.True(settings.CB_ScrollVisible.Checked)
                                        Assert.True(settings.CB_AutoFocusNewTabs.Checked)
                                        Assert.True(settings.CB_AutoFocusSwapTabs.Checked)
                                    End Sub)
                   ' A tab created after the restart must take both stored options: URL detection,
                   ' and both scroll bars forced.
                   main.ITEM_NewTab.PerformClick()
                   Assert.True(Ui.Editor(main).DetectUrls)
                   Assert.Equal(RichTextBoxScrollBars.ForcedBoth, Ui.Editor(main).ScrollBars)

                   ' Turned off, the next new tab keeps the box's own defaults.
                   InSettings(main, Sub(settings)
                                        ' Only these two of the four options are turned off. The
                                        ' auto-focus choices stay as saved.
                                        settings.CB_HighlightURLs.Checked = False
                                        settings.CB_ScrollVisible.Checked = False
                                    End Sub)
                   main = Restart()
                   main.ITEM_NewTab.PerformClick()
                   Assert.False(Ui.Editor(main).DetectUrls)
                   ' NotEqual, not an exact value, keeps the test independent of which scroll-bar
                   ' mode the box uses by default.
                   Assert.NotEqual(RichTextBoxScrollBars.ForcedBoth, Ui.Editor(main).ScrollBars)
               End Sub)
    End Sub

    <Fact>
    Public Sub MultipleInstancesChoiceComesBackAndIsTheOneTheStartReads()
        WithFresh(Sub(main)
                   InSettings(main, Sub(settings)
                                        ' A fresh start has the option off. Click is used here
                                        ' rather than setting Checked.
                                        Assert.False(settings.CB_MultipleInstances.Checked)
                                        Click(settings.CB_MultipleInstances)
                                    End Sub)
                   main = Restart()
                   InSettings(main, Sub(settings) Assert.True(settings.CB_MultipleInstances.Checked))
                   ' The start-up code took no one-copy lock.
                   Dim app = GetType(SettingsTests).Assembly.GetType("RichEdit.Tests.Ui").GetField("app", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                   ' A null objMutex on the running application object is the proof that the
                   ' stored choice reached the start.
                   Assert.Null(app.GetType().GetField("objMutex", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app))
               End Sub)
    End Sub

    <Fact>
    Public Sub RulerMenuChoicesComeBack()
        WithFresh(Sub(main)
                   ' The ruler is shown on a fresh start. The value option's first state is read
                   ' rather than assumed, and the restart expects its inverse, so the test holds
                   ' whichever default it has.
                   Assert.True(main.ITEM_Ruler.Checked)
                   Dim valueShown As Boolean = main.ITEM_RulerValue.Checked
                   ' Each click toggles one option. After the restart, the hidden ruler and the
                   ' vertical numbers are checked both in the menu and on RulerControl1.
                   main.ITEM_VerticalNumbers.PerformClick()
                   main.ITEM_Ruler.PerformClick()
                   main.ITEM_RulerValue.PerformClick()
                   main = Restart()
                   Assert.Equal(Not valueShown, main.ITEM_RulerValue.Checked)
                   Assert.False(main.ITEM_Ruler.Checked)
                   Assert.False(main.RulerControl1.Visible)
                   Assert.True(main.ITEM_VerticalNumbers.Checked)
                   Assert.True(main.RulerControl1.VerticalNumbers)
               End Sub)
    End Sub

    <Fact>
    Public Sub LineNumberOptionsComeBackAndShapeTheNumbersOfNewTabs()
        WithFresh(Sub(main)
                   ' A fresh start has no line-number control on the selected tab.
                   Assert.Empty(main.TabControl1.SelectedTab.Controls.OfType(Of RichEdit.LineNumbers_For_RichTextBox)())
                   InSettings(main, Sub(settings)
                                        settings.CB_UseLineNum.Checked = True
                                        ' The grid option becomes enabled once line numbers are
                                        ' turned on, and it is asserted before it is set.
                                        Assert.True(settings.CB_ShowGrid.Enabled)
                                        settings.CB_ShowGrid.Checked = True
                                        settings.CB_ShowZeros.Checked = True
                                    End Sub)
                   main = Restart()
                   InSettings(main, Sub(settings)
                                        Assert.True(settings.CB_UseLineNum.Checked)
                                        Assert.True(settings.CB_ShowGrid.Checked)
                                        ' The margin option is never touched, so it must still be
                                        ' off after the restart.
                                        Assert.False(settings.CB_ShowMargin.Checked)
                                        Assert.True(settings.CB_ShowZeros.Checked)
                                    End Sub)
                   main.ITEM_NewTab.PerformClick()
                   ' Single throws if the new tab has no line-number control or more than one.
                   ' Grid, margins and zeros must follow the stored choices; anti-aliasing has no
                   ' checkbox here and must be off.
                   Dim numbers = main.TabControl1.SelectedTab.Controls.OfType(Of RichEdit.LineNumbers_For_RichTextBox)().Single()
                   Assert.True(numbers.Show_GridLines)
                   Assert.False(numbers.Show_MarginLines)
                   Assert.True(numbers.LineNrs_LeadingZeroes)
                   Assert.False(numbers.LineNrs_AntiAlias)
               End Sub)
    End Sub

    <Fact>
    Public Sub AutoCopyOfTheSelectionComesBackAndCopies()
        WithFresh(Sub(main)
                   InSettings(main, Sub(settings)
                                        ' Copying on mouse selection is turned on, with no Ctrl
                                        ' key required.
                                        settings.CB_AutoCopyMouseSel.Checked = True
                                        settings.CB_CTRLPressed.Checked = False
                                    End Sub)
                   main = Restart()
                   InSettings(main, Sub(settings)
                                        Assert.True(settings.CB_AutoCopyMouseSel.Checked)
                                        Assert.False(settings.CB_CTRLPressed.Checked)
                                    End Sub)
                   Ui.Type(Ui.Editor(main), "hello")
                   ' The clipboard is seeded with "before", so a later "hello" can only come from
                   ' copying the selection.
                   Clipboard.SetText("before")
                   ' SelectAll alone, with no key press, must copy the whole text.
                   Ui.Editor(main).SelectAll()
                   Assert.Equal("hello", Clipboard.GetText())

                   ' With Ctrl required, selecting alone copies nothing.
                   InSettings(main, Sub(settings) settings.CB_CTRLPressed.Checked = True)
                   Clipboard.SetText("before")
                   ' Had this selection been copied, the clipboard would hold "he" instead of
                   ' "before".
                   Ui.Editor(main).Select(0, 2)
                   Assert.Equal("before", Clipboard.GetText())
               End Sub)
    End Sub

    <Fact>
    Public Sub AutosaveChoicesComeBackAndSetTheTimer()
        WithFresh(Sub(main)
                   ' The autosave timer is off on a fresh start.
                   Assert.False(main.AutoSaveTMR.Enabled)
                   InSettings(main, Sub(settings)
                                        settings.CB_EnableAutosave.Checked = True
                                        ' The value is in minutes. After the restart the timer
                                        ' interval must be 7 × 60000 = 420000 milliseconds.
                                        settings.NumericUpDown2.Value = 7
                                        settings.RB_AllOpenedFiles.Checked = True
                                        settings.CB_LosesFocus.Checked = True
                                    End Sub)
                   main = Restart()
                   Assert.True(main.AutoSaveTMR.Enabled)
                   Assert.Equal(7 * 60000, main.AutoSaveTMR.Interval)
                   InSettings(main, Sub(settings)
                                        Assert.True(settings.CB_EnableAutosave.Checked)
                                        Assert.Equal(7D, settings.NumericUpDown2.Value)
                                        Assert.True(settings.RB_AllOpenedFiles.Checked)
                                        ' The two scope radio buttons are checked as a pair, so
                                        ' the stored choice selects exactly one of them.
                                        Assert.False(settings.RB_CurrentFile.Checked)
                                        Assert.True(settings.CB_LosesFocus.Checked)
                                    End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub StartOptionsComeBackAndAreTheOnesTheStartReads()
        ' The key is a shell verb under the current user's classes for every file type, '*'. The
        ' test only checks whether it exists.
        Dim shellKey As String = "Software\Classes\*\shell\Edit with Mini SC Edit"
        ' A temp file with known content lets the restart show whether the last document was
        ' reopened.
        Dim last As String = Path.Combine(Path.GetTempPath(), "settings-last.log")
        File.WriteAllText(last, "last words")
        WithFresh(Sub(main)
                   InSettings(main, Sub(settings)
                                        ' Click toggles these two boxes, and after the restart
                                        ' both must be checked, so both start unchecked on a fresh
                                        ' start.
                                        Click(settings.CB_RememberLastFile)
                                        Click(settings.CB_ShowConfirmation)
                                        settings.CB_OpenLicenseRichEdit.Checked = True
                                        settings.RB_ExplorereIntegration.Checked = True
                                    End Sub)
                   ' The Explorer key exists right after OK, before any restart.
                   Assert.NotNull(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(shellKey))
                   ' Opening a file from the recent list records it as the last document.
                   main.mruList.AddItem(last)
                   ' The recent-files menu item is found by its Tag matching the file path. First
                   ' throws if AddItem produced no such item.
                   main.ITEM_RecentFiles.MenuItems.Cast(Of MenuItem)().First(Function(i) CStr(i.Tag) = last).PerformClick()
                   main = Restart()
                   Assert.Equal("last words", Ui.Editor(main).Text)
                   ' The start kept the Explorer entry the settings asked for.
                   Assert.NotNull(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(shellKey))
                   InSettings(main, Sub(settings)
                                        Assert.True(settings.CB_RememberLastFile.Checked)
                                        Assert.True(settings.CB_ShowConfirmation.Checked)
                                        Assert.True(settings.CB_OpenLicenseRichEdit.Checked)
                                        Assert.True(settings.RB_ExplorereIntegration.Checked)
                                        ' Clearing Explorer integration and restarting must leave
                                        ' the key absent.
                                        settings.RB_ExplorereIntegration.Checked = False
                                    End Sub)
                   main = Restart()
                   Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(shellKey))
               End Sub)
        File.Delete(last)
    End Sub

    <Fact>
    Public Sub ToolbarStyleAndRulerLookComeBack()
        WithFresh(Sub(main)
                   ' On a fresh start, toolbar buttons show only their images.
                   Assert.Equal(ToolStripItemDisplayStyle.Image, main.TBAR_NewTab.DisplayStyle)
                   InSettings(main, Sub(settings)
                                        ' Five choices from separate groups: text toolbar,
                                        ' centimetres, top ruler alignment, sunken border, and
                                        ' Windows default over RichEdit.
                                        settings.RB_Text.Checked = True
                                        settings.RB_Centimetres.Checked = True
                                        settings.RB_Top.Checked = True
                                        settings.RB_Sunken.Checked = True
                                        settings.RB_WindowsDefault.Checked = True
                                    End Sub)
                   main = Restart()
                   ' Four of the choices are checked on the main window. The Windows-default
                   ' choice is checked only through the settings window.
                   Assert.Equal(ToolStripItemDisplayStyle.Text, main.TBAR_NewTab.DisplayStyle)
                   Assert.Equal(Lyquidity.UtilityLibrary.Controls.enumScaleMode.smCentimetres, main.RulerControl1.ScaleMode)
                   Assert.Equal(Lyquidity.UtilityLibrary.Controls.enumRulerAlignment.raTopOrLeft, main.RulerControl1.RulerAlignment)
                   Assert.Equal(Border3DStyle.Sunken, main.RulerControl1.BorderStyle)
                   InSettings(main, Sub(settings)
                                        Assert.True(settings.RB_Text.Checked)
                                        Assert.True(settings.RB_Centimetres.Checked)
                                        Assert.True(settings.RB_Top.Checked)
                                        Assert.True(settings.RB_Sunken.Checked)
                                        Assert.True(settings.RB_WindowsDefault.Checked)
                                        Assert.False(settings.RB_RichEdit.Checked)
                                    End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintHeaderChoicesAndRunCommandComeBack()
        WithFresh(Sub(main)
                   InSettings(main, Sub(settings)
                                        ' The header is shown by default and is turned off here.
                                        ' The footer is left alone and must still be on after the
                                        ' restart.
                                        Assert.True(settings.CB_ShowHeader.Checked)
                                        settings.CB_ShowHeader.Checked = False
                                        ' The header text must come back exactly as typed,
                                        ' placeholders and separators included.
                                        settings.TB_Header1.Text = "%p|x|%d"
                                        ' The run-command option must be enabled before it is
                                        ' clicked.
                                        Assert.True(settings.RB_RegisterRunCmd.Enabled)
                                        Click(settings.RB_RegisterRunCmd)
                                    End Sub)
                   main = Restart()
                   InSettings(main, Sub(settings)
                                        Assert.False(settings.CB_ShowHeader.Checked)
                                        Assert.True(settings.CB_ShowFooter.Checked)
                                        Assert.Equal("%p|x|%d", settings.TB_Header1.Text)
                                        Assert.True(settings.RB_RegisterRunCmd.Checked)
                                        Click(settings.RB_RegisterRunCmd)
                                    End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub PropertyGridEscAndTabChoicesComeBack()
        WithFresh(Sub(main)
                   Assert.Equal(TabAlignment.Top, main.TabControl1.Alignment)
                   InSettings(main, Sub(settings)
                                        ' SelectedObject is the object the grid edits. Its
                                        ' properties are set through TypeDescriptor by name
                                        ' strings, so a renamed property fails only at run time.
                                        Dim grid = settings.PropertyGrid1.SelectedObject
                                        Dim properties = ComponentModel.TypeDescriptor.GetProperties(grid)
                                        properties("EscKeyWillExit").SetValue(grid, True)
                                        properties("AlignTop").SetValue(grid, False)
                                        properties("IncreasedSize").SetValue(grid, True)
                                    End Sub)
                   main = Restart()
                   ' AlignTop off puts the tabs at the bottom, and IncreasedSize gives the tab
                   ' font 10.25 points.
                   Assert.Equal(TabAlignment.Bottom, main.TabControl1.Alignment)
                   Assert.Equal(10.25F, main.TabControl1.Font.Size)
                   Dim closing As Boolean
                   ' The handler records the close request and cancels it, so the window stays
                   ' open for the remaining steps while still showing that Esc asked to close.
                   AddHandler main.FormClosing, Sub(s, e)
                                                    closing = True
                                                    e.Cancel = True
                                                End Sub
                   Ui.Type(Ui.Editor(main), "{ESC}")
                   Assert.True(closing)
                   InSettings(main, Sub(settings)
                                        Dim grid = settings.PropertyGrid1.SelectedObject
                                        Dim properties = ComponentModel.TypeDescriptor.GetProperties(grid)
                                        Assert.True(CBool(properties("EscKeyWillExit").GetValue(grid)))
                                        Assert.False(CBool(properties("AlignTop").GetValue(grid)))
                                        Assert.True(CBool(properties("IncreasedSize").GetValue(grid)))
                                    End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub LanguageChosenInTheMenuComesBack()
        WithFresh(Sub(main)
                   ' Each language is chosen in turn, and after each restart only the chosen item
                   ' is checked.
                   main.TurkishToolStripMenuItem.PerformClick()
                   main = Restart()
                   Assert.True(main.TurkishToolStripMenuItem.Checked)
                   Assert.False(main.ArabicToolStripMenuItem.Checked)

                   main.ArabicToolStripMenuItem.PerformClick()
                   main = Restart()
                   Assert.True(main.ArabicToolStripMenuItem.Checked)
                   Assert.False(main.TurkishToolStripMenuItem.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub CustomizedToolbarAndSpecialCharsCloseAfterComeBack()
        WithFresh(Sub(main)
                   ' Set inside the dialog handler, then used after it to look up the same item on
                   ' the main toolbar by name.
                   Dim removed As String = Nothing
                   WithDialog(Of RichEdit.FrmCustomizeDialog)(AddressOf main.ITEM_CustomizeToolbar.PerformClick,
                                                         Sub(customize)
                                                             ' The first item that is not a separator is
                                                             ' selected, removed with Button7, and applied. The
                                                             ' main toolbar must then report it as not Available.
                                                             Dim item = customize.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Name <> "ToolBarSeparator")
                                                             removed = item.Name
                                                             item.Selected = True
                                                             customize.Button7.PerformClick()
                                                             customize.BTN_Apply.PerformClick()
                                                         End Sub)
                   Assert.False(main.ToolStrip1.Items(removed).Available)
                   ' The box is set on the default FrmSpecialChars instance from My.Forms, not
                   ' through the settings window.
                   RichEdit.My.MyProject.Forms.FrmSpecialChars.CB_CloseAfter.Checked = True
                   ' Showing and hiding the status bar saves the settings.
                   main.ITEM_StatusBar.PerformClick()
                   main.ITEM_StatusBar.PerformClick()
                   ' Disposing the default instance makes the next My.Forms access create a new
                   ' form. The value checked after the restart therefore comes from the stored
                   ' settings, not from this form.
                   RichEdit.My.MyProject.Forms.FrmSpecialChars.Dispose()
                   main = Restart()
                   ' The start itself brings the special characters' choice back.
                   Assert.True(RichEdit.My.MyProject.Forms.FrmSpecialChars.CB_CloseAfter.Checked)
                   Assert.False(main.ToolStrip1.Items(removed).Available)
                   ' More than one item is still available, so removing one item did not hide the
                   ' whole toolbar.
                   Assert.True(main.ToolStrip1.Items.Cast(Of ToolStripItem)().Count(Function(i) i.Available) > 1)

                   ' A later save keeps the layout; the settings window loads the special characters' choice.
                   InSettings(main, Sub(settings)
                                    End Sub)
                   ' The settings window's OK ran with no changes and must not reset the special
                   ' characters' choice.
                   Assert.True(RichEdit.My.MyProject.Forms.FrmSpecialChars.CB_CloseAfter.Checked)
                   main = Restart()
                   Assert.False(main.ToolStrip1.Items(removed).Available)
                   ' The form is disposed again so that later access through My.Forms starts from
                   ' a new instance.
                   RichEdit.My.MyProject.Forms.FrmSpecialChars.Dispose()
               End Sub)
    End Sub
End Class
