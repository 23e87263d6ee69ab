' Hosts a text editor built on one FastColoredTextBox and one tab item, wiring menu and toolbar
' commands to it. At load, editor options come from menu check states and the settings INI, and
' the last opened file can be reopened. Files from the Open dialog, drag and drop or the startup
' check all pass through OpenMyFile, which fills the editor, picks a syntax from the Open dialog's
' filter list and keeps the path in the tab's Tag. Tag is the shared state: Nothing means
' untitled, so Save asks for a path and MenuItem1_Popup disables path-based commands. IsChanged
' decides whether New, Open and tab closing first offer to save.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports FarsiLibrary.Win
Imports FastColoredTextBoxNS
Imports System.IO

Partial Public Class FrmMainForm
    Inherits Form

#Region "Form Loads"

    ''' <summary>
    ''' Startup order matters: settings are read first, then the recent-files menu is loaded, then
    ''' editor options are copied from menu check states, and only then may a file be opened, so the
    ''' opened file gets the final options.
    ''' </summary>
    Private Sub MyMainForm_Load(ByVal sender As Object,
                                ByVal e As System.EventArgs) Handles MyBase.Load
        ' ReadINISetts runs before any menu Checked value below is read.
        ReadINISetts()

        ' The recent-files list is kept as XML beside the executable and holds up to 10 entries.
        mruList = New BrariLio.MRUMenu(MenuItem127, Me) 'Recent files declaration
        mruList.FileName = Application.StartupPath + "/SCE_Recent Files.xml"
        mruList.MaxItems = 10
        mruList.Load()


        ' Each option below follows the Checked state of its menu item at this point.
        If MenuItem14.Checked = True Then
            Me.TopMost = True
        End If

        If MenuItem17.Checked = True Then
            FastColoredTextBox1.ShowLineNumbers = True
        End If

        If MenuItem43.Checked = True Then
            FastColoredTextBox1.VirtualSpace = True
        End If

        If MenuItem48.Checked = True Then
            FastColoredTextBox1.ShowFoldingLines = True
        End If

        ' The current-line highlight is shown only when MenuItem50 is checked; MenuItem150 then
        ' gives DimGray and MenuItem152 gives Khaki. If MenuItem50 is checked but neither colour
        ' item is, the editor's colour is left unchanged.
        If MenuItem50.Checked = True Then
            If MenuItem150.Checked = True Then
                FastColoredTextBox1.CurrentLineColor = Color.DimGray
            Else
                If MenuItem152.Checked = True Then
                    FastColoredTextBox1.CurrentLineColor = Color.Khaki
                End If
            End If
        Else
            FastColoredTextBox1.CurrentLineColor = Color.Transparent
        End If

        If MenuItem146.Checked = True Then
            FastColoredTextBox1.AutoCompleteBrackets = True
        Else
            FastColoredTextBox1.AutoCompleteBrackets = False
        End If

        ' These lines assign the same menu states again as plain Booleans, so an unchecked item
        ' also switches its option off, not just leaves it alone.
        FastColoredTextBox1.ShowFoldingLines = MenuItem48.Checked
        FastColoredTextBox1.ShowLineNumbers = MenuItem17.Checked
        FastColoredTextBox1.VirtualSpace = MenuItem43.Checked

        'Read INI
        If INIRead(Application.StartupPath + "/SCE_Settings.ini", "HeadBooleans", "WordWrap", "True") = True Then
            FastColoredTextBox1.WordWrap = True
            ToolBarButton15.Pushed = True
        Else
            FastColoredTextBox1.WordWrap = False
            ToolBarButton15.Pushed = False
        End If

        ' INIRead's string result is compared with True, so the INI value must convert to a
        ' Boolean; the fourth argument is the value used when the key is missing.
        If INIRead(Application.StartupPath + "/SCE_Settings.ini", "HeadBooleans", "VisibleToolbar", "True") = True Then
            ToolBar1.Visible = True
        Else
            ToolBar1.Visible = False
        End If

        If INIRead(Application.StartupPath + "/SCE_Settings.ini", "HeadBooleans", "VisibleStatusbar", "True") = True Then
            StatusBar1.Visible = True
        Else
            StatusBar1.Visible = False
        End If


        ' Selects the Custom syntax before any file is opened, so a fresh window starts in that
        ' mode.
        Custom1.PerformClick()

        ' The status bar shows the zoom as a percentage, for example "Zoom: 100%".
        StatusBarPanel3.Text = "Zoom: " & FastColoredTextBox1.Zoom & "%"

        FastColoredTextBox1.AutoCompleteBrackets = MenuItem146.Checked

        ' Reopening the last file happens only when AutoOpenLastFile is set; the path comes from
        ' the MISC section that OpenMyFile writes after every successful load.
        If INIRead(Application.StartupPath + "/SCE_Settings.ini", "GeneralSettings", "AutoOpenLastFile", "False") = True Then
            ' A recorded file that no longer exists gives an empty untitled document in the Custom
            ' syntax instead.
            If System.IO.File.Exists(INIRead(Application.StartupPath + "/SCE_Settings.ini", "MISC", "LastOpenedFile")) Then
                OpenMyFile(INIRead(Application.StartupPath + "/SCE_Settings.ini", "MISC", "LastOpenedFile"))
            Else
                Custom1.PerformClick()
                NewDoc()
            End If
        End If

        ' Runs after the possible reopen, as the final step of startup.
        OpenFilesByDoubleClicking()
    End Sub

    ''' <summary>
    ''' Restart closes this window, then starts the same executable again; any failure to start the
    ''' new process is swallowed without a message.
    ''' </summary>
    Private Sub MenuItem65_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem65.Click 'Restart
        Me.Close()
        Try
            Diagnostics.Process.Start(Application.ExecutablePath)
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Open File"

    ''' <summary>
    ''' The editor holds one document, so a path is "already open" only when it equals the path
    ''' stored in the single tab's Tag. Returns True in that case, with a warning unless showError
    ''' is False.
    ''' </summary>
    Function checkExisting(path As String, Optional showError As Boolean = True) As Boolean
        If FaTabStripItem1.Tag = path Then
            If showError = True Then
                WriteError("The following document is already opened:" & vbCrLf & vbCrLf & path, ErrorType.tWarning, Nothing, MessageBoxButtons.OK)
            End If
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Loads a file into the editor's single tab and picks the syntax whose Open dialog filter
    ''' entry lists its extension (the entries follow the Language menu), TXT when none does.
    ''' A file that can't be read is reported and leaves the document as it was (False).
    ''' </summary>
    Private Function OpenMyFile(ByVal path As String) As Boolean
        ' Reopening the file already shown is reported and counted as a success, so the text is
        ' not reloaded.
        If checkExisting(path) Then Return True
        ' The order here must match the entry order of the Open dialog filter: entry i describes
        ' syntaxItems(i), and Save maps the checked item back to FilterIndex i + 1.
        Dim syntaxItems() As MenuItem = {Custom1, AdaSyntaxMenuItem, AsmSyntaxMenuItem, AUTOIT1, Batch1, Csharp1, CppMenuItem, CSS1, EIFFEL1, HASKELL1, HtmlMenuItem, InfSyntaxMenuItem, IniMenuItem, JavaScriptMenuItem, LISP1, LuaMenuItem, ObjectiveCMenuItem, PASCAL1, PERL1, PhpMenuItem, PYTHON1, SCALA1, SHELL1, SQL1, VisualBasicMenuItem, VhdlSyntaxMenuItem, XML1}
        ' A WinForms filter alternates description and pattern parts split by "|", so entry i's
        ' patterns sit at index i * 2 + 1, e.g. the Python entry (i = 20) is at index 41.
        Dim filters() As String = ofd.Filter.Split("|"c)
        Dim syntax As MenuItem = Custom1
        For i As Integer = 0 To syntaxItems.Length - 1
            ' The extension is lowercased and prefixed with "*" before matching the ";"-separated
            ' patterns, so "Main.PY" is looked up as "*.py". A later matching entry overwrites an
            ' earlier one, and no match leaves Custom1.
            If filters(i * 2 + 1).Split(";"c).Contains("*" & IO.Path.GetExtension(path).ToLower()) Then syntax = syntaxItems(i)
        Next
        ' The file is read before any state changes; a failed read shows the error and returns
        ' False, leaving text, syntax, tab title and path as they were.
        Try
            FastColoredTextBox1.Text = File.ReadAllText(path)
        Catch ex As Exception
            WriteError(ex.Message)
            Return False
        End Try
        ' The syntax item is clicked only after the new text is in place and the read succeeded.
        syntax.PerformClick()
        ' Clearing undo stops Undo from stepping back into the previous document, and resetting
        ' IsChanged makes the freshly loaded text count as saved.
        FastColoredTextBox1.ClearUndo()
        FastColoredTextBox1.IsChanged = False
        ' Tag holds the full path read later by Save, checkExisting, Reload and Folder of file;
        ' the title shows only the file name.
        FaTabStripItem1.Tag = path
        FaTabStripItem1.Title = IO.Path.GetFileName(path)
        MenuItem1_Popup(Nothing, Nothing)
        ' Stores the path so the next start can reopen it when AutoOpenLastFile is on.
        INIWrite(App_Path() & "/SCE_Settings.ini", "MISC", "LastOpenedFile", path)
        Return True
    End Function

    ''' <summary>
    ''' Opening replaces the only document, so unsaved text is offered for saving first; Cancel, or
    ''' a Yes whose save is given up or fails, stops the open.
    ''' </summary>
    Private Sub MenuItem23_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem23.Click 'Open
        If FastColoredTextBox1.IsChanged = True Then
            Dim result As DialogResult = MessageBox.Show("Do you want save " & TabControl1.SelectedItem.Title & " ?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            If result = Windows.Forms.DialogResult.Cancel Then Exit Sub
            If result = Windows.Forms.DialogResult.Yes AndAlso Not Save(TabControl1.SelectedItem) Then Exit Sub
        End If
        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Only a file that loaded is added to the recent list.
            If OpenMyFile(ofd.FileName) Then mruList.AddItem(ofd.FileName)
            CurrentSyntax()
        End If
    End Sub

#End Region

#Region "Save"

    ''' <summary>
    ''' Writes the editor's text to the path kept in tab.Tag, asking for a path first when the tab
    ''' is untitled. Returns True only after a successful write.
    ''' </summary>
    Private Function Save(ByVal tab As FATabStripItem) As Boolean

        ' Presets the Save dialog's type to match the checked syntax; FilterIndex is 1-based and
        ' follows the syntaxItems order in OpenMyFile, e.g. PYTHON1 checked gives 21. With no item
        ' checked, the previous FilterIndex is kept.
        If Custom1.Checked = True Then
            sfd.FilterIndex = 1
        Else
            If AdaSyntaxMenuItem.Checked = True Then
                sfd.FilterIndex = 2
            Else
                If AsmSyntaxMenuItem.Checked = True Then
                    sfd.FilterIndex = 3
                Else
                    If AUTOIT1.Checked = True Then
                        sfd.FilterIndex = 4
                    Else
                        If Batch1.Checked = True Then
                            sfd.FilterIndex = 5
                        Else
                            If Csharp1.Checked = True Then
                                sfd.FilterIndex = 6
                            Else
                                If CppMenuItem.Checked = True Then
                                    sfd.FilterIndex = 7
                                Else
                                    If CSS1.Checked = True Then
                                        sfd.FilterIndex = 8
                                    Else
                                        If EIFFEL1.Checked = True Then
                                            sfd.FilterIndex = 9
                                        Else
                                            If HASKELL1.Checked = True Then
                                                sfd.FilterIndex = 10
                                            Else
                                                If HtmlMenuItem.Checked = True Then
                                                    sfd.FilterIndex = 11
                                                Else
                                                    If InfSyntaxMenuItem.Checked = True Then
                                                        sfd.FilterIndex = 12
                                                    Else
                                                        If IniMenuItem.Checked = True Then
                                                            sfd.FilterIndex = 13
                                                        Else
                                                            If JavaScriptMenuItem.Checked = True Then
                                                                sfd.FilterIndex = 14
                                                            Else
                                                                If LISP1.Checked = True Then
                                                                    sfd.FilterIndex = 15
                                                                Else
                                                                    If LuaMenuItem.Checked = True Then
                                                                        sfd.FilterIndex = 16
                                                                    Else
                                                                        If ObjectiveCMenuItem.Checked = True Then
                                                                            sfd.FilterIndex = 17
                                                                        Else
                                                                            If PASCAL1.Checked = True Then
                                                                                sfd.FilterIndex = 18
                                                                            Else
                                                                                If PERL1.Checked = True Then
                                                                                    sfd.FilterIndex = 19
                                                                                Else
                                                                                    If PhpMenuItem.Checked = True Then
                                                                                        sfd.FilterIndex = 20
                                                                                    Else
                                                                                        If PYTHON1.Checked = True Then
                                                                                            sfd.FilterIndex = 21
                                                                                        Else
                                                                                            If SCALA1.Checked = True Then
                                                                                                sfd.FilterIndex = 22
                                                                                            Else
                                                                                                If SHELL1.Checked = True Then
                                                                                                    sfd.FilterIndex = 23
                                                                                                Else
                                                                                                    If SQL1.Checked = True Then
                                                                                                        sfd.FilterIndex = 24
                                                                                                    Else
                                                                                                        If VisualBasicMenuItem.Checked = True Then
                                                                                                            sfd.FilterIndex = 25
                                                                                                        Else
                                                                                                            If VhdlSyntaxMenuItem.Checked = True Then
                                                                                                                sfd.FilterIndex = 26
                                                                                                            Else
                                                                                                                If XML1.Checked = True Then
                                                                                                                    sfd.FilterIndex = 27
                                                                                                                End If
                                                                                                            End If
                                                                                                        End If
                                                                                                    End If
                                                                                                End If
                                                                                            End If
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' An untitled tab needs a path; cancelling the dialog returns False with nothing written.
        If tab.Tag Is Nothing Then
            If sfd.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                Return False
            End If
            ' The tab takes the chosen name and path before writing, so a retry after a failed
            ' write goes straight to that path without asking again.
            tab.Title = Path.GetFileName(sfd.FileName)
            tab.Tag = sfd.FileName
            MenuItem1_Popup(Nothing, Nothing)
            mruList.AddItem(sfd.FileName)
        End If
        ' The text written is always FastColoredTextBox1's, whichever tab item is passed in;
        ' IsChanged is cleared only after the write succeeds.
        Try
            File.WriteAllText(TryCast(tab.Tag, String), FastColoredTextBox1.Text)
            FastColoredTextBox1.IsChanged = False
        Catch ex As Exception
            ' Retry calls Save again, repeating as long as the user keeps choosing Retry; Cancel
            ' returns False and the text stays marked as changed.
            If MessageBox.Show(ex.Message, "Error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) = System.Windows.Forms.DialogResult.Retry Then
                Return Save(tab)
            Else
                Return False
            End If
        End Try
        ' Repaints the editor after a successful write.
        FastColoredTextBox1.Invalidate()
        Return True
    End Function

#End Region

#Region "Find, Replace"

    Private Sub MenuItem20_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem20.Click 'Find
        FastColoredTextBox1.ShowFindDialog()
    End Sub

    Private Sub MenuItem67_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem67.Click 'Replace
        FastColoredTextBox1.ShowReplaceDialog()
    End Sub

    Private Sub MenuItem68_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem68.Click 'Go to
        FastColoredTextBox1.ShowGoToDialog()
    End Sub

#End Region

#Region "Set Language"

    ''' <summary>
    ''' Clicks the menu item that matches the editor's current Language, so that item's own Click
    ''' handler runs as if the user had chosen it. A Language with no branch here clicks nothing.
    ''' </summary>
    Private Sub UpdateStatusLang()
        If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.Custom Then
            Custom1.PerformClick()
        Else
            If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.ADA Then
                AdaSyntaxMenuItem.PerformClick()
            Else
                If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.ASM Then
                    AsmSyntaxMenuItem.PerformClick()
                Else
                    If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.AUTOIT Then
                        AUTOIT1.PerformClick()
                    Else
                        If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.Batch Then
                            Batch1.PerformClick()
                        Else
                            If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.CSharp Then
                                Csharp1.PerformClick()
                            Else
                                If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.CPP Then
                                    CppMenuItem.PerformClick()
                                Else
                                    If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.CSS Then
                                        CSS1.PerformClick()
                                    Else
                                        If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.HASKELL Then
                                            HASKELL1.PerformClick()
                                        Else
                                            If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.HTML Then
                                                HtmlMenuItem.PerformClick()
                                            Else
                                                If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.INF Then
                                                    InfSyntaxMenuItem.PerformClick()
                                                Else
                                                    If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.Ini Then
                                                        IniMenuItem.PerformClick()
                                                    Else
                                                        If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.JS Then
                                                            JavaScriptMenuItem.PerformClick()
                                                        Else
                                                            If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.LISP Then
                                                                LISP1.PerformClick()
                                                            Else
                                                                If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.LUA Then
                                                                    LuaMenuItem.PerformClick()
                                                                Else
                                                                    If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.OBJC Then
                                                                        ObjectiveCMenuItem.PerformClick()
                                                                    Else
                                                                        If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.PAS Then
                                                                            PASCAL1.PerformClick()
                                                                        Else
                                                                            If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.Perl Then
                                                                                PERL1.PerformClick()
                                                                            Else
                                                                                If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.PHP Then
                                                                                    PhpMenuItem.PerformClick()
                                                                                Else
                                                                                    If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.PYTHON Then
                                                                                        PYTHON1.PerformClick()
                                                                                    Else
                                                                                        If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.SCALA Then
                                                                                            SCALA1.PerformClick()
                                                                                        Else
                                                                                            If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.SHELL Then
                                                                                                SHELL1.PerformClick()
                                                                                            Else
                                                                                                If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.SQL Then
                                                                                                    SQL1.PerformClick()
                                                                                                Else
                                                                                                    If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.VB Then
                                                                                                        VisualBasicMenuItem.PerformClick()
                                                                                                    Else
                                                                                                        If FastColoredTextBox1.Language = FastColoredTextBoxNS.Language.VHDL Then
                                                                                                            VhdlSyntaxMenuItem.PerformClick()
                                                                                                        End If
                                                                                                    End If
                                                                                                End If
                                                                                            End If
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "Bookmarks"

    ''' <summary>
    ''' Marks the caret's line by painting its background light blue; any exception is swallowed
    ''' without a message.
    ''' </summary>
    Private Sub MenuItem70_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem70.Click 'Set Bookmark
        Try
            ' The line is taken from Selection.Start, so with a multi-line selection only the line
            ' where the selection starts is marked.
            FastColoredTextBox1(FastColoredTextBox1.Selection.Start.iLine).BackgroundBrush = _
                New SolidBrush(Color.FromArgb(153, 180, 209))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removal paints the caret line LightGray rather than restoring a default brush; exceptions
    ''' are swallowed.
    ''' </summary>
    Private Sub MenuItem136_Click(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) Handles MenuItem136.Click 'Remove Bookmark
        Try
            FastColoredTextBox1(FastColoredTextBox1.Selection.Start.iLine).BackgroundBrush = Brushes.LightGray
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Trim Space"

    ''' <summary>
    ''' Shrinks the selection so it no longer starts or ends on whitespace.
    ''' </summary>
    Private Sub TrimSelection()
        Dim r = FastColoredTextBox1.Selection
        ' Normalize puts Start before End so the first loop can walk forward.
        r.Normalize()
        ' Moves Start right over leading whitespace while it stays before End, e.g. selecting "
        ' ab  " moves Start two characters to the "a".
        While Char.IsWhiteSpace(r.CharAfterStart) AndAlso r.Start < r.End
            r.GoRight(True)
        End While
        ' Inverse swaps the ends, so Start now sits at the old End and the second loop walks it
        ' left over trailing whitespace, in the example stopping just after "b".
        r.Inverse()
        While Char.IsWhiteSpace(r.CharBeforeStart) AndAlso r.Start > r.End
            r.GoLeft(True)
        End While
    End Sub

#End Region

#Region "Change Selected Text Cases"

    ''' <summary>
    ''' Replaces the selected text with its upper-case form; with no selection, nothing visible
    ''' changes.
    ''' </summary>
    Private Sub MenuItem77_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem77.Click 'Uppercase
        FastColoredTextBox1.SelectedText = FastColoredTextBox1.SelectedText.ToUpper()
    End Sub

    Private Sub MenuItem78_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem78.Click 'Lowercase
        FastColoredTextBox1.SelectedText = FastColoredTextBox1.SelectedText.ToLower()
    End Sub

    ''' <summary>
    ''' These two handlers reuse the Uppercase and Lowercase items through PerformClick, so the case
    ''' change has a single implementation.
    ''' </summary>
    Private Sub MenuItem80_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem80.Click 'TO UPPER
        MenuItem77.PerformClick()
    End Sub

    Private Sub MenuItem81_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem81.Click 'to lower
        MenuItem78.PerformClick()
    End Sub

#End Region

#Region "About Form Show"

    Private Sub MenuItem42_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem42.Click 'about
        FrmAbout.ShowDialog()
    End Sub

#End Region

#Region "New Empty Document"

    ''' <summary>
    ''' New clears the only document, so changed text is offered for saving first; a No discards it
    ''' and Cancel keeps everything.
    ''' </summary>
    Private Sub MenuItem66_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) _
                                 Handles MenuItem66.Click 'New Empty Document
        If FastColoredTextBox1.IsChanged = True Then
            Dim result As DialogResult = _
            MessageBox.Show("Do you want save " & TabControl1.SelectedItem.Title & " ?",
                            "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            If result = Windows.Forms.DialogResult.Yes Then
                ' A save given up or failed keeps the text.
                If Save(TabControl1.SelectedItem) Then NewDoc()
            Else
                If result = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                Else
                    If result = Windows.Forms.DialogResult.No Then
                        NewDoc()
                    End If
                End If
            End If
        Else
            NewDoc()
        End If
    End Sub

    ''' <summary>
    ''' Resets the editor to an empty untitled document and refreshes the commands that depend on
    ''' it.
    ''' </summary>
    Private Sub NewDoc()
        FastColoredTextBox1.Clear()
        ' IsChanged is reset after Clear so the empty document does not count as unsaved, and undo
        ' history is dropped so Undo cannot bring back the old text.
        FastColoredTextBox1.IsChanged = False
        FastColoredTextBox1.ClearUndo()
        ' A Nothing Tag marks the tab as untitled: the next Save asks for a path and
        ' MenuItem1_Popup disables the path-based items.
        FaTabStripItem1.Tag = Nothing
        FaTabStripItem1.Title = "Untitled"
        MenuItem1_Popup(Nothing, Nothing)
        Me.Text = "Mini SC Edit"
        ' Undo and redo controls copy the editor's UndoEnabled and RedoEnabled, the same rule the
        ' TextChanged handler applies.
        If FastColoredTextBox1.UndoEnabled = True Then
            ToolBarButton6.Enabled = True
            UndoToolStripMenuItem.Enabled = True
        Else
            ToolBarButton6.Enabled = False
            UndoToolStripMenuItem.Enabled = False
        End If

        If FastColoredTextBox1.RedoEnabled = True Then
            ToolBarButton7.Enabled = True
            RedoToolStripMenuItem.Enabled = True
        Else
            ToolBarButton7.Enabled = False
            RedoToolStripMenuItem.Enabled = False
        End If
    End Sub

#End Region

#Region "Drag and Drop"

    ''' <summary>
    ''' Opens each dropped file through OpenMyFile; since there is one editor, every file replaces
    ''' the one before, and the last loadable file stays shown.
    ''' </summary>
    Private Sub FastColoredTextBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FastColoredTextBox1.DragDrop
        Try
            ' When the drop carries no file list, files is Nothing and the exception from
            ' iterating it is swallowed by the Catch.
            Dim files() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
            For Each file As String In files
                ' BeginInvoke defers each open until the drop event has returned, so OpenMyFile's
                ' message boxes do not run inside the drag-and-drop call.
                Me.BeginInvoke(Sub() OpenMyFile(file))
            Next file
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Selection Changed"

    ''' <summary>
    ''' Updates the caret position in the status bar, the two selection-dependent toolbar buttons
    ''' and the read-only check mark on each selection change.
    ''' </summary>
    Private Sub FastColoredTextBox1_SelectionChanged(ByVal sender As Object,
                                                     ByVal e As System.EventArgs) Handles FastColoredTextBox1.SelectionChanged

        ' Place is 0-based while the status bar is 1-based: iLine 0 and iChar 4 show as "Ln 1 Col
        ' 5".
        Dim col As Integer = FastColoredTextBox1.Selection.Start.iChar + 1
        Dim lin As Integer = FastColoredTextBox1.Selection.Start.iLine + 1
        StatusBarPanel4.Text = String.Format("Ln {0} Col {1}", lin, col)

        ' The buttons are enabled only when SelectionLength is positive; zero and negative both
        ' disable them.
        If FastColoredTextBox1.SelectionLength < 0 Then
            ToolBarButton12.Enabled = False
            ToolBarButton13.Enabled = False
        Else
            If FastColoredTextBox1.SelectionLength > 0 Then
                ToolBarButton12.Enabled = True
                ToolBarButton13.Enabled = True
            Else
                ToolBarButton12.Enabled = False
                ToolBarButton13.Enabled = False
            End If
        End If

        ' MenuItem59's check mark mirrors whether the selection is read-only.
        If FastColoredTextBox1.Selection.ReadOnly = True Then
            MenuItem59.Checked = True
        Else
            MenuItem59.Checked = False
        End If
    End Sub

#End Region

#Region "Selection Changed Delayed"

    ''' <summary>
    ''' After the caret rests, marks every visible occurrence of the word under it using Styles(0).
    ''' </summary>
    Private Sub FastColoredTextBox1_SelectionChangedDelayed(ByVal sender As Object,
                                                            ByVal e As System.EventArgs) Handles FastColoredTextBox1.SelectionChangedDelayed

        'remove old styles
        FastColoredTextBox1.VisibleRange.ClearStyle(FastColoredTextBox1.Styles(0))

        ' Styles(0) is first removed from the whole visible range so marks from the previous word
        ' do not remain. Highlighting is then done only when nothing is selected.
        If FastColoredTextBox1.Selection.IsEmpty Then
            ' GetFragment("\w") takes the run of word characters around the caret; because it
            ' holds only \w characters, it can be put into the regex below without escaping.
            Dim fragment As Range = FastColoredTextBox1.Selection.GetFragment("\w")
            Dim text As String = fragment.Text
            ' A caret on whitespace or punctuation yields an empty fragment, leaving no marks.
            If text.Length = 0 Then
                Exit Sub
            End If
            ' Searches only the visible range with word boundaries, so "count" does not match
            ' inside "counter" and off-screen occurrences are not marked.
            Dim r As Range() = FastColoredTextBox1.VisibleRange.GetRanges("\b" & text & "\b").ToArray()
            ' The word under the caret is itself one match, so marks appear only when it occurs at
            ' least twice, e.g. three visible "count" words are all marked.
            If r.Length > 1 Then
                For Each item As Range In r
                    item.SetStyle(FastColoredTextBox1.Styles(0))
                Next
            End If
        End If
    End Sub

#End Region

#Region "TextChanged"

    ''' <summary>
    ''' Keeps the Undo and Redo toolbar buttons and menu items enabled exactly when the editor can
    ''' undo or redo.
    ''' </summary>
    Private Sub FastColoredTextBox1_TextChanged(ByVal sender As Object,
                                                ByVal e As FastColoredTextBoxNS.TextChangedEventArgs) Handles FastColoredTextBox1.TextChanged
        If FastColoredTextBox1.UndoEnabled = True Then
            ToolBarButton6.Enabled = True
            UndoToolStripMenuItem.Enabled = True
        Else
            ToolBarButton6.Enabled = False
            UndoToolStripMenuItem.Enabled = False
        End If

        If FastColoredTextBox1.RedoEnabled = True Then
            ToolBarButton7.Enabled = True
            RedoToolStripMenuItem.Enabled = True
        Else
            ToolBarButton7.Enabled = False
            RedoToolStripMenuItem.Enabled = False
        End If
    End Sub

#End Region

#Region "TabControl ItemClosing"

    ''' <summary>
    ''' There is one editor and one tab item. Closing the tab only resets that editor through
    ''' NewDoc. Cancel, or a save given up or failed, keeps the tab open.
    ''' </summary>
    Private Sub TabControl1_TabStripItemClosing(ByVal e As FarsiLibrary.Win.TabStripItemClosingEventArgs) _
          Handles TabControl1.TabStripItemClosing
        If FastColoredTextBox1.IsChanged Then

            Dim result As DialogResult = MessageBox.Show("Do you want save " & e.Item.Title & " ?",
                                                         "Save", MessageBoxButtons.YesNoCancel,
                                                         MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                ' The item being closed is passed to Save, which writes the editor's text to that
                ' item's path.
                If Save(e.Item) Then NewDoc() Else e.Cancel = True
            Else
                If result = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                Else
                    If result = Windows.Forms.DialogResult.No Then
                        NewDoc()
                    End If
                End If
            End If
        Else
            NewDoc()
        End If
    End Sub

#End Region

#Region "Search Text On the Net"

    ''' <summary>
    ''' The selected text is URL-encoded so spaces and symbols such as "&amp;" stay inside the
    ''' query; Process.Start hands the URL to the system's default browser.
    ''' </summary>
    Private Sub MenuItem84_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem84.Click 'Google Search
        Process.Start("http://www.google.com/search?q=" & System.Net.WebUtility.UrlEncode(FastColoredTextBox1.SelectedText))
    End Sub

    Private Sub MenuItem85_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem85.Click 'Wikipedia Search
        Process.Start("http://wikipedia.org/wiki/Special:Search?search=" & System.Net.WebUtility.UrlEncode(FastColoredTextBox1.SelectedText))
    End Sub

    Private Sub MenuItem104_Click(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) Handles MenuItem104.Click 'Yahoo!
        Process.Start("http://search.yahoo.com/search?p=" & System.Net.WebUtility.UrlEncode(FastColoredTextBox1.SelectedText))
    End Sub

#End Region

#Region "Clear All Macros"

    ''' <summary>
    ''' Removes every recorded macro from the editor's macro manager.
    ''' </summary>
    Private Sub MenuItem87_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem87.Click 'Clear Macros
        FastColoredTextBox1.MacrosManager.ClearMacros()
    End Sub

#End Region

#Region "Folder of File"
    ''' <summary>
    ''' Opens the folder containing the current file in the system shell. For an untitled tab the
    ''' directory is Nothing, Process.Start throws, and the message is shown as a warning.
    ''' </summary>
    Private Sub MenuItem88_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem88.Click 'Folder of file
        Try
            Dim fol As String
            fol = System.IO.Path.GetDirectoryName(TabControl1.SelectedItem.Tag)
            Process.Start(fol)
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub

#End Region

#Region "Reload File"

    ''' <summary>
    ''' Rereads the current file from disk, throwing away edits. Nothing happens when the text is
    ''' unchanged, because the whole reload sits inside the IsChanged check.
    ''' </summary>
    Private Sub MenuItem89_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem89.Click 'Reload File
        Try
            If FastColoredTextBox1.IsChanged = True Then
                Dim UR As DialogResult = _
                    MessageBox.Show("Are you sure you want to reload the current file? Any unsaved changes will be lost",
                                    "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If UR = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    If UR = Windows.Forms.DialogResult.Yes Then
                        ' For an untitled document the text is kept, but undo is still cleared and
                        ' the text is marked unchanged.
                        Dim Fileopened As String = CType(FaTabStripItem1.Tag, String)
                        If Not Fileopened Is Nothing Then
                            FastColoredTextBox1.Text = File.ReadAllText(Fileopened)
                        End If
                        ' After reloading, undo history is dropped and the text counts as saved,
                        ' as after OpenMyFile.
                        FastColoredTextBox1.ClearUndo()
                        FastColoredTextBox1.IsChanged = False
                        Call FastColoredTextBox1.Focus()
                        ' Both delayed-event intervals are set to 100 milliseconds; the word
                        ' highlighting above runs on the delayed selection event.
                        FastColoredTextBox1.DelayedTextChangedInterval = 100
                        FastColoredTextBox1.DelayedEventsInterval = 100
                        If FastColoredTextBox1.UndoEnabled = True Then
                            ToolBarButton6.Enabled = True
                            UndoToolStripMenuItem.Enabled = True
                        Else
                            ToolBarButton6.Enabled = False
                            UndoToolStripMenuItem.Enabled = False
                        End If
                        If FastColoredTextBox1.RedoEnabled = True Then
                            ToolBarButton7.Enabled = True
                            RedoToolStripMenuItem.Enabled = True
                        Else
                            ToolBarButton7.Enabled = False
                            RedoToolStripMenuItem.Enabled = False
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Color Popup"

    Private Sub MenuItem1_Popup(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) Handles MenuItem1.Popup
        ' Runs when the menu opens and is also called directly after the tab's path changes. An
        ' untitled tab disables the path-based items, MenuItem88 and MenuItem89 among them.
        If TabControl1.SelectedItem.Tag = Nothing Then
            MenuItem88.Enabled = False
            MenuItem89.Enabled = False
            MenuItem132.Enabled = False
            MenuItem7.Enabled = False
        Else
            MenuItem88.Enabled = True
            MenuItem89.Enabled = True
            MenuItem132.Enabled = True
            MenuItem7.Enabled = True
        End If

        ' Comparing with Nothing uses VB string rules, so an empty editor disables MenuItem52.
        If FastColoredTextBox1.Text = Nothing Then
            MenuItem52.Enabled = False
        Else
            MenuItem52.Enabled = True
        End If
    End Sub

#End Region

#Region "Move Selected Lines"

    Private Sub MenuItem92_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem92.Click 'Move selected lines up
        FastColoredTextBox1.MoveSelectedLinesUp()
    End Sub

    Private Sub MenuItem93_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem93.Click 'Move selected lines down
        FastColoredTextBox1.MoveSelectedLinesDown()
    End Sub

#End Region

#Region "ZOOMs"

    ''' <summary>
    ''' Duplicates only the line holding the selection start, even when several lines are selected.
    ''' </summary>
    Private Sub MenuItem96_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem96.Click 'Duplicate selected lines
        DuplicateSelectedLine(FastColoredTextBox1.Selection.Start.iLine)
    End Sub

    ''' <summary>
    ''' Copies line iLine and inserts the copy above it.
    ''' </summary>
    Private Sub DuplicateSelectedLine(ByVal iLine As Integer)
        ' The selection is moved to column 0 of the line and then expanded so Selection.Text
        ' returns that line's text.
        FastColoredTextBox1.Selection.Start = New Place(0, iLine)
        FastColoredTextBox1.Selection.Expand()
        Dim line = FastColoredTextBox1.Selection.Text
        FastColoredTextBox1.Selection.Start = New Place(0, iLine)
        ' The copy and two CRLF pairs are inserted at the start of the original line, leaving the
        ' copy, an empty line, then the original.
        FastColoredTextBox1.InsertText(line + vbCr & vbLf + vbCr & vbLf)
    End Sub

    ''' <summary>
    ''' Zoom changes in steps of 10 percent, e.g. 100 to 110, and the status bar is updated to
    ''' match.
    ''' </summary>
    Private Sub MenuItem98_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem98.Click 'zoom in
        FastColoredTextBox1.Zoom = FastColoredTextBox1.Zoom + 10
        StatusBarPanel3.Text = "Zoom: " & FastColoredTextBox1.Zoom & "%"
    End Sub

    Private Sub MenuItem99_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MenuItem99.Click 'ZOOM OUT
        FastColoredTextBox1.Zoom = FastColoredTextBox1.Zoom - 10
        StatusBarPanel3.Text = "Zoom: " & FastColoredTextBox1.Zoom & "%"
    End Sub

    ''' <summary>
    ''' Resets the zoom to 100 percent and updates the status bar.
    ''' </summary>
    Private Sub MenuItem101_Click(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) Handles MenuItem101.Click
        FastColoredTextBox1.Zoom = 100
        StatusBarPanel3.Text = "Zoom: " & FastColoredTextBox1.Zoom & "%"
    End Sub

#End Region
End Class
