''' <summary>
''' Keeps the editor's interface state in INI files beside the executable. LoadUserSettings reads
''' values through FrmMain.INIRead and pushes them into controls on FrmMain, FrmAppSetts and
''' FrmSpecialChars; SaveUserSettings writes a subset of them back through FrmMain.INIWrite. Both
''' methods are shared and work on the Visual Basic default form instances, so they change the same
''' forms the rest of the program uses. Values are spread over program.ini, INI.ini, Settings.ini,
''' RichEdit.ini and an autosave file. A setting round-trips only when both methods use the same
''' file, section and key, as MainMenu/Toolbar does. Each method runs inside one Try block, so a
''' failing step ends the rest of its sequence.
''' </summary>
Public Class UserSettings
#Region "Read and Write User Settings"
    ' ====================================================================================
    ' Used to load user settings from program.ini
    ' ====================================================================================
    Public Shared Sub LoadUserSettings()
        ' The Catch below is empty, so any failed read or conversion silently abandons every later
        ' line. Controls after that point keep whatever values they already had, and nothing tells
        ' the user the load stopped early.
        Try
            ' Defaults are given as text in either the "1"/"0" or the "True"/"False" form. Both
            ' forms convert when assigned to a Boolean property: a nonzero number gives True, and
            ' True/False parse by name. Text that is neither makes the conversion throw, which
            ' ends the load here.
            FrmMain.ITEM_RichText.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "MainMenu", "RichEditChecked", "1")
            FrmMain.ITEM_PlainText.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "MainMenu", "PlainTextChecked", "0")
            FrmMain.ITEM_PlainTextUni.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "MainMenu", "PlainTextUniChecked", "0")
            ' The font choices come from INI.ini rather than program.ini. They go straight into
            ' the combo boxes' Text, and SaveUserSettings writes them back to the same section and
            ' keys.
            FrmMain.cmbFontSize.Text = FrmMain.INIRead(Application.StartupPath & "\INI.ini", "Font", "Size", "9")
            FrmMain.cmbFont.Text = FrmMain.INIRead(Application.StartupPath & "\INI.ini", "Font", "FontFamily", "Microsoft Sans Serif")

            ' Toolbar settings
            FrmMain.ITEM_Toolbar.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "MainMenu", "Toolbar", "1")
            ' Visibility is copied from the menu check just read, so the menu item and the bar
            ' start in agreement. The format bar, ruler and status bar below follow the same
            ' pattern.
            FrmMain.ToolStrip1.Visible = FrmMain.ITEM_Toolbar.Checked
            FrmMain.ITEM_FormatBar.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "MainMenu", "FormatBar", "1")
            FrmMain.FormatBar.Visible = FrmMain.ITEM_FormatBar.Checked
            ' Ruler settings
            FrmMain.ITEM_Ruler.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "MainMenu", "Ruler", "1")
            FrmMain.RulerControl1.Visible = FrmMain.ITEM_Ruler.Checked
            ' Statusbar settings
            FrmMain.ITEM_StatusBar.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "MainMenu", "StatusBar", "1")
            FrmMain.SS1.Visible = FrmMain.ITEM_StatusBar.Checked
            ' Color settings
            FrmMain.ColorDialog1.AllowFullOpen = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Colors", "AllowFullOpen", "0")
            FrmMain.ColorDialog1.FullOpen = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Colors", "FullOpen", "0")
            FrmMain.ColorDialog1.AnyColor = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Colors", "AnyColor", "0")
            FrmMain.ColorDialog1.SolidColorOnly = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Colors", "SolidColorOnly", "0")

            FrmMain.FontDialog1.ScriptsOnly = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Colors", "ScriptsOnly", "0")
            FrmMain.FontDialog1.AllowSimulations = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Colors", "AllowSimulations", "1")
            FrmMain.FontDialog1.ShowEffects = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Colors", "ShowEffects", "1")
            FrmMain.FontDialog1.ShowColor = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Colors", "ShowColor", "0")

            ' SpellCheck properties
            FrmMain.Spelling1.AlertComplete = FrmMain.INIRead(Application.StartupPath & "\program.ini", "SpellCheck", "AlertComplete", "0")
            FrmMain.Spelling1.IgnoreAllCapsWords = FrmMain.INIRead(Application.StartupPath & "\program.ini", "SpellCheck", "IgnoreAllCapsWords", "0")
            FrmMain.Spelling1.IgnoreHtml = FrmMain.INIRead(Application.StartupPath & "\program.ini", "SpellCheck", "IgnoreHtml", "0")
            FrmMain.Spelling1.IgnoreWordsWithDigits = FrmMain.INIRead(Application.StartupPath & "\program.ini", "SpellCheck", "IgnoreWordsWithDigits", "0")

            ' Tabcontrol settings
            FrmMain.TabControl1.Multiline = FrmMain.INIRead(Application.StartupPath & "\program.ini", "TabSettings", "Multiline", "0")
            FrmMain.TabControl1.HotTrack = FrmMain.INIRead(Application.StartupPath & "\program.ini", "TabSettings", "HotTrack", "0")
            FrmMain.TabControl1.ShowToolTips = FrmMain.INIRead(Application.StartupPath & "\program.ini", "TabSettings", "ShowToolTips", "0")
            FrmMain.TabControl1.AllowDrop = FrmMain.INIRead(Application.StartupPath & "\program.ini", "TabSettings", "AllowDrop", "0")
            ' Staying on top
            FrmMain.TopMost = FrmMain.INIRead(Application.StartupPath & "\program.ini", "TopMost", "TopMost", "0")
            FrmMain.ITEM_TopMost.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "TopMost", "ItemChecked", "0")
            FrmMain.TBAR_TopMost.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "TopMost", "ToolBarChecked", "0")

            ' Ruler properties
            FrmMain.RulerControl1.Visible = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Ruler", "RulerVisible", "1")
            FrmMain.ITEM_Ruler.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "MainMenu", "Ruler", "1")
            FrmMain.ITEM_MinimizeToTray.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "MainMenu", "MinimizeToTray", "0")
            FrmMain.ToolStripStatusLabel3.Visible = FrmMain.INIRead(Application.StartupPath & "\program.ini", "MainMenu", "CharCounter", "1")
            FrmMain.ITEM_RulerValue.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Ruler", "RulerMouseLocation", "0")
            ' One key, read twice, sets both the ruler and its menu item, so they start in
            ' agreement. SaveUserSettings writes this key from RulerControl1 alone.
            FrmMain.RulerControl1.VerticalNumbers = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Ruler", "VerticalNumbers", "False")
            FrmMain.ITEM_VerticalNumbers.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Ruler", "VerticalNumbers", "False")

            ' FrmAppSetts
            FrmAppSetts.TrackBar1.Value = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Zoom", "ZoomTrackBarValue", "9")
            FrmMain.RulerControl1.ZoomFactor = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Zoom", "RulerZoomValue", "1.0")
            ' Some of these radio buttons may share a container. In that case, setting one to True
            ' clears the others, so if the file marks more than one as True, the later line wins.
            FrmAppSetts.RB_Pixels.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "Pixels", "0")
            FrmAppSetts.RB_Points.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "Points", "1")
            FrmAppSetts.RB_Centimetres.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "CentimetresInches", "0")
            FrmAppSetts.RB_Inches.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "Inches2", "0")
            FrmAppSetts.RB_Top.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "Top", "0")
            FrmAppSetts.RB_Bottom.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "Bottom", "1")
            FrmAppSetts.RB_RaisedOuter.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "RaisedOuter", "0")
            FrmAppSetts.RB_Etched.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "Etched", "1")
            FrmAppSetts.RB_Flat.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "Flat", "0")
            FrmAppSetts.RB_Sunken.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "Sunken", "0")
            FrmAppSetts.RB_Images.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "Images", "0")
            FrmAppSetts.RB_Text.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "Text", "0")
            FrmAppSetts.RB_RichEdit.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "RichEdit", "1")
            FrmAppSetts.RB_WindowsDefault.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "WindowsDefault", "0")
            ' The key names here do not match the control names: CB_MultipleInstances reads
            ' Program/OneInstance. Any code that writes this setting must use that key.
            FrmAppSetts.CB_MultipleInstances.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Program", "OneInstance", "0")
            FrmAppSetts.CB_ShowConfirmation.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "ExitConfirmation", "0")
            ' This setting comes from INI.ini, section INSTRUCTIONs, with its own key name. It is
            ' not written by SaveUserSettings.
            FrmAppSetts.CB_RememberLastFile.Checked = FrmMain.INIRead(Application.StartupPath & "\INI.ini", "INSTRUCTIONs", "enableGetMyExtAndOpenLast", "False")
            ' These options live in Settings.ini under OPTIONS, a third file with its own section
            ' naming.
            FrmAppSetts.CB_AutoFocusNewTabs.Checked = FrmMain.INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "FocusAfterNew", "0")
            FrmAppSetts.CB_AutoFocusSwapTabs.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "AutoFocusSwapTabs", "0")
            FrmAppSetts.CB_OpenLicenseRichEdit.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "AppSettings", "OpenLicenseRichEdit", "0")
            FrmAppSetts.CB_ScrollVisible.Checked = FrmMain.INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "ScrollEnable", "0")
            ' CB_HighlightURLs takes its value from the WordWrapEnable key of Settings.ini.
            FrmAppSetts.CB_HighlightURLs.Checked = FrmMain.INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "WordWrapEnable", "0")
            ' The editor display options come from RichEdit.ini under the section "RichEdit
            ' Settings". Their defaults use the "False" form.
            FrmAppSetts.CB_UseLineNum.Checked = FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "Line Numbers", "False")
            FrmAppSetts.CB_ShowGrid.Checked = FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "GridLines", "False")
            FrmAppSetts.CB_ShowMargin.Checked = FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "MarginLines", "False")
            FrmAppSetts.CB_ShowZeros.Checked = FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "LineNrs_LeadingZeroes", "False")
            FrmAppSetts.CB_AntiAlias.Checked = FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "LineNrs_AntiAlias", "False")
            ' AutoSaveFile is appended to StartupPath with no separator added, so its value must
            ' begin with one to point inside the program folder. The section comes from
            ' AutoSaveFileSection.
            FrmAppSetts.CB_EnableAutosave.Checked = FrmMain.INIRead(Application.StartupPath & FrmMain.AutoSaveFile, FrmMain.AutoSaveFileSection, "Enabled", "False")
            ' The same field, AutoSaveFileSave, is passed as both the section and the key, and the
            ' next line does the same with AutoSaveFileSaveAll.
            FrmAppSetts.RB_CurrentFile.Checked = FrmMain.INIRead(Application.StartupPath & FrmMain.AutoSaveFile, FrmMain.AutoSaveFileSave, FrmMain.AutoSaveFileSave, "False")
            FrmAppSetts.RB_AllOpenedFiles.Checked = FrmMain.INIRead(Application.StartupPath & FrmMain.AutoSaveFile, FrmMain.AutoSaveFileSaveAll, FrmMain.AutoSaveFileSaveAll, "False")
            FrmAppSetts.CB_LosesFocus.Checked = FrmMain.INIRead(Application.StartupPath & FrmMain.AutoSaveFile, FrmMain.AutoSaveFileSection, FrmMain.AutoSaveFileOpen, "False")
            ' This runs after the autosave flags are loaded and before the copy options. If it
            ' throws, every setting below keeps its prior value.
            FrmMain.ConvertAutoSaveMinutes()
            FrmAppSetts.CB_AutoCopyMouseSel.Checked = FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "CopyOnSelection", "False")
            FrmAppSetts.CB_CTRLPressed.Checked = FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "AutoCopyCTRL", "True")
            ' The section is named after the option and the key is "Ayarlar". SaveUserSettings
            ' does not write these keys.
            FrmAppSetts.CB_ShowHeader.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "ShowHeader", "Ayarlar", "True")
            FrmAppSetts.CB_ShowFooter.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "ShowFooter", "Ayarlar", "True")
            ' Applied only when a tab is selected (none is at start). The value reaches only the
            ' currently selected tab.
            If FrmMain.TabControl1.SelectedTab IsNot Nothing Then CType(FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).EnableAutoDragDrop = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Other", "EnableAutoDragDrop", "0")
            ' CB_CloseAfter is stored under Other/SpeechTTS. SaveUserSettings writes the same key,
            ' so the value round-trips.
            FrmSpecialChars.CB_CloseAfter.Checked = FrmMain.INIRead(Application.StartupPath & "\program.ini", "Other", "SpeechTTS", "0")
        Catch ex As Exception
        End Try
    End Sub

    ' ====================================================================================
    ' Used to save user settings to program.ini
    ' ====================================================================================
    Public Shared Sub SaveUserSettings()
        ' Any exception stops the remaining writes and is reported. A failure here loses every
        ' later key, including the signature, document format, font and window bounds.
        Try
            ' Toolbar properties
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "MainMenu", "Toolbar", FrmMain.ITEM_Toolbar.Checked)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "MainMenu", "FormatBar", FrmMain.ITEM_FormatBar.Checked)
            ' Ruler properties
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "MainMenu", "Ruler", FrmMain.ITEM_Ruler.Checked)
            ' Statusbar
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "MainMenu", "StatusBar", FrmMain.ITEM_StatusBar.Checked)
            ' Color Dialog properties
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Colors", "AllowFullOpen", FrmMain.ColorDialog1.AllowFullOpen)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Colors", "FullOpen", FrmMain.ColorDialog1.FullOpen)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Colors", "AnyColor", FrmMain.ColorDialog1.AnyColor)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Colors", "SolidColorOnly", FrmMain.ColorDialog1.SolidColorOnly)
            ' Font Dialog properties
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Colors", "ScriptsOnly", FrmMain.FontDialog1.ScriptsOnly)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Colors", "AllowSimulations", FrmMain.FontDialog1.AllowSimulations)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Colors", "ShowEffects", FrmMain.FontDialog1.ShowEffects)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Colors", "ShowColor", FrmMain.FontDialog1.ShowColor)

            ' SpellCheck properties
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "SpellCheck", "AlertComplete", FrmMain.Spelling1.AlertComplete)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "SpellCheck", "IgnoreAllCapsWords", FrmMain.Spelling1.IgnoreAllCapsWords)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "SpellCheck", "IgnoreHtml", FrmMain.Spelling1.IgnoreHtml)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "SpellCheck", "IgnoreWordsWithDigits", FrmMain.Spelling1.IgnoreWordsWithDigits)

            ' Tabcontrol properties
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "TabSettings", "Multiline", FrmMain.TabControl1.Multiline)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "TabSettings", "HotTrack", FrmMain.TabControl1.HotTrack)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "TabSettings", "ShowToolTips", FrmMain.TabControl1.ShowToolTips)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "TabSettings", "AllowDrop", FrmMain.TabControl1.AllowDrop)

            ' Stay on top
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "TopMost", "TopMost", FrmMain.TopMost)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "TopMost", "ItemChecked", FrmMain.ITEM_TopMost.Checked)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "TopMost", "ToolBarChecked", FrmMain.TBAR_TopMost.Checked)

            ' Ruler properties
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Ruler", "RulerVisible", FrmMain.RulerControl1.Visible)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "MainMenu", "MinimizeToTray", FrmMain.ITEM_MinimizeToTray.Checked)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "MainMenu", "CharCounter", FrmMain.ToolStripStatusLabel3.Visible)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Ruler", "RulerMouseLocation", FrmMain.ITEM_RulerValue.Checked)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Ruler", "VerticalNumbers", FrmMain.RulerControl1.VerticalNumbers)
            ' The value is read from the FrmAppSetts default instance. It is written as-is, so
            ' LoadUserSettings gets back a value within the bar's range as it stood when saved.
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Zoom", "ZoomTrackBarValue", FrmAppSetts.TrackBar1.Value)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Zoom", "RulerZoomValue", FrmMain.RulerControl1.ZoomFactor)
            ' This requires a selected tab whose first control is a RichTextBox. Otherwise the
            ' member access or cast throws, the handler below reports it, and every write after
            ' this line is skipped.
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Other", "EnableAutoDragDrop", CType(FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).EnableAutoDragDrop)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "Other", "SpeechTTS", FrmSpecialChars.CB_CloseAfter.Checked)
            ' Saves FrmFIN.TextBox3's text to INI.ini under CustomizeToolStrip, key "1".
            ' LoadUserSettings does not read this key back.
            FrmMain.INIWrite(FrmMain.App_Path() & "\INI.ini", "CustomizeToolStrip", "1", FrmFIN.TextBox3.Text)
            ' These three flags go to program.ini, where LoadUserSettings reads them first.
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "MainMenu", "RichEditChecked", FrmMain.ITEM_RichText.Checked)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "MainMenu", "PlainTextChecked", FrmMain.ITEM_PlainText.Checked)
            FrmMain.INIWrite(FrmMain.App_Path() & "\program.ini", "MainMenu", "PlainTextUniChecked", FrmMain.ITEM_PlainTextUni.Checked)
            FrmMain.INIWrite(FrmMain.App_Path() & "\INI.ini", "Font", "Size", FrmMain.cmbFontSize.Text)
            FrmMain.INIWrite(FrmMain.App_Path() & "\INI.ini", "Font", "FontFamily", FrmMain.cmbFont.Text)
            ' When minimized, nothing is written, so the size, position and maximize flag from the
            ' last save remain unchanged.
            If FrmMain.WindowState = FormWindowState.Minimized Then
            ElseIf FrmMain.WindowState = FormWindowState.Maximized Then
                ' Only the flag is stored; the earlier Width, Height and location stay, so the
                ' normal-size bounds from the last save are kept.
                FrmMain.INIWrite(FrmMain.App_Path() & "\INI.ini", "WindowSize", "Maximize", True)
            Else
                FrmMain.INIWrite(FrmMain.App_Path() & "\INI.ini", "WindowSize", "Maximize", False)
                ' For example, an 800 by 600 window at (100, 50) writes Maximize False, Width 800,
                ' Height 600, Location.X 100 and Location.Y 50. These keys are not read by
                ' LoadUserSettings.
                FrmMain.INIWrite(FrmMain.App_Path() & "\INI.ini", "WindowSize", "Width", FrmMain.Width)
                FrmMain.INIWrite(FrmMain.App_Path() & "\INI.ini", "WindowSize", "Height", FrmMain.Height)
                FrmMain.INIWrite(FrmMain.App_Path() & "\INI.ini", "WindowSize", "Location.X", FrmMain.Location.X)
                FrmMain.INIWrite(FrmMain.App_Path() & "\INI.ini", "WindowSize", "Location.Y", FrmMain.Location.Y)
            End If
        Catch ex As Exception
            ' The caption always reads program.ini, even when the failing write targeted INI.ini
            ' or the tab lookup.
            MessageBox.Show(ex.Message, "program.ini", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

End Class
