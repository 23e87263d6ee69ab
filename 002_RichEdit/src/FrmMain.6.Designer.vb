Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents MITEM_Window As System.Windows.Forms.MenuItem
  Friend WithEvents ITEM_Windows As System.Windows.Forms.MenuItem
  Friend WithEvents ITEM_CloseAllDocuments As System.Windows.Forms.MenuItem
  Friend WithEvents MITEM_More As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_SourceCodeEditor As System.Windows.Forms.MenuItem
    Friend WithEvents MITEM_Help As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Contents As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Readme As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_License As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem244 As System.Windows.Forms.MenuItem
  Friend WithEvents ITEM_Thanks As System.Windows.Forms.MenuItem
  Friend WithEvents ITEM_Changelog As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem248 As System.Windows.Forms.MenuItem
  Friend WithEvents ITEM_CheckUpdates As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem250 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_SystemInformation As System.Windows.Forms.MenuItem
  Friend WithEvents ITEM_CurrentFile As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Print As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_About As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents CITEM_NewTab As System.Windows.Forms.MenuItem
    Friend WithEvents CITEM_DuplicateTab As System.Windows.Forms.MenuItem
    Friend WithEvents CITEM_CloseTab As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents CITEM_CloseAllTabsButThis As System.Windows.Forms.MenuItem
    Friend WithEvents CITEM_CloseAllTabs As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
  Friend WithEvents HEXDecToolStripMenuItem As System.Windows.Forms.MenuItem
  Friend WithEvents DECHEXToolStripMenuItem As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem110 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
  Friend WithEvents ASCIIOctToolStripMenuItem As System.Windows.Forms.MenuItem
  Friend WithEvents OctASCIIToolStripMenuItem As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
  Friend WithEvents ASCIIBase64ToolStripMenuItem As System.Windows.Forms.MenuItem
  Friend WithEvents Base64ASCIIToolStripMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_More As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_ConvPanel As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Summary As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_ScrollToCaret As System.Windows.Forms.MenuItem
    Friend WithEvents TBAR_DecreaseIndent As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBAR_IncreaseIndent As System.Windows.Forms.ToolStripButton
    Friend WithEvents ITEM_ReloadFromDisk As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_MoveLineUp As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_MoveLineDown As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Open As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_FromWebSource As System.Windows.Forms.MenuItem
#End Region
End Class
