' Switches the form's interface to the default English choice when its menu item is clicked. The
' single handler first leaves only the English item checked among the three language items. It
' then hands each item's state to INIWrite and reassigns the Text of a long run of main-menu,
' context-menu and toolbar items from ph lookups keyed by integer. The checked flags are set
' before INIWrite runs, so the values passed reflect the new selection rather than the old one.
Partial Public Class FrmMain
    Inherits Form

#Region ""
    ''' <summary>
    ''' Runs on every click, even when English is already checked. Nothing here compares against the
    ''' current selection, so repeated clicks pass the same three values again and relabel the same
    ''' items again.
    ''' </summary>
    Private Sub EnglishdefaultToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishdefaultToolStripMenuItem.Click

        ' Clearing Turkish and Arabic in the same step as setting English keeps exactly one of the
        ' three language items checked after the handler finishes.
        TurkishToolStripMenuItem.Checked = False
        EnglishdefaultToolStripMenuItem.Checked = True
        ArabicToolStripMenuItem.Checked = False
        ' CStr on a Boolean yields "True" or "False", so after the assignments above these calls
        ' pass "True" for English and "False" for Arabic and Turkish. Each call builds its first
        ' argument by appending a ph result to App_Path() and supplies its own remaining ph
        ' arguments.
        INIWrite(App_Path() & ph(80338), ph(80368), ph(80388), CStr(EnglishdefaultToolStripMenuItem.Checked))
        INIWrite(App_Path() & ph(80402), ph(80432), ph(80452), CStr(ArabicToolStripMenuItem.Checked))
        ' All three states are passed on every click, not only the one that changed, so the three
        ' values handed over always contain exactly one "True".
        INIWrite(App_Path() & ph(80466), ph(80496), ph(80516), CStr(TurkishToolStripMenuItem.Checked))
        ' Top-level captions come first. The submenu items below need their own assignments
        ' because setting a parent item's Text does not change the text of its children.
        MITEM_File.Text = ph(80530)
        MITEM_Edit.Text = ph(80542)
        MITEM_Format.Text = ph(80554)
        MITEM_Clips.Text = ph(80570)
        MITEM_View.Text = ph(80584)
        MITEM_Window.Text = ph(80596)
        MITEM_More.Text = ph(80612)
        MITEM_Help.Text = ph(80624)

        ' Each assignment replaces the caption outright. Any item not listed in this handler keeps
        ' whatever text it had before the click.
        ITEM_NewTab.Text = ph(80636)
        ITEM_NewTabPaste.Text = ph(80654)
        ITEM_Tabs.Text = ph(80692)
        ITEM_DuplicateTab.Text = ph(80704)
        ITEM_CloseTab.Text = ph(80734)
        ITEM_CloseAllButThis.Text = ph(80756)
        ITEM_CloseAll.Text = ph(80796)
        ITEM_FileFormat.Text = ph(80818)

        ' The three file-format items are relabelled without touching their Checked state, so the
        ' current format selection survives the language switch.
        ITEM_RichText.Text = ph(80844)
        ITEM_PlainText.Text = ph(80866)
        ITEM_PlainTextUni.Text = ph(80890)


        ITEM_Open.Text = ph(80934)
        ITEM_FromFile.Text = ph(80946)
        ITEM_FromWebSource.Text = ph(80968)
        ITEM_ReloadFromDisk.Text = ph(81002)
        ITEM_AppendFile.Text = ph(81038)
        ITEM_MergeFiles.Text = ph(81070)
        ITEM_CompressFiles.Text = ph(81102)
        ITEM_Save.Text = ph(81140)
        ITEM_CurrentFile.Text = ph(81152)
        ITEM_FileAs.Text = ph(81180)
        ITEM_ACopyAs.Text = ph(81204)
        ITEM_AllFiles.Text = ph(81232)
        ITEM_AllFilesAs.Text = ph(81254)
        ITEM_FileAsZip.Text = ph(81288)
        ITEM_FileAsPDF.Text = ph(81320)
        ITEM_Print.Text = ph(81352)
        ITEM_ManageFiles.Text = ph(81372)
        ITEM_ToFTP.Text = ph(81404)
        ITEM_RecentFiles.Text = ph(81440)

        ' The item that holds the language choices is relabelled here. The English, Arabic and
        ' Turkish items themselves are never assigned Text in this handler, so their captions stay
        ' as they were.
        ITEM_Language.Text = ph(81468)
        ITEM_SaveAndExit.Text = ph(81488)
        ITEM_Exit.Text = ph(81518)

        ITEM_MainOptions.Text = ph(81530)

        ' Edit commands only change caption here. Their Enabled state is not touched, so items
        ' disabled for the current document stay disabled after the switch.
        ITEM_Undo.Text = ph(81558)
        ITEM_Redo.Text = ph(81570)
        ITEM_Cut.Text = ph(81582)
        ITEM_Copy.Text = ph(81592)
        ITEM_CopyAppend.Text = ph(81604)
        ITEM_Paste.Text = ph(81630)
        ITEM_Delete.Text = ph(81644)
        ITEM_DeleteFile.Text = ph(81660)
        ITEM_EmptyRecycleBin.Text = ph(81686)
        ITEM_ProtectSelectedText.Text = ph(81724)
        ITEM_CopyToClipboard.Text = ph(81770)

        ITEM_CurrentFileName.Text = ph(81808)
        ITEM_CurrentFilePath.Text = ph(81872)
        ITEM_CurrentFileDirectory.Text = ph(81936)
        ITEM_SwapWithClipborad.Text = ph(82010)
        ITEM_ClearClipboard.Text = ph(82052)

        ITEM_LineOperations.Text = ph(82086)
        ITEM_SplitLines.Text = ph(82120)
        ITEM_JoinLines.Text = ph(82146)
        ITEM_RemoveBlankLines.Text = ph(82170)
        ITEM_DuplicateLines.Text = ph(82210)
        ITEM_CompressLines.Text = ph(82244)
        ITEM_SortLinesAscending.Text = ph(82276)
        ITEM_SortLinesDescending.Text = ph(82318)
        ITEM_MoveLineUp.Text = ph(82362)
        ITEM_MoveLineDown.Text = ph(82406)
        ITEM_SelectCurrentLine.Text = ph(82454)
        ITEM_DeleteDuplicateLines.Text = ph(82496)
        ITEM_DeleteLine.Text = ph(82544)

        ITEM_BlankOperations.Text = ph(82570)
        ITEM_TrimLeadingSpaces.Text = ph(82606)
        ITEM_TrimTrailingSpaces.Text = ph(82648)
        ITEM_TrimLeadingAndTrailingSpaces.Text = ph(82692)
        ITEM_EOLToSpace.Text = ph(82760)
        ITEM_TABToSpace.Text = ph(82788)
        ITEM_SpaceToTAB.Text = ph(82816)
        ITEM_SpaceToNewLine.Text = ph(82844)
        ITEM_NewLineToSpace.Text = ph(82882)

        ITEM_ConvertCase.Text = ph(82920)
        ITEM_UpperCase.Text = ph(82948)
        ITEM_LowerCase.Text = ph(82972)
        ITEM_SentenceCase.Text = ph(82996)
        ITEM_TitleCase.Text = ph(83026)
        ITEM_InvertedCase.Text = ph(83050)
        ITEM_ReversedCase.Text = ph(83080)

        ITEM_More.Text = ph(83110)

        ITEM_ConvPanel.Text = ph(83128)
        ITEM_Insert.Text = ph(83170)

        ITEM_SpecialChar.Text = ph(83186)
        ITEM_OtherSymbols.Text = ph(83232)
        ITEM_Copyright.Text = ph(83262)
        ITEM_Registered.Text = ph(83284)
        ITEM_Trademark.Text = ph(83308)

        ITEM_TimeDate.Text = ph(83330)
        ITEM_TimeOnly.Text = ph(83356)
        ITEM_DateOnly.Text = ph(83378)
        ITEM_LineAfter.Text = ph(83400)

        ITEM_Image.Text = ph(83424)
        ITEM_URL.Text = ph(83444)
        ITEM_Statistics.Text = ph(83460)

        ITEM_Paragraph.Text = ph(83484)
        ITEM_ReadText.Text = ph(83506)
        ITEM_SpellCheck.Text = ph(83528)
        ITEM_Align.Text = ph(83564)
        ITEM_AlignLeft.Text = ph(83578)
        ITEM_AlignCenter.Text = ph(83590)
        ITEM_AlignRight.Text = ph(83606)


        ' ITEM_LineIndent2 and ITEM_BulletIndent2 are separate from ITEM_LineIndent and
        ' ITEM_BulletIndent further down. Each copy receives its own ph value, so the two sets can
        ' carry different captions.
        ITEM_LineIndent2.Text = ph(83620)
        ITEM_IndentNone.Text = ph(83646)

        ITEM_BulletIndent2.Text = ph(83658)

        ITEM_IndentNone2.Text = ph(83688)
        ITEM_MaxTextLength.Text = ph(83700)

        ITEM_ScrollToCaret.Text = ph(83756)

        ITEM_Find.Text = ph(83790)
        ITEM_FindInFiles.Text = ph(83808)
        ITEM_Replace.Text = ph(83844)
        ITEM_GoTo.Text = ph(83868)


        ITEM_SelectAll.Text = ph(83888)
        ITEM_DeselectAll.Text = ph(83912)

        ITEM_MoveCursorTo.Text = ph(83940)
        ITEM_BeginningOfDoc.Text = ph(83970)
        ITEM_MiddleOfDoc.Text = ph(84016)
        ITEM_EndOfDoc.Text = ph(84056)

        ' ITEM_SetReadOnly and ITEM_MarkClean only get new captions. Any checked or toggled state
        ' they hold is left as it is.
        ITEM_SetReadOnly.Text = ph(84090)
        ITEM_MarkClean.Text = ph(84120)

        ITEM_Cursor.Text = ph(84160)

        ITEM_RulerView.Text = ph(84176)
        ITEM_VerticalNumbers.Text = ph(84190)
        ITEM_WordWrap.Text = ph(84226)

        ITEM_Font.Text = ph(84248)
        ITEM_BulletStyle.Text = ph(84266)

        ITEM_LineIndent.Text = ph(84300)
        ITEM_IncreaseIndent.Text = ph(84326)
        ITEM_DecreaseIndent.Text = ph(84360)
        ITEM_BulletIndent.Text = ph(84394)
        ITEM_IncreaseIndent2.Text = ph(84424)
        ITEM_DecreaseIndent2.Text = ph(84458)

        ITEM_ViewAll.Text = ph(84492)
        ITEM_ClearAll.Text = ph(84518)

        ' The six paste slots and the six CITEM_CopyTo slots later on are each numbered 1 to 6.
        ' Every slot gets its own ph argument rather than one shared caption with a number
        ' appended.
        ITEM_PasteFrom1.Text = ph(84540)
        ITEM_PasteFrom2.Text = ph(84568)
        ITEM_PasteFrom3.Text = ph(84596)
        ITEM_PasteFrom4.Text = ph(84624)
        ITEM_PasteFrom5.Text = ph(84652)
        ITEM_PasteFrom6.Text = ph(84680)

        ITEM_TopMost.Text = ph(84708)
        ITEM_TransparentMode.Text = ph(84738)
        ITEM_FullScreen.Text = ph(84774)

        ITEM_GeneralSettings.Text = ph(84824)
        ITEM_CustomizeToolbar.Text = ph(84866)

        ' Only the first four tabs have direct entries here, alongside next and previous.
        ' ITEM_PerviousTab is used under that name.
        ITEM_TabSelect.Text = ph(84910)
        ITEM_FirstTab.Text = ph(84922)
        ITEM_SecondTab.Text = ph(84940)
        ITEM_ThirdTab.Text = ph(84958)
        ITEM_FourthTab.Text = ph(84976)
        ITEM_NextTab.Text = ph(84994)
        ITEM_PerviousTab.Text = ph(85014)


        ITEM_Toolbar.Text = ph(85042)
        ITEM_FormatBar.Text = ph(85060)
        ITEM_StatusBar.Text = ph(85084)
        ITEM_Ruler.Text = ph(85108)


        ITEM_MinimizeToTray.Text = ph(85122)
        ITEM_RulerValue.Text = ph(85158)
        ITEM_OnScreenKeyboard.Text = ph(85184)
        ITEM_Calc.Text = ph(85224)
        ITEM_WindowsExplorer.Text = ph(85264)


        ITEM_Summary.Text = ph(85300)
        ITEM_Windows.Text = ph(85324)
        ITEM_CloseAllDocuments.Text = ph(85348)

        ITEM_SourceCodeEditor.Text = ph(85390)

        ITEM_CaptureTab.Text = ph(85430)

        ITEM_GoogleSearch.Text = ph(85472)
        ITEM_YahooSearch.Text = ph(85502)
        ITEM_WikipediaSearch.Text = ph(85530)

        ITEM_AskfmSearch.Text = ph(85566)
        ITEM_Contents.Text = ph(85598)
        ITEM_Readme.Text = ph(85618)
        ITEM_License.Text = ph(85634)
        ITEM_About.Text = ph(85652)
        ITEM_Thanks.Text = ph(85666)
        ITEM_Changelog.Text = ph(85682)
        ITEM_CheckUpdates.Text = ph(85704)
        ITEM_SystemInformation.Text = ph(85740)

        ' Context-menu items repeat many main-menu commands but are separate objects, so they need
        ' their own assignments. Leaving any of them out would leave that entry in the shortcut
        ' menu showing its previous text while the main menu changes.
        CITEM_NewTab.Text = ph(85780)
        CITEM_DuplicateTab.Text = ph(85798)
        CITEM_CloseTab.Text = ph(85828)
        CITEM_CloseAllTabsButThis.Text = ph(85850)
        CITEM_CloseAllTabs.Text = ph(85900)
        CITEM_Reload.Text = ph(85932)

        ' Tab-related context entries such as ITEM_OpenInExplorer and ITEM_OpenInCMD are
        ' relabelled the same way. Their click behaviour is not affected by anything in this
        ' handler.
        CITEM_RenameTab.Text = ph(85948)
        CITEM_TabColor.Text = ph(85978)
        CITEM_DocSummary.Text = ph(86020)
        CITEM_OpenInExplorer.Text = ph(86062)
        CITEM_OpenInCMD.Text = ph(86134)
        CITEM_ReadOnlyFlag.Text = ph(86196)
        CITEM_ClearReadOnlyFlag.Text = ph(86236)
        CITEM_Undo.Text = ph(86280)
        CITEM_Cut.Text = ph(86292)
        CITEM_Copy.Text = ph(86302)
        CITEM_Paste.Text = ph(86314)
        CITEM_SwapWithClipboard.Text = ph(86328)
        CITEM_Delete.Text = ph(86370)
        CITEM_SelectAll.Text = ph(86386)
        CITEM_Find.Text = ph(86410)
        CITEM_Replace.Text = ph(86428)
        ' CITEM_ConvTo and the six case items below mirror ITEM_ConvertCase and its items. Both
        ' groups must be set here for the two menus to match.
        CITEM_ConvTo.Text = ph(86452)
        CITEM_UpperCase.Text = ph(86476)
        CITEM_LowerCase.Text = ph(86500)
        CITEM_SentenceCase.Text = ph(86524)
        CITEM_TitleCase.Text = ph(86554)
        CITEM_InvertedCase.Text = ph(86578)
        CITEM_ReversedCase.Text = ph(86608)
        CITEM_Clips.Text = ph(86638)
        ' The six copy slots are assigned in the same slot order as ITEM_PasteFrom1 to 6. A slot
        ' label changed in one group and not the other would show mismatched numbering between
        ' menus.
        CITEM_CopyTo1.Text = ph(86652)
        CITEM_CopyTo2.Text = ph(86674)
        CITEM_CopyTo3.Text = ph(86696)
        CITEM_CopyTo4.Text = ph(86718)
        CITEM_CopyTo5.Text = ph(86740)
        CITEM_CopyTo6.Text = ph(86762)

        ' Toolbar captions are set the same way. The Checked state of buttons such as TBAR_Bold or
        ' TBAR_WordWrap is not touched, so formatting and view toggles survive the switch.
        TBAR_Bold.Text = ph(86784)
        TBAR_Italic.Text = ph(86796)
        TBAR_Underline.Text = ph(86812)
        TBAR_Strikeout.Text = ph(86834)

        TBAR_AlignLeft.Text = ph(86856)
        TBAR_AlignCenter.Text = ph(86880)
        TBAR_AlignRight.Text = ph(86896)

        TBAR_BulletPoints.Text = ph(86922)

        TBAR_SelFontColor.Text = ph(86940)

        TBAR_SelBackColor.Text = ph(86982)
        TBAR_SelFont.Text = ph(87046)
        TBAR_DecreaseIndent.Text = ph(87088)

        TBAR_Subscript.Text = ph(87122)

        ' File and edit buttons on the toolbar are relabelled separately from their ITEM_ and
        ' CITEM_ counterparts, each from a different ph argument.
        TBAR_NewTab.Text = ph(87144)
        TBAR_OpenFile.Text = ph(87162)
        TBAR_Save.Text = ph(87174)
        TBAR_CloseAll.Text = ph(87186)
        TBAR_Print.Text = ph(87208)

        TBAR_Find.Text = ph(87222)
        TBAR_Replace.Text = ph(87234)
        TBAR_Cut.Text = ph(87252)
        TBAR_Copy.Text = ph(87262)
        TBAR_Paste.Text = ph(87274)

        TBAR_Undo.Text = ph(87288)
        TBAR_Redo.Text = ph(87300)
        TBAR_WordWrap.Text = ph(87312)

        TBAR_TopMost.Text = ph(87334)
        TBAR_DateTime.Text = ph(87364)

        TBAR_FullScreen.Text = ph(87386)

        TBAR_MarkClean.Text = ph(87426)

        TBAR_ReadOnly.Text = ph(87466)
        TBAR_IncreaseIndent.Text = ph(87496)

        ' TBAR_Superscript is the last item relabelled. Nothing after it saves, reloads or
        ' refreshes the form, so the new captions appear through the Text assignments alone.
        TBAR_Superscript.Text = ph(87530)

    End Sub
#End Region
End Class
