Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents BINASCIIToolStripMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem113 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Insert As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_SpecialChar As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_OtherSymbols As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Copyright As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Registered As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Trademark As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem120 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_TimeDate As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_TimeOnly As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_DateOnly As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem124 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_LineAfter As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem126 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Image As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_URL As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem129 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Statistics As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_LoremIpsum As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Paragraph As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_ReadText As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_SpellCheck As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem138 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Align As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_AlignLeft As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_AlignCenter As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_AlignRight As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_LineIndent2 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_IndentNone As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem145 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuIndent5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuIndent10 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuIndent15 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuIndent20 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuIndent25 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_BulletIndent2 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_IndentNone2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents btIndent5 As System.Windows.Forms.MenuItem
    Friend WithEvents btIndent10 As System.Windows.Forms.MenuItem
    Friend WithEvents btIndent15 As System.Windows.Forms.MenuItem
    Friend WithEvents btIndent20 As System.Windows.Forms.MenuItem
    Friend WithEvents btIndent25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem158 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_MaxTextLength As System.Windows.Forms.MenuItem

    Friend WithEvents MenuItem161 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Find As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_Replace As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_GoTo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem166 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_SelectAll As System.Windows.Forms.MenuItem
End Class
