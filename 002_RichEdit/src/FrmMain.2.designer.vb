Partial Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Main Form Toolbar Components"
    Friend WithEvents TBAR_Subscript As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBAR_Superscript As System.Windows.Forms.ToolStripButton

    Friend WithEvents ToolStripSeparator56 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator57 As System.Windows.Forms.ToolStripSeparator

#End Region

#Region "Main Menu Items"
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MITEM_File As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_NewTab As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Tabs As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_DuplicateTab As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_CloseTab As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_CloseAllButThis As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_CloseAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_FileFormat As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_RichText As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_PlainText As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_PlainTextUni As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_FromFile As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_AppendFile As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_CompressFiles As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_FileAs As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_AllFiles As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_ACopyAs As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_ManageFiles As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_ToFTP As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_RecentFiles As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Language As System.Windows.Forms.MenuItem
    Friend WithEvents ArabicToolStripMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EnglishdefaultToolStripMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents TurkishToolStripMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_SaveAndExit As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents MITEM_Edit As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_MainOptions As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Undo As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Redo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Cut As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Copy As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Paste As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Delete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_DeleteFile As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_EmptyRecycleBin As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem

#End Region


End Class
