Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.SS1 = New System.Windows.Forms.StatusStrip()
        Me.lblLineInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbChInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblspcchar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblnum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FormatBar = New System.Windows.Forms.ToolStrip()
        Me.cmbFont = New System.Windows.Forms.ToolStripComboBox()
        Me.cmbFontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.TBAR_Bold = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Italic = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Underline = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Strikeout = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBAR_AlignLeft = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_AlignCenter = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_AlignRight = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_BulletPoints = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_SelFontColor = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_SelBackColor = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_SelFont = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator56 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBAR_DecreaseIndent = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Subscript = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TBAR_NewTab = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_OpenFile = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Save = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_CloseAll = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBAR_Find = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Replace = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBAR_Cut = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Copy = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Paste = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBAR_Undo = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Redo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBAR_WordWrap = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_TopMost = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBAR_DateTime = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_FullScreen = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_MarkClean = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_ReadOnly = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator57 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBAR_IncreaseIndent = New System.Windows.Forms.ToolStripButton()
        Me.TBAR_Superscript = New System.Windows.Forms.ToolStripButton()
        Me.RulerControl1 = New Lyquidity.UtilityLibrary.Controls.RulerControl()
        Me.Spelling1 = New NetSpell.SpellChecker.Spelling(Me.components)
        Me.WordDictionary1 = New NetSpell.SpellChecker.Dictionary.WordDictionary(Me.components)
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MITEM_File = New System.Windows.Forms.MenuItem()
        Me.ITEM_NewTab = New System.Windows.Forms.MenuItem()
        Me.ITEM_NewTabPaste = New System.Windows.Forms.MenuItem()
        Me.ITEM_Tabs = New System.Windows.Forms.MenuItem()
        Me.ITEM_DuplicateTab = New System.Windows.Forms.MenuItem()
        Me.ITEM_CloseTab = New System.Windows.Forms.MenuItem()
        Me.ITEM_CloseAllButThis = New System.Windows.Forms.MenuItem()
        Me.ITEM_CloseAll = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.ITEM_FileFormat = New System.Windows.Forms.MenuItem()
        Me.ITEM_RichText = New System.Windows.Forms.MenuItem()
        Me.ITEM_PlainText = New System.Windows.Forms.MenuItem()
        Me.ITEM_PlainTextUni = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.ITEM_Open = New System.Windows.Forms.MenuItem()
        Me.ITEM_FromFile = New System.Windows.Forms.MenuItem()
        Me.ITEM_FromWebSource = New System.Windows.Forms.MenuItem()
        Me.ITEM_ReloadFromDisk = New System.Windows.Forms.MenuItem()
        Me.ITEM_AppendFile = New System.Windows.Forms.MenuItem()
        Me.ITEM_MergeFiles = New System.Windows.Forms.MenuItem()
        Me.ITEM_CompressFiles = New System.Windows.Forms.MenuItem()
        Me.ITEM_Save = New System.Windows.Forms.MenuItem()
        Me.ITEM_CurrentFile = New System.Windows.Forms.MenuItem()
        Me.MenuItem40 = New System.Windows.Forms.MenuItem()
        Me.ITEM_FileAs = New System.Windows.Forms.MenuItem()
        Me.ITEM_ACopyAs = New System.Windows.Forms.MenuItem()
        Me.MenuItem38 = New System.Windows.Forms.MenuItem()
        Me.ITEM_AllFiles = New System.Windows.Forms.MenuItem()
        Me.ITEM_AllFilesAs = New System.Windows.Forms.MenuItem()
        Me.MenuItem39 = New System.Windows.Forms.MenuItem()
        Me.ITEM_FileAsZip = New System.Windows.Forms.MenuItem()
        Me.ITEM_FileAsPDF = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.ITEM_Print = New System.Windows.Forms.MenuItem()
        Me.MenuItem26 = New System.Windows.Forms.MenuItem()
        Me.ITEM_ManageFiles = New System.Windows.Forms.MenuItem()
        Me.ITEM_ToFTP = New System.Windows.Forms.MenuItem()
        Me.MenuItem30 = New System.Windows.Forms.MenuItem()
        Me.ITEM_RecentFiles = New System.Windows.Forms.MenuItem()
        Me.MenuItem31 = New System.Windows.Forms.MenuItem()
        Me.ITEM_Language = New System.Windows.Forms.MenuItem()
        Me.ArabicToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.EnglishdefaultToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.TurkishToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem37 = New System.Windows.Forms.MenuItem()
        Me.ITEM_SaveAndExit = New System.Windows.Forms.MenuItem()
        Me.ITEM_Exit = New System.Windows.Forms.MenuItem()
        Me.MITEM_Edit = New System.Windows.Forms.MenuItem()
        Me.ITEM_MainOptions = New System.Windows.Forms.MenuItem()
        Me.ITEM_Undo = New System.Windows.Forms.MenuItem()
        Me.ITEM_Redo = New System.Windows.Forms.MenuItem()
        Me.MenuItem50 = New System.Windows.Forms.MenuItem()
        Me.ITEM_Cut = New System.Windows.Forms.MenuItem()
        Me.ITEM_Copy = New System.Windows.Forms.MenuItem()
        Me.ITEM_CopyAppend = New System.Windows.Forms.MenuItem()
        Me.ITEM_Paste = New System.Windows.Forms.MenuItem()
        Me.ITEM_Delete = New System.Windows.Forms.MenuItem()
        Me.MenuItem55 = New System.Windows.Forms.MenuItem()
        Me.ITEM_DeleteFile = New System.Windows.Forms.MenuItem()
        Me.ITEM_EmptyRecycleBin = New System.Windows.Forms.MenuItem()
        Me.MenuItem58 = New System.Windows.Forms.MenuItem()
        Me.ITEM_ProtectSelectedText = New System.Windows.Forms.MenuItem()
        Me.MenuItem60 = New System.Windows.Forms.MenuItem()
        Me.ITEM_CopyToClipboard = New System.Windows.Forms.MenuItem()
        Me.ITEM_CurrentFileName = New System.Windows.Forms.MenuItem()
        Me.ITEM_CurrentFilePath = New System.Windows.Forms.MenuItem()
        Me.ITEM_CurrentFileDirectory = New System.Windows.Forms.MenuItem()
        Me.ITEM_SwapWithClipborad = New System.Windows.Forms.MenuItem()
        Me.ITEM_ClearClipboard = New System.Windows.Forms.MenuItem()
        Me.MenuItem66 = New System.Windows.Forms.MenuItem()
        Me.ITEM_LineOperations = New System.Windows.Forms.MenuItem()
        Me.ITEM_SplitLines = New System.Windows.Forms.MenuItem()
        Me.ITEM_JoinLines = New System.Windows.Forms.MenuItem()
        Me.ITEM_RemoveBlankLines = New System.Windows.Forms.MenuItem()
        Me.MenuItem71 = New System.Windows.Forms.MenuItem()
        Me.ITEM_DuplicateLines = New System.Windows.Forms.MenuItem()
        Me.ITEM_CompressLines = New System.Windows.Forms.MenuItem()
        Me.MenuItem74 = New System.Windows.Forms.MenuItem()
        Me.ITEM_SortLinesAscending = New System.Windows.Forms.MenuItem()
        Me.ITEM_SortLinesDescending = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.ITEM_MoveLineUp = New System.Windows.Forms.MenuItem()
        Me.ITEM_MoveLineDown = New System.Windows.Forms.MenuItem()
        Me.MenuItem77 = New System.Windows.Forms.MenuItem()
        Me.ITEM_SelectCurrentLine = New System.Windows.Forms.MenuItem()
        Me.ITEM_DeleteDuplicateLines = New System.Windows.Forms.MenuItem()
        Me.ITEM_DeleteLine = New System.Windows.Forms.MenuItem()
        Me.ITEM_BlankOperations = New System.Windows.Forms.MenuItem()
        Me.ITEM_TrimLeadingSpaces = New System.Windows.Forms.MenuItem()
        Me.ITEM_TrimTrailingSpaces = New System.Windows.Forms.MenuItem()
        Me.ITEM_TrimLeadingAndTrailingSpaces = New System.Windows.Forms.MenuItem()
        Me.MenuItem88 = New System.Windows.Forms.MenuItem()
        Me.ITEM_EOLToSpace = New System.Windows.Forms.MenuItem()
        Me.ITEM_TABToSpace = New System.Windows.Forms.MenuItem()
        Me.ITEM_SpaceToTAB = New System.Windows.Forms.MenuItem()
        Me.MenuItem92 = New System.Windows.Forms.MenuItem()
        Me.ITEM_SpaceToNewLine = New System.Windows.Forms.MenuItem()
        Me.ITEM_NewLineToSpace = New System.Windows.Forms.MenuItem()
        Me.MenuItem95 = New System.Windows.Forms.MenuItem()
        Me.ITEM_ConvertCase = New System.Windows.Forms.MenuItem()
        Me.ITEM_UpperCase = New System.Windows.Forms.MenuItem()
        Me.ITEM_LowerCase = New System.Windows.Forms.MenuItem()
        Me.ITEM_SentenceCase = New System.Windows.Forms.MenuItem()
        Me.ITEM_TitleCase = New System.Windows.Forms.MenuItem()
        Me.MenuItem101 = New System.Windows.Forms.MenuItem()
        Me.ITEM_InvertedCase = New System.Windows.Forms.MenuItem()
        Me.ITEM_ReversedCase = New System.Windows.Forms.MenuItem()
        Me.MenuItem104 = New System.Windows.Forms.MenuItem()
        Me.ITEM_More = New System.Windows.Forms.MenuItem()
        Me.ASCIIHEXToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.HEXASCIIToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem107 = New System.Windows.Forms.MenuItem()
        Me.HEXDecToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.DECHEXToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem110 = New System.Windows.Forms.MenuItem()
        Me.ASCIIBINToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.BINASCIIToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.ASCIIOctToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.OctASCIIToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.ASCIIBase64ToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.Base64ASCIIToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem25 = New System.Windows.Forms.MenuItem()
        Me.MenuItem27 = New System.Windows.Forms.MenuItem()
        Me.ITEM_ConvPanel = New System.Windows.Forms.MenuItem()
        Me.MenuItem113 = New System.Windows.Forms.MenuItem()
        Me.ITEM_Insert = New System.Windows.Forms.MenuItem()
        Me.ITEM_SpecialChar = New System.Windows.Forms.MenuItem()
        Me.ITEM_OtherSymbols = New System.Windows.Forms.MenuItem()
        Me.ITEM_Copyright = New System.Windows.Forms.MenuItem()
        Me.ITEM_Registered = New System.Windows.Forms.MenuItem()
        Me.ITEM_Trademark = New System.Windows.Forms.MenuItem()
        Me.MenuItem120 = New System.Windows.Forms.MenuItem()
        Me.ITEM_TimeDate = New System.Windows.Forms.MenuItem()
        Me.ITEM_TimeOnly = New System.Windows.Forms.MenuItem()
        Me.ITEM_DateOnly = New System.Windows.Forms.MenuItem()
        Me.MenuItem124 = New System.Windows.Forms.MenuItem()
        Me.ITEM_LineAfter = New System.Windows.Forms.MenuItem()
        Me.MenuItem126 = New System.Windows.Forms.MenuItem()
        Me.ITEM_Image = New System.Windows.Forms.MenuItem()
        Me.ITEM_URL = New System.Windows.Forms.MenuItem()
        Me.MenuItem129 = New System.Windows.Forms.MenuItem()
        Me.ITEM_Statistics = New System.Windows.Forms.MenuItem()
        Me.ITEM_LoremIpsum = New System.Windows.Forms.MenuItem()
        Me.ITEM_Paragraph = New System.Windows.Forms.MenuItem()
        Me.ITEM_ReadText = New System.Windows.Forms.MenuItem()
        Me.ITEM_SpellCheck = New System.Windows.Forms.MenuItem()
        Me.MenuItem138 = New System.Windows.Forms.MenuItem()
        Me.ITEM_Align = New System.Windows.Forms.MenuItem()
        Me.ITEM_AlignLeft = New System.Windows.Forms.MenuItem()
        Me.ITEM_AlignCenter = New System.Windows.Forms.MenuItem()
        Me.ITEM_AlignRight = New System.Windows.Forms.MenuItem()
        Me.ITEM_LineIndent2 = New System.Windows.Forms.MenuItem()
        Me.ITEM_IndentNone = New System.Windows.Forms.MenuItem()
        Me.MenuItem145 = New System.Windows.Forms.MenuItem()
        Me.mnuIndent5 = New System.Windows.Forms.MenuItem()
        Me.mnuIndent10 = New System.Windows.Forms.MenuItem()
        Me.mnuIndent15 = New System.Windows.Forms.MenuItem()
        Me.mnuIndent20 = New System.Windows.Forms.MenuItem()
        Me.mnuIndent25 = New System.Windows.Forms.MenuItem()
        Me.ITEM_BulletIndent2 = New System.Windows.Forms.MenuItem()
        Me.ITEM_IndentNone2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.btIndent5 = New System.Windows.Forms.MenuItem()
        Me.btIndent10 = New System.Windows.Forms.MenuItem()
        Me.btIndent15 = New System.Windows.Forms.MenuItem()
        Me.btIndent20 = New System.Windows.Forms.MenuItem()
        Me.btIndent25 = New System.Windows.Forms.MenuItem()
        Me.MenuItem158 = New System.Windows.Forms.MenuItem()
        Me.ITEM_MaxTextLength = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.ITEM_ScrollToCaret = New System.Windows.Forms.MenuItem()
        Me.MenuItem161 = New System.Windows.Forms.MenuItem()
        Me.ITEM_Find = New System.Windows.Forms.MenuItem()
        Me.ITEM_FindInFiles = New System.Windows.Forms.MenuItem()
        Me.ITEM_Replace = New System.Windows.Forms.MenuItem()
        Me.ITEM_GoTo = New System.Windows.Forms.MenuItem()
        Me.MenuItem166 = New System.Windows.Forms.MenuItem()
        Me.ITEM_SelectAll = New System.Windows.Forms.MenuItem()
        Me.ITEM_DeselectAll = New System.Windows.Forms.MenuItem()
        Me.MenuItem169 = New System.Windows.Forms.MenuItem()
        Me.ITEM_MoveCursorTo = New System.Windows.Forms.MenuItem()
        Me.ITEM_BeginningOfDoc = New System.Windows.Forms.MenuItem()
        Me.ITEM_MiddleOfDoc = New System.Windows.Forms.MenuItem()
        Me.ITEM_EndOfDoc = New System.Windows.Forms.MenuItem()
        Me.MenuItem174 = New System.Windows.Forms.MenuItem()
        Me.ITEM_SetReadOnly = New System.Windows.Forms.MenuItem()
        Me.ITEM_MarkClean = New System.Windows.Forms.MenuItem()
        Me.MITEM_Format = New System.Windows.Forms.MenuItem()
        Me.ITEM_Cursor = New System.Windows.Forms.MenuItem()
        Me.IBeamToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.CrossToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.ITEM_RulerView = New System.Windows.Forms.MenuItem()
        Me.ITEM_VerticalNumbers = New System.Windows.Forms.MenuItem()
        Me.MenuItem190 = New System.Windows.Forms.MenuItem()
        Me.ITEM_WordWrap = New System.Windows.Forms.MenuItem()
        Me.ITEM_Font = New System.Windows.Forms.MenuItem()
        Me.ITEM_BulletStyle = New System.Windows.Forms.MenuItem()
        Me.MenuItem194 = New System.Windows.Forms.MenuItem()
        Me.ITEM_LineIndent = New System.Windows.Forms.MenuItem()
        Me.ITEM_IncreaseIndent = New System.Windows.Forms.MenuItem()
        Me.ITEM_DecreaseIndent = New System.Windows.Forms.MenuItem()
        Me.ITEM_BulletIndent = New System.Windows.Forms.MenuItem()
        Me.ITEM_IncreaseIndent2 = New System.Windows.Forms.MenuItem()
        Me.ITEM_DecreaseIndent2 = New System.Windows.Forms.MenuItem()
        Me.MITEM_Clips = New System.Windows.Forms.MenuItem()
        Me.ITEM_ViewAll = New System.Windows.Forms.MenuItem()
        Me.ITEM_ClearAll = New System.Windows.Forms.MenuItem()
        Me.MenuItem63 = New System.Windows.Forms.MenuItem()
        Me.ITEM_PasteFrom1 = New System.Windows.Forms.MenuItem()
        Me.ITEM_PasteFrom2 = New System.Windows.Forms.MenuItem()
        Me.ITEM_PasteFrom3 = New System.Windows.Forms.MenuItem()
        Me.ITEM_PasteFrom4 = New System.Windows.Forms.MenuItem()
        Me.ITEM_PasteFrom5 = New System.Windows.Forms.MenuItem()
        Me.ITEM_PasteFrom6 = New System.Windows.Forms.MenuItem()
        Me.MITEM_View = New System.Windows.Forms.MenuItem()
        Me.ITEM_TopMost = New System.Windows.Forms.MenuItem()
        Me.ITEM_TransparentMode = New System.Windows.Forms.MenuItem()
        Me.ITEM_FullScreen = New System.Windows.Forms.MenuItem()
        Me.MenuItem202 = New System.Windows.Forms.MenuItem()
        Me.ITEM_GeneralSettings = New System.Windows.Forms.MenuItem()
        Me.ITEM_CustomizeToolbar = New System.Windows.Forms.MenuItem()
        Me.ITEM_TabSelect = New System.Windows.Forms.MenuItem()
        Me.ITEM_FirstTab = New System.Windows.Forms.MenuItem()
        Me.ITEM_SecondTab = New System.Windows.Forms.MenuItem()
        Me.ITEM_ThirdTab = New System.Windows.Forms.MenuItem()
        Me.ITEM_FourthTab = New System.Windows.Forms.MenuItem()
        Me.MenuItem210 = New System.Windows.Forms.MenuItem()
        Me.ITEM_NextTab = New System.Windows.Forms.MenuItem()
        Me.ITEM_PerviousTab = New System.Windows.Forms.MenuItem()
        Me.MenuItem213 = New System.Windows.Forms.MenuItem()
        Me.ITEM_Toolbar = New System.Windows.Forms.MenuItem()
        Me.ITEM_FormatBar = New System.Windows.Forms.MenuItem()
        Me.ITEM_StatusBar = New System.Windows.Forms.MenuItem()
        Me.ITEM_Ruler = New System.Windows.Forms.MenuItem()
        Me.ITEM_MinimizeToTray = New System.Windows.Forms.MenuItem()
        Me.ITEM_RulerValue = New System.Windows.Forms.MenuItem()
        Me.MenuItem224 = New System.Windows.Forms.MenuItem()
        Me.ITEM_OnScreenKeyboard = New System.Windows.Forms.MenuItem()
        Me.ITEM_Calc = New System.Windows.Forms.MenuItem()
        Me.ITEM_WindowsExplorer = New System.Windows.Forms.MenuItem()
        Me.MenuItem228 = New System.Windows.Forms.MenuItem()
        Me.ITEM_Summary = New System.Windows.Forms.MenuItem()
        Me.MITEM_Window = New System.Windows.Forms.MenuItem()
        Me.ITEM_Windows = New System.Windows.Forms.MenuItem()
        Me.ITEM_CloseAllDocuments = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MITEM_More = New System.Windows.Forms.MenuItem()
        Me.ITEM_SourceCodeEditor = New System.Windows.Forms.MenuItem()
        Me.MenuItem23 = New System.Windows.Forms.MenuItem()
        Me.ITEM_CaptureTab = New System.Windows.Forms.MenuItem()
        Me.MenuItem29 = New System.Windows.Forms.MenuItem()
        Me.ITEM_GoogleSearch = New System.Windows.Forms.MenuItem()
        Me.ITEM_YahooSearch = New System.Windows.Forms.MenuItem()
        Me.ITEM_WikipediaSearch = New System.Windows.Forms.MenuItem()
        Me.ITEM_AskfmSearch = New System.Windows.Forms.MenuItem()
        Me.MITEM_Help = New System.Windows.Forms.MenuItem()
        Me.ITEM_Contents = New System.Windows.Forms.MenuItem()
        Me.ITEM_Readme = New System.Windows.Forms.MenuItem()
        Me.ITEM_License = New System.Windows.Forms.MenuItem()
        Me.MenuItem244 = New System.Windows.Forms.MenuItem()
        Me.ITEM_About = New System.Windows.Forms.MenuItem()
        Me.ITEM_Thanks = New System.Windows.Forms.MenuItem()
        Me.ITEM_Changelog = New System.Windows.Forms.MenuItem()
        Me.MenuItem248 = New System.Windows.Forms.MenuItem()
        Me.ITEM_CheckUpdates = New System.Windows.Forms.MenuItem()
        Me.MenuItem250 = New System.Windows.Forms.MenuItem()
        Me.ITEM_SystemInformation = New System.Windows.Forms.MenuItem()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.CITEM_NewTab = New System.Windows.Forms.MenuItem()
        Me.CITEM_DuplicateTab = New System.Windows.Forms.MenuItem()
        Me.CITEM_CloseTab = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.CITEM_CloseAllTabsButThis = New System.Windows.Forms.MenuItem()
        Me.CITEM_CloseAllTabs = New System.Windows.Forms.MenuItem()
        Me.MenuItem48 = New System.Windows.Forms.MenuItem()
        Me.CITEM_Reload = New System.Windows.Forms.MenuItem()
        Me.CITEM_RenameTab = New System.Windows.Forms.MenuItem()
        Me.CITEM_TabColor = New System.Windows.Forms.MenuItem()
        Me.CITEM_DocSummary = New System.Windows.Forms.MenuItem()
        Me.MenuItem51 = New System.Windows.Forms.MenuItem()
        Me.CITEM_OpenInExplorer = New System.Windows.Forms.MenuItem()
        Me.CITEM_OpenInCMD = New System.Windows.Forms.MenuItem()
        Me.MenuItem56 = New System.Windows.Forms.MenuItem()
        Me.CITEM_ReadOnlyFlag = New System.Windows.Forms.MenuItem()
        Me.CITEM_ClearReadOnlyFlag = New System.Windows.Forms.MenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New TabControl()
        Me.ContextMenuStrip2 = New RichEdit.CsContextMenu()
        Me.CITEM_Undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CITEM_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_SwapWithClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CITEM_SelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_Find = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_Replace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CITEM_ConvTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_UpperCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_LowerCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_SentenceCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_TitleCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CITEM_InvertedCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_ReversedCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ASCIIBINToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BINASCIIToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_Clips = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_CopyTo1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_CopyTo2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_CopyTo3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_CopyTo4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_CopyTo5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CITEM_CopyTo6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SS1.SuspendLayout()
        Me.FormatBar.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SS1
        '
        Me.SS1.BackColor = System.Drawing.SystemColors.Control
        Me.SS1.Font = New System.Drawing.Font(StringTable.GetString(59328), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SS1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.SS1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblLineInfo, Me.lbChInfo, Me.lblspcchar, Me.lblnum, Me.ToolStripStatusLabel3})
        Me.SS1.Location = New System.Drawing.Point(0, 262)
        Me.SS1.Name = StringTable.GetString(59344)
        Me.SS1.Size = New System.Drawing.Size(535, 23)
        Me.SS1.TabIndex = 2
        Me.SS1.Text = StringTable.GetString(59354)
        '
        'lblLineInfo
        '
        Me.lblLineInfo.Name = StringTable.GetString(59382)
        Me.lblLineInfo.Size = New System.Drawing.Size(24, 18)
        Me.lblLineInfo.Text = StringTable.GetString(59408)
        '
        'lbChInfo
        '
        Me.lbChInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lbChInfo.Name = StringTable.GetString(59418)
        Me.lbChInfo.Size = New System.Drawing.Size(28, 18)
        Me.lbChInfo.Text = StringTable.GetString(59438)
        '
        'lblspcchar
        '
        Me.lblspcchar.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.lblspcchar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblspcchar.Name = StringTable.GetString(59450)
        Me.lblspcchar.Size = New System.Drawing.Size(123, 18)
        Me.lblspcchar.Text = StringTable.GetString(59474)
        '
        'lblnum
        '
        Me.lblnum.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblnum.Name = StringTable.GetString(59520)
        Me.lblnum.Size = New System.Drawing.Size(69, 18)
        Me.lblnum.Text = StringTable.GetString(59536)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel3.Name = StringTable.GetString(59560)
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(76, 18)
        Me.ToolStripStatusLabel3.Text = StringTable.GetString(59606)
        '
        'FormatBar
        '
        Me.FormatBar.AutoSize = False
        Me.FormatBar.BackColor = System.Drawing.SystemColors.Control
        Me.FormatBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbFont, Me.cmbFontSize, Me.TBAR_Bold, Me.TBAR_Italic, Me.TBAR_Underline, Me.TBAR_Strikeout, Me.ToolStripSeparator9, Me.TBAR_AlignLeft, Me.TBAR_AlignCenter, Me.TBAR_AlignRight, Me.TBAR_BulletPoints, Me.TBAR_SelFontColor, Me.TBAR_SelBackColor, Me.TBAR_SelFont, Me.ToolStripSeparator56, Me.TBAR_DecreaseIndent, Me.TBAR_Subscript})
        Me.FormatBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.FormatBar.Location = New System.Drawing.Point(0, 0)
        Me.FormatBar.Name = StringTable.GetString(59634)
        Me.FormatBar.Padding = New System.Windows.Forms.Padding(0, 2, 1, 4)
        Me.FormatBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.FormatBar.Size = New System.Drawing.Size(535, 29)
        Me.FormatBar.TabIndex = 4
        Me.FormatBar.Text = StringTable.GetString(59656)
        '
        'cmbFont
        '
        Me.cmbFont.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbFont.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFont.DropDownHeight = 306
        Me.cmbFont.DropDownWidth = 206
        Me.cmbFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbFont.Font = New System.Drawing.Font(StringTable.GetString(59680), 9.0!)
        Me.cmbFont.IntegralHeight = False
        Me.cmbFont.Name = StringTable.GetString(59694)
        Me.cmbFont.Size = New System.Drawing.Size(106, 23)
        Me.cmbFont.Text = StringTable.GetString(59712)
        Me.cmbFont.ToolTipText = StringTable.GetString(59728)
        '
        'cmbFontSize
        '
        Me.cmbFontSize.DropDownHeight = 200
        Me.cmbFontSize.DropDownWidth = 75
        Me.cmbFontSize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbFontSize.Font = New System.Drawing.Font(StringTable.GetString(59750), 9.0!)
        Me.cmbFontSize.IntegralHeight = False
        Me.cmbFontSize.MaxLength = 2
        Me.cmbFontSize.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.cmbFontSize.Name = StringTable.GetString(59764)
        Me.cmbFontSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFontSize.Size = New System.Drawing.Size(75, 23)
        Me.cmbFontSize.Text = StringTable.GetString(59790)
        Me.cmbFontSize.ToolTipText = StringTable.GetString(59798)
        '
        'TBAR_Bold
        '
        Me.TBAR_Bold.CheckOnClick = True
        Me.TBAR_Bold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Bold.Image = CType(resources.GetObject(StringTable.GetString(59820)), System.Drawing.Image)
        Me.TBAR_Bold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Bold.Name = StringTable.GetString(59854)
        Me.TBAR_Bold.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_Bold.Text = StringTable.GetString(59876)
        '
        'TBAR_Italic
        '
        Me.TBAR_Italic.CheckOnClick = True
        Me.TBAR_Italic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Italic.Image = CType(resources.GetObject(StringTable.GetString(59888)), System.Drawing.Image)
        Me.TBAR_Italic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Italic.Name = StringTable.GetString(59926)
        Me.TBAR_Italic.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_Italic.Text = StringTable.GetString(59952)
        '
        'TBAR_Underline
        '
        Me.TBAR_Underline.CheckOnClick = True
        Me.TBAR_Underline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Underline.Image = CType(resources.GetObject(StringTable.GetString(59968)), System.Drawing.Image)
        Me.TBAR_Underline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Underline.Name = StringTable.GetString(60012)
        Me.TBAR_Underline.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_Underline.Text = StringTable.GetString(60044)
        '
        'TBAR_Strikeout
        '
        Me.TBAR_Strikeout.CheckOnClick = True
        Me.TBAR_Strikeout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Strikeout.Image = CType(resources.GetObject(StringTable.GetString(60066)), System.Drawing.Image)
        Me.TBAR_Strikeout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Strikeout.Name = StringTable.GetString(60110)
        Me.TBAR_Strikeout.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_Strikeout.Text = StringTable.GetString(60142)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = StringTable.GetString(60164)
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 23)
        '
        'TBAR_AlignLeft
        '
        Me.TBAR_AlignLeft.Checked = True
        Me.TBAR_AlignLeft.CheckOnClick = True
        Me.TBAR_AlignLeft.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TBAR_AlignLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_AlignLeft.Image = CType(resources.GetObject(StringTable.GetString(60206)), System.Drawing.Image)
        Me.TBAR_AlignLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_AlignLeft.Name = StringTable.GetString(60250)
        Me.TBAR_AlignLeft.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_AlignLeft.Text = StringTable.GetString(60282)
        '
        'TBAR_AlignCenter
        '
        Me.TBAR_AlignCenter.CheckOnClick = True
        Me.TBAR_AlignCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_AlignCenter.Image = CType(resources.GetObject(StringTable.GetString(60306)), System.Drawing.Image)
        Me.TBAR_AlignCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_AlignCenter.Name = StringTable.GetString(60354)
        Me.TBAR_AlignCenter.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_AlignCenter.Text = StringTable.GetString(60390)
        '
        'TBAR_AlignRight
        '
        Me.TBAR_AlignRight.CheckOnClick = True
        Me.TBAR_AlignRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_AlignRight.Image = CType(resources.GetObject(StringTable.GetString(60406)), System.Drawing.Image)
        Me.TBAR_AlignRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_AlignRight.Name = StringTable.GetString(60452)
        Me.TBAR_AlignRight.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_AlignRight.Text = StringTable.GetString(60486)
        '
        'TBAR_BulletPoints
        '
        Me.TBAR_BulletPoints.CheckOnClick = True
        Me.TBAR_BulletPoints.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_BulletPoints.Image = CType(resources.GetObject(StringTable.GetString(60512)), System.Drawing.Image)
        Me.TBAR_BulletPoints.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_BulletPoints.Name = StringTable.GetString(60562)
        Me.TBAR_BulletPoints.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_BulletPoints.Text = StringTable.GetString(60600)
        '
        'TBAR_SelFontColor
        '
        Me.TBAR_SelFontColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_SelFontColor.Enabled = False
        Me.TBAR_SelFontColor.Image = CType(resources.GetObject(StringTable.GetString(60618)), System.Drawing.Image)
        Me.TBAR_SelFontColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_SelFontColor.Name = StringTable.GetString(60668)
        Me.TBAR_SelFontColor.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_SelFontColor.Text = StringTable.GetString(60706)
        '
        'TBAR_SelBackColor
        '
        Me.TBAR_SelBackColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_SelBackColor.Enabled = False
        Me.TBAR_SelBackColor.Image = CType(resources.GetObject(StringTable.GetString(60748)), System.Drawing.Image)
        Me.TBAR_SelBackColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_SelBackColor.Name = StringTable.GetString(60798)
        Me.TBAR_SelBackColor.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_SelBackColor.Text = StringTable.GetString(60836)
        '
        'TBAR_SelFont
        '
        Me.TBAR_SelFont.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_SelFont.Enabled = False
        Me.TBAR_SelFont.Image = CType(resources.GetObject(StringTable.GetString(60900)), System.Drawing.Image)
        Me.TBAR_SelFont.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_SelFont.Name = StringTable.GetString(60940)
        Me.TBAR_SelFont.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_SelFont.Text = StringTable.GetString(60968)
        '
        'ToolStripSeparator56
        '
        Me.ToolStripSeparator56.Name = StringTable.GetString(61010)
        Me.ToolStripSeparator56.Size = New System.Drawing.Size(6, 23)
        '
        'TBAR_DecreaseIndent
        '
        Me.TBAR_DecreaseIndent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_DecreaseIndent.Image = CType(resources.GetObject(StringTable.GetString(61054)), System.Drawing.Image)
        Me.TBAR_DecreaseIndent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_DecreaseIndent.Name = StringTable.GetString(61108)
        Me.TBAR_DecreaseIndent.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_DecreaseIndent.Text = StringTable.GetString(61150)
        '
        'TBAR_Subscript
        '
        Me.TBAR_Subscript.CheckOnClick = True
        Me.TBAR_Subscript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Subscript.Image = CType(resources.GetObject(StringTable.GetString(61184)), System.Drawing.Image)
        Me.TBAR_Subscript.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Subscript.Name = StringTable.GetString(61228)
        Me.TBAR_Subscript.Size = New System.Drawing.Size(23, 20)
        Me.TBAR_Subscript.Text = StringTable.GetString(61260)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBAR_NewTab, Me.TBAR_OpenFile, Me.TBAR_Save, Me.TBAR_CloseAll, Me.TBAR_Print, Me.ToolStripSeparator8, Me.TBAR_Find, Me.TBAR_Replace, Me.ToolStripSeparator10, Me.TBAR_Cut, Me.TBAR_Copy, Me.TBAR_Paste, Me.ToolStripSeparator11, Me.TBAR_Undo, Me.TBAR_Redo, Me.ToolStripSeparator12, Me.TBAR_WordWrap, Me.TBAR_TopMost, Me.ToolStripSeparator16, Me.TBAR_DateTime, Me.TBAR_FullScreen, Me.TBAR_MarkClean, Me.TBAR_ReadOnly, Me.ToolStripSeparator57, Me.TBAR_IncreaseIndent, Me.TBAR_Superscript})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 29)
        Me.ToolStrip1.Name = StringTable.GetString(61282)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(535, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = StringTable.GetString(61306)
        '
        'TBAR_NewTab
        '
        Me.TBAR_NewTab.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_NewTab.Image = CType(resources.GetObject(StringTable.GetString(61330)), System.Drawing.Image)
        Me.TBAR_NewTab.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_NewTab.Name = StringTable.GetString(61368)
        Me.TBAR_NewTab.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_NewTab.Text = StringTable.GetString(61394)
        '
        'TBAR_OpenFile
        '
        Me.TBAR_OpenFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_OpenFile.Image = CType(resources.GetObject(StringTable.GetString(61412)), System.Drawing.Image)
        Me.TBAR_OpenFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_OpenFile.Name = StringTable.GetString(61454)
        Me.TBAR_OpenFile.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_OpenFile.Text = StringTable.GetString(61484)
        '
        'TBAR_Save
        '
        Me.TBAR_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Save.Enabled = False
        Me.TBAR_Save.Image = CType(resources.GetObject(StringTable.GetString(61496)), System.Drawing.Image)
        Me.TBAR_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Save.Name = StringTable.GetString(61530)
        Me.TBAR_Save.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_Save.Text = StringTable.GetString(61552)
        '
        'TBAR_CloseAll
        '
        Me.TBAR_CloseAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_CloseAll.Image = CType(resources.GetObject(StringTable.GetString(61564)), System.Drawing.Image)
        Me.TBAR_CloseAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_CloseAll.Name = StringTable.GetString(61606)
        Me.TBAR_CloseAll.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_CloseAll.Text = StringTable.GetString(61636)
        '
        'TBAR_Print
        '
        Me.TBAR_Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Print.Enabled = False
        Me.TBAR_Print.Image = CType(resources.GetObject(StringTable.GetString(61658)), System.Drawing.Image)
        Me.TBAR_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Print.Name = StringTable.GetString(61694)
        Me.TBAR_Print.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_Print.Text = StringTable.GetString(61718)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = StringTable.GetString(61732)
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'TBAR_Find
        '
        Me.TBAR_Find.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Find.Enabled = False
        Me.TBAR_Find.Image = CType(resources.GetObject(StringTable.GetString(61774)), System.Drawing.Image)
        Me.TBAR_Find.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Find.Name = StringTable.GetString(61808)
        Me.TBAR_Find.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_Find.Text = StringTable.GetString(61830)
        '
        'TBAR_Replace
        '
        Me.TBAR_Replace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Replace.Enabled = False
        Me.TBAR_Replace.Image = CType(resources.GetObject(StringTable.GetString(61842)), System.Drawing.Image)
        Me.TBAR_Replace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Replace.Name = StringTable.GetString(61882)
        Me.TBAR_Replace.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_Replace.Text = StringTable.GetString(61910)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = StringTable.GetString(61928)
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'TBAR_Cut
        '
        Me.TBAR_Cut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Cut.Enabled = False
        Me.TBAR_Cut.Image = CType(resources.GetObject(StringTable.GetString(61972)), System.Drawing.Image)
        Me.TBAR_Cut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Cut.Name = StringTable.GetString(62004)
        Me.TBAR_Cut.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_Cut.Text = StringTable.GetString(62024)
        '
        'TBAR_Copy
        '
        Me.TBAR_Copy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Copy.Enabled = False
        Me.TBAR_Copy.Image = CType(resources.GetObject(StringTable.GetString(62034)), System.Drawing.Image)
        Me.TBAR_Copy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Copy.Name = StringTable.GetString(62068)
        Me.TBAR_Copy.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_Copy.Text = StringTable.GetString(62090)
        '
        'TBAR_Paste
        '
        Me.TBAR_Paste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Paste.Enabled = False
        Me.TBAR_Paste.Image = CType(resources.GetObject(StringTable.GetString(62102)), System.Drawing.Image)
        Me.TBAR_Paste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Paste.Name = StringTable.GetString(62138)
        Me.TBAR_Paste.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_Paste.Text = StringTable.GetString(62162)
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = StringTable.GetString(62176)
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'TBAR_Undo
        '
        Me.TBAR_Undo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Undo.Enabled = False
        Me.TBAR_Undo.Image = CType(resources.GetObject(StringTable.GetString(62220)), System.Drawing.Image)
        Me.TBAR_Undo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Undo.Name = StringTable.GetString(62254)
        Me.TBAR_Undo.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_Undo.Text = StringTable.GetString(62276)
        '
        'TBAR_Redo
        '
        Me.TBAR_Redo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Redo.Enabled = False
        Me.TBAR_Redo.Image = CType(resources.GetObject(StringTable.GetString(62288)), System.Drawing.Image)
        Me.TBAR_Redo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Redo.Name = StringTable.GetString(62322)
        Me.TBAR_Redo.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_Redo.Text = StringTable.GetString(62344)
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = StringTable.GetString(62356)
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'TBAR_WordWrap
        '
        Me.TBAR_WordWrap.Checked = True
        Me.TBAR_WordWrap.CheckOnClick = True
        Me.TBAR_WordWrap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TBAR_WordWrap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_WordWrap.Image = CType(resources.GetObject(StringTable.GetString(62400)), System.Drawing.Image)
        Me.TBAR_WordWrap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_WordWrap.Name = StringTable.GetString(62442)
        Me.TBAR_WordWrap.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_WordWrap.Text = StringTable.GetString(62472)
        '
        'TBAR_TopMost
        '
        Me.TBAR_TopMost.CheckOnClick = True
        Me.TBAR_TopMost.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_TopMost.Image = CType(resources.GetObject(StringTable.GetString(62494)), System.Drawing.Image)
        Me.TBAR_TopMost.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_TopMost.Name = StringTable.GetString(62534)
        Me.TBAR_TopMost.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_TopMost.Text = StringTable.GetString(62562)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = StringTable.GetString(62592)
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 25)
        '
        'TBAR_DateTime
        '
        Me.TBAR_DateTime.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_DateTime.Image = CType(resources.GetObject(StringTable.GetString(62636)), System.Drawing.Image)
        Me.TBAR_DateTime.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_DateTime.Name = StringTable.GetString(62678)
        Me.TBAR_DateTime.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_DateTime.Text = StringTable.GetString(62708)
        '
        'TBAR_FullScreen
        '
        Me.TBAR_FullScreen.CheckOnClick = True
        Me.TBAR_FullScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_FullScreen.Image = CType(resources.GetObject(StringTable.GetString(62730)), System.Drawing.Image)
        Me.TBAR_FullScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_FullScreen.Name = StringTable.GetString(62776)
        Me.TBAR_FullScreen.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_FullScreen.Text = StringTable.GetString(62810)
        '
        'TBAR_MarkClean
        '
        Me.TBAR_MarkClean.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_MarkClean.Image = CType(resources.GetObject(StringTable.GetString(62850)), System.Drawing.Image)
        Me.TBAR_MarkClean.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_MarkClean.Name = StringTable.GetString(62894)
        Me.TBAR_MarkClean.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_MarkClean.Text = StringTable.GetString(62926)
        '
        'TBAR_ReadOnly
        '
        Me.TBAR_ReadOnly.CheckOnClick = True
        Me.TBAR_ReadOnly.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_ReadOnly.Image = CType(resources.GetObject(StringTable.GetString(62966)), System.Drawing.Image)
        Me.TBAR_ReadOnly.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_ReadOnly.Name = StringTable.GetString(63008)
        Me.TBAR_ReadOnly.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_ReadOnly.Text = StringTable.GetString(63038)
        '
        'ToolStripSeparator57
        '
        Me.ToolStripSeparator57.Name = StringTable.GetString(63068)
        Me.ToolStripSeparator57.Size = New System.Drawing.Size(6, 25)
        '
        'TBAR_IncreaseIndent
        '
        Me.TBAR_IncreaseIndent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_IncreaseIndent.Image = CType(resources.GetObject(StringTable.GetString(63112)), System.Drawing.Image)
        Me.TBAR_IncreaseIndent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_IncreaseIndent.Name = StringTable.GetString(63166)
        Me.TBAR_IncreaseIndent.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_IncreaseIndent.Text = StringTable.GetString(63208)
        '
        'TBAR_Superscript
        '
        Me.TBAR_Superscript.CheckOnClick = True
        Me.TBAR_Superscript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBAR_Superscript.Image = CType(resources.GetObject(StringTable.GetString(63242)), System.Drawing.Image)
        Me.TBAR_Superscript.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBAR_Superscript.Name = StringTable.GetString(63290)
        Me.TBAR_Superscript.Size = New System.Drawing.Size(23, 22)
        Me.TBAR_Superscript.Text = StringTable.GetString(63326)
        '
        'RulerControl1
        '
        Me.RulerControl1.BackColor = System.Drawing.SystemColors.Control
        Me.RulerControl1.DivisionMarkFactor = 5
        Me.RulerControl1.Divisions = 10
        Me.RulerControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RulerControl1.ForeColor = System.Drawing.Color.Black
        Me.RulerControl1.Location = New System.Drawing.Point(0, 54)
        Me.RulerControl1.MajorInterval = 1
        Me.RulerControl1.MiddleMarkFactor = 2
        Me.RulerControl1.MouseTrackingOn = True
        Me.RulerControl1.Name = StringTable.GetString(63352)
        Me.RulerControl1.Orientation = Lyquidity.UtilityLibrary.Controls.enumOrientation.orHorizontal
        Me.RulerControl1.RulerAlignment = Lyquidity.UtilityLibrary.Controls.enumRulerAlignment.raBottomOrRight
        Me.RulerControl1.ScaleMode = Lyquidity.UtilityLibrary.Controls.enumScaleMode.smCentimetres
        Me.RulerControl1.Size = New System.Drawing.Size(535, 26)
        Me.RulerControl1.StartValue = 0.0R
        Me.RulerControl1.TabIndex = 7
        Me.RulerControl1.VerticalNumbers = False
        Me.RulerControl1.ZoomFactor = 1.0R
        '
        'Spelling1
        '
        Me.Spelling1.Dictionary = Me.WordDictionary1
        '
        'WordDictionary1
        '
        Me.WordDictionary1.DictionaryFile = StringTable.GetString(63382)
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = StringTable.GetString(63396)
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = StringTable.GetString(63440)
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = StringTable.GetString(63478)
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = StringTable.GetString(63520)
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.Size = New System.Drawing.Size(8, 0)
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MITEM_File, Me.MITEM_Edit, Me.MITEM_Format, Me.MITEM_Clips, Me.MITEM_View, Me.MITEM_Window, Me.MITEM_More, Me.MITEM_Help})
        '
        'MITEM_File
        '
        Me.MITEM_File.Index = 0
        Me.MITEM_File.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_NewTab, Me.ITEM_NewTabPaste, Me.ITEM_Tabs, Me.MenuItem8, Me.ITEM_FileFormat, Me.MenuItem13, Me.ITEM_Open, Me.ITEM_ReloadFromDisk, Me.ITEM_AppendFile, Me.ITEM_MergeFiles, Me.ITEM_CompressFiles, Me.ITEM_Save, Me.MenuItem21, Me.ITEM_Print, Me.MenuItem26, Me.ITEM_ManageFiles, Me.ITEM_ToFTP, Me.MenuItem30, Me.ITEM_RecentFiles, Me.MenuItem31, Me.ITEM_Language, Me.MenuItem37, Me.ITEM_SaveAndExit, Me.ITEM_Exit})
        Me.MITEM_File.Text = StringTable.GetString(63560)
        '
        'ITEM_NewTab
        '
        Me.ITEM_NewTab.Index = 0
        Me.ITEM_NewTab.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.ITEM_NewTab.Text = StringTable.GetString(63574)
        '
        'ITEM_NewTabPaste
        '
        Me.ITEM_NewTabPaste.Index = 1
        Me.ITEM_NewTabPaste.Text = StringTable.GetString(63592)
        '
        'ITEM_Tabs
        '
        Me.ITEM_Tabs.Index = 2
        Me.ITEM_Tabs.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_DuplicateTab, Me.ITEM_CloseTab, Me.ITEM_CloseAllButThis, Me.ITEM_CloseAll})
        Me.ITEM_Tabs.Text = StringTable.GetString(63630)
        '
        'ITEM_DuplicateTab
        '
        Me.ITEM_DuplicateTab.Index = 0
        Me.ITEM_DuplicateTab.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.ITEM_DuplicateTab.Text = StringTable.GetString(63642)
        '
        'ITEM_CloseTab
        '
        Me.ITEM_CloseTab.Index = 1
        Me.ITEM_CloseTab.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.ITEM_CloseTab.Text = StringTable.GetString(63672)
        '
        'ITEM_CloseAllButThis
        '
        Me.ITEM_CloseAllButThis.Index = 2
        Me.ITEM_CloseAllButThis.Text = StringTable.GetString(63694)
        '
        'ITEM_CloseAll
        '
        Me.ITEM_CloseAll.Index = 3
        Me.ITEM_CloseAll.Text = StringTable.GetString(63734)
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 3
        Me.MenuItem8.Text = StringTable.GetString(63756)
        '
        'ITEM_FileFormat
        '
        Me.ITEM_FileFormat.Index = 4
        Me.ITEM_FileFormat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_RichText, Me.ITEM_PlainText, Me.ITEM_PlainTextUni})
        Me.ITEM_FileFormat.Text = StringTable.GetString(63762)
        '
        'ITEM_RichText
        '
        Me.ITEM_RichText.Checked = True
        Me.ITEM_RichText.Index = 0
        Me.ITEM_RichText.Text = StringTable.GetString(63788)
        '
        'ITEM_PlainText
        '
        Me.ITEM_PlainText.Index = 1
        Me.ITEM_PlainText.Text = StringTable.GetString(63810)
        '
        'ITEM_PlainTextUni
        '
        Me.ITEM_PlainTextUni.Index = 2
        Me.ITEM_PlainTextUni.Text = StringTable.GetString(63834)
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 5
        Me.MenuItem13.Text = StringTable.GetString(63878)
        '
        'ITEM_Open
        '
        Me.ITEM_Open.Index = 6
        Me.ITEM_Open.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_FromFile, Me.ITEM_FromWebSource})
        Me.ITEM_Open.Text = StringTable.GetString(63884)
        '
        'ITEM_FromFile
        '
        Me.ITEM_FromFile.Index = 0
        Me.ITEM_FromFile.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.ITEM_FromFile.Text = StringTable.GetString(63896)
        '
        'ITEM_FromWebSource
        '
        Me.ITEM_FromWebSource.Index = 1
        Me.ITEM_FromWebSource.Text = StringTable.GetString(63924)
        '
        'ITEM_ReloadFromDisk
        '
        Me.ITEM_ReloadFromDisk.Enabled = False
        Me.ITEM_ReloadFromDisk.Index = 7
        Me.ITEM_ReloadFromDisk.Text = StringTable.GetString(63964)
        '
        'ITEM_AppendFile
        '
        Me.ITEM_AppendFile.Index = 8
        Me.ITEM_AppendFile.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftO
        Me.ITEM_AppendFile.Text = StringTable.GetString(64000)
        '
        'ITEM_MergeFiles
        '
        Me.ITEM_MergeFiles.Index = 9
        Me.ITEM_MergeFiles.Text = StringTable.GetString(64032)
        '
        'ITEM_CompressFiles
        '
        Me.ITEM_CompressFiles.Index = 10
        Me.ITEM_CompressFiles.Text = StringTable.GetString(64064)
        '
        'ITEM_Save
        '
        Me.ITEM_Save.Index = 11
        Me.ITEM_Save.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_CurrentFile, Me.MenuItem40, Me.ITEM_FileAs, Me.ITEM_ACopyAs, Me.MenuItem38, Me.ITEM_AllFiles, Me.ITEM_AllFilesAs, Me.MenuItem39, Me.ITEM_FileAsZip, Me.ITEM_FileAsPDF})
        Me.ITEM_Save.Text = StringTable.GetString(64102)
        '
        'ITEM_CurrentFile
        '
        Me.ITEM_CurrentFile.Index = 0
        Me.ITEM_CurrentFile.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.ITEM_CurrentFile.Text = StringTable.GetString(64114)
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 1
        Me.MenuItem40.Text = StringTable.GetString(64142)
        '
        'ITEM_FileAs
        '
        Me.ITEM_FileAs.Index = 2
        Me.ITEM_FileAs.Text = StringTable.GetString(64148)
        '
        'ITEM_ACopyAs
        '
        Me.ITEM_ACopyAs.Index = 3
        Me.ITEM_ACopyAs.Text = StringTable.GetString(64172)
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 4
        Me.MenuItem38.Text = StringTable.GetString(64200)
        '
        'ITEM_AllFiles
        '
        Me.ITEM_AllFiles.Index = 5
        Me.ITEM_AllFiles.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftS
        Me.ITEM_AllFiles.Text = StringTable.GetString(64206)
        '
        'ITEM_AllFilesAs
        '
        Me.ITEM_AllFilesAs.Index = 6
        Me.ITEM_AllFilesAs.Text = StringTable.GetString(64228)
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 7
        Me.MenuItem39.Text = StringTable.GetString(64262)
        '
        'ITEM_FileAsZip
        '
        Me.ITEM_FileAsZip.Index = 8
        Me.ITEM_FileAsZip.Text = StringTable.GetString(64268)
        '
        'ITEM_FileAsPDF
        '
        Me.ITEM_FileAsPDF.Index = 9
        Me.ITEM_FileAsPDF.Text = StringTable.GetString(64300)
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 12
        Me.MenuItem21.Text = StringTable.GetString(64332)
        '
        'ITEM_Print
        '
        Me.ITEM_Print.Enabled = False
        Me.ITEM_Print.Index = 13
        Me.ITEM_Print.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.ITEM_Print.Text = StringTable.GetString(64338)
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 14
        Me.MenuItem26.Text = StringTable.GetString(64358)
        '
        'ITEM_ManageFiles
        '
        Me.ITEM_ManageFiles.Index = 15
        Me.ITEM_ManageFiles.Text = StringTable.GetString(64364)
        '
        'ITEM_ToFTP
        '
        Me.ITEM_ToFTP.Index = 16
        Me.ITEM_ToFTP.Text = StringTable.GetString(64396)
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 17
        Me.MenuItem30.Text = StringTable.GetString(64432)
        '
        'ITEM_RecentFiles
        '
        Me.ITEM_RecentFiles.Index = 18
        Me.ITEM_RecentFiles.Text = StringTable.GetString(64438)
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 19
        Me.MenuItem31.Text = StringTable.GetString(64466)
        '
        'ITEM_Language
        '
        Me.ITEM_Language.Index = 20
        Me.ITEM_Language.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ArabicToolStripMenuItem, Me.EnglishdefaultToolStripMenuItem, Me.TurkishToolStripMenuItem})
        Me.ITEM_Language.Text = StringTable.GetString(64472)
        '
        'ArabicToolStripMenuItem
        '
        Me.ArabicToolStripMenuItem.Index = 0
        Me.ArabicToolStripMenuItem.Text = StringTable.GetString(64492)
        '
        'EnglishdefaultToolStripMenuItem
        '
        Me.EnglishdefaultToolStripMenuItem.Checked = True
        Me.EnglishdefaultToolStripMenuItem.Index = 1
        Me.EnglishdefaultToolStripMenuItem.Text = StringTable.GetString(64504)
        '
        'TurkishToolStripMenuItem
        '
        Me.TurkishToolStripMenuItem.Index = 2
        Me.TurkishToolStripMenuItem.Text = StringTable.GetString(64522)
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 21
        Me.MenuItem37.Text = StringTable.GetString(64538)
        '
        'ITEM_SaveAndExit
        '
        Me.ITEM_SaveAndExit.Index = 22
        Me.ITEM_SaveAndExit.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftE
        Me.ITEM_SaveAndExit.Text = StringTable.GetString(64544)
        '
        'ITEM_Exit
        '
        Me.ITEM_Exit.Index = 23
        Me.ITEM_Exit.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.ITEM_Exit.Text = StringTable.GetString(64574)
        '
        'MITEM_Edit
        '
        Me.MITEM_Edit.Index = 1
        Me.MITEM_Edit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_MainOptions, Me.MenuItem58, Me.ITEM_ProtectSelectedText, Me.MenuItem60, Me.ITEM_CopyToClipboard, Me.ITEM_SwapWithClipborad, Me.ITEM_ClearClipboard, Me.MenuItem66, Me.ITEM_LineOperations, Me.ITEM_BlankOperations, Me.MenuItem95, Me.ITEM_ConvertCase, Me.MenuItem113, Me.ITEM_Insert, Me.ITEM_Paragraph, Me.MenuItem161, Me.ITEM_Find, Me.ITEM_FindInFiles, Me.ITEM_Replace, Me.ITEM_GoTo, Me.MenuItem166, Me.ITEM_SelectAll, Me.ITEM_DeselectAll, Me.MenuItem169, Me.ITEM_MoveCursorTo, Me.MenuItem174, Me.ITEM_SetReadOnly, Me.ITEM_MarkClean})
        Me.MITEM_Edit.Text = StringTable.GetString(64586)
        '
        'ITEM_MainOptions
        '
        Me.ITEM_MainOptions.Index = 0
        Me.ITEM_MainOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_Undo, Me.ITEM_Redo, Me.MenuItem50, Me.ITEM_Cut, Me.ITEM_Copy, Me.ITEM_CopyAppend, Me.ITEM_Paste, Me.ITEM_Delete, Me.MenuItem55, Me.ITEM_DeleteFile, Me.ITEM_EmptyRecycleBin})
        Me.ITEM_MainOptions.Text = StringTable.GetString(64600)
        '
        'ITEM_Undo
        '
        Me.ITEM_Undo.Enabled = False
        Me.ITEM_Undo.Index = 0
        Me.ITEM_Undo.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.ITEM_Undo.Text = StringTable.GetString(64626)
        '
        'ITEM_Redo
        '
        Me.ITEM_Redo.Enabled = False
        Me.ITEM_Redo.Index = 1
        Me.ITEM_Redo.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.ITEM_Redo.Text = StringTable.GetString(64638)
        '
        'MenuItem50
        '
        Me.MenuItem50.Index = 2
        Me.MenuItem50.Text = StringTable.GetString(64650)
        '
        'ITEM_Cut
        '
        Me.ITEM_Cut.Enabled = False
        Me.ITEM_Cut.Index = 3
        Me.ITEM_Cut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.ITEM_Cut.Text = StringTable.GetString(64656)
        '
        'ITEM_Copy
        '
        Me.ITEM_Copy.Enabled = False
        Me.ITEM_Copy.Index = 4
        Me.ITEM_Copy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.ITEM_Copy.Text = StringTable.GetString(64666)
        '
        'ITEM_CopyAppend
        '
        Me.ITEM_CopyAppend.Enabled = False
        Me.ITEM_CopyAppend.Index = 5
        Me.ITEM_CopyAppend.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftC
        Me.ITEM_CopyAppend.Text = StringTable.GetString(64678)
        '
        'ITEM_Paste
        '
        Me.ITEM_Paste.Index = 6
        Me.ITEM_Paste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.ITEM_Paste.Text = StringTable.GetString(64704)
        '
        'ITEM_Delete
        '
        Me.ITEM_Delete.Enabled = False
        Me.ITEM_Delete.Index = 7
        Me.ITEM_Delete.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.ITEM_Delete.Text = StringTable.GetString(64718)
        '
        'MenuItem55
        '
        Me.MenuItem55.Index = 8
        Me.MenuItem55.Text = StringTable.GetString(64734)
        '
        'ITEM_DeleteFile
        '
        Me.ITEM_DeleteFile.Index = 9
        Me.ITEM_DeleteFile.Text = StringTable.GetString(64740)
        '
        'ITEM_EmptyRecycleBin
        '
        Me.ITEM_EmptyRecycleBin.Index = 10
        Me.ITEM_EmptyRecycleBin.Text = StringTable.GetString(64766)
        '
        'MenuItem58
        '
        Me.MenuItem58.Index = 1
        Me.MenuItem58.Text = StringTable.GetString(64804)
        Me.MenuItem58.Visible = False
        '
        'ITEM_ProtectSelectedText
        '
        Me.ITEM_ProtectSelectedText.Enabled = False
        Me.ITEM_ProtectSelectedText.Index = 2
        Me.ITEM_ProtectSelectedText.Text = StringTable.GetString(64810)
        '
        'MenuItem60
        '
        Me.MenuItem60.Index = 3
        Me.MenuItem60.Text = StringTable.GetString(64856)
        '
        'ITEM_CopyToClipboard
        '
        Me.ITEM_CopyToClipboard.Index = 4
        Me.ITEM_CopyToClipboard.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_CurrentFileName, Me.ITEM_CurrentFilePath, Me.ITEM_CurrentFileDirectory})
        Me.ITEM_CopyToClipboard.Text = StringTable.GetString(64862)
        '
        'ITEM_CurrentFileName
        '
        Me.ITEM_CurrentFileName.Index = 0
        Me.ITEM_CurrentFileName.Text = StringTable.GetString(64900)
        '
        'ITEM_CurrentFilePath
        '
        Me.ITEM_CurrentFilePath.Index = 1
        Me.ITEM_CurrentFilePath.Text = StringTable.GetString(64964)
        '
        'ITEM_CurrentFileDirectory
        '
        Me.ITEM_CurrentFileDirectory.Index = 2
        Me.ITEM_CurrentFileDirectory.Text = StringTable.GetString(65028)
        '
        'ITEM_SwapWithClipborad
        '
        Me.ITEM_SwapWithClipborad.Enabled = False
        Me.ITEM_SwapWithClipborad.Index = 5
        Me.ITEM_SwapWithClipborad.Text = StringTable.GetString(65102)
        '
        'ITEM_ClearClipboard
        '
        Me.ITEM_ClearClipboard.Index = 6
        Me.ITEM_ClearClipboard.Text = StringTable.GetString(65144)
        '
        'MenuItem66
        '
        Me.MenuItem66.Index = 7
        Me.MenuItem66.Text = StringTable.GetString(65178)
        '
        'ITEM_LineOperations
        '
        Me.ITEM_LineOperations.Index = 8
        Me.ITEM_LineOperations.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_SplitLines, Me.ITEM_JoinLines, Me.ITEM_RemoveBlankLines, Me.MenuItem71, Me.ITEM_DuplicateLines, Me.ITEM_CompressLines, Me.MenuItem74, Me.ITEM_SortLinesAscending, Me.ITEM_SortLinesDescending, Me.MenuItem15, Me.ITEM_MoveLineUp, Me.ITEM_MoveLineDown, Me.MenuItem77, Me.ITEM_SelectCurrentLine, Me.ITEM_DeleteDuplicateLines, Me.ITEM_DeleteLine})
        Me.ITEM_LineOperations.Text = StringTable.GetString(65184)
        '
        'ITEM_SplitLines
        '
        Me.ITEM_SplitLines.Enabled = False
        Me.ITEM_SplitLines.Index = 0
        Me.ITEM_SplitLines.Shortcut = System.Windows.Forms.Shortcut.Ctrl6
        Me.ITEM_SplitLines.Text = StringTable.GetString(65218)
        '
        'ITEM_JoinLines
        '
        Me.ITEM_JoinLines.Enabled = False
        Me.ITEM_JoinLines.Index = 1
        Me.ITEM_JoinLines.Text = StringTable.GetString(65244)
        '
        'ITEM_RemoveBlankLines
        '
        Me.ITEM_RemoveBlankLines.Index = 2
        Me.ITEM_RemoveBlankLines.Shortcut = System.Windows.Forms.Shortcut.Ctrl7
        Me.ITEM_RemoveBlankLines.Text = StringTable.GetString(65268)
        '
        'MenuItem71
        '
        Me.MenuItem71.Index = 3
        Me.MenuItem71.Text = StringTable.GetString(65308)
        '
        'ITEM_DuplicateLines
        '
        Me.ITEM_DuplicateLines.Enabled = False
        Me.ITEM_DuplicateLines.Index = 4
        Me.ITEM_DuplicateLines.Shortcut = System.Windows.Forms.Shortcut.Ctrl8
        Me.ITEM_DuplicateLines.Text = StringTable.GetString(65314)
        '
        'ITEM_CompressLines
        '
        Me.ITEM_CompressLines.Enabled = False
        Me.ITEM_CompressLines.Index = 5
        Me.ITEM_CompressLines.Shortcut = System.Windows.Forms.Shortcut.Ctrl9
        Me.ITEM_CompressLines.Text = StringTable.GetString(65348)
        '
        'MenuItem74
        '
        Me.MenuItem74.Index = 6
        Me.MenuItem74.Text = StringTable.GetString(65380)
        '
        'ITEM_SortLinesAscending
        '
        Me.ITEM_SortLinesAscending.Index = 7
        Me.ITEM_SortLinesAscending.Text = StringTable.GetString(65386)
        '
        'ITEM_SortLinesDescending
        '
        Me.ITEM_SortLinesDescending.Index = 8
        Me.ITEM_SortLinesDescending.Text = StringTable.GetString(65428)
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 9
        Me.MenuItem15.Text = StringTable.GetString(65472)
        '
        'ITEM_MoveLineUp
        '
        Me.ITEM_MoveLineUp.Enabled = False
        Me.ITEM_MoveLineUp.Index = 10
        Me.ITEM_MoveLineUp.Shortcut = System.Windows.Forms.Shortcut.AltF6
        Me.ITEM_MoveLineUp.Text = StringTable.GetString(65478)
        '
        'ITEM_MoveLineDown
        '
        Me.ITEM_MoveLineDown.Enabled = False
        Me.ITEM_MoveLineDown.Index = 11
        Me.ITEM_MoveLineDown.Shortcut = System.Windows.Forms.Shortcut.AltF7
        Me.ITEM_MoveLineDown.Text = StringTable.GetString(65522)
        '
        'MenuItem77
        '
        Me.MenuItem77.Index = 12
        Me.MenuItem77.Text = StringTable.GetString(65570)
        '
        'ITEM_SelectCurrentLine
        '
        Me.ITEM_SelectCurrentLine.Index = 13
        Me.ITEM_SelectCurrentLine.Text = StringTable.GetString(65576)
        '
        'ITEM_DeleteDuplicateLines
        '
        Me.ITEM_DeleteDuplicateLines.Index = 14
        Me.ITEM_DeleteDuplicateLines.Text = StringTable.GetString(65618)
        '
        'ITEM_DeleteLine
        '
        Me.ITEM_DeleteLine.Enabled = False
        Me.ITEM_DeleteLine.Index = 15
        Me.ITEM_DeleteLine.Text = StringTable.GetString(65666)
        '
        'ITEM_BlankOperations
        '
        Me.ITEM_BlankOperations.Index = 9
        Me.ITEM_BlankOperations.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_TrimLeadingSpaces, Me.ITEM_TrimTrailingSpaces, Me.ITEM_TrimLeadingAndTrailingSpaces, Me.MenuItem88, Me.ITEM_EOLToSpace, Me.ITEM_TABToSpace, Me.ITEM_SpaceToTAB, Me.MenuItem92, Me.ITEM_SpaceToNewLine, Me.ITEM_NewLineToSpace})
        Me.ITEM_BlankOperations.Text = StringTable.GetString(65692)
        '
        'ITEM_TrimLeadingSpaces
        '
        Me.ITEM_TrimLeadingSpaces.Index = 0
        Me.ITEM_TrimLeadingSpaces.Text = StringTable.GetString(65728)
        Me.ITEM_TrimLeadingSpaces.Visible = False
        '
        'ITEM_TrimTrailingSpaces
        '
        Me.ITEM_TrimTrailingSpaces.Index = 1
        Me.ITEM_TrimTrailingSpaces.Text = StringTable.GetString(65770)
        Me.ITEM_TrimTrailingSpaces.Visible = False
        '
        'ITEM_TrimLeadingAndTrailingSpaces
        '
        Me.ITEM_TrimLeadingAndTrailingSpaces.Index = 2
        Me.ITEM_TrimLeadingAndTrailingSpaces.Text = StringTable.GetString(65814)
        Me.ITEM_TrimLeadingAndTrailingSpaces.Visible = False
        '
        'MenuItem88
        '
        Me.MenuItem88.Index = 3
        Me.MenuItem88.Text = StringTable.GetString(65882)
        Me.MenuItem88.Visible = False
        '
        'ITEM_EOLToSpace
        '
        Me.ITEM_EOLToSpace.Index = 4
        Me.ITEM_EOLToSpace.Text = StringTable.GetString(65888)
        '
        'ITEM_TABToSpace
        '
        Me.ITEM_TABToSpace.Index = 5
        Me.ITEM_TABToSpace.Text = StringTable.GetString(65916)
        '
        'ITEM_SpaceToTAB
        '
        Me.ITEM_SpaceToTAB.Index = 6
        Me.ITEM_SpaceToTAB.Text = StringTable.GetString(65944)
        '
        'MenuItem92
        '
        Me.MenuItem92.Index = 7
        Me.MenuItem92.Text = StringTable.GetString(65972)
        '
        'ITEM_SpaceToNewLine
        '
        Me.ITEM_SpaceToNewLine.Index = 8
        Me.ITEM_SpaceToNewLine.Text = StringTable.GetString(65978)
        '
        'ITEM_NewLineToSpace
        '
        Me.ITEM_NewLineToSpace.Index = 9
        Me.ITEM_NewLineToSpace.Text = StringTable.GetString(66016)
        '
        'MenuItem95
        '
        Me.MenuItem95.Index = 10
        Me.MenuItem95.Text = StringTable.GetString(66054)
        '
        'ITEM_ConvertCase
        '
        Me.ITEM_ConvertCase.Index = 11
        Me.ITEM_ConvertCase.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_UpperCase, Me.ITEM_LowerCase, Me.ITEM_SentenceCase, Me.ITEM_TitleCase, Me.MenuItem101, Me.ITEM_InvertedCase, Me.ITEM_ReversedCase, Me.MenuItem104, Me.ITEM_More, Me.ITEM_ConvPanel})
        Me.ITEM_ConvertCase.Text = StringTable.GetString(66060)
        '
        'ITEM_UpperCase
        '
        Me.ITEM_UpperCase.Enabled = False
        Me.ITEM_UpperCase.Index = 0
        Me.ITEM_UpperCase.Shortcut = System.Windows.Forms.Shortcut.Ctrl1
        Me.ITEM_UpperCase.Text = StringTable.GetString(66088)
        '
        'ITEM_LowerCase
        '
        Me.ITEM_LowerCase.Enabled = False
        Me.ITEM_LowerCase.Index = 1
        Me.ITEM_LowerCase.Shortcut = System.Windows.Forms.Shortcut.Ctrl2
        Me.ITEM_LowerCase.Text = StringTable.GetString(66112)
        '
        'ITEM_SentenceCase
        '
        Me.ITEM_SentenceCase.Enabled = False
        Me.ITEM_SentenceCase.Index = 2
        Me.ITEM_SentenceCase.Shortcut = System.Windows.Forms.Shortcut.Ctrl3
        Me.ITEM_SentenceCase.Text = StringTable.GetString(66136)
        '
        'ITEM_TitleCase
        '
        Me.ITEM_TitleCase.Enabled = False
        Me.ITEM_TitleCase.Index = 3
        Me.ITEM_TitleCase.Shortcut = System.Windows.Forms.Shortcut.Ctrl4
        Me.ITEM_TitleCase.Text = StringTable.GetString(66166)
        '
        'MenuItem101
        '
        Me.MenuItem101.Index = 4
        Me.MenuItem101.Text = StringTable.GetString(66190)
        '
        'ITEM_InvertedCase
        '
        Me.ITEM_InvertedCase.Enabled = False
        Me.ITEM_InvertedCase.Index = 5
        Me.ITEM_InvertedCase.Shortcut = System.Windows.Forms.Shortcut.Ctrl5
        Me.ITEM_InvertedCase.Text = StringTable.GetString(66196)
        '
        'ITEM_ReversedCase
        '
        Me.ITEM_ReversedCase.Enabled = False
        Me.ITEM_ReversedCase.Index = 6
        Me.ITEM_ReversedCase.Text = StringTable.GetString(66226)
        '
        'MenuItem104
        '
        Me.MenuItem104.Index = 7
        Me.MenuItem104.Text = StringTable.GetString(66256)
        '
        'ITEM_More
        '
        Me.ITEM_More.Index = 8
        Me.ITEM_More.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ASCIIHEXToolStripMenuItem, Me.HEXASCIIToolStripMenuItem, Me.MenuItem107, Me.HEXDecToolStripMenuItem, Me.DECHEXToolStripMenuItem, Me.MenuItem110, Me.ASCIIBINToolStripMenuItem, Me.BINASCIIToolStripMenuItem, Me.MenuItem3, Me.ASCIIOctToolStripMenuItem, Me.OctASCIIToolStripMenuItem, Me.MenuItem4, Me.ASCIIBase64ToolStripMenuItem, Me.Base64ASCIIToolStripMenuItem, Me.MenuItem25, Me.MenuItem27})
        Me.ITEM_More.Text = StringTable.GetString(66262)
        '
        'ASCIIHEXToolStripMenuItem
        '
        Me.ASCIIHEXToolStripMenuItem.Enabled = False
        Me.ASCIIHEXToolStripMenuItem.Index = 0
        Me.ASCIIHEXToolStripMenuItem.Text = StringTable.GetString(66280)
        '
        'HEXASCIIToolStripMenuItem
        '
        Me.HEXASCIIToolStripMenuItem.Enabled = False
        Me.HEXASCIIToolStripMenuItem.Index = 1
        Me.HEXASCIIToolStripMenuItem.Text = StringTable.GetString(66310)
        '
        'MenuItem107
        '
        Me.MenuItem107.Index = 2
        Me.MenuItem107.Text = StringTable.GetString(66340)
        '
        'HEXDecToolStripMenuItem
        '
        Me.HEXDecToolStripMenuItem.Enabled = False
        Me.HEXDecToolStripMenuItem.Index = 3
        Me.HEXDecToolStripMenuItem.Text = StringTable.GetString(66346)
        '
        'DECHEXToolStripMenuItem
        '
        Me.DECHEXToolStripMenuItem.Enabled = False
        Me.DECHEXToolStripMenuItem.Index = 4
        Me.DECHEXToolStripMenuItem.Text = StringTable.GetString(66376)
        '
        'MenuItem110
        '
        Me.MenuItem110.Index = 5
        Me.MenuItem110.Text = StringTable.GetString(66406)
        '
        'ASCIIBINToolStripMenuItem
        '
        Me.ASCIIBINToolStripMenuItem.Enabled = False
        Me.ASCIIBINToolStripMenuItem.Index = 6
        Me.ASCIIBINToolStripMenuItem.Text = StringTable.GetString(66412)
        '
        'BINASCIIToolStripMenuItem
        '
        Me.BINASCIIToolStripMenuItem.Enabled = False
        Me.BINASCIIToolStripMenuItem.Index = 7
        Me.BINASCIIToolStripMenuItem.Text = StringTable.GetString(66442)
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 8
        Me.MenuItem3.Text = StringTable.GetString(66472)
        '
        'ASCIIOctToolStripMenuItem
        '
        Me.ASCIIOctToolStripMenuItem.Enabled = False
        Me.ASCIIOctToolStripMenuItem.Index = 9
        Me.ASCIIOctToolStripMenuItem.Text = StringTable.GetString(66478)
        '
        'OctASCIIToolStripMenuItem
        '
        Me.OctASCIIToolStripMenuItem.Enabled = False
        Me.OctASCIIToolStripMenuItem.Index = 10
        Me.OctASCIIToolStripMenuItem.Text = StringTable.GetString(66508)
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 11
        Me.MenuItem4.Text = StringTable.GetString(66538)
        '
        'ASCIIBase64ToolStripMenuItem
        '
        Me.ASCIIBase64ToolStripMenuItem.Enabled = False
        Me.ASCIIBase64ToolStripMenuItem.Index = 12
        Me.ASCIIBase64ToolStripMenuItem.Text = StringTable.GetString(66544)
        '
        'Base64ASCIIToolStripMenuItem
        '
        Me.Base64ASCIIToolStripMenuItem.Enabled = False
        Me.Base64ASCIIToolStripMenuItem.Index = 13
        Me.Base64ASCIIToolStripMenuItem.Text = StringTable.GetString(66580)
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 14
        Me.MenuItem25.Text = StringTable.GetString(66616)
        '
        'MenuItem27
        '
        Me.MenuItem27.Enabled = False
        Me.MenuItem27.Index = 15
        Me.MenuItem27.Text = StringTable.GetString(66622)
        '
        'ITEM_ConvPanel
        '
        Me.ITEM_ConvPanel.Index = 9
        Me.ITEM_ConvPanel.Text = StringTable.GetString(66660)
        '
        'MenuItem113
        '
        Me.MenuItem113.Index = 12
        Me.MenuItem113.Text = StringTable.GetString(66702)
        '
        'ITEM_Insert
        '
        Me.ITEM_Insert.Index = 13
        Me.ITEM_Insert.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_SpecialChar, Me.ITEM_OtherSymbols, Me.MenuItem120, Me.ITEM_TimeDate, Me.ITEM_TimeOnly, Me.ITEM_DateOnly, Me.MenuItem124, Me.ITEM_LineAfter, Me.MenuItem126, Me.ITEM_Image, Me.ITEM_URL, Me.MenuItem129, Me.ITEM_Statistics, Me.ITEM_LoremIpsum})
        Me.ITEM_Insert.Text = StringTable.GetString(66708)
        '
        'ITEM_SpecialChar
        '
        Me.ITEM_SpecialChar.Index = 0
        Me.ITEM_SpecialChar.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.ITEM_SpecialChar.Text = StringTable.GetString(66724)
        '
        'ITEM_OtherSymbols
        '
        Me.ITEM_OtherSymbols.Index = 1
        Me.ITEM_OtherSymbols.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_Copyright, Me.ITEM_Registered, Me.ITEM_Trademark})
        Me.ITEM_OtherSymbols.Text = StringTable.GetString(66770)
        '
        'ITEM_Copyright
        '
        Me.ITEM_Copyright.Index = 0
        Me.ITEM_Copyright.Text = StringTable.GetString(66800)
        '
        'ITEM_Registered
        '
        Me.ITEM_Registered.Index = 1
        Me.ITEM_Registered.Text = StringTable.GetString(66822)
        '
        'ITEM_Trademark
        '
        Me.ITEM_Trademark.Index = 2
        Me.ITEM_Trademark.Text = StringTable.GetString(66846)
        '
        'MenuItem120
        '
        Me.MenuItem120.Index = 2
        Me.MenuItem120.Text = StringTable.GetString(66868)
        '
        'ITEM_TimeDate
        '
        Me.ITEM_TimeDate.Index = 3
        Me.ITEM_TimeDate.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.ITEM_TimeDate.Text = StringTable.GetString(66874)
        '
        'ITEM_TimeOnly
        '
        Me.ITEM_TimeOnly.Index = 4
        Me.ITEM_TimeOnly.Shortcut = System.Windows.Forms.Shortcut.CtrlF5
        Me.ITEM_TimeOnly.Text = StringTable.GetString(66900)
        '
        'ITEM_DateOnly
        '
        Me.ITEM_DateOnly.Index = 5
        Me.ITEM_DateOnly.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftF5
        Me.ITEM_DateOnly.Text = StringTable.GetString(66922)
        '
        'MenuItem124
        '
        Me.MenuItem124.Index = 6
        Me.MenuItem124.Text = StringTable.GetString(66944)
        '
        'ITEM_LineAfter
        '
        Me.ITEM_LineAfter.Index = 7
        Me.ITEM_LineAfter.Shortcut = System.Windows.Forms.Shortcut.CtrlIns
        Me.ITEM_LineAfter.Text = StringTable.GetString(66950)
        '
        'MenuItem126
        '
        Me.MenuItem126.Index = 8
        Me.MenuItem126.Text = StringTable.GetString(66974)
        '
        'ITEM_Image
        '
        Me.ITEM_Image.Index = 9
        Me.ITEM_Image.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftI
        Me.ITEM_Image.Text = StringTable.GetString(66980)
        '
        'ITEM_URL
        '
        Me.ITEM_URL.Index = 10
        Me.ITEM_URL.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftL
        Me.ITEM_URL.Text = StringTable.GetString(67000)
        '
        'MenuItem129
        '
        Me.MenuItem129.Index = 11
        Me.MenuItem129.Text = StringTable.GetString(67016)
        '
        'ITEM_Statistics
        '
        Me.ITEM_Statistics.Index = 12
        Me.ITEM_Statistics.Text = StringTable.GetString(67022)
        '
        'ITEM_LoremIpsum
        '
        Me.ITEM_LoremIpsum.Index = 13
        Me.ITEM_LoremIpsum.Text = StringTable.GetString(67046)
        '
        'ITEM_Paragraph
        '
        Me.ITEM_Paragraph.Index = 14
        Me.ITEM_Paragraph.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_ReadText, Me.ITEM_SpellCheck, Me.MenuItem138, Me.ITEM_Align, Me.ITEM_LineIndent2, Me.ITEM_BulletIndent2, Me.MenuItem158, Me.ITEM_MaxTextLength, Me.MenuItem11, Me.ITEM_ScrollToCaret})
        Me.ITEM_Paragraph.Text = StringTable.GetString(67072)
        '
        'ITEM_ReadText
        '
        Me.ITEM_ReadText.Index = 0
        Me.ITEM_ReadText.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftR
        Me.ITEM_ReadText.Text = StringTable.GetString(67094)
        '
        'ITEM_SpellCheck
        '
        Me.ITEM_SpellCheck.Index = 1
        Me.ITEM_SpellCheck.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftT
        Me.ITEM_SpellCheck.Text = StringTable.GetString(67116)
        '
        'MenuItem138
        '
        Me.MenuItem138.Index = 2
        Me.MenuItem138.Text = StringTable.GetString(67152)
        '
        'ITEM_Align
        '
        Me.ITEM_Align.Index = 3
        Me.ITEM_Align.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_AlignLeft, Me.ITEM_AlignCenter, Me.ITEM_AlignRight})
        Me.ITEM_Align.Text = StringTable.GetString(67158)
        '
        'ITEM_AlignLeft
        '
        Me.ITEM_AlignLeft.Index = 0
        Me.ITEM_AlignLeft.Text = StringTable.GetString(67172)
        '
        'ITEM_AlignCenter
        '
        Me.ITEM_AlignCenter.Index = 1
        Me.ITEM_AlignCenter.Text = StringTable.GetString(67184)
        '
        'ITEM_AlignRight
        '
        Me.ITEM_AlignRight.Index = 2
        Me.ITEM_AlignRight.Text = StringTable.GetString(67200)
        '
        'ITEM_LineIndent2
        '
        Me.ITEM_LineIndent2.Index = 4
        Me.ITEM_LineIndent2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_IndentNone, Me.MenuItem145, Me.mnuIndent5, Me.mnuIndent10, Me.mnuIndent15, Me.mnuIndent20, Me.mnuIndent25})
        Me.ITEM_LineIndent2.Text = StringTable.GetString(67214)
        '
        'ITEM_IndentNone
        '
        Me.ITEM_IndentNone.Index = 0
        Me.ITEM_IndentNone.Text = StringTable.GetString(67240)
        '
        'MenuItem145
        '
        Me.MenuItem145.Index = 1
        Me.MenuItem145.Text = StringTable.GetString(67252)
        '
        'mnuIndent5
        '
        Me.mnuIndent5.Index = 2
        Me.mnuIndent5.Text = StringTable.GetString(67258)
        '
        'mnuIndent10
        '
        Me.mnuIndent10.Index = 3
        Me.mnuIndent10.Text = StringTable.GetString(67272)
        '
        'mnuIndent15
        '
        Me.mnuIndent15.Index = 4
        Me.mnuIndent15.Text = StringTable.GetString(67288)
        '
        'mnuIndent20
        '
        Me.mnuIndent20.Index = 5
        Me.mnuIndent20.Text = StringTable.GetString(67304)
        '
        'mnuIndent25
        '
        Me.mnuIndent25.Index = 6
        Me.mnuIndent25.Text = StringTable.GetString(67320)
        '
        'ITEM_BulletIndent2
        '
        Me.ITEM_BulletIndent2.Index = 5
        Me.ITEM_BulletIndent2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_IndentNone2, Me.MenuItem1, Me.btIndent5, Me.btIndent10, Me.btIndent15, Me.btIndent20, Me.btIndent25})
        Me.ITEM_BulletIndent2.Text = StringTable.GetString(67336)
        '
        'ITEM_IndentNone2
        '
        Me.ITEM_IndentNone2.Index = 0
        Me.ITEM_IndentNone2.Text = StringTable.GetString(67366)
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = StringTable.GetString(67378)
        '
        'btIndent5
        '
        Me.btIndent5.Index = 2
        Me.btIndent5.Text = StringTable.GetString(67384)
        '
        'btIndent10
        '
        Me.btIndent10.Index = 3
        Me.btIndent10.Text = StringTable.GetString(67398)
        '
        'btIndent15
        '
        Me.btIndent15.Index = 4
        Me.btIndent15.Text = StringTable.GetString(67414)
        '
        'btIndent20
        '
        Me.btIndent20.Index = 5
        Me.btIndent20.Text = StringTable.GetString(67430)
        '
        'btIndent25
        '
        Me.btIndent25.Index = 6
        Me.btIndent25.Text = StringTable.GetString(67446)
        '
        'MenuItem158
        '
        Me.MenuItem158.Index = 6
        Me.MenuItem158.Text = StringTable.GetString(67462)
        '
        'ITEM_MaxTextLength
        '
        Me.ITEM_MaxTextLength.Index = 7
        Me.ITEM_MaxTextLength.Text = StringTable.GetString(67468)
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 8
        Me.MenuItem11.Text = StringTable.GetString(67524)
        '
        'ITEM_ScrollToCaret
        '
        Me.ITEM_ScrollToCaret.Index = 9
        Me.ITEM_ScrollToCaret.Text = StringTable.GetString(67530)
        '
        'MenuItem161
        '
        Me.MenuItem161.Index = 15
        Me.MenuItem161.Text = StringTable.GetString(67564)
        '
        'ITEM_Find
        '
        Me.ITEM_Find.Enabled = False
        Me.ITEM_Find.Index = 16
        Me.ITEM_Find.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.ITEM_Find.Text = StringTable.GetString(67570)
        '
        'ITEM_FindInFiles
        '
        Me.ITEM_FindInFiles.Index = 17
        Me.ITEM_FindInFiles.Text = StringTable.GetString(67588)
        '
        'ITEM_Replace
        '
        Me.ITEM_Replace.Enabled = False
        Me.ITEM_Replace.Index = 18
        Me.ITEM_Replace.Shortcut = System.Windows.Forms.Shortcut.CtrlH
        Me.ITEM_Replace.Text = StringTable.GetString(67624)
        '
        'ITEM_GoTo
        '
        Me.ITEM_GoTo.Enabled = False
        Me.ITEM_GoTo.Index = 19
        Me.ITEM_GoTo.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.ITEM_GoTo.Text = StringTable.GetString(67648)
        '
        'MenuItem166
        '
        Me.MenuItem166.Index = 20
        Me.MenuItem166.Text = StringTable.GetString(67668)
        '
        'ITEM_SelectAll
        '
        Me.ITEM_SelectAll.Enabled = False
        Me.ITEM_SelectAll.Index = 21
        Me.ITEM_SelectAll.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.ITEM_SelectAll.Text = StringTable.GetString(67674)
        '
        'ITEM_DeselectAll
        '
        Me.ITEM_DeselectAll.Enabled = False
        Me.ITEM_DeselectAll.Index = 22
        Me.ITEM_DeselectAll.Text = StringTable.GetString(67698)
        '
        'MenuItem169
        '
        Me.MenuItem169.Index = 23
        Me.MenuItem169.Text = StringTable.GetString(67726)
        '
        'ITEM_MoveCursorTo
        '
        Me.ITEM_MoveCursorTo.Index = 24
        Me.ITEM_MoveCursorTo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_BeginningOfDoc, Me.ITEM_MiddleOfDoc, Me.ITEM_EndOfDoc})
        Me.ITEM_MoveCursorTo.Text = StringTable.GetString(67732)
        '
        'ITEM_BeginningOfDoc
        '
        Me.ITEM_BeginningOfDoc.Index = 0
        Me.ITEM_BeginningOfDoc.Text = StringTable.GetString(67762)
        '
        'ITEM_MiddleOfDoc
        '
        Me.ITEM_MiddleOfDoc.Index = 1
        Me.ITEM_MiddleOfDoc.Text = StringTable.GetString(67808)
        '
        'ITEM_EndOfDoc
        '
        Me.ITEM_EndOfDoc.Index = 2
        Me.ITEM_EndOfDoc.Text = StringTable.GetString(67848)
        '
        'MenuItem174
        '
        Me.MenuItem174.Index = 25
        Me.MenuItem174.Text = StringTable.GetString(67882)
        '
        'ITEM_SetReadOnly
        '
        Me.ITEM_SetReadOnly.Index = 26
        Me.ITEM_SetReadOnly.Text = StringTable.GetString(67888)
        '
        'ITEM_MarkClean
        '
        Me.ITEM_MarkClean.Index = 27
        Me.ITEM_MarkClean.Text = StringTable.GetString(67918)
        '
        'MITEM_Format
        '
        Me.MITEM_Format.Index = 2
        Me.MITEM_Format.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_Cursor, Me.ITEM_RulerView, Me.MenuItem190, Me.ITEM_WordWrap, Me.ITEM_Font, Me.ITEM_BulletStyle, Me.MenuItem194, Me.ITEM_LineIndent, Me.ITEM_BulletIndent})
        Me.MITEM_Format.Text = StringTable.GetString(67958)
        '
        'ITEM_Cursor
        '
        Me.ITEM_Cursor.Index = 0
        Me.ITEM_Cursor.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.IBeamToolStripMenuItem, Me.CrossToolStripMenuItem})
        Me.ITEM_Cursor.Text = StringTable.GetString(67976)
        '
        'IBeamToolStripMenuItem
        '
        Me.IBeamToolStripMenuItem.Checked = True
        Me.IBeamToolStripMenuItem.Index = 0
        Me.IBeamToolStripMenuItem.Text = StringTable.GetString(67992)
        '
        'CrossToolStripMenuItem
        '
        Me.CrossToolStripMenuItem.Index = 1
        Me.CrossToolStripMenuItem.Text = StringTable.GetString(68006)
        '
        'ITEM_RulerView
        '
        Me.ITEM_RulerView.Index = 1
        Me.ITEM_RulerView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_VerticalNumbers})
        Me.ITEM_RulerView.Text = StringTable.GetString(68020)
        '
        'ITEM_VerticalNumbers
        '
        Me.ITEM_VerticalNumbers.Index = 0
        Me.ITEM_VerticalNumbers.Text = StringTable.GetString(68034)
        '
        'MenuItem190
        '
        Me.MenuItem190.Index = 2
        Me.MenuItem190.Text = StringTable.GetString(68070)
        '
        'ITEM_WordWrap
        '
        Me.ITEM_WordWrap.Checked = True
        Me.ITEM_WordWrap.Index = 3
        Me.ITEM_WordWrap.Text = StringTable.GetString(68076)
        '
        'ITEM_Font
        '
        Me.ITEM_Font.Index = 4
        Me.ITEM_Font.Text = StringTable.GetString(68098)
        '
        'ITEM_BulletStyle
        '
        Me.ITEM_BulletStyle.Index = 5
        Me.ITEM_BulletStyle.Text = StringTable.GetString(68116)
        '
        'MenuItem194
        '
        Me.MenuItem194.Index = 6
        Me.MenuItem194.Text = StringTable.GetString(68150)
        '
        'ITEM_LineIndent
        '
        Me.ITEM_LineIndent.Index = 7
        Me.ITEM_LineIndent.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_IncreaseIndent, Me.ITEM_DecreaseIndent})
        Me.ITEM_LineIndent.Text = StringTable.GetString(68156)
        '
        'ITEM_IncreaseIndent
        '
        Me.ITEM_IncreaseIndent.Index = 0
        Me.ITEM_IncreaseIndent.Text = StringTable.GetString(68182)
        '
        'ITEM_DecreaseIndent
        '
        Me.ITEM_DecreaseIndent.Index = 1
        Me.ITEM_DecreaseIndent.Text = StringTable.GetString(68216)
        '
        'ITEM_BulletIndent
        '
        Me.ITEM_BulletIndent.Index = 8
        Me.ITEM_BulletIndent.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_IncreaseIndent2, Me.ITEM_DecreaseIndent2})
        Me.ITEM_BulletIndent.Text = StringTable.GetString(68250)
        '
        'ITEM_IncreaseIndent2
        '
        Me.ITEM_IncreaseIndent2.Index = 0
        Me.ITEM_IncreaseIndent2.Text = StringTable.GetString(68280)
        '
        'ITEM_DecreaseIndent2
        '
        Me.ITEM_DecreaseIndent2.Index = 1
        Me.ITEM_DecreaseIndent2.Text = StringTable.GetString(68314)
        '
        'MITEM_Clips
        '
        Me.MITEM_Clips.Index = 3
        Me.MITEM_Clips.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_ViewAll, Me.ITEM_ClearAll, Me.MenuItem63, Me.ITEM_PasteFrom1, Me.ITEM_PasteFrom2, Me.ITEM_PasteFrom3, Me.ITEM_PasteFrom4, Me.ITEM_PasteFrom5, Me.ITEM_PasteFrom6})
        Me.MITEM_Clips.Text = StringTable.GetString(68348)
        '
        'ITEM_ViewAll
        '
        Me.ITEM_ViewAll.Index = 0
        Me.ITEM_ViewAll.Text = StringTable.GetString(68362)
        '
        'ITEM_ClearAll
        '
        Me.ITEM_ClearAll.Index = 1
        Me.ITEM_ClearAll.Text = StringTable.GetString(68388)
        '
        'MenuItem63
        '
        Me.MenuItem63.Index = 2
        Me.MenuItem63.Text = StringTable.GetString(68416)
        '
        'ITEM_PasteFrom1
        '
        Me.ITEM_PasteFrom1.Index = 3
        Me.ITEM_PasteFrom1.Text = StringTable.GetString(68422)
        '
        'ITEM_PasteFrom2
        '
        Me.ITEM_PasteFrom2.Index = 4
        Me.ITEM_PasteFrom2.Text = StringTable.GetString(68450)
        '
        'ITEM_PasteFrom3
        '
        Me.ITEM_PasteFrom3.Index = 5
        Me.ITEM_PasteFrom3.Text = StringTable.GetString(68478)
        '
        'ITEM_PasteFrom4
        '
        Me.ITEM_PasteFrom4.Index = 6
        Me.ITEM_PasteFrom4.Text = StringTable.GetString(68506)
        '
        'ITEM_PasteFrom5
        '
        Me.ITEM_PasteFrom5.Index = 7
        Me.ITEM_PasteFrom5.Text = StringTable.GetString(68534)
        '
        'ITEM_PasteFrom6
        '
        Me.ITEM_PasteFrom6.Index = 8
        Me.ITEM_PasteFrom6.Text = StringTable.GetString(68562)
        '
        'MITEM_View
        '
        Me.MITEM_View.Index = 4
        Me.MITEM_View.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_TopMost, Me.ITEM_TransparentMode, Me.ITEM_FullScreen, Me.MenuItem202, Me.ITEM_GeneralSettings, Me.ITEM_CustomizeToolbar, Me.ITEM_TabSelect, Me.MenuItem213, Me.ITEM_Toolbar, Me.ITEM_FormatBar, Me.ITEM_StatusBar, Me.ITEM_Ruler, Me.ITEM_MinimizeToTray, Me.ITEM_RulerValue, Me.MenuItem224, Me.ITEM_OnScreenKeyboard, Me.ITEM_Calc, Me.ITEM_WindowsExplorer, Me.MenuItem228, Me.ITEM_Summary})
        Me.MITEM_View.Text = StringTable.GetString(68590)
        '
        'ITEM_TopMost
        '
        Me.ITEM_TopMost.Index = 0
        Me.ITEM_TopMost.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.ITEM_TopMost.Text = StringTable.GetString(68604)
        '
        'ITEM_TransparentMode
        '
        Me.ITEM_TransparentMode.Index = 1
        Me.ITEM_TransparentMode.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.ITEM_TransparentMode.Text = StringTable.GetString(68634)
        '
        'ITEM_FullScreen
        '
        Me.ITEM_FullScreen.Index = 2
        Me.ITEM_FullScreen.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.ITEM_FullScreen.Text = StringTable.GetString(68670)
        '
        'MenuItem202
        '
        Me.MenuItem202.Index = 3
        Me.MenuItem202.Text = StringTable.GetString(68720)
        '
        'ITEM_GeneralSettings
        '
        Me.ITEM_GeneralSettings.Index = 4
        Me.ITEM_GeneralSettings.Text = StringTable.GetString(68726)
        '
        'ITEM_CustomizeToolbar
        '
        Me.ITEM_CustomizeToolbar.Index = 5
        Me.ITEM_CustomizeToolbar.Text = StringTable.GetString(68768)
        '
        'ITEM_TabSelect
        '
        Me.ITEM_TabSelect.Index = 6
        Me.ITEM_TabSelect.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_FirstTab, Me.ITEM_SecondTab, Me.ITEM_ThirdTab, Me.ITEM_FourthTab, Me.MenuItem210, Me.ITEM_NextTab, Me.ITEM_PerviousTab})
        Me.ITEM_TabSelect.Text = StringTable.GetString(68812)
        '
        'ITEM_FirstTab
        '
        Me.ITEM_FirstTab.Index = 0
        Me.ITEM_FirstTab.Shortcut = System.Windows.Forms.Shortcut.Alt1
        Me.ITEM_FirstTab.Text = StringTable.GetString(68824)
        '
        'ITEM_SecondTab
        '
        Me.ITEM_SecondTab.Index = 1
        Me.ITEM_SecondTab.Shortcut = System.Windows.Forms.Shortcut.Alt2
        Me.ITEM_SecondTab.Text = StringTable.GetString(68842)
        '
        'ITEM_ThirdTab
        '
        Me.ITEM_ThirdTab.Index = 2
        Me.ITEM_ThirdTab.Shortcut = System.Windows.Forms.Shortcut.Alt3
        Me.ITEM_ThirdTab.Text = StringTable.GetString(68860)
        '
        'ITEM_FourthTab
        '
        Me.ITEM_FourthTab.Index = 3
        Me.ITEM_FourthTab.Shortcut = System.Windows.Forms.Shortcut.Alt4
        Me.ITEM_FourthTab.Text = StringTable.GetString(68878)
        '
        'MenuItem210
        '
        Me.MenuItem210.Index = 4
        Me.MenuItem210.Text = StringTable.GetString(68896)
        '
        'ITEM_NextTab
        '
        Me.ITEM_NextTab.Index = 5
        Me.ITEM_NextTab.Shortcut = System.Windows.Forms.Shortcut.AltUpArrow
        Me.ITEM_NextTab.Text = StringTable.GetString(68902)
        '
        'ITEM_PerviousTab
        '
        Me.ITEM_PerviousTab.Index = 6
        Me.ITEM_PerviousTab.Shortcut = System.Windows.Forms.Shortcut.AltDownArrow
        Me.ITEM_PerviousTab.Text = StringTable.GetString(68922)
        '
        'MenuItem213
        '
        Me.MenuItem213.Index = 7
        Me.MenuItem213.Text = StringTable.GetString(68950)
        '
        'ITEM_Toolbar
        '
        Me.ITEM_Toolbar.Checked = True
        Me.ITEM_Toolbar.Index = 8
        Me.ITEM_Toolbar.Text = StringTable.GetString(68956)
        '
        'ITEM_FormatBar
        '
        Me.ITEM_FormatBar.Checked = True
        Me.ITEM_FormatBar.Index = 9
        Me.ITEM_FormatBar.Text = StringTable.GetString(68974)
        '
        'ITEM_StatusBar
        '
        Me.ITEM_StatusBar.Checked = True
        Me.ITEM_StatusBar.Index = 10
        Me.ITEM_StatusBar.Text = StringTable.GetString(68998)
        '
        'ITEM_Ruler
        '
        Me.ITEM_Ruler.Checked = True
        Me.ITEM_Ruler.Index = 11
        Me.ITEM_Ruler.Text = StringTable.GetString(69022)
        '
        'ITEM_MinimizeToTray
        '
        Me.ITEM_MinimizeToTray.Index = 12
        Me.ITEM_MinimizeToTray.Text = StringTable.GetString(69036)
        '
        'ITEM_RulerValue
        '
        Me.ITEM_RulerValue.Checked = True
        Me.ITEM_RulerValue.Index = 13
        Me.ITEM_RulerValue.Text = StringTable.GetString(69072)
        '
        'MenuItem224
        '
        Me.MenuItem224.Index = 14
        Me.MenuItem224.Text = StringTable.GetString(69098)
        '
        'ITEM_OnScreenKeyboard
        '
        Me.ITEM_OnScreenKeyboard.Index = 15
        Me.ITEM_OnScreenKeyboard.Text = StringTable.GetString(69104)
        '
        'ITEM_Calc
        '
        Me.ITEM_Calc.Index = 16
        Me.ITEM_Calc.Text = StringTable.GetString(69144)
        '
        'ITEM_WindowsExplorer
        '
        Me.ITEM_WindowsExplorer.Index = 17
        Me.ITEM_WindowsExplorer.Text = StringTable.GetString(69184)
        '
        'MenuItem228
        '
        Me.MenuItem228.Index = 18
        Me.MenuItem228.Text = StringTable.GetString(69220)
        '
        'ITEM_Summary
        '
        Me.ITEM_Summary.Index = 19
        Me.ITEM_Summary.Text = StringTable.GetString(69226)
        '
        'MITEM_Window
        '
        Me.MITEM_Window.Index = 5
        Me.MITEM_Window.MdiList = True
        Me.MITEM_Window.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_Windows, Me.ITEM_CloseAllDocuments, Me.MenuItem2})
        Me.MITEM_Window.Text = StringTable.GetString(69250)
        '
        'ITEM_Windows
        '
        Me.ITEM_Windows.Index = 0
        Me.ITEM_Windows.Text = StringTable.GetString(69268)
        '
        'ITEM_CloseAllDocuments
        '
        Me.ITEM_CloseAllDocuments.Index = 1
        Me.ITEM_CloseAllDocuments.Text = StringTable.GetString(69292)
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Tag = StringTable.GetString(69334)
        Me.MenuItem2.Text = StringTable.GetString(69346)
        '
        'MITEM_More
        '
        Me.MITEM_More.Index = 6
        Me.MITEM_More.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_SourceCodeEditor, Me.MenuItem23, Me.ITEM_CaptureTab, Me.MenuItem29, Me.ITEM_GoogleSearch, Me.ITEM_YahooSearch, Me.ITEM_WikipediaSearch, Me.ITEM_AskfmSearch})
        Me.MITEM_More.Text = StringTable.GetString(69352)
        '
        'ITEM_SourceCodeEditor
        '
        Me.ITEM_SourceCodeEditor.Index = 0
        Me.ITEM_SourceCodeEditor.Shortcut = System.Windows.Forms.Shortcut.AltF1
        Me.ITEM_SourceCodeEditor.Text = StringTable.GetString(69366)
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 1
        Me.MenuItem23.Text = StringTable.GetString(69406)
        '
        'ITEM_CaptureTab
        '
        Me.ITEM_CaptureTab.Index = 2
        Me.ITEM_CaptureTab.Text = StringTable.GetString(69412)
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 3
        Me.MenuItem29.Text = StringTable.GetString(69454)
        '
        'ITEM_GoogleSearch
        '
        Me.ITEM_GoogleSearch.Enabled = False
        Me.ITEM_GoogleSearch.Index = 4
        Me.ITEM_GoogleSearch.Shortcut = System.Windows.Forms.Shortcut.AltF3
        Me.ITEM_GoogleSearch.Text = StringTable.GetString(69460)
        '
        'ITEM_YahooSearch
        '
        Me.ITEM_YahooSearch.Enabled = False
        Me.ITEM_YahooSearch.Index = 5
        Me.ITEM_YahooSearch.Text = StringTable.GetString(69490)
        '
        'ITEM_WikipediaSearch
        '
        Me.ITEM_WikipediaSearch.Enabled = False
        Me.ITEM_WikipediaSearch.Index = 6
        Me.ITEM_WikipediaSearch.Shortcut = System.Windows.Forms.Shortcut.AltF5
        Me.ITEM_WikipediaSearch.Text = StringTable.GetString(69518)
        '
        'ITEM_AskfmSearch
        '
        Me.ITEM_AskfmSearch.Enabled = False
        Me.ITEM_AskfmSearch.Index = 7
        Me.ITEM_AskfmSearch.Text = StringTable.GetString(69554)
        '
        'MITEM_Help
        '
        Me.MITEM_Help.Index = 7
        Me.MITEM_Help.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ITEM_Contents, Me.ITEM_Readme, Me.ITEM_License, Me.MenuItem244, Me.ITEM_About, Me.ITEM_Thanks, Me.ITEM_Changelog, Me.MenuItem248, Me.ITEM_CheckUpdates, Me.MenuItem250, Me.ITEM_SystemInformation})
        Me.MITEM_Help.Text = StringTable.GetString(69586)
        '
        'ITEM_Contents
        '
        Me.ITEM_Contents.Index = 0
        Me.ITEM_Contents.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.ITEM_Contents.Text = StringTable.GetString(69600)
        '
        'ITEM_Readme
        '
        Me.ITEM_Readme.Index = 1
        Me.ITEM_Readme.Text = StringTable.GetString(69620)
        '
        'ITEM_License
        '
        Me.ITEM_License.Index = 2
        Me.ITEM_License.Text = StringTable.GetString(69636)
        '
        'MenuItem244
        '
        Me.MenuItem244.Index = 3
        Me.MenuItem244.Text = StringTable.GetString(69654)
        '
        'ITEM_About
        '
        Me.ITEM_About.Index = 4
        Me.ITEM_About.Text = StringTable.GetString(69660)
        '
        'ITEM_Thanks
        '
        Me.ITEM_Thanks.Index = 5
        Me.ITEM_Thanks.Text = StringTable.GetString(69674)
        '
        'ITEM_Changelog
        '
        Me.ITEM_Changelog.Index = 6
        Me.ITEM_Changelog.Text = StringTable.GetString(69690)
        '
        'MenuItem248
        '
        Me.MenuItem248.Index = 7
        Me.MenuItem248.Text = StringTable.GetString(69712)
        '
        'ITEM_CheckUpdates
        '
        Me.ITEM_CheckUpdates.Index = 8
        Me.ITEM_CheckUpdates.Text = StringTable.GetString(69718)
        '
        'MenuItem250
        '
        Me.MenuItem250.Index = 9
        Me.MenuItem250.Text = StringTable.GetString(69754)
        '
        'ITEM_SystemInformation
        '
        Me.ITEM_SystemInformation.Index = 10
        Me.ITEM_SystemInformation.Text = StringTable.GetString(69760)
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CITEM_NewTab, Me.CITEM_DuplicateTab, Me.CITEM_CloseTab, Me.MenuItem6, Me.CITEM_CloseAllTabsButThis, Me.CITEM_CloseAllTabs, Me.MenuItem48, Me.CITEM_Reload, Me.CITEM_RenameTab, Me.CITEM_TabColor, Me.CITEM_DocSummary, Me.MenuItem51, Me.CITEM_OpenInExplorer, Me.CITEM_OpenInCMD, Me.MenuItem56, Me.CITEM_ReadOnlyFlag, Me.CITEM_ClearReadOnlyFlag})
        '
        'CITEM_NewTab
        '
        Me.CITEM_NewTab.Index = 0
        Me.CITEM_NewTab.Text = StringTable.GetString(69800)
        '
        'CITEM_DuplicateTab
        '
        Me.CITEM_DuplicateTab.Index = 1
        Me.CITEM_DuplicateTab.Text = StringTable.GetString(69818)
        '
        'CITEM_CloseTab
        '
        Me.CITEM_CloseTab.Index = 2
        Me.CITEM_CloseTab.Text = StringTable.GetString(69848)
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = StringTable.GetString(69870)
        '
        'CITEM_CloseAllTabsButThis
        '
        Me.CITEM_CloseAllTabsButThis.Index = 4
        Me.CITEM_CloseAllTabsButThis.Text = StringTable.GetString(69876)
        '
        'CITEM_CloseAllTabs
        '
        Me.CITEM_CloseAllTabs.Index = 5
        Me.CITEM_CloseAllTabs.Text = StringTable.GetString(69926)
        '
        'MenuItem48
        '
        Me.MenuItem48.Index = 6
        Me.MenuItem48.Text = StringTable.GetString(69958)
        '
        'CITEM_Reload
        '
        Me.CITEM_Reload.Index = 7
        Me.CITEM_Reload.Text = StringTable.GetString(69964)
        '
        'CITEM_RenameTab
        '
        Me.CITEM_RenameTab.Index = 8
        Me.CITEM_RenameTab.Text = StringTable.GetString(69980)
        '
        'CITEM_TabColor
        '
        Me.CITEM_TabColor.Index = 9
        Me.CITEM_TabColor.Text = StringTable.GetString(70010)
        '
        'CITEM_DocSummary
        '
        Me.CITEM_DocSummary.Index = 10
        Me.CITEM_DocSummary.Text = StringTable.GetString(70052)
        '
        'MenuItem51
        '
        Me.MenuItem51.Index = 11
        Me.MenuItem51.Text = StringTable.GetString(70094)
        '
        'CITEM_OpenInExplorer
        '
        Me.CITEM_OpenInExplorer.Index = 12
        Me.CITEM_OpenInExplorer.Text = StringTable.GetString(70100)
        '
        'CITEM_OpenInCMD
        '
        Me.CITEM_OpenInCMD.Index = 13
        Me.CITEM_OpenInCMD.Text = StringTable.GetString(70172)
        '
        'MenuItem56
        '
        Me.MenuItem56.Index = 14
        Me.MenuItem56.Text = StringTable.GetString(70234)
        '
        'CITEM_ReadOnlyFlag
        '
        Me.CITEM_ReadOnlyFlag.Index = 15
        Me.CITEM_ReadOnlyFlag.Text = StringTable.GetString(70240)
        '
        'CITEM_ClearReadOnlyFlag
        '
        Me.CITEM_ClearReadOnlyFlag.Index = 16
        Me.CITEM_ClearReadOnlyFlag.Text = StringTable.GetString(70280)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject(StringTable.GetString(70324)), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, StringTable.GetString(70372))
        Me.ImageList1.Images.SetKeyName(1, StringTable.GetString(70412))
        '
        'TabControl1
        '
        Me.TabControl1.AllowDrop = True
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(0, 80)
        Me.TabControl1.Name = StringTable.GetString(70432)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(535, 182)
        Me.TabControl1.TabIndex = 9
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ForeColor = System.Drawing.Color.Black
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CITEM_Undo, Me.ToolStripMenuItem2, Me.CITEM_Cut, Me.CITEM_Copy, Me.CITEM_Paste, Me.CITEM_SwapWithClipboard, Me.CITEM_Delete, Me.ToolStripSeparator3, Me.CITEM_SelectAll, Me.CITEM_Find, Me.CITEM_Replace, Me.ToolStripSeparator4, Me.CITEM_ConvTo, Me.CITEM_Clips})
        Me.ContextMenuStrip2.Name = StringTable.GetString(70458)
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(161, 264)
        '
        'CITEM_Undo
        '
        Me.CITEM_Undo.Enabled = False
        Me.CITEM_Undo.Name = StringTable.GetString(70490)
        Me.CITEM_Undo.Size = New System.Drawing.Size(160, 22)
        Me.CITEM_Undo.Text = StringTable.GetString(70514)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = StringTable.GetString(70526)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(157, 6)
        '
        'CITEM_Cut
        '
        Me.CITEM_Cut.Enabled = False
        Me.CITEM_Cut.Name = StringTable.GetString(70566)
        Me.CITEM_Cut.Size = New System.Drawing.Size(160, 22)
        Me.CITEM_Cut.Text = StringTable.GetString(70588)
        '
        'CITEM_Copy
        '
        Me.CITEM_Copy.Enabled = False
        Me.CITEM_Copy.Name = StringTable.GetString(70598)
        Me.CITEM_Copy.Size = New System.Drawing.Size(160, 22)
        Me.CITEM_Copy.Text = StringTable.GetString(70622)
        '
        'CITEM_Paste
        '
        Me.CITEM_Paste.Name = StringTable.GetString(70634)
        Me.CITEM_Paste.Size = New System.Drawing.Size(160, 22)
        Me.CITEM_Paste.Text = StringTable.GetString(70660)
        '
        'CITEM_SwapWithClipboard
        '
        Me.CITEM_SwapWithClipboard.Enabled = False
        Me.CITEM_SwapWithClipboard.Name = StringTable.GetString(70674)
        Me.CITEM_SwapWithClipboard.Size = New System.Drawing.Size(160, 22)
        Me.CITEM_SwapWithClipboard.Text = StringTable.GetString(70724)
        '
        'CITEM_Delete
        '
        Me.CITEM_Delete.Enabled = False
        Me.CITEM_Delete.Name = StringTable.GetString(70766)
        Me.CITEM_Delete.Size = New System.Drawing.Size(160, 22)
        Me.CITEM_Delete.Text = StringTable.GetString(70794)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = StringTable.GetString(70810)
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(157, 6)
        '
        'CITEM_SelectAll
        '
        Me.CITEM_SelectAll.Name = StringTable.GetString(70852)
        Me.CITEM_SelectAll.Size = New System.Drawing.Size(160, 22)
        Me.CITEM_SelectAll.Text = StringTable.GetString(70886)
        '
        'CITEM_Find
        '
        Me.CITEM_Find.Enabled = False
        Me.CITEM_Find.Name = StringTable.GetString(70910)
        Me.CITEM_Find.Size = New System.Drawing.Size(160, 22)
        Me.CITEM_Find.Text = StringTable.GetString(70934)
        '
        'CITEM_Replace
        '
        Me.CITEM_Replace.Enabled = False
        Me.CITEM_Replace.Name = StringTable.GetString(70952)
        Me.CITEM_Replace.Size = New System.Drawing.Size(160, 22)
        Me.CITEM_Replace.Text = StringTable.GetString(70982)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = StringTable.GetString(71006)
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(157, 6)
        '
        'CITEM_ConvTo
        '
        Me.CITEM_ConvTo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CITEM_UpperCase, Me.CITEM_LowerCase, Me.CITEM_SentenceCase, Me.CITEM_TitleCase, Me.ToolStripSeparator1, Me.CITEM_InvertedCase, Me.CITEM_ReversedCase, Me.ToolStripSeparator2, Me.ASCIIBINToolStripMenuItem1, Me.BINASCIIToolStripMenuItem1})
        Me.CITEM_ConvTo.Name = StringTable.GetString(71048)
        Me.CITEM_ConvTo.Size = New System.Drawing.Size(160, 22)
        Me.CITEM_ConvTo.Text = StringTable.GetString(71076)
        '
        'CITEM_UpperCase
        '
        Me.CITEM_UpperCase.Enabled = False
        Me.CITEM_UpperCase.Name = StringTable.GetString(71100)
        Me.CITEM_UpperCase.Size = New System.Drawing.Size(150, 22)
        Me.CITEM_UpperCase.Text = StringTable.GetString(71134)
        Me.CITEM_UpperCase.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'CITEM_LowerCase
        '
        Me.CITEM_LowerCase.Enabled = False
        Me.CITEM_LowerCase.Name = StringTable.GetString(71158)
        Me.CITEM_LowerCase.Size = New System.Drawing.Size(150, 22)
        Me.CITEM_LowerCase.Text = StringTable.GetString(71192)
        '
        'CITEM_SentenceCase
        '
        Me.CITEM_SentenceCase.Enabled = False
        Me.CITEM_SentenceCase.Name = StringTable.GetString(71216)
        Me.CITEM_SentenceCase.Size = New System.Drawing.Size(150, 22)
        Me.CITEM_SentenceCase.Text = StringTable.GetString(71256)
        '
        'CITEM_TitleCase
        '
        Me.CITEM_TitleCase.Enabled = False
        Me.CITEM_TitleCase.Name = StringTable.GetString(71286)
        Me.CITEM_TitleCase.Size = New System.Drawing.Size(150, 22)
        Me.CITEM_TitleCase.Text = StringTable.GetString(71320)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = StringTable.GetString(71344)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(147, 6)
        '
        'CITEM_InvertedCase
        '
        Me.CITEM_InvertedCase.Enabled = False
        Me.CITEM_InvertedCase.Name = StringTable.GetString(71386)
        Me.CITEM_InvertedCase.Size = New System.Drawing.Size(150, 22)
        Me.CITEM_InvertedCase.Text = StringTable.GetString(71426)
        '
        'CITEM_ReversedCase
        '
        Me.CITEM_ReversedCase.Enabled = False
        Me.CITEM_ReversedCase.Name = StringTable.GetString(71456)
        Me.CITEM_ReversedCase.Size = New System.Drawing.Size(150, 22)
        Me.CITEM_ReversedCase.Text = StringTable.GetString(71496)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = StringTable.GetString(71526)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(147, 6)
        '
        'ASCIIBINToolStripMenuItem1
        '
        Me.ASCIIBINToolStripMenuItem1.Enabled = False
        Me.ASCIIBINToolStripMenuItem1.Name = StringTable.GetString(71568)
        Me.ASCIIBINToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.ASCIIBINToolStripMenuItem1.Text = StringTable.GetString(71624)
        '
        'BINASCIIToolStripMenuItem1
        '
        Me.BINASCIIToolStripMenuItem1.Enabled = False
        Me.BINASCIIToolStripMenuItem1.Name = StringTable.GetString(71654)
        Me.BINASCIIToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.BINASCIIToolStripMenuItem1.Text = StringTable.GetString(71710)
        '
        'CITEM_Clips
        '
        Me.CITEM_Clips.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CITEM_CopyTo1, Me.CITEM_CopyTo2, Me.CITEM_CopyTo3, Me.CITEM_CopyTo4, Me.CITEM_CopyTo5, Me.CITEM_CopyTo6})
        Me.CITEM_Clips.Name = StringTable.GetString(71740)
        Me.CITEM_Clips.Size = New System.Drawing.Size(160, 22)
        Me.CITEM_Clips.Text = StringTable.GetString(71766)
        '
        'CITEM_CopyTo1
        '
        Me.CITEM_CopyTo1.Name = StringTable.GetString(71780)
        Me.CITEM_CopyTo1.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.CITEM_CopyTo1.Size = New System.Drawing.Size(197, 22)
        Me.CITEM_CopyTo1.Text = StringTable.GetString(71810)
        '
        'CITEM_CopyTo2
        '
        Me.CITEM_CopyTo2.Name = StringTable.GetString(71832)
        Me.CITEM_CopyTo2.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.CITEM_CopyTo2.Size = New System.Drawing.Size(197, 22)
        Me.CITEM_CopyTo2.Text = StringTable.GetString(71862)
        '
        'CITEM_CopyTo3
        '
        Me.CITEM_CopyTo3.Name = StringTable.GetString(71884)
        Me.CITEM_CopyTo3.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.CITEM_CopyTo3.Size = New System.Drawing.Size(197, 22)
        Me.CITEM_CopyTo3.Text = StringTable.GetString(71914)
        '
        'CITEM_CopyTo4
        '
        Me.CITEM_CopyTo4.Name = StringTable.GetString(71936)
        Me.CITEM_CopyTo4.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.CITEM_CopyTo4.Size = New System.Drawing.Size(197, 22)
        Me.CITEM_CopyTo4.Text = StringTable.GetString(71966)
        '
        'CITEM_CopyTo5
        '
        Me.CITEM_CopyTo5.Name = StringTable.GetString(71988)
        Me.CITEM_CopyTo5.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.CITEM_CopyTo5.Size = New System.Drawing.Size(197, 22)
        Me.CITEM_CopyTo5.Text = StringTable.GetString(72018)
        '
        'CITEM_CopyTo6
        '
        Me.CITEM_CopyTo6.Name = StringTable.GetString(72040)
        Me.CITEM_CopyTo6.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
        Me.CITEM_CopyTo6.Size = New System.Drawing.Size(197, 22)
        Me.CITEM_CopyTo6.Text = StringTable.GetString(72070)
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(535, 285)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.RulerControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.FormatBar)
        Me.Controls.Add(Me.SS1)
        Me.Font = New System.Drawing.Font(StringTable.GetString(72092), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(StringTable.GetString(72108)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(268, 286)
        Me.Name = StringTable.GetString(72132)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = StringTable.GetString(72150)
        Me.SS1.ResumeLayout(False)
        Me.SS1.PerformLayout()
        Me.FormatBar.ResumeLayout(False)
        Me.FormatBar.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
