' Handles editor-form events for a FastColoredTextBox-based editor: drag feedback, appending to
' the clipboard, regex-driven word wrap, light/dark theme switching, several view and behaviour
' toggles, and enabling context and edit menu items from the current text and selection. Most
' toggle handlers follow one pattern: flip a menu item's Checked state, apply the matching change
' to the editor or form, then persist the new state with INIWrite into SCE_Settings.ini under
' App_Path(). The theme handlers also save every editor color, and LoadColorScheme reads those
' same section and key names back. Shared state is the form's controls, the form-level regex used
' for wrapping, the optional FCTBDocMap, and FaTabStripItem1.Tag, which holds the current file's
' path.
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports FastColoredTextBoxNS
Imports FarsiLibrary.Win
Imports System.IO
Imports Mini_SC_Edit.ShellAssociation
Imports System.Text.RegularExpressions
Imports System.Diagnostics


Partial Public Class FrmMainForm
    Inherits Form

    ''' <summary>
    ''' Gives dragged file lists the Move effect and any other data the Copy effect, so the cursor
    ''' feedback differs between dropping files and dropping other content.
    ''' </summary>
    Private Sub FastColoredTextBox1_DragEnter(sender As Object, e As DragEventArgs) Handles FastColoredTextBox1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub MenuItem147_Click(sender As Object, e As EventArgs) Handles MenuItem147.Click
        'append selected text to the clipboard
        Dim appendedText As String = Clipboard.GetText & FastColoredTextBox1.SelectedText
        ' Builds the new clipboard text as existing clipboard text followed by the selection, e.g.
        ' clipboard "abc" plus selection "def" gives "abcdef". SetText is skipped when both are
        ' empty because Clipboard.SetText rejects an empty string.
        If appendedText <> "" Then Clipboard.SetText(appendedText)
    End Sub

    ''' <summary>
    ''' Replaces the control's own wrap points with the start index of each match of the form-level
    ''' regex on the line being wrapped.
    ''' </summary>
    Private Sub FastColoredTextBox1_WordWrapNeeded(sender As Object, e As WordWrapNeededEventArgs) Handles FastColoredTextBox1.WordWrapNeeded
        ' Clearing first drops the positions the control computed, so only regex matches decide
        ' the wrap. If the regex matches at indices 10 and 25, the line may break only there.
        e.CutOffPositions.Clear()
        For Each m As Match In regex.Matches(e.Line.Text)
            e.CutOffPositions.Add(m.Index)
        Next
    End Sub

    ''' <summary>
    ''' Switches to the light theme. The colors are applied only when the item was unchecked, so a
    ''' second click leaves the colors alone but still rewrites the settings below.
    ''' </summary>
    Private Sub MenuItem150_Click(sender As Object, e As EventArgs) Handles MenuItem150.Click
        If MenuItem150.Checked = False Then
            MenuItem150.Checked = True
            MenuItem152.Checked = False

            FastColoredTextBox1.BackColor = Color.White
            FastColoredTextBox1.ForeColor = Color.Black
            FastColoredTextBox1.CaretColor = Color.Black
            ' Alpha 60 out of 255 makes the blue selection translucent, so the selected text stays
            ' readable beneath it.
            FastColoredTextBox1.SelectionColor = System.Drawing.Color.FromArgb(60, 0, 0, 255)
            FastColoredTextBox1.ChangedLineColor = Color.FromArgb(229, 229, 229)
            FastColoredTextBox1.FoldingIndicatorColor = Color.Green
            FastColoredTextBox1.BookmarkColor = SystemColors.Highlight
            FastColoredTextBox1.LineNumberColor = SystemColors.ControlDarkDark
            FastColoredTextBox1.ServiceLinesColor = Color.Silver
            FastColoredTextBox1.IndentBackColor = Color.WhiteSmoke
            FastColoredTextBox1.CurrentLineColor = Color.DimGray

            ' The document map is recoloured only when its menu item is checked and the map object
            ' exists. Checking for Nothing prevents a null reference before the map has been
            ' created.
            If (MenuItem137.Checked = True) And (FCTBDocMap Is Nothing = False) Then

                If MenuItem150.Checked = True Then
                    FCTBDocMap.BackColor = Color.White
                    FCTBDocMap.ForeColor = Color.Gray
                End If

            End If

        End If

        'ini write
        INIWrite(App_Path() & "/SCE_Settings.ini", "Theme Style", "Light", MenuItem150.Checked)
        ' Both theme flags are written so that Light and Dark reflect the menu pair together. The
        ' eleven colors are then stored as signed ARGB integers under the light section, e.g.
        ' Color.White.ToArgb gives -1.
        INIWrite(App_Path() & "/SCE_Settings.ini", "Theme Style", "Dark", MenuItem152.Checked)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Light", "BackColor", FastColoredTextBox1.BackColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Light", "ForeColor", FastColoredTextBox1.ForeColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Light", "CaretColor", FastColoredTextBox1.CaretColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Light", "SelectionColor", FastColoredTextBox1.SelectionColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Light", "ChangedLineColor", FastColoredTextBox1.ChangedLineColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Light", "FoldingIndicatorColor", FastColoredTextBox1.FoldingIndicatorColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Light", "BookmarkColor", FastColoredTextBox1.BookmarkColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Light", "LineNumberColor", FastColoredTextBox1.LineNumberColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Light", "ServiceLinesColor", FastColoredTextBox1.ServiceLinesColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Light", "IndentBackColor", FastColoredTextBox1.IndentBackColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Light", "CurrentLineColor", FastColoredTextBox1.CurrentLineColor.ToArgb)
    End Sub

    ''' <summary>
    ''' Dark counterpart of the light handler, with the same structure. It applies colors only when
    ''' the item was unchecked, then saves both flags and eleven colors under the dark section.
    ''' </summary>
    Private Sub MenuItem152_Click(sender As Object, e As EventArgs) Handles MenuItem152.Click
        If MenuItem152.Checked = False Then
            MenuItem152.Checked = True
            MenuItem150.Checked = False

            FastColoredTextBox1.BackColor = Color.Black
            FastColoredTextBox1.ForeColor = Color.White
            FastColoredTextBox1.CaretColor = Color.Gray
            FastColoredTextBox1.SelectionColor = Color.Gray
            FastColoredTextBox1.ChangedLineColor = Color.FromArgb(229, 229, 229)
            FastColoredTextBox1.FoldingIndicatorColor = Color.Gold
            FastColoredTextBox1.BookmarkColor = Color.Gray
            FastColoredTextBox1.LineNumberColor = SystemColors.ControlDarkDark
            FastColoredTextBox1.ServiceLinesColor = Color.Black
            FastColoredTextBox1.IndentBackColor = Color.Black
            FastColoredTextBox1.CurrentLineColor = Color.Khaki

            ' Same guard as the light theme: the map is only touched when it is enabled and has
            ' been created.
            If (MenuItem137.Checked = True) And (FCTBDocMap Is Nothing = False) Then

                If MenuItem152.Checked = True Then
                    FCTBDocMap.BackColor = Color.Black
                    FCTBDocMap.ForeColor = Color.White
                End If

            End If
        End If

        'ini write
        INIWrite(App_Path() & "/SCE_Settings.ini", "Theme Style", "Dark", MenuItem152.Checked)
        ' Writing the Light flag alongside Dark keeps the pair consistent, because LoadColorScheme
        ' tests Light first.
        INIWrite(App_Path() & "/SCE_Settings.ini", "Theme Style", "Light", MenuItem150.Checked)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Dark", "BackColor", FastColoredTextBox1.BackColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Dark", "ForeColor", FastColoredTextBox1.ForeColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Dark", "CaretColor", FastColoredTextBox1.CaretColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Dark", "SelectionColor", FastColoredTextBox1.SelectionColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Dark", "ChangedLineColor", FastColoredTextBox1.ChangedLineColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Dark", "FoldingIndicatorColor", FastColoredTextBox1.FoldingIndicatorColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Dark", "BookmarkColor", FastColoredTextBox1.BookmarkColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Dark", "LineNumberColor", FastColoredTextBox1.LineNumberColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Dark", "ServiceLinesColor", FastColoredTextBox1.ServiceLinesColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Dark", "IndentBackColor", FastColoredTextBox1.IndentBackColor.ToArgb)
        INIWrite(App_Path() & "/SCE_Settings.ini", "Color Scheme - Dark", "CurrentLineColor", FastColoredTextBox1.CurrentLineColor.ToArgb)
    End Sub

    ''' <summary>
    ''' Restores editor colors from the key names the theme handlers write. Light is tested first
    ''' with a default of "True", so a missing Light key selects the light branch. The string
    ''' returned by INIRead is compared with the Boolean True through Visual Basic conversion.
    ''' </summary>
    Private Sub LoadColorScheme()
        'loads in stored values for the color scheme
        If INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Theme Style", "Light", "True") = True Then
            'light theme
            FastColoredTextBox1.BackColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Light", "BackColor"))
            ' Each color is parsed with ColorTranslator.FromHtml from the string INIRead returns
            ' for the matching key. The key order mirrors the order used when saving.
            FastColoredTextBox1.ForeColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Light", "ForeColor"))
            FastColoredTextBox1.CaretColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Light", "CaretColor"))
            FastColoredTextBox1.SelectionColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Light", "SelectionColor"))
            FastColoredTextBox1.ChangedLineColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Light", "ChangedLineColor"))
            FastColoredTextBox1.FoldingIndicatorColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Light", "FoldingIndicatorColor"))
            FastColoredTextBox1.BookmarkColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Light", "BookmarkColor"))
            FastColoredTextBox1.LineNumberColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Light", "LineNumberColor"))
            FastColoredTextBox1.ServiceLinesColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Light", "ServiceLinesColor"))
            FastColoredTextBox1.IndentBackColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Light", "IndentBackColor"))
            FastColoredTextBox1.CurrentLineColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Light", "CurrentLineColor"))
        Else
            ' The dark branch is reached only when the Light flag reads as false. If the Dark flag
            ' is also false, no color is changed and the designer colors remain.
            If INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Theme Style", "Dark", "True") = True Then
                'dark theme
                FastColoredTextBox1.BackColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Dark", "BackColor"))
                FastColoredTextBox1.ForeColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Dark", "ForeColor"))
                FastColoredTextBox1.CaretColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Dark", "CaretColor"))
                FastColoredTextBox1.SelectionColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Dark", "SelectionColor"))
                FastColoredTextBox1.ChangedLineColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Dark", "ChangedLineColor"))
                FastColoredTextBox1.FoldingIndicatorColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Dark", "FoldingIndicatorColor"))
                FastColoredTextBox1.BookmarkColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Dark", "BookmarkColor"))
                FastColoredTextBox1.LineNumberColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Dark", "LineNumberColor"))
                FastColoredTextBox1.ServiceLinesColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Dark", "ServiceLinesColor"))
                FastColoredTextBox1.IndentBackColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Dark", "IndentBackColor"))
                FastColoredTextBox1.CurrentLineColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath() & "/SCE_Settings.ini", "Color Scheme - Dark", "CurrentLineColor"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the current file with the program Windows associates with it, using the path kept in
    ''' the tab's Tag.
    ''' </summary>
    Private Sub MenuItem71_Click(sender As Object, e As EventArgs) Handles MenuItem71.Click
        Try
            'Execute current file with default program
            If Not FaTabStripItem1.Tag = Nothing Then
                ' Any failure from Process.Start, such as a missing file or no associated program,
                ' is caught below and shown as a message instead of ending the app.
                Process.Start(FaTabStripItem1.Tag)
            Else
                ' A tab with no Tag has no file on disk, so there is nothing to start.
                MsgBox("File must be saved to your local disk so that it can be executed afterwards", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub MenuItem72_Click(sender As Object, e As EventArgs)
        ' Returns silently when the tab has a saved path. Otherwise it tells the user the file
        ' must be saved first.
        If Not FaTabStripItem1.Tag = Nothing Then
            Return
        Else
            MsgBox("File must be saved to your local disk so that it can be compiled into an EXE afterwards", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Slides the form in from the right edge of the primary screen's working area until its right
    ''' edge meets the screen edge.
    ''' </summary>
    Private Sub MenuItem72_Click_1(sender As Object, e As EventArgs) Handles MenuItem72.Click
        Dim currWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width
        ' The vertical position keeps the form's bottom edge level with the bottom of the working
        ' area height.
        Dim currHeight As Integer = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        ' Moves one pixel per step and stops on exact equality. With a working width of 1920 and a
        ' form width of 800, x runs from 1920 down to 1120 in 800 steps.
        While Not currWidth = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
            currWidth -= 1
            Me.Location = New Point(currWidth, currHeight)
            ' DoEvents lets the form repaint between steps, so the movement is visible instead of
            ' jumping straight to the end.
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Toggles toolbar visibility and keeps the menu check mark in step with it. The result is
    ''' saved under HeadBooleans.
    ''' </summary>
    Private Sub MenuItem73_Click(sender As Object, e As EventArgs) Handles MenuItem73.Click
        If Not MenuItem73.Checked = True Then
            MenuItem73.Checked = True
            ToolBar1.Visible = True
        Else
            MenuItem73.Checked = False
            ToolBar1.Visible = False
        End If

        'INI write
        INIWrite(App_Path() & "/SCE_Settings.ini", "HeadBooleans", "VisibleToolbar", MenuItem73.Checked)
    End Sub

    Private Sub MenuItem74_Click(sender As Object, e As EventArgs) Handles MenuItem74.Click
        If Not MenuItem74.Checked = True Then
            MenuItem74.Checked = True
            ' Adds or removes the shell "open with" entry through ShellManager, depending on the
            ' new check state, then records the choice as WindowsIntegration.
            ShellManager.SetOpenWithLink()
        Else
            MenuItem74.Checked = False
            ShellManager.RemoveOpenWithLink()
        End If

        'INI write
        INIWrite(App_Path() & "/SCE_Settings.ini", "GeneralSettings", "WindowsIntegration", MenuItem74.Checked)
    End Sub

    ''' <summary>
    ''' Only flips and saves the AutoOpenLastFile flag; nothing else happens here, and the setting
    ''' is read back elsewhere.
    ''' </summary>
    Private Sub MenuItem135_Click(sender As Object, e As EventArgs) Handles MenuItem135.Click
        If MenuItem135.Checked = False Then
            MenuItem135.Checked = True
        Else
            MenuItem135.Checked = False
        End If

        'INI write
        INIWrite(App_Path() & "/SCE_Settings.ini", "GeneralSettings", "AutoOpenLastFile", MenuItem135.Checked)
    End Sub

    ''' <summary>
    ''' Same toggle-and-save pattern as the toolbar, applied to the status bar.
    ''' </summary>
    Private Sub MenuItem157_Click(sender As Object, e As EventArgs) Handles MenuItem157.Click
        If Not MenuItem157.Checked = True Then
            MenuItem157.Checked = True
            StatusBar1.Visible = True
        Else
            MenuItem157.Checked = False
            StatusBar1.Visible = False
        End If

        'INI write
        INIWrite(App_Path() & "/SCE_Settings.ini", "HeadBooleans", "VisibleStatusbar", MenuItem157.Checked)
    End Sub

    ''' <summary>
    ''' Together with MenuItem162 this behaves like a radio pair: checking one unchecks the other
    ''' and picks the matching bracket-highlight strategy. Clicking an already checked item changes
    ''' nothing but still saves both flags.
    ''' </summary>
    Private Sub MenuItem161_Click(sender As Object, e As EventArgs) Handles MenuItem161.Click
        If MenuItem161.Checked = False Then
            MenuItem161.Checked = True
            MenuItem162.Checked = False
            FastColoredTextBox1.BracketsHighlightStrategy = BracketsHighlightStrategy.Strategy1
        End If

        'Ini write
        INIWrite(App_Path() & "/SCE_Settings.ini", "GeneralSettings", "BracketsHighlightInside", MenuItem161.Checked)
        ' Both keys are written so the stored pair never shows both strategies checked after this
        ' handler.
        INIWrite(App_Path() & "/SCE_Settings.ini", "GeneralSettings", "BracketsHighlightOutside", MenuItem162.Checked)
    End Sub

    ''' <summary>
    ''' Mirror of MenuItem161, selecting Strategy2 instead.
    ''' </summary>
    Private Sub MenuItem162_Click(sender As Object, e As EventArgs) Handles MenuItem162.Click
        If MenuItem162.Checked = False Then
            MenuItem162.Checked = True
            MenuItem161.Checked = False
            FastColoredTextBox1.BracketsHighlightStrategy = BracketsHighlightStrategy.Strategy2
        End If

        'Ini write
        INIWrite(App_Path() & "/SCE_Settings.ini", "GeneralSettings", "BracketsHighlightOutside", MenuItem162.Checked)
        INIWrite(App_Path() & "/SCE_Settings.ini", "GeneralSettings", "BracketsHighlightInside", MenuItem161.Checked)
    End Sub

    ''' <summary>
    ''' Sets which context menu, toolbar and edit items are enabled just before the menu appears,
    ''' based on whether there is text and what is selected.
    ''' </summary>
    Private Sub ContextMenu1_Popup(sender As Object, e As EventArgs) Handles ContextMenu1.Popup
        'popup the context menu items
        'Check if file is empty, if so then disable
        If FastColoredTextBox1.Text = Nothing Then
            SelectAllToolStripMenuItem1.Enabled = False
            MenuItem168.Enabled = False
        Else
            'enable the select all
            MenuItem168.Enabled = True
            SelectAllToolStripMenuItem1.Enabled = True
            ' The large enable block runs only when the whole text is selected. With a partial
            ' selection these items keep whatever state they already had.
            If FastColoredTextBox1.SelectedText.Length = FastColoredTextBox1.Text.Length Then
                'enable all
                CutToolStripMenuItem2.Enabled = True
                CutToolStripMenuItem1.Enabled = True
                ToolBarButton12.Enabled = True
                ToolBarButton13.Enabled = True
                MenuItem33.Enabled = True

                CopyToolStripMenuItem2.Enabled = True
                CopyToolStripMenuItem1.Enabled = True

                DeleteToolStripMenuItem2.Enabled = True
                DeleteToolStripMenuItem1.Enabled = True

                MenuItem45.Enabled = True
                MenuItem170.Enabled = True
                MenuItem46.Enabled = True
                MenuItem47.Enabled = True
                MenuItem59.Enabled = True

                MenuItem77.Enabled = True
                MenuItem78.Enabled = True
                MenuItem79.Enabled = True
                MenuItem90.Enabled = True

                MenuItem84.Enabled = True
                MenuItem85.Enabled = True
                MenuItem92.Enabled = True
                MenuItem93.Enabled = True

                MenuItem24.Enabled = True
                MenuItem169.Enabled = True
                MenuItem25.Enabled = True
                MenuItem27.Enabled = True

                MenuItem96.Enabled = True
                MenuItem104.Enabled = True
                MenuItem113.Enabled = True
                MenuItem114.Enabled = True
                MenuItem116.Enabled = True
                MenuItem117.Enabled = True
                MenuItem119.Enabled = True
                MenuItem120.Enabled = True
                MenuItem122.Enabled = True
                MenuItem123.Enabled = True
                MenuItem125.Enabled = True
                MenuItem126.Enabled = True
                MenuItem147.Enabled = True
            End If
        End If

        'Check if something is selected
        If FastColoredTextBox1.SelectionLength = 0 Then
            'If nothing is selected, disable all options that use what is selected.
            'disable it
            CutToolStripMenuItem1.Enabled = False
            CopyToolStripMenuItem1.Enabled = False
            DeleteToolStripMenuItem1.Enabled = False
            MenuItem45.Enabled = False
            MenuItem170.Enabled = False
            MenuItem46.Enabled = False
            MenuItem47.Enabled = False
            MenuItem59.Enabled = False
            MenuItem79.Enabled = False
            MenuItem90.Enabled = False
        Else 'enable STUFF that requires something to be selected
            'enable it
            CutToolStripMenuItem1.Enabled = True
            CopyToolStripMenuItem1.Enabled = True
            DeleteToolStripMenuItem1.Enabled = True
            MenuItem45.Enabled = True
            MenuItem170.Enabled = True
            MenuItem46.Enabled = True
            MenuItem47.Enabled = True
            MenuItem59.Enabled = True
            MenuItem79.Enabled = True
            MenuItem90.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on the control's delayed text-changed event, so the counts are refreshed after editing
    ''' pauses rather than on every keystroke.
    ''' </summary>
    Private Sub FastColoredTextBox1_TextChangedDelayed(sender As Object, e As FastColoredTextBoxNS.TextChangedEventArgs) Handles FastColoredTextBox1.TextChangedDelayed
        'Updates status bar whenever text is changed
        StatusBarPanel1.Text = "Length: " & FastColoredTextBox1.Text.Length & " Lines: " & FastColoredTextBox1.LinesCount
    End Sub

#Region "Edit Popup Menu Subs"

    ''' <summary>
    ''' The edit menu enables MenuItem84, MenuItem85 and MenuItem104 only while a selection exists,
    ''' so actions that need selected text are unavailable without one.
    ''' </summary>
    Private Sub MenuItem82_Popup(sender As Object, e As EventArgs) Handles MenuItem82.Popup
        'If the lenght of what's selected is 0, disable all things that use what is selected
        If FastColoredTextBox1.SelectionLength = 0 Then
            'disable
            MenuItem84.Enabled = False
            MenuItem85.Enabled = False
            MenuItem104.Enabled = False
        Else
            'enable
            MenuItem84.Enabled = True
            MenuItem85.Enabled = True
            MenuItem104.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Exceptions from ClearCurrentLine are caught and ignored, so this menu action never shows an
    ''' error.
    ''' </summary>
    Private Sub MenuItem168_Click(sender As Object, e As EventArgs) Handles MenuItem168.Click
        Try
            FastColoredTextBox1.ClearCurrentLine()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' MenuItem170 and MenuItem169 both run UncommentSelectedLine, so changing that routine affects
    ''' both menu entries.
    ''' </summary>
    Private Sub MenuItem170_Click(sender As Object, e As EventArgs) Handles MenuItem170.Click
        UncommentSelectedLine()
    End Sub

    ''' <summary>
    ''' Forwards to MenuItem24 with PerformClick, so both items run whatever MenuItem24's click
    ''' handler does.
    ''' </summary>
    Private Sub MenuItem45_Click(sender As Object, e As EventArgs) Handles MenuItem45.Click
        MenuItem24.PerformClick()
    End Sub

    Private Sub MenuItem169_Click(sender As Object, e As EventArgs) Handles MenuItem169.Click
        UncommentSelectedLine()
    End Sub

#End Region

    Private Sub MenuItem172_Click(sender As Object, e As EventArgs) Handles MenuItem172.Click
        ' ShowDialog opens the bookmarks form modally and blocks this form until it closes.
        FrmBookmarks.ShowDialog()
    End Sub

    ''' <summary>
    ''' Toggles the wide caret and its check mark together, then saves the state under HeadBooleans.
    ''' </summary>
    Private Sub MenuItem171_Click(sender As Object, e As EventArgs) Handles MenuItem171.Click
        If MenuItem171.Checked = False Then
            MenuItem171.Checked = True
            FastColoredTextBox1.WideCaret = True
        Else
            MenuItem171.Checked = False
            FastColoredTextBox1.WideCaret = False
        End If

        'Ini write
        INIWrite(App_Path() & "/SCE_Settings.ini", "HeadBooleans", "WideCaret", MenuItem171.Checked)
    End Sub

End Class
