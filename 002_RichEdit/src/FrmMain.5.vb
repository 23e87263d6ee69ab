' Switches the form's interface to the Arabic option when that language menu item is clicked. The
' handler first makes Arabic the only checked entry among the three language items. It then saves
' all three checked states under the "Language" section of the auto-save INI file. Finally it
' overwrites the Text of the main menu items, the tab context menu and the toolbar buttons with
' fixed string literals. No caption depends on an earlier value, so running the handler again
' gives the same result. The INI writes read the Checked flags, so the check updates must run
' before them.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub ArabicToolStripMenuItem_Click( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles ArabicToolStripMenuItem.Click

        ' Clear the other two language entries before checking Arabic, so only one of the three
        ' shows a check mark. The writes below read these flags, so Arabic is stored as True and
        ' Turkish and English as False.
        TurkishToolStripMenuItem.Checked = False
        EnglishdefaultToolStripMenuItem.Checked = False
        ' Checked is assigned directly rather than toggled, so clicking Arabic while it is already
        ' checked leaves it checked instead of clearing it.
        ArabicToolStripMenuItem.Checked = True

        ' All three language keys are rewritten on every switch, not just the Arabic one. That way
        ' the "Language" section never keeps an earlier language marked alongside the new one. Each
        ' write rebuilds the same App_Path() & AutoSaveFile path, so the file name and section
        ' must stay identical across all three calls.
        INIWrite( _
        App_Path() & AutoSaveFile, _
        "Language", "Arabic", _
         ArabicToolStripMenuItem.Checked)

        ' Turkish was unchecked at the top of the handler, so this write passes False for the
        ' Turkish key.
        INIWrite( _
        App_Path() & AutoSaveFile, _
        "Language", "Turkish", _
         TurkishToolStripMenuItem.Checked)

        ' English was also cleared at the start, so this call stores False and leaves Arabic as
        ' the only True value in the section.
        INIWrite( _
        App_Path() & AutoSaveFile, _
        "Language", "English", _
         EnglishdefaultToolStripMenuItem.Checked)

        ''====== MAIN MENU ITEMS

        MITEM_File.Text = "мs"
        ' Each caption assignment replaces Text outright and reads nothing back. These lines can
        ' be reordered freely, and a repeated click reapplies the same strings.
        MITEM_Edit.Text = "vtNTEg"
        MITEM_Format.Text = "vtNCOAt"
        MITEM_Clips.Text = "фHbB"
        MITEM_View.Text = "FґRГФ"
        MITEM_Window.Text = "ZW"
        MITEM_More.Text = "dLJMg6duek"
        MITEM_Help.Text = "ЙDbй"

        ''===== FILE MENU ITEMS

        ITEM_NewTab.Text = "vtNEJDyD"
        ITEM_NewTabPaste.Text = "vtNCOAt_пFAFz"
        ITEM_Tabs.Text = "etRsNAt"
        ITEM_DuplicateTab.Text = "VKoz"
        ITEM_CloseTab.Text = "rjALbFsн"
        ' This literal is the same as the one for the tab context menu's close-all-but-this entry,
        ' so both places show matching wording. Edit the two together.
        ITEM_CloseAllButThis.Text = "E4G7F4FE_D4N8_Et0NAt_FBEk_eW_S5"
        ITEM_CloseAll.Text = "rjALbFsн_Ьlл"
        ITEM_FileFormat.Text = "ZBтDRm"
        ITEM_RichText.Text = "Rich_Text"
        ITEM_PlainText.Text = "NAtGW_BtQrD"
        ITEM_PlainTextUni.Text = "NAtGW_BtQrD unicode"
        ITEM_Open.Text = "A_lFtH_E4N_etLF"
        ITEM_FromFile.Text = "MNHFtTHH"
        ' In a menu item's Text, an ampersand marks the next character as the access key. So "&2"
        ' shows an underlined 2 and makes it the mnemonic, and the ampersand itself is not
        ' displayed.
        ITEM_FromWebSource.Text = "&2 MNQW E4G7 М4Cнb"
        ITEM_ReloadFromDisk.Text = "eAd_eW_TLB5_MN_HDйs"
        ITEM_AppendFile.Text = "EDR_+_MNHk"
        ITEM_MergeFiles.Text = "DM-A_+_BED_FAEHH_wA_MNHk"
        ITEM_CompressFiles.Text = "ДүFжH_FAEHH_ZIP"
        ITEM_Save.Text = "nDR"
        ITEM_CurrentFile.Text = "FIlE_HALATEHB"
        ITEM_FileAs.Text = "FT8B_BmsME_JD"
        ITEM_ACopyAs.Text = "HK4D_MN_FAEHH_HALATEHB"
        ITEM_AllFiles.Text = "G4FЙ_lFAFz"
        ITEM_AllFilesAs.Text = "G4FЙ_FAFHHAF_BmAMAt_JD"
        ITEM_FileAsZip.Text = "FT8B BmsME ZIP"
        ' The "&1" prefix works the same way: the digit 1 becomes this item's underlined access
        ' key within the File menu.
        ITEM_FileAsPDF.Text = "&1 BmsME PDF"
        ITEM_Print.Text = "t0B3"
        ITEM_ManageFiles.Text = "dwEJBT_FAEHHAt"
        ITEM_ToFTP.Text = "EDHLF_ل_4D vtNBror"
        ITEM_RecentFiles.Text = "FaEHHAт_AlEHH_тd1T"
        ITEM_Language.Text = "L4GT"
        ITEM_SaveAndExit.Text = "Ыo_W_Ю6"
        ITEM_Exit.Text = "Ю6"
        ' This caption also contains "&2", so the 2 is used as an access key here too. Within one
        ' drop-down, a mnemonic shared by several items cycles between them instead of activating
        ' one directly.
        ITEM_MainOptions.Text = "L-4&2 ALJ FAYSH"

        ''===== EDIT MENU ITEMS

        ITEM_Undo.Text = "E6EJ"
        ITEM_Redo.Text = "E6AD"
        ITEM_Cut.Text = "qT8"
        ITEM_Copy.Text = "NNE_EaTD"
        ITEM_CopyAppend.Text = "vtNNE_EDR_E4JE__wEaTD__wAEthT"
        ITEM_Paste.Text = "l2Cq"
        ITEM_Delete.Text = "IrJAf"
        ITEM_DeleteFile.Text = "HrJAf_FAEHH"
        ITEM_EmptyRecycleBin.Text = "EFRF_FT4AH"
        ITEM_ProtectSelectedText.Text = "HEAFt_BcS_AltSDdD"
        ITEM_CopyToClipboard.Text = "VKE_E4_FAщTA"
        ITEM_CurrentFileName.Text = "AsM_FAEHH_HALATEHB"
        ITEM_CurrentFilePath.Text = "MsAr_FAEHH_HALATEHB"
        ITEM_CurrentFileDirectory.Text = "MJLD_FAEHH_HALATEHB"
        ITEM_SwapWithClipborad.Text = "TBJDL_E4_EaTTеh"
        ITEM_ClearClipboard.Text = "mh_ALScJL"

        ''LINES OPERATIONS

        ITEM_LineOperations.Text = "EaMEаTile4uME_4Elэhs"
        ITEM_SplitLines.Text = "tFJJ_E4_MÞrayt"
        ITEM_JoinLines.Text = "DM-A_E4_MÞrayt"
        ITEM_RemoveBlankLines.Text = "HoF_EFà4rйh"
        ITEM_DuplicateLines.Text = "Voz_E4_MÞrayt"
        ITEM_CompressLines.Text = "vd6_E4_MÞrayt"
        ITEM_SortLinesAscending.Text = "tert_BoregaAmially"
        ITEM_SortLinesDescending.Text = "tert_3kva"
        ITEM_MoveLineUp.Text = "EJAF_fkg_aLSa6Rr"
        ITEM_MoveLineDown.Text = "EJAF_ekeH_ЙALȡFl"
        ITEM_SelectCurrentLine.Text = "HEAFt_AlSTRtB_HAlЕ"
        ITEM_DeleteDuplicateLines.Text = "HrJAf_AltkARr_Atй"
        ITEM_DeleteLine.Text = "HrJAf_EJAF_HALhA"

        ''BLANK OPERATIONS

        ITEM_BlankOperations.Text = "EaMEаTile4uME_4Feà4rX"
        ITEM_TrimLeadingSpaces.Text = "De_HWA4B_Atй_FAWEJ"
        ITEM_TrimTrailingSpaces.Text = "De_HWA4B_atй_ALЙL"
        ITEM_TrimLeadingAndTrailingSpaces.Text = "De_HWA4B_Atй_FAWEJ_wALЙL"
        ITEM_EOLToSpace.Text = "FDиR_EDRй_4L_MSAHA"
        ITEM_TABToSpace.Text = "FDиR_tabtab_4L_MSAHA"
        ITEM_SpaceToTAB.Text = "FDиR_MSAHA_4L_tabtab"
        ITEM_SpaceToNewLine.Text = "FDиR_MSAHA_4L_STR_Jdyd"
        ITEM_NewLineToSpace.Text = "FDиR_StrJdyd_4L_Msaha"

        ''CONVERT CASE

        ITEM_ConvertCase.Text = "THWEL_∆ALAт_AlHроf"
        ITEM_UpperCase.Text = "Ktابh_4G7"
        ITEM_LowerCase.Text = "Ktابh_KHfвh"
        ITEM_SentenceCase.Text = "Sefif_Halhrf"
        ITEM_TitleCase.Text = "Ktابh_LkL_KLMh"
        ITEM_InvertedCase.Text = "MQLBF_∆AL&4AT"
        ITEM_ReversedCase.Text = "&3KS_∆AL&4AT"
        ITEM_More.Text = "mzyd"
        ITEM_ConvPanel.Text = "l-4&2_ALJ_HALah"

        ''====== INSERT MENU ITEMS

        ITEM_Insert.Text = "ELh"
        ITEM_SpecialChar.Text = "Rmw4z_Ksosyh"
        ITEM_OtherSymbols.Text = "rmw4z_Akhra"
        ITEM_Copyright.Text = "QWAEd"
        ITEM_Registered.Text = "mseCL"
        ITEM_Trademark.Text = "GL_CGl_tGARy"
        ITEM_TimeDate.Text = "EAr2h_W_ETArYX"
        ITEM_TimeOnly.Text = "2mN_fkT"
        ITEM_DateOnly.Text = "EaRYXfkT"
        ITEM_LineAfter.Text = "xT_Jdyd_bA3d"
        ITEM_Image.Text = "sWER-Tb-t-BHa"
        ITEM_URL.Text = "rABTb-"

        ITEM_Statistics.Text = "EA4A7Atyзh"
        ITEM_Paragraph.Text = "ed2h"
        ITEM_ReadText.Text = "qra_∆ALnS"
        ITEM_SpellCheck.Text = "Taqq7-F-Aìmla_AL-Fta6зh_wAl-nHwyh"
        ITEM_Align.Text = "HASJAz"
        ITEM_AlignLeft.Text = "ALA5tFA6-lyAFr"
        ITEM_AlignCenter.Text = "ALwsT"
        ITEM_AlignRight.Text = "ALA5tFA6-ymyn"
        ITEM_LineIndent2.Text = "rw?s nQA-A"
        ITEM_IndentNone.Text = "ALgA4-An>dAt"
        ITEM_BulletIndent2.Text = "-ws&qT-wqT?s nQA"
        ITEM_IndentNone2.Text = "-wqT?s nQA-AgA4>"
        ITEM_MaxTextLength.Text = "Axtyar_Makhlof"
        ITEM_ScrollToCaret.Text = "z-Ar<a l-moq3 Alhalky"

        ITEM_Find.Text = "bHT"
        ITEM_FindInFiles.Text = "bHT_fy_AlmlfAt"
        ITEM_Replace.Text = "mbd_bhktab"
        ITEM_GoTo.Text = "EHhA_EJAf"
        ITEM_SelectAll.Text = "HeAфTA_lEmy"
        ITEM_DeselectAll.Text = "A4gA_AlHeAftaA_AlHalyh"

        ''MOVE CURSOR

        ITEM_MoveCursorTo.Text = "Axtyar_mWqf-AlmоF>"
        ITEM_BeginningOfDoc.Text = "bdA4yt_AlmstND"
        ITEM_MiddleOfDoc.Text = "<rAmm_AlmstND"
        ITEM_EndOfDoc.Text = "nhayt_AlmstnD"
        ITEM_SetReadOnly.Text = "t3m>_fkt_qrAYa_Fqt"
        ITEM_MarkClean.Text = "AC3AAl tmyžayt Asyкh"
        ITEM_Cursor.Text = "face&>"

        ''====== VIEW MENU ITEMS

        ITEM_RulerView.Text = "ALwtЙr_ALmTفy"
        ITEM_VerticalNumbers.Text = "-AlArq_Amwzyn&>"
        ITEM_WordWrap.Text = "-an&2 AlmHTwaت"
        ITEM_Font.Text = "-n&2 AlKt?"

        ''====== FORMAT MENU ITEMS

        ITEM_BulletStyle.Text = " n&2 AlnqAt"
        ITEM_LineIndent.Text = " rw? s n?A"
        ITEM_IncreaseIndent.Text = " z-Arh_waHД"
        ITEM_DecreaseIndent.Text = " An>1_waHД"
        ITEM_BulletIndent.Text = "-wqT?s nQA"
        ' Reuses the exact captions of the increase and decrease indent items just above, so both
        ' pairs read the same in their menus.
        ITEM_IncreaseIndent2.Text = " z-Arh_waHД"
        ITEM_DecreaseIndent2.Text = " An>1_waHД"

        ''====== CLIPS MENU ITEMS

        ITEM_ViewAll.Text = " &3Z_cmy3"
        ITEM_ClearAll.Text = " m>H_cmy3"
        ' The six paste-from-slot captions differ only in the digit 1 to 6, which matches the
        ' number in each item's name. Keep that digit aligned with the slot if items are added or
        ' renumbered.
        ITEM_PasteFrom1.Text = "  И*  3z?1  И*"
        ITEM_PasteFrom2.Text = "  И*  3z?2  И*"
        ITEM_PasteFrom3.Text = "  И*  3z?3  И*"
        ITEM_PasteFrom4.Text = "  И*  3z?4  И*"
        ITEM_PasteFrom5.Text = "  И*  3z?5  И*"
        ITEM_PasteFrom6.Text = "  И*  3z?6  И*"

        ''====== WINDOW MENU ITEMS

        ITEM_TopMost.Text = " QWQ AlbrAmj"
        ITEM_TransparentMode.Text = " -n&2_mw?"
        ITEM_FullScreen.Text = " 3rD_4AEl_FYZb"
        ITEM_GeneralSettings.Text = " AlETdAdAт_AlEAmh"
        ITEM_CustomizeToolbar.Text = "-mzyd_mn_AJr?"
        ITEM_TabSelect.Text = " 4klam_HwAroF"
        ITEM_FirstTab.Text = "A я вн AI WrQ"
        ITEM_SecondTab.Text = "A нa ￠A WrQ"
        ITEM_ThirdTab.Text = "A мл￠ ￠A WrQ"
        ITEM_FourthTab.Text = "A бя ￠A WrQ"
        ITEM_NextTab.Text = "AL WrQ Al TaLy"
        ITEM_PerviousTab.Text = "AL WrQ Al AF"

        ''====== MORE MENU ITEMS

        ITEM_Toolbar.Text = "AL4rJmw_ALAdrH"
        ITEM_FormatBar.Text = "light_ALtn?yq"
        ITEM_StatusBar.Text = "HALh_ALbrNAmj"
        ITEM_Ruler.Text = " aLmst4r-rJ "
        ITEM_MinimizeToTray.Text = "t&<yr_aLy_AL4rJmw"
        ITEM_RulerValue.Text = "Ax  r _?"
        ITEM_OnScreenKeyboard.Text = "x   x4  w?"
        ITEM_Calc.Text = "t   atbyq_aLHaA;"
        ITEM_WindowsExplorer.Text = " WrqD_m; BrnAm; qbAEl"
        ITEM_Summary.Text = " mlxS_AlmstND_HALy"
        ITEM_Windows.Text = " ErD_fkAFFnd"
        ITEM_CloseAllDocuments.Text = " 4glAq_GmyE_AlwtAFq"
        ITEM_SourceCodeEditor.Text = "-lkwd_AlmSdrиh"
        ITEM_CaptureTab.Text = " Aблш_wrQ_AlA4"

        ITEM_GoogleSearch.Text = "mhrk_bhD_gwgl"
        ITEM_YahooSearch.Text = "mhrk_bhD_Yahoo"
        ITEM_WikipediaSearch.Text = "&сbh_wykybidya"
        ITEM_AskfmSearch.Text = "HGk7AYH"

        ''====== HELP MENU ITEMS

        ITEM_Contents.Text = "AAt_mwaфrH"
        ITEM_Readme.Text = "GqA-A_н too"
        ITEM_License.Text = " rX55 BlF fy55 Al rх声"
        ITEM_About.Text = "arD55 Awл"
        ITEM_Thanks.Text = " AlšF1в˚"
        ITEM_Changelog.Text = "AаH XaL A from "
        ITEM_CheckUpdates.Text = "Al-nT -s]2&3-]AaHFj"
        ITEM_SystemInformation.Text = "HALЙSЙB"

        ''==== TAB MENU ITEMS

        CITEM_NewTab.Text = "vtNEJHDyD"
        ' Tab context-menu entries reuse several File-menu literals, such as the duplicate-tab and
        ' close-tab captions, so the same command reads identically in both menus.
        CITEM_DuplicateTab.Text = "VKoz"
        CITEM_CloseTab.Text = "rjALbFsн"
        CITEM_CloseAllTabsButThis.Text = "E4G7F4FE_D4N8_Et0NAt_FBEk_eW_S5"
        CITEM_CloseAllTabs.Text = "rjALбFsн_Ьlл"
        CITEM_Reload.Text = "EAdTJMI"
        CITEM_RenameTab.Text = "Ebd_tsmyМ_AlwtЙl"
        CITEM_TabColor.Text = "AlwtЙl_flwn"
        CITEM_DocSummary.Text = "mlexS_AlmstND"
        CITEM_OpenInExplorer.Text = "« Qbl_andl_mstksfh«"
        CITEM_OpenInCMD.Text = "thtwy_Fy_mdbk_AwAmr"
        CITEM_ReadOnlyFlag.Text = "ma6m-e-t4mhalat_AlqraaA"
        CITEM_ClearReadOnlyFlag.Text = "ALma6m-e-t4mhalat_AlqraaA"
        ''====== COMMON TITLES

        CITEM_Undo.Text = "NNE_EaTD"
        CITEM_Cut.Text = "qT8"
        CITEM_Copy.Text = "Viy"
        CITEM_Paste.Text = "AMNfkT"
        CITEM_SwapWithClipboard.Text = "TBEJDLlh_E4_EATThh"
        CITEM_Delete.Text = "IrJAf"
        CITEM_SelectAll.Text = "HeAThh_KHlh"
        CITEM_Find.Text = "H-T"
        CITEM_Replace.Text = "A7w4-mb-L"

        ''CONV CASE

        CITEM_ConvTo.Text = "F4kL_EaT-Aw-p-nAt-lao4h"
        CITEM_UpperCase.Text = "Ktabh_4G7"
        CITEM_LowerCase.Text = "Ktabh_Afhrkh"
        CITEM_SentenceCase.Text = "sif-f-alhrf"
        CITEM_TitleCase.Text = " Ktabh_Akl-kl-mh"
        CITEM_InvertedCase.Text = "qilb_L-ktanat"
        CITEM_ReversedCase.Text = "fk9_alqtanat"

        ''CLIPS
        CITEM_Clips.Text = "N$HфT"
        ' The copy-to-slot captions follow the same pattern as the paste-from-slot items: a shared
        ' text with the slot digit 1 to 6 matching the item name.
        CITEM_CopyTo1.Text = "o3ydwha_-1-"
        CITEM_CopyTo2.Text = "o3ydwha_-2-"
        CITEM_CopyTo3.Text = "o3ydwha_-3-"
        CITEM_CopyTo4.Text = "o3ydwha_-4-"
        CITEM_CopyTo5.Text = "o3ydwha_-5-"
        CITEM_CopyTo6.Text = "o3ydwha_-6-"

        ''====== TOOLBAR TOOLTIPS

        TBAR_Bold.Text = " GrT 4gA3"
        TBAR_Italic.Text = " mA7-l 3mwFF "
        TBAR_Underline.Text = " t3nyT 37y "
        TBAR_Strikeout.Text = " dAt mntlt tSTlT 3l 3trA"
        TBAR_AlignLeft.Text = " A5to fA6-l lyAf 3bart"
        TBAR_AlignCenter.Text = " A5to swt 3bart"
        TBAR_AlignRight.Text = " A5to fA6-l ymyn 3bart"
        TBAR_BulletPoints.Text = " An&1 Al-bwFlt BnGT An&1 l?m "
        TBAR_SelFontColor.Text = " KT tHDyд lwn"
        TBAR_SelBackColor.Text = " KT tHDyд lwn»"
        TBAR_SelFont.Text = " KT tHDyд Af5c"
        TBAR_DecreaseIndent.Text = " tqlymoN"
        TBAR_Subscript.Text = " HTYH"
        TBAR_NewTab.Text = " 4glйt A3fFFAt"
        TBAR_OpenFile.Text = " fakH H-jil my7AK A3fFF"
        TBAR_Save.Text = " AMN"
        TBAR_CloseAll.Text = " rjAl A3fFF"
        TBAR_Print.Text = " &3s A3fFF"
        TBAR_Find.Text = " &3br"
        TBAR_Replace.Text = "-mBDd"
        TBAR_Cut.Text = " qT8"
        TBAR_Copy.Text = " NNE_EaTD"
        TBAR_Paste.Text = " l2Cq"
        TBAR_Undo.Text = " E6EJ"
        TBAR_Redo.Text = " E6AD"
        TBAR_WordWrap.Text = " &2 AlmHTwaت"
        TBAR_TopMost.Text = " ABqA-A_4AЙ_wrQ_AlbrAmj"
        TBAR_DateTime.Text = " &3b_AlwqF_W_AltArX"
        TBAR_FullScreen.Text = " 4AEl_FYZb"
        TBAR_MarkClean.Text = " AC3AAl_tmyz_ayt_asyкh"
        TBAR_ReadOnly.Text = " t3m>_fkt_qrAYa_Fqt"
        TBAR_IncreaseIndent.Text = " zA4 tsrABD4 2mAJH"
        ' This is the last caption set. Setting Text on a ToolStrip item makes that item repaint
        ' itself, so the handler ends without an explicit refresh of the menus or toolbar.
        TBAR_Superscript.Text = " A3ly"

    End Sub


End Class
