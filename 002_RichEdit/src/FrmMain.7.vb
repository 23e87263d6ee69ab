Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports FlatTabControl
Imports System.Data.OleDb
Imports System.Speech.Synthesis
Imports System.Net.Mail

Partial Public Class FrmMain


    ''' <summary>
    ''' Handler for the Turkish option: it ticks that choice alone, saves all three language flags,
    ''' then sets every caption below. Each caption is fixed text, so a menu item added later keeps
    ''' its old label until it is added here.
    ''' </summary>
    Private Sub TurkishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TurkishToolStripMenuItem.Click

        'Türkçe Dil Seçeneği
        TurkishToolStripMenuItem.Checked = True
        ' Clearing the other two ticks keeps exactly one language checked. This must happen before
        ' the INIWrite calls, because they save the current Checked values rather than constants.
        EnglishdefaultToolStripMenuItem.Checked = False
        ' Arabic is the second of the two ticks cleared, so Turkish stays the only checked item in
        ' the three-way language choice.
        ArabicToolStripMenuItem.Checked = False

        ' All three keys are written on every switch, not only the chosen one. That way a True
        ' left by an earlier choice is overwritten, and the file ends with Turkish True and the
        ' other two False. The key names are written exactly as they stand here.
        INIWrite(App_Path & AutoSaveFile, "Language", "Arabic", ArabicToolStripMenuItem.Checked)
        ' The value passed is the Turkish item's Checked Boolean, which is True here; INIWrite
        ' decides how it is written to the file at App_Path joined with AutoSaveFile.
        INIWrite(App_Path & AutoSaveFile, "Language", "Turkish", TurkishToolStripMenuItem.Checked)
        ' English is written after the other two keys, and it is False because its tick was
        ' cleared earlier in this method.
        INIWrite(App_Path & AutoSaveFile, "Language", "English", EnglishdefaultToolStripMenuItem.Checked)
        ' Window title; it is set like every other caption, not derived from the language.
        Me.Text = "Manage Absolutly"

        'Menu Items
        Me.MITEM_File.Text = "File"
        ' Top-level menu headings. Each assignment stands alone, so the order of the caption lines
        ' in this method has no effect on the result.
        Me.MITEM_Edit.Text = "Edit"
        Me.MITEM_Format.Text = "Format"
        Me.MITEM_Clips.Text = "Clips"
        Me.MITEM_View.Text = "View"
        Me.MITEM_Window.Text = "Window"
        Me.MITEM_More.Text = "More"
        Me.MITEM_Help.Text = "Help"

        'FileMenu
        Me.ITEM_NewTab.Text = "New Tab"
        Me.ITEM_NewTabPaste.Text = "New Tab (Paste Content)"
        Me.ITEM_Tabs.Text = "Tabs"
        ' The trailing space is part of the string, so any code that compares this Text with
        ' "Duplicate Tab" without the space will not match it.
        Me.ITEM_DuplicateTab.Text = "Duplicate Tab "

        Me.ITEM_CloseTab.Text = "Close Tab "
        Me.ITEM_CloseAllButThis.Text = "Close All Tabs But This "
        Me.ITEM_CloseAll.Text = "Close All Tabs"

        Me.ITEM_FileFormat.Text = "File Format"
        ' These three captions only name the save formats, with the encodings written in brackets.
        ' Setting them changes no encoding.
        Me.ITEM_RichText.Text = "Rich Text (RTF)"
        Me.ITEM_PlainText.Text = "Plain Text (UTF-8)"
        Me.ITEM_PlainTextUni.Text = "Plain Text (UNICODE)"

        Me.ITEM_Open.Text = "Open"
        Me.ITEM_FromFile.Text = "From File "
        Me.ITEM_FromWebSource.Text = "From Web Source "
        ' The File menu captions in this group end in a space, so the Open group is labelled the
        ' same way as the other groups in this menu.
        Me.ITEM_ReloadFromDisk.Text = "Reload from Disk "

        Me.ITEM_AppendFile.Text = "Append File "
        Me.ITEM_MergeFiles.Text = "Merge Files "
        Me.ITEM_CompressFiles.Text = "Compress Files "

        Me.ITEM_Save.Text = "Save"
        Me.ITEM_CurrentFile.Text = "Current File"

        Me.ITEM_FileAs.Text = "File As "
        Me.ITEM_ACopyAs.Text = "A Copy As "


        Me.ITEM_AllFiles.Text = "All Files"
        Me.ITEM_AllFilesAs.Text = "All Files As "

        ' The ZIP and PDF items get separate captions from File As above, so renaming that item
        ' does not carry over to them.
        Me.ITEM_FileAsZip.Text = "File As ZIP "
        Me.ITEM_FileAsPDF.Text = "File As PDF "

        Me.ITEM_Print.Text = "Print..."
        Me.ITEM_ManageFiles.Text = "Manage Files"
        Me.ITEM_ToFTP.Text = "To FTP..."

        Me.ITEM_RecentFiles.Text = "Recent Files"

        Me.ITEM_Language.Text = "Language"
        Me.ITEM_SaveAndExit.Text = "Save And Exit"
        Me.ITEM_Exit.Text = "Exit"

        'Edit Menu 

        Me.ITEM_MainOptions.Text = "Options"

        ' The shortcut in brackets is only part of the caption text. Changing the real key binding
        ' does not update it, so both must be edited together. The runs of spaces are part of the
        ' string.
        Me.ITEM_Undo.Text = "Undo        (Ctrl+Z)"
        ' The padding before each bracketed shortcut is written by hand, so it differs from
        ' caption to caption. Copy the strings as they stand rather than evening out the spaces.
        Me.ITEM_Redo.Text = "Redo     (Ctrl+Y)"

        Me.ITEM_Cut.Text = "Cut          (Ctrl+X)"
        Me.ITEM_Copy.Text = "Copy       (Ctrl+C)"
        ' Copy (Append) has its own Ctrl+Alt+C hint, which sets it apart from the plain Copy item
        ' above it.
        Me.ITEM_CopyAppend.Text = "Copy (Append)     (Ctrl+Alt+C)"
        Me.ITEM_Paste.Text = "Paste           (Ctrl+V)"

        Me.ITEM_Delete.Text = "Delete "
        Me.ITEM_DeleteFile.Text = "Delete File "
        Me.ITEM_EmptyRecycleBin.Text = "Empty Recycle Bin "

        Me.ITEM_ProtectSelectedText.Text = "Protect Selected Text "

        Me.ITEM_CopyToClipboard.Text = "Copy to Clipboard "

        ' The bracketed notes say what part of the file path is used. If that behaviour changes,
        ' the caption text must be changed along with it.
        Me.ITEM_CurrentFileName.Text = "Current File Name (Without Extension)"
        Me.ITEM_CurrentFilePath.Text = "Current File Path (With Extension)"
        Me.ITEM_CurrentFileDirectory.Text = "Current File Directory "

        ' This main-menu caption and the context-menu caption for the same action are separate
        ' strings with different spellings. Editing one leaves the other as it is.
        Me.ITEM_SwapWithClipborad.Text = "Swap With Clipborad "
        Me.ITEM_ClearClipboard.Text = "Clear Clipboard "

        'Line Operations 
        Me.ITEM_LineOperations.Text = "Lines"
        ' The Lines submenu captions that follow are plain labels and carry no shortcut hints.
        Me.ITEM_SplitLines.Text = "Split Lines "
        Me.ITEM_JoinLines.Text = "Join Lines "
        Me.ITEM_RemoveBlankLines.Text = "Remove Empty Lines "
        Me.ITEM_DuplicateLines.Text = "Duplicate Lines "

        Me.ITEM_CompressLines.Text = "Compress Lines "

        Me.ITEM_SortLinesAscending.Text = "Sort Lines Ascending "
        Me.ITEM_SortLinesDescending.Text = "Sort Lines Descending "

        Me.ITEM_MoveLineUp.Text = "Move Current Line Up "
        Me.ITEM_MoveLineDown.Text = "Move Current Line Down "

        Me.ITEM_SelectCurrentLine.Text = "Select Current Line "

        Me.ITEM_DeleteDuplicateLines.Text = "Delete Duplicate Lines "
        Me.ITEM_DeleteLine.Text = "Delete Line "

        'Trim 
        Me.ITEM_BlankOperations.Text = "Trim"

        Me.ITEM_TrimLeadingSpaces.Text = "Trim Leading Spaces "
        Me.ITEM_TrimTrailingSpaces.Text = "Trim Trailing Spaces "
        Me.ITEM_TrimLeadingAndTrailingSpaces.Text = "Trim Leading And Trailing Spaces "

        Me.ITEM_EOLToSpace.Text = "EOL to Space "
        Me.ITEM_TABToSpace.Text = "TAB to Space "

        Me.ITEM_SpaceToTAB.Text = "Space to TAB "
        Me.ITEM_SpaceToNewLine.Text = "Space to Newline "
        Me.ITEM_NewLineToSpace.Text = "Newline to Space "

        '3 - Text Operations 
        Me.ITEM_ConvertCase.Text = "Convert Case"

        'Convert Case
        Me.ITEM_UpperCase.Text = "UPPER CASE"
        ' Each case-conversion caption is written in the case it names, so the label itself shows
        ' the result, for example "lower case" in lower case.
        Me.ITEM_LowerCase.Text = "lower case"
        Me.ITEM_SentenceCase.Text = "Sentence case "
        Me.ITEM_TitleCase.Text = "Title Case "

        ' The mixed capitals show the inversion: each letter of "Inverted Case" has its case
        ' flipped.
        Me.ITEM_InvertedCase.Text = "iNVERTED cASE "
        ' In a ToolStrip caption a single & marks the mnemonic letter. The doubled && shows one
        ' literal ampersand, so "Rever&&ed Case " displays as "Rever&ed Case ".
        Me.ITEM_ReversedCase.Text = "Rever&&ed Case "

        Me.ITEM_More.Text = "More"
        Me.ITEM_ConvPanel.Text = "Convert Panel"

        Me.ITEM_Insert.Text = "Insert"
        Me.ITEM_SpecialChar.Text = "Special Char"
        Me.ITEM_OtherSymbols.Text = "Other Symbols "

        Me.ITEM_Copyright.Text = "Copyright "
        Me.ITEM_Registered.Text = "Registered "
        Me.ITEM_Trademark.Text = "Trademark "

        Me.ITEM_TimeDate.Text = "Time/Date"
        Me.ITEM_TimeOnly.Text = "Time Only "
        Me.ITEM_DateOnly.Text = "Date Only "

        Me.ITEM_LineAfter.Text = "Seprator line"

        Me.ITEM_Image.Text = "Image"

        Me.ITEM_URL.Text = "URL"

        Me.ITEM_Statistics.Text = "Statistics"
        Me.ITEM_Paragraph.Text = "Paragraph"
        Me.ITEM_ReadText.Text = "Read Text "

        'Check Spelling
        Me.ITEM_SpellCheck.Text = "Check Spelling "

        '5 - View 
        Me.ITEM_Align.Text = "  Align      "
        Me.ITEM_AlignLeft.Text = "Align Left  "
        Me.ITEM_AlignCenter.Text = "Align Center  "
        Me.ITEM_AlignRight.Text = "Align Right   "

        ' The Line Indent and Bullet Indent headings here, and those with the same labels under
        ' View, are separate controls. Each one needs its own assignment.
        Me.ITEM_LineIndent2.Text = "Line Indent"
        Me.ITEM_IndentNone.Text = "Indent None   "

        Me.ITEM_BulletIndent2.Text = "Bullet Indent"
        Me.ITEM_IndentNone2.Text = "Indent None"

        Me.ITEM_MaxTextLength.Text = "Max. Text Length"


        'Edit
        Me.ITEM_ScrollToCaret.Text = "Scroll To Caret "

        ' Find and Replace are spaced differently here and in the context menu. The two sets of
        ' strings are kept apart and do not stay in step on their own.
        Me.ITEM_Find.Text = "Find       (Ctrl+F) "
        Me.ITEM_FindInFiles.Text = "Find In Files "
        Me.ITEM_Replace.Text = "Replace          (Ctrl+H) "
        Me.ITEM_GoTo.Text = "Go To      (Ctrl+G) "

        Me.ITEM_SelectAll.Text = "Select All    (Ctrl+A) "
        Me.ITEM_DeselectAll.Text = "Deselect All "

        '4 - Format 
        Me.ITEM_MoveCursorTo.Text = "Move Cursor To"

        ' The three Move Cursor To targets are named only by these captions. Their order in the
        ' menu comes from the controls, not from the order of these lines.
        Me.ITEM_BeginningOfDoc.Text = "Beginning of Document "
        Me.ITEM_MiddleOfDoc.Text = "Middle of Document "
        Me.ITEM_EndOfDoc.Text = "End of Document "

        Me.ITEM_SetReadOnly.Text = "Set Read Only "

        Me.ITEM_MarkClean.Text = "Mark Clean "

        Me.ITEM_Cursor.Text = "Cursor"

        Me.ITEM_RulerView.Text = "Ruler"

        Me.ITEM_VerticalNumbers.Text = "Numbers "
        Me.ITEM_WordWrap.Text = "Word Wrap "

        Me.ITEM_Font.Text = "Font "
        Me.ITEM_BulletStyle.Text = "Bullet Style  "

        ' This Line Indent caption has extra trailing spaces compared with the one set earlier,
        ' which keeps the two labels as distinct strings.
        Me.ITEM_LineIndent.Text = "Line Indent  "
        ' The (Tab) and (Shift+Tab) hints match the toolbar's Increase Indent (Tab) caption near
        ' the end of this method. Change them together.
        Me.ITEM_IncreaseIndent.Text = "Increase Indent          (Tab) "
        Me.ITEM_DecreaseIndent.Text = "Decrease Indent          (Shift+Tab) "

        Me.ITEM_BulletIndent.Text = "Bullet Indent          "
        Me.ITEM_IncreaseIndent2.Text = "Increase Indent "
        Me.ITEM_DecreaseIndent2.Text = "Decrease Indent "

        '8 - Clips 
        Me.ITEM_ViewAll.Text = "View All Clips"
        Me.ITEM_ClearAll.Text = "Clear All Clips"

        ' The six paste slots share one caption and differ only in the Ctrl+Shift+1 to
        ' Ctrl+Shift+6 hint. Slot n is the item named PasteFrom n.
        Me.ITEM_PasteFrom1.Text = "Paste From        (Ctrl+Shift+1) "
        Me.ITEM_PasteFrom2.Text = "Paste From        (Ctrl+Shift+2) "
        Me.ITEM_PasteFrom3.Text = "Paste From        (Ctrl+Shift+3) "
        Me.ITEM_PasteFrom4.Text = "Paste From        (Ctrl+Shift+4) "
        Me.ITEM_PasteFrom5.Text = "Paste From        (Ctrl+Shift+5) "
        Me.ITEM_PasteFrom6.Text = "Paste From        (Ctrl+Shift+6) "

        '7 - Window
        Me.ITEM_TopMost.Text = "Always On Top "
        ' The spaces on both sides of Transparent are part of the string.
        Me.ITEM_TransparentMode.Text = "      Transparent      "
        Me.ITEM_FullScreen.Text = "Full Screen "

        '9 - More
        Me.ITEM_GeneralSettings.Text = "General Settings"
        Me.ITEM_CustomizeToolbar.Text = "Customize Toolbar "

        Me.ITEM_TabSelect.Text = "Select Tab"
        ' Only the first four tabs have direct selector captions. Any other tab is reached with
        ' Next Tab or Pervious Tab.
        Me.ITEM_FirstTab.Text = "First Tab "
        Me.ITEM_SecondTab.Text = "Second Tab "
        Me.ITEM_ThirdTab.Text = "Third Tab "
        Me.ITEM_FourthTab.Text = "Fourth Tab "
        Me.ITEM_NextTab.Text = "Next Tab "
        Me.ITEM_PerviousTab.Text = "Pervious Tab "

        Me.ITEM_Toolbar.Text = "Toolbar"
        Me.ITEM_FormatBar.Text = "Format Bar   "
        Me.ITEM_StatusBar.Text = "Status Bar   "
        Me.ITEM_Ruler.Text = "Ruler   "
        Me.ITEM_MinimizeToTray.Text = "Minimize to Tray "

        Me.ITEM_RulerValue.Text = "Ruler Value "
        Me.ITEM_OnScreenKeyboard.Text = "On Screen Keyboard "
        Me.ITEM_Calc.Text = "Calculator      (Ctrl+E) "
        Me.ITEM_WindowsExplorer.Text = "Open Windows Explorer  (Ctrl+Space) "
        Me.ITEM_Summary.Text = "Summary "

        Me.ITEM_Windows.Text = "Windows "
        Me.ITEM_CloseAllDocuments.Text = "Close All Documents "

        Me.ITEM_SourceCodeEditor.Text = "Source Code Editor "

        Me.ITEM_CaptureTab.Text = "Capture "

        ' The search items are labelled with the names of public search services. The trailing
        ' spaces vary from one item to another.
        Me.ITEM_GoogleSearch.Text = "Google Search "
        Me.ITEM_YahooSearch.Text = "Yahoo Search  "
        Me.ITEM_WikipediaSearch.Text = "Wikipedia Search "
        Me.ITEM_AskfmSearch.Text = "Ask.fm Search  "

        '10 Help 
        Me.ITEM_Contents.Text = "Contents "
        Me.ITEM_Readme.Text = "Readme "
        Me.ITEM_License.Text = "License "
        Me.ITEM_About.Text = "About "
        Me.ITEM_Thanks.Text = "Thanks "
        Me.ITEM_Changelog.Text = "Changelog "
        Me.ITEM_CheckUpdates.Text = "Check Updates "
        Me.ITEM_SystemInformation.Text = "System Information "

        '====================================================================
        'Context Menu
        '====================================================================

        Me.CITEM_NewTab.Text = "New Tab "
        Me.CITEM_DuplicateTab.Text = "Duplicate Tab "

        Me.CITEM_CloseTab.Text = "Close Tab "
        Me.CITEM_CloseAllTabsButThis.Text = "Close All Tabs But This "
        ' The Close All Tabs caption in the context menu carries a Ctrl+Alt+Shift+W hint, while
        ' the main-menu Close All Tabs caption set earlier has none.
        Me.CITEM_CloseAllTabs.Text = "Close All Tabs (Ctrl+Alt+Shift+W)"

        Me.CITEM_Reload.Text = "Reload"
        Me.CITEM_RenameTab.Text = "Rename Tab "

        Me.CITEM_TabColor.Text = "Choose Tab Color"
        Me.CITEM_DocSummary.Text = "Document Summary"

        Me.CITEM_OpenInExplorer.Text = "Open In Windows Explorer"
        Me.CITEM_OpenInCMD.Text = "Open In Command Prompt"

        Me.CITEM_ReadOnlyFlag.Text = "Mark As Read Only"
        Me.CITEM_ClearReadOnlyFlag.Text = "Clear Read Only Mark "

        ' The context menu gets an Undo caption but no Redo caption in this method.
        Me.CITEM_Undo.Text = "Undo       (Ctrl+Z)"

        Me.CITEM_Cut.Text = "Cut         (Ctrl+X)"
        Me.CITEM_Copy.Text = "Copy       (Ctrl+C)"
        Me.CITEM_Paste.Text = "Paste          (Ctrl+V)"
        Me.CITEM_SwapWithClipboard.Text = "Swap With Clipboard "

        Me.CITEM_Delete.Text = "Delete "
        Me.CITEM_SelectAll.Text = "Select All    (Ctrl+A) "

        Me.CITEM_Find.Text = "Find      (Ctrl+F) "
        Me.CITEM_Replace.Text = "Replace         (Ctrl+H) "

        Me.CITEM_ConvTo.Text = "Convert to"

        Me.CITEM_UpperCase.Text = "UPPER CASE"
        Me.CITEM_LowerCase.Text = "lower case"
        ' "Sentence Case " here has a capital C, while the main menu uses "Sentence case ". The
        ' two strings are set independently.
        Me.CITEM_SentenceCase.Text = "Sentence Case "
        Me.CITEM_TitleCase.Text = "Title Case "
        Me.CITEM_InvertedCase.Text = "iNVERTED cASE "
        ' Same rule as the main menu: && shows as a single &, giving "Rever&ed cASE ".
        Me.CITEM_ReversedCase.Text = "Rever&&ed cASE "

        Me.CITEM_Clips.Text = "Clips"

        ' The six copy slots are told apart only by the number and the Ctrl+Alt+1 to Ctrl+Alt+6
        ' hint in each caption.
        Me.CITEM_CopyTo1.Text = "Copy to 1 (Ctrl+Alt+1)"
        Me.CITEM_CopyTo2.Text = "Copy to 2 (Ctrl+Alt+2)"
        Me.CITEM_CopyTo3.Text = "Copy to 3 (Ctrl+Alt+3)"
        Me.CITEM_CopyTo4.Text = "Copy to 4 (Ctrl+Alt+4)"
        Me.CITEM_CopyTo5.Text = "Copy to 5 (Ctrl+Alt+5)"
        Me.CITEM_CopyTo6.Text = "Copy to 6 (Ctrl+Alt+6)"

        '====================================================================
        ' Toolbar
        '====================================================================

        Me.TBAR_Bold.Text = "Bold"
        Me.TBAR_Italic.Text = "Italic"
        Me.TBAR_Underline.Text = "Underline"
        Me.TBAR_Strikeout.Text = "Strikeout"

        Me.TBAR_AlignLeft.Text = "Align Left"
        Me.TBAR_AlignCenter.Text = "Align Center"
        Me.TBAR_AlignRight.Text = "Align Right"

        Me.TBAR_BulletPoints.Text = "Bullet Points"

        Me.TBAR_SelFontColor.Text = "Selected Font Color"
        Me.TBAR_SelBackColor.Text = "Selected Font Back Color"

        Me.TBAR_SelFont.Text = "Font"

        Me.TBAR_DecreaseIndent.Text = "Decrease Indent"
        Me.TBAR_Subscript.Text = "Subscript"

        Me.TBAR_NewTab.Text = "New Tab"
        Me.TBAR_OpenFile.Text = "Open"
        Me.TBAR_Save.Text = "Save"
        Me.TBAR_CloseAll.Text = "Close All Tabs"
        Me.TBAR_Print.Text = "Print "

        Me.TBAR_Find.Text = "Find "
        Me.TBAR_Replace.Text = "Replace "

        ' The toolbar's Cut, Copy and Paste hints repeat the menu shortcuts but use their own
        ' padding.
        Me.TBAR_Cut.Text = "Cut               (Ctrl+X) "
        Me.TBAR_Copy.Text = "Copy            (Ctrl+C) "
        Me.TBAR_Paste.Text = "Paste               (Ctrl+V) "

        Me.TBAR_Undo.Text = "Undo            (Ctrl+Z) "
        Me.TBAR_Redo.Text = "Redo         (Ctrl+Y) "
        Me.TBAR_WordWrap.Text = "Word Wrap "
        Me.TBAR_TopMost.Text = "TopMost "
        ' This button is labelled as a paste of the time and date, while the menu offers the same
        ' choices under Time/Date, Time Only and Date Only.
        Me.TBAR_DateTime.Text = "Paste (Time/Date) "

        ' The F11 hint appears only on this toolbar caption. The Full Screen menu item caption has
        ' no shortcut.
        Me.TBAR_FullScreen.Text = "Fullscreen (F11) "
        Me.TBAR_MarkClean.Text = "Mark Document As Clean "
        Me.TBAR_ReadOnly.Text = "Mark Document As Read-Only "

        Me.TBAR_IncreaseIndent.Text = "Increase Indent (Tab)"
        ' Superscript is set last, apart from Subscript. Because each assignment is independent,
        ' its place in the list does not matter.
        Me.TBAR_Superscript.Text = "Superscript"


    End Sub
End Class
