Imports FastColoredTextBoxNS

Partial Class FrmMainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMainForm))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem66 = New System.Windows.Forms.MenuItem()
        Me.MenuItem41 = New System.Windows.Forms.MenuItem()
        Me.MenuItem23 = New System.Windows.Forms.MenuItem()
        Me.MenuItem89 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem145 = New System.Windows.Forms.MenuItem()
        Me.MenuItem51 = New System.Windows.Forms.MenuItem()
        Me.MenuItem132 = New System.Windows.Forms.MenuItem()
        Me.MenuItem88 = New System.Windows.Forms.MenuItem()
        Me.MenuItem52 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem54 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem127 = New System.Windows.Forms.MenuItem()
        Me.MenuItem149 = New System.Windows.Forms.MenuItem()
        Me.MenuItem65 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.CutToolStripMenuItem2 = New System.Windows.Forms.MenuItem()
        Me.CopyToolStripMenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem147 = New System.Windows.Forms.MenuItem()
        Me.PasteToolStripMenuItem2 = New System.Windows.Forms.MenuItem()
        Me.DeleteToolStripMenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem26 = New System.Windows.Forms.MenuItem()
        Me.ClearClipboardToolStripMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem138 = New System.Windows.Forms.MenuItem()
        Me.MenuItem139 = New System.Windows.Forms.MenuItem()
        Me.MenuItem140 = New System.Windows.Forms.MenuItem()
        Me.MenuItem141 = New System.Windows.Forms.MenuItem()
        Me.MenuItem148 = New System.Windows.Forms.MenuItem()
        Me.MenuItem133 = New System.Windows.Forms.MenuItem()
        Me.MenuItem22 = New System.Windows.Forms.MenuItem()
        Me.MenuItem76 = New System.Windows.Forms.MenuItem()
        Me.MenuItem77 = New System.Windows.Forms.MenuItem()
        Me.MenuItem78 = New System.Windows.Forms.MenuItem()
        Me.MenuItem106 = New System.Windows.Forms.MenuItem()
        Me.MenuItem112 = New System.Windows.Forms.MenuItem()
        Me.MenuItem113 = New System.Windows.Forms.MenuItem()
        Me.MenuItem114 = New System.Windows.Forms.MenuItem()
        Me.MenuItem115 = New System.Windows.Forms.MenuItem()
        Me.MenuItem116 = New System.Windows.Forms.MenuItem()
        Me.MenuItem117 = New System.Windows.Forms.MenuItem()
        Me.MenuItem118 = New System.Windows.Forms.MenuItem()
        Me.MenuItem119 = New System.Windows.Forms.MenuItem()
        Me.MenuItem120 = New System.Windows.Forms.MenuItem()
        Me.MenuItem121 = New System.Windows.Forms.MenuItem()
        Me.MenuItem122 = New System.Windows.Forms.MenuItem()
        Me.MenuItem123 = New System.Windows.Forms.MenuItem()
        Me.MenuItem124 = New System.Windows.Forms.MenuItem()
        Me.MenuItem125 = New System.Windows.Forms.MenuItem()
        Me.MenuItem126 = New System.Windows.Forms.MenuItem()
        Me.MenuItem91 = New System.Windows.Forms.MenuItem()
        Me.MenuItem24 = New System.Windows.Forms.MenuItem()
        Me.MenuItem169 = New System.Windows.Forms.MenuItem()
        Me.MenuItem25 = New System.Windows.Forms.MenuItem()
        Me.MenuItem27 = New System.Windows.Forms.MenuItem()
        Me.MenuItem94 = New System.Windows.Forms.MenuItem()
        Me.MenuItem92 = New System.Windows.Forms.MenuItem()
        Me.MenuItem93 = New System.Windows.Forms.MenuItem()
        Me.MenuItem95 = New System.Windows.Forms.MenuItem()
        Me.MenuItem96 = New System.Windows.Forms.MenuItem()
        Me.MenuItem144 = New System.Windows.Forms.MenuItem()
        Me.MenuItem143 = New System.Windows.Forms.MenuItem()
        Me.MenuItem142 = New System.Windows.Forms.MenuItem()
        Me.MenuItem153 = New System.Windows.Forms.MenuItem()
        Me.MenuItem105 = New System.Windows.Forms.MenuItem()
        Me.MenuItem107 = New System.Windows.Forms.MenuItem()
        Me.MenuItem108 = New System.Windows.Forms.MenuItem()
        Me.MenuItem109 = New System.Windows.Forms.MenuItem()
        Me.MenuItem110 = New System.Windows.Forms.MenuItem()
        Me.MenuItem111 = New System.Windows.Forms.MenuItem()
        Me.MenuItem83 = New System.Windows.Forms.MenuItem()
        Me.MenuItem29 = New System.Windows.Forms.MenuItem()
        Me.MenuItem30 = New System.Windows.Forms.MenuItem()
        Me.MenuItem172 = New System.Windows.Forms.MenuItem()
        Me.MenuItem32 = New System.Windows.Forms.MenuItem()
        Me.MenuItem33 = New System.Windows.Forms.MenuItem()
        Me.MenuItem34 = New System.Windows.Forms.MenuItem()
        Me.MenuItem35 = New System.Windows.Forms.MenuItem()
        Me.MenuItem57 = New System.Windows.Forms.MenuItem()
        Me.MenuItem55 = New System.Windows.Forms.MenuItem()
        Me.MenuItem56 = New System.Windows.Forms.MenuItem()
        Me.MenuItem69 = New System.Windows.Forms.MenuItem()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.MenuItem67 = New System.Windows.Forms.MenuItem()
        Me.MenuItem68 = New System.Windows.Forms.MenuItem()
        Me.MenuItem36 = New System.Windows.Forms.MenuItem()
        Me.MenuItem128 = New System.Windows.Forms.MenuItem()
        Me.MenuItem129 = New System.Windows.Forms.MenuItem()
        Me.MenuItem130 = New System.Windows.Forms.MenuItem()
        Me.MenuItem38 = New System.Windows.Forms.MenuItem()
        Me.MenuItem39 = New System.Windows.Forms.MenuItem()
        Me.MenuItem40 = New System.Windows.Forms.MenuItem()
        Me.MenuItem86 = New System.Windows.Forms.MenuItem()
        Me.MenuItem87 = New System.Windows.Forms.MenuItem()
        Me.MenuItem37 = New System.Windows.Forms.MenuItem()
        Me.MenuItem164 = New System.Windows.Forms.MenuItem()
        Me.WordWrapMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem171 = New System.Windows.Forms.MenuItem()
        Me.MenuItem43 = New System.Windows.Forms.MenuItem()
        Me.MenuItem165 = New System.Windows.Forms.MenuItem()
        Me.MenuItem158 = New System.Windows.Forms.MenuItem()
        Me.MenuItem146 = New System.Windows.Forms.MenuItem()
        Me.MenuItem159 = New System.Windows.Forms.MenuItem()
        Me.MenuItem160 = New System.Windows.Forms.MenuItem()
        Me.MenuItem161 = New System.Windows.Forms.MenuItem()
        Me.MenuItem162 = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem72 = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.MenuItem73 = New System.Windows.Forms.MenuItem()
        Me.MenuItem157 = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuItem48 = New System.Windows.Forms.MenuItem()
        Me.MenuItem50 = New System.Windows.Forms.MenuItem()
        Me.MenuItem137 = New System.Windows.Forms.MenuItem()
        Me.MenuItem49 = New System.Windows.Forms.MenuItem()
        Me.MenuItem131 = New System.Windows.Forms.MenuItem()
        Me.MenuItem134 = New System.Windows.Forms.MenuItem()
        Me.MenuItem97 = New System.Windows.Forms.MenuItem()
        Me.MenuItem98 = New System.Windows.Forms.MenuItem()
        Me.MenuItem99 = New System.Windows.Forms.MenuItem()
        Me.MenuItem100 = New System.Windows.Forms.MenuItem()
        Me.MenuItem101 = New System.Windows.Forms.MenuItem()
        Me.MenuItem53 = New System.Windows.Forms.MenuItem()
        Me.MenuItem150 = New System.Windows.Forms.MenuItem()
        Me.MenuItem151 = New System.Windows.Forms.MenuItem()
        Me.MenuItem152 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.Custom1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem166 = New System.Windows.Forms.MenuItem()
        Me.AdaSyntaxMenuItem = New System.Windows.Forms.MenuItem()
        Me.AsmSyntaxMenuItem = New System.Windows.Forms.MenuItem()
        Me.AUTOIT1 = New System.Windows.Forms.MenuItem()
        Me.Batch1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem154 = New System.Windows.Forms.MenuItem()
        Me.Csharp1 = New System.Windows.Forms.MenuItem()
        Me.CppMenuItem = New System.Windows.Forms.MenuItem()
        Me.CSS1 = New System.Windows.Forms.MenuItem()
        Me.EIFFEL1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem75 = New System.Windows.Forms.MenuItem()
        Me.HASKELL1 = New System.Windows.Forms.MenuItem()
        Me.HtmlMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem163 = New System.Windows.Forms.MenuItem()
        Me.InfSyntaxMenuItem = New System.Windows.Forms.MenuItem()
        Me.IniMenuItem = New System.Windows.Forms.MenuItem()
        Me.JavaScriptMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.LISP1 = New System.Windows.Forms.MenuItem()
        Me.LuaMenuItem = New System.Windows.Forms.MenuItem()
        Me.ObjectiveCMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem155 = New System.Windows.Forms.MenuItem()
        Me.PASCAL1 = New System.Windows.Forms.MenuItem()
        Me.PERL1 = New System.Windows.Forms.MenuItem()
        Me.PhpMenuItem = New System.Windows.Forms.MenuItem()
        Me.PYTHON1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem156 = New System.Windows.Forms.MenuItem()
        Me.SCALA1 = New System.Windows.Forms.MenuItem()
        Me.SHELL1 = New System.Windows.Forms.MenuItem()
        Me.SQL1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem167 = New System.Windows.Forms.MenuItem()
        Me.VisualBasicMenuItem = New System.Windows.Forms.MenuItem()
        Me.VhdlSyntaxMenuItem = New System.Windows.Forms.MenuItem()
        Me.XML1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem82 = New System.Windows.Forms.MenuItem()
        Me.MenuItem103 = New System.Windows.Forms.MenuItem()
        Me.MenuItem74 = New System.Windows.Forms.MenuItem()
        Me.MenuItem135 = New System.Windows.Forms.MenuItem()
        Me.MenuItem102 = New System.Windows.Forms.MenuItem()
        Me.MenuItem84 = New System.Windows.Forms.MenuItem()
        Me.MenuItem104 = New System.Windows.Forms.MenuItem()
        Me.MenuItem85 = New System.Windows.Forms.MenuItem()
        Me.MenuItem28 = New System.Windows.Forms.MenuItem()
        Me.MenuItem71 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem42 = New System.Windows.Forms.MenuItem()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton14 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton17 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton18 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton15 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton16 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.CutToolStripMenuItem1 = New System.Windows.Forms.MenuItem()
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.MenuItem()
        Me.PasteToolStripMenuItem1 = New System.Windows.Forms.MenuItem()
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.SelectAllToolStripMenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem90 = New System.Windows.Forms.MenuItem()
        Me.MenuItem59 = New System.Windows.Forms.MenuItem()
        Me.MenuItem44 = New System.Windows.Forms.MenuItem()
        Me.MenuItem79 = New System.Windows.Forms.MenuItem()
        Me.MenuItem80 = New System.Windows.Forms.MenuItem()
        Me.MenuItem81 = New System.Windows.Forms.MenuItem()
        Me.MenuItem45 = New System.Windows.Forms.MenuItem()
        Me.MenuItem170 = New System.Windows.Forms.MenuItem()
        Me.MenuItem46 = New System.Windows.Forms.MenuItem()
        Me.MenuItem47 = New System.Windows.Forms.MenuItem()
        Me.MenuItem168 = New System.Windows.Forms.MenuItem()
        Me.MenuItem58 = New System.Windows.Forms.MenuItem()
        Me.MenuItem61 = New System.Windows.Forms.MenuItem()
        Me.MenuItem62 = New System.Windows.Forms.MenuItem()
        Me.MenuItem63 = New System.Windows.Forms.MenuItem()
        Me.MenuItem31 = New System.Windows.Forms.MenuItem()
        Me.MenuItem64 = New System.Windows.Forms.MenuItem()
        Me.MenuItem70 = New System.Windows.Forms.MenuItem()
        Me.MenuItem136 = New System.Windows.Forms.MenuItem()
        Me.MenuItem60 = New System.Windows.Forms.MenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New FarsiLibrary.Win.FATabStrip()
        Me.FaTabStripItem1 = New FarsiLibrary.Win.FATabStripItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.FastColoredTextBox1 = New FastColoredTextBoxNS.FastColoredTextBox()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.FaTabStripItem1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.FastColoredTextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem164, Me.MenuItem13, Me.MenuItem3, Me.MenuItem82, Me.MenuItem4})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem66, Me.MenuItem41, Me.MenuItem23, Me.MenuItem89, Me.MenuItem7, Me.MenuItem5, Me.MenuItem145, Me.MenuItem51, Me.MenuItem132, Me.MenuItem88, Me.MenuItem52, Me.MenuItem10, Me.MenuItem11, Me.MenuItem127, Me.MenuItem149, Me.MenuItem65, Me.MenuItem12})
        Me.MenuItem1.Text = "&File"
        '
        'MenuItem66
        '
        Me.MenuItem66.Index = 0
        Me.MenuItem66.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.MenuItem66.Text = "New Document"
        '
        'MenuItem41
        '
        Me.MenuItem41.Index = 1
        Me.MenuItem41.Shortcut = System.Windows.Forms.Shortcut.CtrlW
        Me.MenuItem41.Text = "New Window"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 2
        Me.MenuItem23.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.MenuItem23.Text = "Open..."
        '
        'MenuItem89
        '
        Me.MenuItem89.Enabled = False
        Me.MenuItem89.Index = 3
        Me.MenuItem89.Text = "Reload from Disk"
        '
        'MenuItem7
        '
        Me.MenuItem7.Enabled = False
        Me.MenuItem7.Index = 4
        Me.MenuItem7.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.MenuItem7.Text = "Save"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 5
        Me.MenuItem5.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftS
        Me.MenuItem5.Text = "Save As..."
        '
        'MenuItem145
        '
        Me.MenuItem145.Index = 6
        Me.MenuItem145.Text = "Close Document"
        '
        'MenuItem51
        '
        Me.MenuItem51.Index = 7
        Me.MenuItem51.Text = "-"
        '
        'MenuItem132
        '
        Me.MenuItem132.Enabled = False
        Me.MenuItem132.Index = 8
        Me.MenuItem132.Text = "Move to Recycle Bin"
        '
        'MenuItem88
        '
        Me.MenuItem88.Enabled = False
        Me.MenuItem88.Index = 9
        Me.MenuItem88.Text = "Open Containing Folder"
        '
        'MenuItem52
        '
        Me.MenuItem52.Enabled = False
        Me.MenuItem52.Index = 10
        Me.MenuItem52.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.MenuItem54})
        Me.MenuItem52.Text = "Export Current File"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 0
        Me.MenuItem8.Text = "HTML..."
        '
        'MenuItem54
        '
        Me.MenuItem54.Index = 1
        Me.MenuItem54.Text = "RTF..."
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 11
        Me.MenuItem10.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.MenuItem10.Text = "Print..."
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 12
        Me.MenuItem11.Text = "-"
        '
        'MenuItem127
        '
        Me.MenuItem127.Index = 13
        Me.MenuItem127.Text = "Recent Files"
        '
        'MenuItem149
        '
        Me.MenuItem149.Index = 14
        Me.MenuItem149.Text = "-"
        '
        'MenuItem65
        '
        Me.MenuItem65.Index = 15
        Me.MenuItem65.Text = "Restart"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 16
        Me.MenuItem12.Text = "Exit"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem18, Me.MenuItem138, Me.MenuItem22, Me.MenuItem76, Me.MenuItem91, Me.MenuItem105, Me.MenuItem83, Me.MenuItem29, Me.MenuItem30, Me.MenuItem172, Me.MenuItem32, Me.MenuItem33, Me.MenuItem34, Me.MenuItem35, Me.MenuItem57, Me.MenuItem55, Me.MenuItem56, Me.MenuItem69, Me.MenuItem20, Me.MenuItem67, Me.MenuItem68, Me.MenuItem36, Me.MenuItem128, Me.MenuItem38, Me.MenuItem37})
        Me.MenuItem2.Text = "&Edit"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 0
        Me.MenuItem18.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.MenuItem21, Me.CutToolStripMenuItem2, Me.CopyToolStripMenuItem2, Me.MenuItem147, Me.PasteToolStripMenuItem2, Me.DeleteToolStripMenuItem2, Me.MenuItem26, Me.ClearClipboardToolStripMenuItem})
        Me.MenuItem18.Text = "Main Options"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Enabled = False
        Me.UndoToolStripMenuItem.Index = 0
        Me.UndoToolStripMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Enabled = False
        Me.RedoToolStripMenuItem.Index = 1
        Me.RedoToolStripMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlY
        Me.RedoToolStripMenuItem.Text = "Redo"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 2
        Me.MenuItem21.Text = "-"
        '
        'CutToolStripMenuItem2
        '
        Me.CutToolStripMenuItem2.Enabled = False
        Me.CutToolStripMenuItem2.Index = 3
        Me.CutToolStripMenuItem2.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.CutToolStripMenuItem2.Text = "Cut"
        '
        'CopyToolStripMenuItem2
        '
        Me.CopyToolStripMenuItem2.Enabled = False
        Me.CopyToolStripMenuItem2.Index = 4
        Me.CopyToolStripMenuItem2.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.CopyToolStripMenuItem2.Text = "Copy"
        '
        'MenuItem147
        '
        Me.MenuItem147.Enabled = False
        Me.MenuItem147.Index = 5
        Me.MenuItem147.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftC
        Me.MenuItem147.Text = "Copy Append"
        '
        'PasteToolStripMenuItem2
        '
        Me.PasteToolStripMenuItem2.Index = 6
        Me.PasteToolStripMenuItem2.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.PasteToolStripMenuItem2.Text = "Paste"
        '
        'DeleteToolStripMenuItem2
        '
        Me.DeleteToolStripMenuItem2.Enabled = False
        Me.DeleteToolStripMenuItem2.Index = 7
        Me.DeleteToolStripMenuItem2.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.DeleteToolStripMenuItem2.Text = "Delete"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 8
        Me.MenuItem26.Text = "-"
        '
        'ClearClipboardToolStripMenuItem
        '
        Me.ClearClipboardToolStripMenuItem.Index = 9
        Me.ClearClipboardToolStripMenuItem.Text = "Clear Clipboard"
        '
        'MenuItem138
        '
        Me.MenuItem138.Index = 1
        Me.MenuItem138.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem139, Me.MenuItem140, Me.MenuItem141, Me.MenuItem148, Me.MenuItem133})
        Me.MenuItem138.Text = "Copy to Clipboard"
        '
        'MenuItem139
        '
        Me.MenuItem139.Index = 0
        Me.MenuItem139.Text = "File Name"
        '
        'MenuItem140
        '
        Me.MenuItem140.Index = 1
        Me.MenuItem140.Text = "File Path"
        '
        'MenuItem141
        '
        Me.MenuItem141.Index = 2
        Me.MenuItem141.Text = "File Directory"
        '
        'MenuItem148
        '
        Me.MenuItem148.Index = 3
        Me.MenuItem148.Text = "-"
        '
        'MenuItem133
        '
        Me.MenuItem133.Enabled = False
        Me.MenuItem133.Index = 4
        Me.MenuItem133.Text = "File As RTF"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 2
        Me.MenuItem22.Text = "-"
        '
        'MenuItem76
        '
        Me.MenuItem76.Index = 3
        Me.MenuItem76.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem77, Me.MenuItem78, Me.MenuItem106, Me.MenuItem112})
        Me.MenuItem76.Text = "Text Case Conversion"
        '
        'MenuItem77
        '
        Me.MenuItem77.Index = 0
        Me.MenuItem77.Text = "To Upper"
        '
        'MenuItem78
        '
        Me.MenuItem78.Index = 1
        Me.MenuItem78.Text = "To Lower"
        '
        'MenuItem106
        '
        Me.MenuItem106.Index = 2
        Me.MenuItem106.Text = "-"
        '
        'MenuItem112
        '
        Me.MenuItem112.Index = 3
        Me.MenuItem112.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem113, Me.MenuItem114, Me.MenuItem115, Me.MenuItem116, Me.MenuItem117, Me.MenuItem118, Me.MenuItem119, Me.MenuItem120, Me.MenuItem121, Me.MenuItem122, Me.MenuItem123, Me.MenuItem124, Me.MenuItem125, Me.MenuItem126})
        Me.MenuItem112.Text = "More"
        '
        'MenuItem113
        '
        Me.MenuItem113.Enabled = False
        Me.MenuItem113.Index = 0
        Me.MenuItem113.Text = "ASCII --> HEX"
        '
        'MenuItem114
        '
        Me.MenuItem114.Enabled = False
        Me.MenuItem114.Index = 1
        Me.MenuItem114.Text = "HEX --> ASCII"
        '
        'MenuItem115
        '
        Me.MenuItem115.Index = 2
        Me.MenuItem115.Text = "-"
        '
        'MenuItem116
        '
        Me.MenuItem116.Enabled = False
        Me.MenuItem116.Index = 3
        Me.MenuItem116.Text = "ASCII --> DEC"
        '
        'MenuItem117
        '
        Me.MenuItem117.Enabled = False
        Me.MenuItem117.Index = 4
        Me.MenuItem117.Text = "DEC --> ASCII"
        '
        'MenuItem118
        '
        Me.MenuItem118.Index = 5
        Me.MenuItem118.Text = "-"
        '
        'MenuItem119
        '
        Me.MenuItem119.Enabled = False
        Me.MenuItem119.Index = 6
        Me.MenuItem119.Text = "ASCII --> BIN"
        '
        'MenuItem120
        '
        Me.MenuItem120.Enabled = False
        Me.MenuItem120.Index = 7
        Me.MenuItem120.Text = "BIN --> ASCII"
        '
        'MenuItem121
        '
        Me.MenuItem121.Index = 8
        Me.MenuItem121.Text = "-"
        '
        'MenuItem122
        '
        Me.MenuItem122.Enabled = False
        Me.MenuItem122.Index = 9
        Me.MenuItem122.Text = "ASCII --> OCT"
        '
        'MenuItem123
        '
        Me.MenuItem123.Enabled = False
        Me.MenuItem123.Index = 10
        Me.MenuItem123.Text = "OCT --> ASCII"
        '
        'MenuItem124
        '
        Me.MenuItem124.Index = 11
        Me.MenuItem124.Text = "-"
        '
        'MenuItem125
        '
        Me.MenuItem125.Enabled = False
        Me.MenuItem125.Index = 12
        Me.MenuItem125.Text = "ASCII --> Base64"
        '
        'MenuItem126
        '
        Me.MenuItem126.Enabled = False
        Me.MenuItem126.Index = 13
        Me.MenuItem126.Text = "Base64 --> ASCII"
        '
        'MenuItem91
        '
        Me.MenuItem91.Index = 4
        Me.MenuItem91.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem24, Me.MenuItem169, Me.MenuItem25, Me.MenuItem27, Me.MenuItem94, Me.MenuItem92, Me.MenuItem93, Me.MenuItem95, Me.MenuItem96, Me.MenuItem144, Me.MenuItem143, Me.MenuItem142, Me.MenuItem153})
        Me.MenuItem91.Text = "Line Operations"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 0
        Me.MenuItem24.Shortcut = System.Windows.Forms.Shortcut.Ctrl1
        Me.MenuItem24.Text = "Comment Selected Line"
        '
        'MenuItem169
        '
        Me.MenuItem169.Index = 1
        Me.MenuItem169.Text = "Uncomment Selected Line"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 2
        Me.MenuItem25.Shortcut = System.Windows.Forms.Shortcut.Ctrl2
        Me.MenuItem25.Text = "Clone Line"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 3
        Me.MenuItem27.Shortcut = System.Windows.Forms.Shortcut.Ctrl3
        Me.MenuItem27.Text = "Clone Line and Comment"
        '
        'MenuItem94
        '
        Me.MenuItem94.Index = 4
        Me.MenuItem94.Text = "-"
        '
        'MenuItem92
        '
        Me.MenuItem92.Index = 5
        Me.MenuItem92.Shortcut = System.Windows.Forms.Shortcut.Ctrl4
        Me.MenuItem92.Text = "Move Selected Line Up"
        '
        'MenuItem93
        '
        Me.MenuItem93.Index = 6
        Me.MenuItem93.Shortcut = System.Windows.Forms.Shortcut.Ctrl5
        Me.MenuItem93.Text = "Move Selected Line Down"
        '
        'MenuItem95
        '
        Me.MenuItem95.Index = 7
        Me.MenuItem95.Text = "-"
        '
        'MenuItem96
        '
        Me.MenuItem96.Index = 8
        Me.MenuItem96.Shortcut = System.Windows.Forms.Shortcut.Ctrl6
        Me.MenuItem96.Text = "Duplicate Selected Line"
        '
        'MenuItem144
        '
        Me.MenuItem144.Index = 9
        Me.MenuItem144.Text = "-"
        '
        'MenuItem143
        '
        Me.MenuItem143.Index = 10
        Me.MenuItem143.Shortcut = System.Windows.Forms.Shortcut.Ctrl7
        Me.MenuItem143.Text = "Trim Leading Space"
        '
        'MenuItem142
        '
        Me.MenuItem142.Index = 11
        Me.MenuItem142.Shortcut = System.Windows.Forms.Shortcut.Ctrl8
        Me.MenuItem142.Text = "Trim Trailing Space"
        '
        'MenuItem153
        '
        Me.MenuItem153.Index = 12
        Me.MenuItem153.Shortcut = System.Windows.Forms.Shortcut.Ctrl9
        Me.MenuItem153.Text = "Trim Leading and Trailing Space"
        '
        'MenuItem105
        '
        Me.MenuItem105.Index = 5
        Me.MenuItem105.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem107, Me.MenuItem108, Me.MenuItem109, Me.MenuItem110, Me.MenuItem111})
        Me.MenuItem105.Text = "Blank Operations"
        '
        'MenuItem107
        '
        Me.MenuItem107.Index = 0
        Me.MenuItem107.Text = "TAB to Space"
        '
        'MenuItem108
        '
        Me.MenuItem108.Index = 1
        Me.MenuItem108.Text = "Space to TAB"
        '
        'MenuItem109
        '
        Me.MenuItem109.Index = 2
        Me.MenuItem109.Text = "-"
        '
        'MenuItem110
        '
        Me.MenuItem110.Index = 3
        Me.MenuItem110.Text = "Space to New Line"
        '
        'MenuItem111
        '
        Me.MenuItem111.Index = 4
        Me.MenuItem111.Text = "New Line to Space"
        '
        'MenuItem83
        '
        Me.MenuItem83.Index = 6
        Me.MenuItem83.Text = "-"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 7
        Me.MenuItem29.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.MenuItem29.Text = "Bookmark Line"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 8
        Me.MenuItem30.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftB
        Me.MenuItem30.Text = "Unbookmark Line"
        '
        'MenuItem172
        '
        Me.MenuItem172.Index = 9
        Me.MenuItem172.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.MenuItem172.Text = "View Bookmarks..."
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 10
        Me.MenuItem32.Text = "-"
        '
        'MenuItem33
        '
        Me.MenuItem33.Enabled = False
        Me.MenuItem33.Index = 11
        Me.MenuItem33.Text = "AutoIndent Selected Text"
        '
        'MenuItem34
        '
        Me.MenuItem34.Index = 12
        Me.MenuItem34.Shortcut = System.Windows.Forms.Shortcut.ShiftIns
        Me.MenuItem34.Text = "Increase Indent"
        '
        'MenuItem35
        '
        Me.MenuItem35.Index = 13
        Me.MenuItem35.Shortcut = System.Windows.Forms.Shortcut.ShiftDel
        Me.MenuItem35.Text = "Decrease Indent"
        '
        'MenuItem57
        '
        Me.MenuItem57.Index = 14
        Me.MenuItem57.Text = "-"
        '
        'MenuItem55
        '
        Me.MenuItem55.Enabled = False
        Me.MenuItem55.Index = 15
        Me.MenuItem55.Text = "Expand All #Region"
        '
        'MenuItem56
        '
        Me.MenuItem56.Enabled = False
        Me.MenuItem56.Index = 16
        Me.MenuItem56.Text = "Collapse All #Region"
        '
        'MenuItem69
        '
        Me.MenuItem69.Index = 17
        Me.MenuItem69.Text = "-"
        '
        'MenuItem20
        '
        Me.MenuItem20.Enabled = False
        Me.MenuItem20.Index = 18
        Me.MenuItem20.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.MenuItem20.Text = "Find..."
        '
        'MenuItem67
        '
        Me.MenuItem67.Enabled = False
        Me.MenuItem67.Index = 19
        Me.MenuItem67.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.MenuItem67.Text = "Replace..."
        '
        'MenuItem68
        '
        Me.MenuItem68.Index = 20
        Me.MenuItem68.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.MenuItem68.Text = "Go To Line..."
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 21
        Me.MenuItem36.Text = "-"
        '
        'MenuItem128
        '
        Me.MenuItem128.Index = 22
        Me.MenuItem128.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem129, Me.MenuItem130})
        Me.MenuItem128.Text = "Move Caret"
        '
        'MenuItem129
        '
        Me.MenuItem129.Index = 0
        Me.MenuItem129.Text = "Beginning of Document"
        '
        'MenuItem130
        '
        Me.MenuItem130.Index = 1
        Me.MenuItem130.Text = "End of Document"
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 23
        Me.MenuItem38.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem39, Me.MenuItem40, Me.MenuItem86, Me.MenuItem87})
        Me.MenuItem38.Text = "Macros"
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 0
        Me.MenuItem39.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.MenuItem39.Text = "Start/Stop Recording"
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 1
        Me.MenuItem40.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.MenuItem40.Text = "Excute Macro"
        '
        'MenuItem86
        '
        Me.MenuItem86.Index = 2
        Me.MenuItem86.Text = "-"
        '
        'MenuItem87
        '
        Me.MenuItem87.Index = 3
        Me.MenuItem87.Text = "Clear Macro Data"
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 24
        Me.MenuItem37.Text = "Set Read-Only"
        '
        'MenuItem164
        '
        Me.MenuItem164.Index = 2
        Me.MenuItem164.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.WordWrapMenuItem, Me.MenuItem171, Me.MenuItem43, Me.MenuItem165, Me.MenuItem158})
        Me.MenuItem164.Text = "&Format"
        '
        'WordWrapMenuItem
        '
        Me.WordWrapMenuItem.Checked = True
        Me.WordWrapMenuItem.Index = 0
        Me.WordWrapMenuItem.Text = "WordWrap"
        '
        'MenuItem171
        '
        Me.MenuItem171.Index = 1
        Me.MenuItem171.Text = "Wide Caret"
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 2
        Me.MenuItem43.Text = "Virtual Space"
        '
        'MenuItem165
        '
        Me.MenuItem165.Index = 3
        Me.MenuItem165.Text = "-"
        '
        'MenuItem158
        '
        Me.MenuItem158.Index = 4
        Me.MenuItem158.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem146, Me.MenuItem159, Me.MenuItem160})
        Me.MenuItem158.Text = "Brackets"
        '
        'MenuItem146
        '
        Me.MenuItem146.Checked = True
        Me.MenuItem146.Index = 0
        Me.MenuItem146.Text = "Auto Complete Brackets"
        '
        'MenuItem159
        '
        Me.MenuItem159.Index = 1
        Me.MenuItem159.Text = "-"
        '
        'MenuItem160
        '
        Me.MenuItem160.Index = 2
        Me.MenuItem160.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem161, Me.MenuItem162})
        Me.MenuItem160.Text = "Brackets Highlighting"
        '
        'MenuItem161
        '
        Me.MenuItem161.Checked = True
        Me.MenuItem161.Index = 0
        Me.MenuItem161.Text = "Inside"
        '
        'MenuItem162
        '
        Me.MenuItem162.Index = 1
        Me.MenuItem162.Text = "Outside"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 3
        Me.MenuItem13.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem14, Me.MenuItem15, Me.MenuItem72, Me.MenuItem16, Me.MenuItem73, Me.MenuItem157, Me.MenuItem17, Me.MenuItem48, Me.MenuItem50, Me.MenuItem137, Me.MenuItem49, Me.MenuItem131, Me.MenuItem134, Me.MenuItem97, Me.MenuItem53})
        Me.MenuItem13.Text = "&View"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 0
        Me.MenuItem14.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.MenuItem14.Text = "Top Most"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 1
        Me.MenuItem15.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.MenuItem15.Text = "Full Screen"
        '
        'MenuItem72
        '
        Me.MenuItem72.Index = 2
        Me.MenuItem72.Text = "Dock to Screen Corner"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 3
        Me.MenuItem16.Text = "-"
        '
        'MenuItem73
        '
        Me.MenuItem73.Checked = True
        Me.MenuItem73.Index = 4
        Me.MenuItem73.Text = "Toolbar"
        '
        'MenuItem157
        '
        Me.MenuItem157.Checked = True
        Me.MenuItem157.Index = 5
        Me.MenuItem157.Text = "Statusbar"
        '
        'MenuItem17
        '
        Me.MenuItem17.Checked = True
        Me.MenuItem17.Index = 6
        Me.MenuItem17.Text = "Line Numbers"
        '
        'MenuItem48
        '
        Me.MenuItem48.Checked = True
        Me.MenuItem48.Index = 7
        Me.MenuItem48.Text = "Folding Lines"
        '
        'MenuItem50
        '
        Me.MenuItem50.Checked = True
        Me.MenuItem50.Index = 8
        Me.MenuItem50.Text = "Highlight Current Line"
        '
        'MenuItem137
        '
        Me.MenuItem137.Index = 9
        Me.MenuItem137.Text = "Show Document Map"
        '
        'MenuItem49
        '
        Me.MenuItem49.Index = 10
        Me.MenuItem49.Text = "-"
        '
        'MenuItem131
        '
        Me.MenuItem131.Index = 11
        Me.MenuItem131.Text = "File Summary..."
        '
        'MenuItem134
        '
        Me.MenuItem134.Index = 12
        Me.MenuItem134.Text = "-"
        '
        'MenuItem97
        '
        Me.MenuItem97.Index = 13
        Me.MenuItem97.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem98, Me.MenuItem99, Me.MenuItem100, Me.MenuItem101})
        Me.MenuItem97.Text = "Zoom Level"
        '
        'MenuItem98
        '
        Me.MenuItem98.Index = 0
        Me.MenuItem98.Shortcut = System.Windows.Forms.Shortcut.Alt9
        Me.MenuItem98.Text = "Zoom In"
        '
        'MenuItem99
        '
        Me.MenuItem99.Index = 1
        Me.MenuItem99.Shortcut = System.Windows.Forms.Shortcut.Alt0
        Me.MenuItem99.Text = "Zoom Out"
        '
        'MenuItem100
        '
        Me.MenuItem100.Index = 2
        Me.MenuItem100.Text = "-"
        '
        'MenuItem101
        '
        Me.MenuItem101.Index = 3
        Me.MenuItem101.Text = "Restore Default"
        '
        'MenuItem53
        '
        Me.MenuItem53.Index = 14
        Me.MenuItem53.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem150, Me.MenuItem151, Me.MenuItem152})
        Me.MenuItem53.Text = "Text Area Theme"
        '
        'MenuItem150
        '
        Me.MenuItem150.Checked = True
        Me.MenuItem150.Index = 0
        Me.MenuItem150.Text = "Default"
        '
        'MenuItem151
        '
        Me.MenuItem151.Index = 1
        Me.MenuItem151.Text = "-"
        '
        'MenuItem152
        '
        Me.MenuItem152.Index = 2
        Me.MenuItem152.Text = "Dark"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 4
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Custom1, Me.MenuItem6, Me.MenuItem166, Me.Batch1, Me.MenuItem154, Me.EIFFEL1, Me.MenuItem75, Me.MenuItem163, Me.JavaScriptMenuItem, Me.MenuItem9, Me.ObjectiveCMenuItem, Me.MenuItem155, Me.MenuItem156, Me.MenuItem167, Me.XML1})
        Me.MenuItem3.Text = "&Language"
        '
        'Custom1
        '
        Me.Custom1.Checked = True
        Me.Custom1.Index = 0
        Me.Custom1.Text = "Text"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "-"
        '
        'MenuItem166
        '
        Me.MenuItem166.Index = 2
        Me.MenuItem166.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AdaSyntaxMenuItem, Me.AsmSyntaxMenuItem, Me.AUTOIT1})
        Me.MenuItem166.Text = "A"
        '
        'AdaSyntaxMenuItem
        '
        Me.AdaSyntaxMenuItem.Index = 0
        Me.AdaSyntaxMenuItem.Text = "Ada"
        '
        'AsmSyntaxMenuItem
        '
        Me.AsmSyntaxMenuItem.Index = 1
        Me.AsmSyntaxMenuItem.Text = "Assembly"
        '
        'AUTOIT1
        '
        Me.AUTOIT1.Index = 2
        Me.AUTOIT1.Text = "AutoIt"
        '
        'Batch1
        '
        Me.Batch1.Index = 3
        Me.Batch1.Text = "Batch"
        '
        'MenuItem154
        '
        Me.MenuItem154.Index = 4
        Me.MenuItem154.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Csharp1, Me.CppMenuItem, Me.CSS1})
        Me.MenuItem154.Text = "C"
        '
        'Csharp1
        '
        Me.Csharp1.Index = 0
        Me.Csharp1.Text = "C#"
        '
        'CppMenuItem
        '
        Me.CppMenuItem.Index = 1
        Me.CppMenuItem.Text = "C++"
        '
        'CSS1
        '
        Me.CSS1.Index = 2
        Me.CSS1.Text = "CSS"
        '
        'EIFFEL1
        '
        Me.EIFFEL1.Index = 5
        Me.EIFFEL1.Text = "Eiffel"
        '
        'MenuItem75
        '
        Me.MenuItem75.Index = 6
        Me.MenuItem75.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.HASKELL1, Me.HtmlMenuItem})
        Me.MenuItem75.Text = "H"
        '
        'HASKELL1
        '
        Me.HASKELL1.Index = 0
        Me.HASKELL1.Text = "Haskell"
        '
        'HtmlMenuItem
        '
        Me.HtmlMenuItem.Index = 1
        Me.HtmlMenuItem.Text = "HTML"
        '
        'MenuItem163
        '
        Me.MenuItem163.Index = 7
        Me.MenuItem163.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.InfSyntaxMenuItem, Me.IniMenuItem})
        Me.MenuItem163.Text = "I"
        '
        'InfSyntaxMenuItem
        '
        Me.InfSyntaxMenuItem.Index = 0
        Me.InfSyntaxMenuItem.Text = "INF"
        '
        'IniMenuItem
        '
        Me.IniMenuItem.Index = 1
        Me.IniMenuItem.Text = "INI"
        '
        'JavaScriptMenuItem
        '
        Me.JavaScriptMenuItem.Index = 8
        Me.JavaScriptMenuItem.Text = "JS"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 9
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LISP1, Me.LuaMenuItem})
        Me.MenuItem9.Text = "L"
        '
        'LISP1
        '
        Me.LISP1.Index = 0
        Me.LISP1.Text = "LISP"
        '
        'LuaMenuItem
        '
        Me.LuaMenuItem.Index = 1
        Me.LuaMenuItem.Text = "Lua"
        '
        'ObjectiveCMenuItem
        '
        Me.ObjectiveCMenuItem.Index = 10
        Me.ObjectiveCMenuItem.Text = "Obj-C"
        '
        'MenuItem155
        '
        Me.MenuItem155.Index = 11
        Me.MenuItem155.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.PASCAL1, Me.PERL1, Me.PhpMenuItem, Me.PYTHON1})
        Me.MenuItem155.Text = "P"
        '
        'PASCAL1
        '
        Me.PASCAL1.Index = 0
        Me.PASCAL1.Text = "Pascal"
        '
        'PERL1
        '
        Me.PERL1.Index = 1
        Me.PERL1.Text = "Perl"
        '
        'PhpMenuItem
        '
        Me.PhpMenuItem.Index = 2
        Me.PhpMenuItem.Text = "PHP"
        '
        'PYTHON1
        '
        Me.PYTHON1.Index = 3
        Me.PYTHON1.Text = "Python"
        '
        'MenuItem156
        '
        Me.MenuItem156.Index = 12
        Me.MenuItem156.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.SCALA1, Me.SHELL1, Me.SQL1})
        Me.MenuItem156.Text = "S"
        '
        'SCALA1
        '
        Me.SCALA1.Index = 0
        Me.SCALA1.Text = "Scala"
        '
        'SHELL1
        '
        Me.SHELL1.Index = 1
        Me.SHELL1.Text = "Shell"
        '
        'SQL1
        '
        Me.SQL1.Index = 2
        Me.SQL1.Text = "SQL"
        '
        'MenuItem167
        '
        Me.MenuItem167.Index = 13
        Me.MenuItem167.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.VisualBasicMenuItem, Me.VhdlSyntaxMenuItem})
        Me.MenuItem167.Text = "V"
        '
        'VisualBasicMenuItem
        '
        Me.VisualBasicMenuItem.Index = 0
        Me.VisualBasicMenuItem.Text = "VB"
        '
        'VhdlSyntaxMenuItem
        '
        Me.VhdlSyntaxMenuItem.Index = 1
        Me.VhdlSyntaxMenuItem.Text = "VHDL"
        '
        'XML1
        '
        Me.XML1.Index = 14
        Me.XML1.Text = "XML"
        '
        'MenuItem82
        '
        Me.MenuItem82.Index = 5
        Me.MenuItem82.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem103, Me.MenuItem74, Me.MenuItem135, Me.MenuItem102, Me.MenuItem84, Me.MenuItem104, Me.MenuItem85, Me.MenuItem28, Me.MenuItem71})
        Me.MenuItem82.Text = "&More"
        '
        'MenuItem103
        '
        Me.MenuItem103.Index = 0
        Me.MenuItem103.Text = "Screenshot Text Area"
        '
        'MenuItem74
        '
        Me.MenuItem74.Index = 1
        Me.MenuItem74.Text = "Win Context Menu Integration"
        '
        'MenuItem135
        '
        Me.MenuItem135.Index = 2
        Me.MenuItem135.Text = "Auto-Open Last File on Program Start"
        '
        'MenuItem102
        '
        Me.MenuItem102.Index = 3
        Me.MenuItem102.Text = "-"
        '
        'MenuItem84
        '
        Me.MenuItem84.Index = 4
        Me.MenuItem84.Shortcut = System.Windows.Forms.Shortcut.AltF1
        Me.MenuItem84.Text = "Google Search"
        '
        'MenuItem104
        '
        Me.MenuItem104.Index = 5
        Me.MenuItem104.Shortcut = System.Windows.Forms.Shortcut.AltF2
        Me.MenuItem104.Text = "Yahoo Search"
        '
        'MenuItem85
        '
        Me.MenuItem85.Index = 6
        Me.MenuItem85.Shortcut = System.Windows.Forms.Shortcut.AltF3
        Me.MenuItem85.Text = "Wikipedia Search"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 7
        Me.MenuItem28.Text = "-"
        '
        'MenuItem71
        '
        Me.MenuItem71.Index = 8
        Me.MenuItem71.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.MenuItem71.Text = "Execute Code..."
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem42})
        Me.MenuItem4.Text = "&Help"
        '
        'MenuItem42
        '
        Me.MenuItem42.Index = 0
        Me.MenuItem42.Text = "About"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 193)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel4, Me.StatusBarPanel2, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(384, 22)
        Me.StatusBar1.TabIndex = 0
        Me.StatusBar1.Visible = False
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Text = "Length: 0 Lines: 0"
        Me.StatusBarPanel1.Width = 104
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel4.Name = "StatusBarPanel4"
        Me.StatusBarPanel4.Text = "Ln: 1 Col: 1"
        Me.StatusBarPanel4.Width = 108
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Text = "Syntax:"
        Me.StatusBarPanel2.Width = 108
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Text = "Zoom:"
        Me.StatusBarPanel3.Width = 46
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12, Me.ToolBarButton13, Me.ToolBarButton14, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton17, Me.ToolBarButton18, Me.ToolBarButton15, Me.ToolBarButton16})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(384, 28)
        Me.ToolBar1.TabIndex = 1
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Pushed = True
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 0
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.ToolTipText = "New"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 1
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.ToolTipText = "Open"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 2
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.ToolTipText = "Save"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 4
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.ToolTipText = "Print"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Enabled = False
        Me.ToolBarButton12.ImageIndex = 5
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.ToolTipText = "Cut"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.Enabled = False
        Me.ToolBarButton13.ImageIndex = 6
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.ToolTipText = "Copy"
        '
        'ToolBarButton14
        '
        Me.ToolBarButton14.Enabled = False
        Me.ToolBarButton14.ImageIndex = 7
        Me.ToolBarButton14.Name = "ToolBarButton14"
        Me.ToolBarButton14.ToolTipText = "Paste"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Enabled = False
        Me.ToolBarButton6.ImageIndex = 8
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.ToolTipText = "Undo"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Enabled = False
        Me.ToolBarButton7.ImageIndex = 9
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.ToolTipText = "Redo"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 10
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.ToolTipText = "Add Bookmark"
        '
        'ToolBarButton17
        '
        Me.ToolBarButton17.ImageIndex = 11
        Me.ToolBarButton17.Name = "ToolBarButton17"
        Me.ToolBarButton17.ToolTipText = "Remove Bookmark"
        '
        'ToolBarButton18
        '
        Me.ToolBarButton18.Name = "ToolBarButton18"
        Me.ToolBarButton18.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton15
        '
        Me.ToolBarButton15.ImageIndex = 12
        Me.ToolBarButton15.Name = "ToolBarButton15"
        Me.ToolBarButton15.Pushed = True
        Me.ToolBarButton15.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton15.ToolTipText = "WordWrap"
        '
        'ToolBarButton16
        '
        Me.ToolBarButton16.ImageIndex = 13
        Me.ToolBarButton16.Name = "ToolBarButton16"
        Me.ToolBarButton16.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton16.ToolTipText = "Read-Only"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Empty Doc.png")
        Me.ImageList1.Images.SetKeyName(1, "Folder.png")
        Me.ImageList1.Images.SetKeyName(2, "Save.png")
        Me.ImageList1.Images.SetKeyName(3, "Page Layout.png")
        Me.ImageList1.Images.SetKeyName(4, "Print.png")
        Me.ImageList1.Images.SetKeyName(5, "Cut.png")
        Me.ImageList1.Images.SetKeyName(6, "Copy.png")
        Me.ImageList1.Images.SetKeyName(7, "Clipboard Paste.png")
        Me.ImageList1.Images.SetKeyName(8, "Undo.png")
        Me.ImageList1.Images.SetKeyName(9, "Redo.png")
        Me.ImageList1.Images.SetKeyName(10, "Add BK.png")
        Me.ImageList1.Images.SetKeyName(11, "Remove BK.png")
        Me.ImageList1.Images.SetKeyName(12, "Two-Hand Arrow.png")
        Me.ImageList1.Images.SetKeyName(13, "CheckBox.png")
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CutToolStripMenuItem1, Me.CopyToolStripMenuItem1, Me.PasteToolStripMenuItem1, Me.DeleteToolStripMenuItem1, Me.MenuItem19, Me.SelectAllToolStripMenuItem1, Me.MenuItem90, Me.MenuItem59, Me.MenuItem44, Me.MenuItem79, Me.MenuItem45, Me.MenuItem170, Me.MenuItem46, Me.MenuItem47, Me.MenuItem168, Me.MenuItem58, Me.MenuItem61, Me.MenuItem60})
        '
        'CutToolStripMenuItem1
        '
        Me.CutToolStripMenuItem1.Enabled = False
        Me.CutToolStripMenuItem1.Index = 0
        Me.CutToolStripMenuItem1.Text = "Cut"
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.Enabled = False
        Me.CopyToolStripMenuItem1.Index = 1
        Me.CopyToolStripMenuItem1.Text = "Copy"
        '
        'PasteToolStripMenuItem1
        '
        Me.PasteToolStripMenuItem1.Index = 2
        Me.PasteToolStripMenuItem1.Text = "Paste"
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Enabled = False
        Me.DeleteToolStripMenuItem1.Index = 3
        Me.DeleteToolStripMenuItem1.Text = "Delete"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 4
        Me.MenuItem19.Text = "-"
        '
        'SelectAllToolStripMenuItem1
        '
        Me.SelectAllToolStripMenuItem1.Index = 5
        Me.SelectAllToolStripMenuItem1.Text = "Select All"
        '
        'MenuItem90
        '
        Me.MenuItem90.Enabled = False
        Me.MenuItem90.Index = 6
        Me.MenuItem90.Text = "Fold Selected Text"
        '
        'MenuItem59
        '
        Me.MenuItem59.Index = 7
        Me.MenuItem59.Text = "Read Only [selected text]"
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 8
        Me.MenuItem44.Text = "-"
        '
        'MenuItem79
        '
        Me.MenuItem79.Enabled = False
        Me.MenuItem79.Index = 9
        Me.MenuItem79.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem80, Me.MenuItem81})
        Me.MenuItem79.Text = "Text Case Conversion"
        '
        'MenuItem80
        '
        Me.MenuItem80.Index = 0
        Me.MenuItem80.Text = "To Upper"
        '
        'MenuItem81
        '
        Me.MenuItem81.Index = 1
        Me.MenuItem81.Text = "To Lower"
        '
        'MenuItem45
        '
        Me.MenuItem45.Enabled = False
        Me.MenuItem45.Index = 10
        Me.MenuItem45.Text = "Comment Selected Line"
        '
        'MenuItem170
        '
        Me.MenuItem170.Enabled = False
        Me.MenuItem170.Index = 11
        Me.MenuItem170.Text = "Uncomment Selected Line"
        '
        'MenuItem46
        '
        Me.MenuItem46.Enabled = False
        Me.MenuItem46.Index = 12
        Me.MenuItem46.Text = "Clone Line"
        '
        'MenuItem47
        '
        Me.MenuItem47.Enabled = False
        Me.MenuItem47.Index = 13
        Me.MenuItem47.Text = "Clone Line and Comment"
        '
        'MenuItem168
        '
        Me.MenuItem168.Enabled = False
        Me.MenuItem168.Index = 14
        Me.MenuItem168.Text = "Clear Current Line"
        '
        'MenuItem58
        '
        Me.MenuItem58.Index = 15
        Me.MenuItem58.Text = "-"
        '
        'MenuItem61
        '
        Me.MenuItem61.Index = 16
        Me.MenuItem61.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem62, Me.MenuItem63, Me.MenuItem31, Me.MenuItem64, Me.MenuItem70, Me.MenuItem136})
        Me.MenuItem61.Text = "Mark Whole Line"
        '
        'MenuItem62
        '
        Me.MenuItem62.Index = 0
        Me.MenuItem62.Text = "Marker [RED]"
        '
        'MenuItem63
        '
        Me.MenuItem63.Index = 1
        Me.MenuItem63.Text = "Marker [YELLOW]"
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 2
        Me.MenuItem31.Text = "Marker [VIOLET]"
        '
        'MenuItem64
        '
        Me.MenuItem64.Index = 3
        Me.MenuItem64.Text = "Marker [GREEN]"
        '
        'MenuItem70
        '
        Me.MenuItem70.Index = 4
        Me.MenuItem70.Text = "Marker [BLUE]"
        '
        'MenuItem136
        '
        Me.MenuItem136.Index = 5
        Me.MenuItem136.Text = "Marker [GRAY]"
        '
        'MenuItem60
        '
        Me.MenuItem60.Index = 17
        Me.MenuItem60.Text = "Clear Marked Line"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'TabControl1
        '
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.TabControl1.Items.AddRange(New FarsiLibrary.Win.FATabStripItem() {Me.FaTabStripItem1})
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedItem = Me.FaTabStripItem1
        Me.TabControl1.Size = New System.Drawing.Size(384, 165)
        Me.TabControl1.TabIndex = 2
        Me.TabControl1.Text = "FaTabStrip2"
        '
        'FaTabStripItem1
        '
        Me.FaTabStripItem1.CanClose = False
        Me.FaTabStripItem1.Controls.Add(Me.SplitContainer1)
        Me.FaTabStripItem1.IsDrawn = True
        Me.FaTabStripItem1.Name = "FaTabStripItem1"
        Me.FaTabStripItem1.Selected = True
        Me.FaTabStripItem1.Size = New System.Drawing.Size(382, 144)
        Me.FaTabStripItem1.TabIndex = 0
        Me.FaTabStripItem1.Title = "Untitled"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.FastColoredTextBox1)
        Me.SplitContainer1.Panel2Collapsed = True
        Me.SplitContainer1.Size = New System.Drawing.Size(382, 144)
        Me.SplitContainer1.SplitterDistance = 282
        Me.SplitContainer1.TabIndex = 0
        '
        'FastColoredTextBox1
        '
        Me.FastColoredTextBox1.AutoCompleteBracketsList = New Char(9) {Global.Microsoft.VisualBasic.ChrW(40), Global.Microsoft.VisualBasic.ChrW(41), Global.Microsoft.VisualBasic.ChrW(123), Global.Microsoft.VisualBasic.ChrW(125), Global.Microsoft.VisualBasic.ChrW(91), Global.Microsoft.VisualBasic.ChrW(93), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(39), Global.Microsoft.VisualBasic.ChrW(39)}
        Me.FastColoredTextBox1.AutoScrollMinSize = New System.Drawing.Size(27, 14)
        Me.FastColoredTextBox1.BackBrush = Nothing
        Me.FastColoredTextBox1.BookmarkColor = System.Drawing.SystemColors.Highlight
        Me.FastColoredTextBox1.CharHeight = 14
        Me.FastColoredTextBox1.CharWidth = 8
        Me.FastColoredTextBox1.CommentPrefix = ";"
        Me.FastColoredTextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FastColoredTextBox1.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.FastColoredTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FastColoredTextBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FastColoredTextBox1.IsReplaceMode = False
        Me.FastColoredTextBox1.LineNumberColor = System.Drawing.Color.DimGray
        Me.FastColoredTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.FastColoredTextBox1.Name = "FastColoredTextBox1"
        Me.FastColoredTextBox1.Paddings = New System.Windows.Forms.Padding(0)
        Me.FastColoredTextBox1.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FastColoredTextBox1.ServiceColors = CType(resources.GetObject("FastColoredTextBox1.ServiceColors"), FastColoredTextBoxNS.ServiceColors)
        Me.FastColoredTextBox1.Size = New System.Drawing.Size(382, 144)
        Me.FastColoredTextBox1.TabIndex = 0
        Me.FastColoredTextBox1.Zoom = 100
        '
        'FrmMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 215)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(394, 254)
        Me.Name = "FrmMainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Mini SC Edit"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.FaTabStripItem1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.FastColoredTextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
End Class
