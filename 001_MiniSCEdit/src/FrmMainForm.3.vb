' Handles the main editor window's startup and its syntax switching: files passed on the command
' line set the window title by their extension, the constructor configures the FastColoredTextBox
' and the open and save dialogs and reads highlighting options from the settings file, and toolbar
' clicks are forwarded to menu items. Every syntax menu handler runs the same sequence: drop all
' styles from the text and from the style buffer, re-register the same-word marker style through
' InitStylesPriority, check its own item and uncheck the others, set the language, comment prefix
' and status text, then re-highlight the whole text.
Imports FastColoredTextBoxNS

Partial Public Class FrmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the command-line arguments in order. For an unlisted or missing extension it switches
    ''' the editor to plain-text syntax through the Custom1 handler and stops, so arguments after
    ''' that one are never looked at. With no arguments the loop body never runs and nothing
    ''' changes.
    ''' </summary>
    Private Sub OpenFilesByDoubleClicking()
        Dim I As Integer
        Dim FileExt As String
        Dim AllCMDArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        ' My.Application.CommandLineArgs leaves out the program's own path, so index 0 is the
        ' first argument the user gave, for example the file that was double-clicked.
        AllCMDArgs = My.Application.CommandLineArgs
        'Pruefen ob die Dateien eine gueltige Endung haben.

        For I = 0 To AllCMDArgs.Count - 1
            ' GetExtension returns the last extension with its dot, or an empty string when there
            ' is none: "Notes.TXT" gives ".TXT", "backup.tar.gz" gives ".gz" and "Makefile" gives
            ' "", which falls to Case Else.
            FileExt = IO.Path.GetExtension(AllCMDArgs(I))
            ' A listed extension opens the file and names the window after it; a file that could
            ' not be opened leaves the title as it was. With several listed files the last one
            ' opened names the window. The match is on the whole extension including its dot, so
            ' ".vhd" and ".vhdl" each need their own case.
            Dim title As String = Me.Text
            ' Lower-casing with the invariant culture lets "Notes.TXT" match ".txt" whatever the
            ' user's locale is.
            Select Case FileExt.ToLowerInvariant()

            ' Every listed case runs the same statement. The extensions here are the same set the
            ' dialog filters in the constructor offer, so a new file type has to be added in both
            ' places.
            Case ".txt"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".ada"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".ads"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".adb"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".asm"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".au3"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".bat"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".cs"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".cpp"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".h"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".css"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".e"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".hs"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".html"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".htm"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".inf"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".ini"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".js"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".lsp"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".lua"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".m"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".pas"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".inc"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".pl"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".pm"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".t"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".pod"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".php"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".py"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".scala"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".sh"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".bsh"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".sql"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".xml"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".vb"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".vbs"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".vhd"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"
            Case ".vhdl"
                Me.Text = GetDoubleClickedFileName(AllCMDArgs(I)) & " - Mini SC Edit"

            Case Else
                ' PerformClick raises Custom1.Click, so MenuItem5_Click below runs: styles are
                ' cleared, the Custom language with an empty comment prefix is set and the status
                ' bar shows "Syntax: TXT". The title stays as it is because nothing was assigned
                ' to it.
                Custom1.PerformClick()
                ' Exit Sub ends the whole loop, not just this argument: with the arguments "a.py
                ' b.xyz c.js", a.py is handled, b.xyz switches to plain text and c.js is skipped.
                Exit Sub
            End Select
            ' String.Equals(Object) is true only when the tab's Tag is a String with exactly the
            ' same characters, compared ordinally and case-sensitively. A Tag of Nothing or of
            ' another type, or a path that differs only in case, puts back the title saved before
            ' the Select.
            If Not AllCMDArgs(I).Equals(FaTabStripItem1.Tag) Then Me.Text = title
        Next

    End Sub

    'offene Datei
    Dim ofd As New OpenFileDialog
    ''' <summary>
    ''' The button's position in ToolBar1.Buttons, not its text, selects the action, so reordering
    ''' or inserting buttons shifts every case below. Actions are forwarded with PerformClick, so
    ''' the toolbar and the menus share one handler each. A button that isn't found makes IndexOf
    ''' return -1, which matches no case.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        'calls commands in toolbar
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            ' Cases 0, 5, 9 and 12 hold only a comment and do nothing when clicked.
            Case 0
                'New

            Case 1
                'open (Get text y filename.txt)
                MenuItem66.PerformClick()
            Case 2
                'save (save as filename.txt)
                MenuItem23.PerformClick()
            ' MenuItem7 here is a control. The method named MenuItem7_Click further down handles
            ' Csharp1.Click instead, because in VB the Handles clause, not the method name, binds
            ' a handler to an event.
            Case 3
                'print (print file)
                MenuItem7.PerformClick()
            Case 4
                'quick print (print file without settings)
                MenuItem10.PerformClick()
            Case 5
                'find and replace

            Case 6
                'cut selection
                CutToolStripMenuItem2.PerformClick()
            Case 7
                'copy selection
                CopyToolStripMenuItem2.PerformClick()
            Case 8
                'paste selection
                PasteToolStripMenuItem2.PerformClick()
            Case 9
                'delete selection

            Case 10
                'undo action
                UndoToolStripMenuItem.PerformClick()
            Case 11
                'redo action
                RedoToolStripMenuItem.PerformClick()
            Case 12
                'insert pic

            Case 13
                'increase Ident
                MenuItem29.PerformClick()
            Case 14
                'decrease ident
                MenuItem30.PerformClick()
            ' There is no case for index 15, and indexes above 17 fall through too, so those
            ' buttons do nothing here.
            Case 16
                'Word Wrap
                WordWrapMenuItem.PerformClick()
            Case 17
                'show Help
                MenuItem37.PerformClick()
        End Select

    End Sub

    '-------------------------------------------------
    'Speichert Datei
    Dim sfd As New SaveFileDialog
    '-------------------------------------------------
    'DocumentMap
    Dim FCTBDocMap As New DocumentMap
    '-------------------------------------------------
    'Marker-Style für Same Word Highlighting
    Dim SameWordsStyle As MarkerStyle = New MarkerStyle(New SolidBrush(Color.FromArgb(40, Color.Gray)))
    ''' <summary>
    ''' Alternatives are tried left to right, so each two-character operator comes before its
    ''' single-character form: in "a &amp;&amp; b" the pattern finds one match "&amp;&amp;" rather
    ''' than two matches "&amp;", and "||" is likewise taken before "|".
    ''' </summary>
    Dim regex As New System.Text.RegularExpressions.Regex("&&|&|\|\||\|")

    ''' <summary>
    ''' InitializeComponent must run first, because every later step touches controls it creates.
    ''' InitStylesPriority runs before LoadColorScheme and the settings reads, so SameWordsStyle is
    ''' already in the style buffer for the rest of the setup.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ' Init rules priority
        InitStylesPriority()
        'Attach contextmenu to FastColoredTextBox control
        FastColoredTextBox1.ContextMenu = ContextMenu1
        'Speichern
        sfd.FileName = "MyFile"
        'Text hinzufügen, um Filter zu überarbeiten
        sfd.Filter = "TXT Files (*.txt)|*.txt|Ada Files (*.ada;*.ads;*.adb)|*.ada;*.ads;*.adb|Assembly Files (*.asm)|*.asm|AutoIt Files (*.au3)|*.au3|Batch Files (*.bat)|*.bat|C# Files(*.cs)|*.cs|C++ Files (*.cpp;*.h)|*.cpp;*.h|CSS Files (*.css)|*.css|Eiffel Files (*.e)|*.e|Haskell Files (*.hs)|*.hs|HTML Files (*.html;*.htm)|*.html;*.htm|INF Files (*.inf)|*.inf|INI Files (*.ini)|*.ini|Java Script Files (*.js)|*.js|LISP Files (*.lsp)|*.lsp|Lua Files (*.lua)|*.lua|Objective-C Files (*.m)|*.m|Pascal Files (*.pas;*.inc)|*.pas;*.inc|Perl Files (*.pl;*.pm;*.t;*.pod)|*.pl;*.pm;*.t;*.pod|PHP Files (*.php)|*.php|Python Files (*.py)|*.py|Scala Files (*.scala)|*.scala|Shell (unix script file) (*.sh;*bsh)|*.sh;*bsh|SQL Files (*.sql)|*.sql|VB Files (*.vb;*.vbs)|*.vb;*.vbs|VHDL Files (*.vhd;*.vhdl)|*.vhd;*.vhdl|XML Files (*.xml)|*.xml"
        ' This is the same list as the save filter plus a final "All Files" entry, so the open
        ' dialog can pick a file of any extension while the save dialog offers only the listed
        ' types. Entries are description|pattern pairs and FilterIndex counts them from 1, so "TXT
        ' Files" is index 1 in both dialogs.
        ofd.Filter = "TXT Files (*.txt)|*.txt|Ada Files (*.ada;*.ads;*.adb)|*.ada;*.ads;*.adb|Assembly Files (*.asm)|*.asm|AutoIt Files (*.au3)|*.au3|Batch Files (*.bat)|*.bat|C# Files(*.cs)|*.cs|C++ Files (*.cpp;*.h)|*.cpp;*.h|CSS Files (*.css)|*.css|Eiffel Files (*.e)|*.e|Haskell Files (*.hs)|*.hs|HTML Files (*.html;*.htm)|*.html;*.htm|INF Files (*.inf)|*.inf|INI Files (*.ini)|*.ini|Java Script Files (*.js)|*.js|LISP Files (*.lsp)|*.lsp|Lua Files (*.lua)|*.lua|Objective-C Files (*.m)|*.m|Pascal Files (*.pas;*.inc)|*.pas;*.inc|Perl Files (*.pl;*.pm;*.t;*.pod)|*.pl;*.pm;*.t;*.pod|PHP Files (*.php)|*.php|Python Files (*.py)|*.py|Scala Files (*.scala)|*.scala|Shell (unix script file) (*.sh;*bsh)|*.sh;*bsh|SQL Files (*.sql)|*.sql|VB Files (*.vb;*.vbs)|*.vb;*.vbs|VHDL Files (*.vhd;*.vhdl)|*.vhd;*.vhdl|XML Files (*.xml)|*.xml|All Files (*.*)|*.*"

        LoadColorScheme()

        'Range Highlights
        FastColoredTextBox1.HighlightingRangeType = HighlightingRangeType.ChangedRange

        'Padding
        FastColoredTextBox1.LeftPadding = 15

        'Delayed Text Change Interval
        FastColoredTextBox1.DelayedTextChangedInterval = 100
        ' Both values are in milliseconds. TextChangedDelayed fires once typing has paused for 100
        ' ms, while the other delayed events, such as the delayed selection change, wait only 10
        ' ms.
        FastColoredTextBox1.DelayedEventsInterval = 10

        'Allow Drag and Drop in FCTB
        FastColoredTextBox1.AllowDrop = True

        'Brackets Highlight Inside or Outside Brackets
        Dim bool As Boolean = INIRead(Application.StartupPath & "/SCE_Settings.ini", "GeneralSettings", "BracketsHighlightInside", "True")

        ' The inside setting wins, because the outside key is read only when the inside value is
        ' False. If both are False, neither the strategy nor either menu check is changed, and
        ' they keep whatever values they already had.
        If bool = True Then
            FastColoredTextBox1.BracketsHighlightStrategy = BracketsHighlightStrategy.Strategy1
            MenuItem161.Checked = True
            MenuItem162.Checked = False
        Else
            ' Strategy2 and its menu check are applied only when this value is True. Setting the
            ' other item to False keeps the two menu checks mutually exclusive.
            bool = INIRead(Application.StartupPath & "/SCE_Settings.ini", "GeneralSettings", "BracketsHighlightOutside", "False")
            If bool = True Then
                FastColoredTextBox1.BracketsHighlightStrategy = BracketsHighlightStrategy.Strategy2
                MenuItem162.Checked = True
                MenuItem161.Checked = False
            End If
        End If

        'Wide Caret
        bool = INIRead(Application.StartupPath & "/SCE_Settings.ini", "HeadBooleans", "WideCaret", "False")
        ' WideCaret is only ever switched on here. A False value leaves the control's current
        ' setting rather than forcing it off.
        If bool = True Then
            FastColoredTextBox1.WideCaret = True
        End If

    End Sub
    '-------------------------------------------------
    Private Sub InitStylesPriority()
        ' ClearStylesBuffer empties every style slot, so the following AddStyle puts
        ' SameWordsStyle into the first free slot. Every syntax handler calls this method after
        ' clearing, which keeps the marker style registered however often the language changes.
        FastColoredTextBox1.ClearStylesBuffer()

        FastColoredTextBox1.AddStyle(SameWordsStyle)

    End Sub
    '-------------------------------------------------

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Custom1.Click
        'Clear Style Buffer
        FastColoredTextBox1.ClearStylesBuffer()
        ' StyleIndex.All removes every style bit from each character of the whole text, so no
        ' character keeps a mark pointing at a slot that the next registration reuses. Both clears
        ' come before InitStylesPriority, which clears the buffer once more and then re-adds
        ' SameWordsStyle.
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        'Init Styles Again
        InitStylesPriority()
        'Mark Options Menu Item as checked
        Custom1.Checked = True
        ' Each syntax handler checks its own item and explicitly unchecks every other syntax item,
        ' because nothing groups these menu items. A new syntax item needs an uncheck line added
        ' to every handler, or two items can show as checked at once.
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        'set comment prefix empty
        FastColoredTextBox1.Language = Language.Custom
        ' The empty prefix goes with the Custom language. The comment menu items are also disabled
        ' below, so no prefix is needed.
        FastColoredTextBox1.CommentPrefix = ""
        ' StatusBarPanel2 shows the active syntax. Each handler shown overwrites it, so it matches
        ' the item that handler checks.
        StatusBarPanel2.Text = "Syntax: TXT"
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        PERL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        HASKELL1.Checked = False
        HtmlMenuItem.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False

        'Disable Comment Line ,Uncomment selection and decrease Ident in Edit Menu in top because not available
        MenuItem55.Enabled = False
        ' Among the handlers shown, only the C# and VB ones enable MenuItem55 and MenuItem56. Each
        ' handler sets both states itself, so switching from VB to Ada turns them off again.
        MenuItem56.Enabled = False

        'Set Syntax for Fast ColoredTextBox1
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))

    End Sub

    ''' <summary>
    ''' Runs the same sequence as the Custom1 handler, with Ada in place of Custom and "--" as the
    ''' comment prefix. The final OnSyntaxHighlight call passes a range covering the whole text, so
    ''' every line is re-coloured at once instead of at the next edit. It must come after Language
    ''' is set, so that the new rules are applied.
    ''' </summary>
    Private Sub ADA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdaSyntaxMenuItem.Click
        'Clear Style Buffer
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        'Init Styles Again
        InitStylesPriority()
        'Mark Options Menu Item as checked
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = True
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        'set comment prefix
        FastColoredTextBox1.Language = Language.Ada
        FastColoredTextBox1.CommentPrefix = "--"
        StatusBarPanel2.Text = "Syntax: Ada"
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        PERL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        HASKELL1.Checked = False
        HtmlMenuItem.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False

        'Disable Comment Line ,Uncomment selection and decrease Ident in Edit Menu in top because not available
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False

        'Set Syntax for Fast ColoredTextBox1
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))

    End Sub

    ''' <summary>
    ''' Follows the same order as the handlers above, with the Asm language and ";" as the comment
    ''' prefix. AsmSyntaxMenuItem is the only item set to True.
    ''' </summary>
    Private Sub ASM1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsmSyntaxMenuItem.Click
        'Clear Style Buffer
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        'Init Styles Again
        InitStylesPriority()
        'Mark Options Menu Item as checked
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = True
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        'set comment prefix
        FastColoredTextBox1.Language = Language.Asm
        FastColoredTextBox1.CommentPrefix = ";"
        StatusBarPanel2.Text = "Syntax: Assembly"
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        PERL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        HASKELL1.Checked = False
        HtmlMenuItem.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False

        'Disable Comment Line ,Uncomment selection and decrease Ident in Edit Menu in top because not available
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False

        'Set Syntax for Fast ColoredTextBox1
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))

    End Sub

    ''' <summary>
    ''' Runs the same steps for AutoIt. Only the order of the uncheck statements differs; the set of
    ''' items cleared is the same as in the other handlers.
    ''' </summary>
    Private Sub AUTOIT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AUTOIT1.Click
        'Clear Style Buffer
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        'Init Styles Again
        InitStylesPriority()
        'Mark Options Menu Item as checked
        AUTOIT1.Checked = True
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        'set comment prefix
        FastColoredTextBox1.Language = Language.AutoIT
        FastColoredTextBox1.CommentPrefix = ";"
        StatusBarPanel2.Text = "Syntax: AutoIt"
        Custom1.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        PERL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        HASKELL1.Checked = False
        HtmlMenuItem.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False

        'Disable Comment Line ,Uncomment selection and decrease Ident in Edit Menu in top because not available
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False

        'Set Syntax for Fast ColoredTextBox1
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))

    End Sub

    ''' <summary>
    ''' Handles Csharp1.Click despite its name. C# is one of the two languages in this file that
    ''' enable the comment menu items, and "//" is its comment prefix.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Csharp1.Click
        'Clear Style Buffer
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        'Init Styles Again
        InitStylesPriority()
        'Mark Options Menu Item as checked
        Csharp1.Checked = True

        FastColoredTextBox1.Language = Language.CSharp
        FastColoredTextBox1.CommentPrefix = "//"
        StatusBarPanel2.Text = "Syntax: C#"
        Custom1.Checked = False
        EIFFEL1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        VisualBasicMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HASKELL1.Checked = False
        HtmlMenuItem.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False

        'Enable Comment Line ,Uncomment selection and decrease Ident in Edit Menu in top because  available
        MenuItem55.Enabled = True
        MenuItem56.Enabled = True

        'Set Syntax for Fast ColoredTextBox1
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))

    End Sub

    ''' <summary>
    ''' Handles VisualBasicMenuItem.Click despite its name. VB uses a single quote as its comment
    ''' prefix and, like C#, enables MenuItem55 and MenuItem56.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualBasicMenuItem.Click
        'Clear Style Buffer
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        'Init Styles Again
        InitStylesPriority()
        'Mark Options Menu Item as checked
        VisualBasicMenuItem.Checked = True
        FastColoredTextBox1.Language = Language.VB
        FastColoredTextBox1.CommentPrefix = "'"
        StatusBarPanel2.Text = "Syntax: VB"
        Custom1.Checked = False
        EIFFEL1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False

        'Enable Comment Line ,Uncomment selection and decrease Ident in Edit Menu in top because available
        MenuItem55.Enabled = True
        MenuItem56.Enabled = True

        'Set Syntax for Fast ColoredTextBox1
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))

    End Sub

    ''' <summary>
    ''' VHDL shares the "--" prefix with Ada and, like Ada, leaves the comment menu items disabled.
    ''' </summary>
    Private Sub VHDL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VhdlSyntaxMenuItem.Click
        'Clear Style Buffer
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        'Init Styles Again
        InitStylesPriority()

        VhdlSyntaxMenuItem.Checked = True
        FastColoredTextBox1.Language = Language.VHDL
        FastColoredTextBox1.CommentPrefix = "--"
        StatusBarPanel2.Text = "Syntax: VHDL"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        VisualBasicMenuItem.Checked = False

        'Disable Comment Line ,Uncomment selection and decrease Ident in Edit Menu in top because not available
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False

        'Set Syntax for Fast ColoredTextBox1
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))

    End Sub

    ''' <summary>
    ''' INF uses ";" as its prefix, like Assembly and AutoIt, and like them it leaves MenuItem55 and
    ''' MenuItem56 disabled.
    ''' </summary>
    Private Sub INF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfSyntaxMenuItem.Click
        'Clear Style Buffer
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        'Init Styles Again
        InitStylesPriority()
        'Mark Options Menu Item as checked
        InfSyntaxMenuItem.Checked = True
        FastColoredTextBox1.Language = Language.INF
        FastColoredTextBox1.CommentPrefix = ";"
        StatusBarPanel2.Text = "Syntax: INF"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        IniMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False

        'Disable Comment Line ,Uncomment selection and decrease Ident in Edit Menu in top because not available
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        'Set Syntax for Fast ColoredTextBox1
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))

    End Sub
End Class
