' Holds the editor window's handlers for the toolbar, the font and colour controls, the Window
' menu, tray behaviour and opening recent files. Nearly every handler acts on the RichTextBox that
' is the first control of the selected tab. Many toolbar buttons only raise the matching menu
' item's Click through PerformClick, and the toggle buttons copy their check state onto the menu
' items so both stay in step. Font choices from the two combos are stored under the Font section
' of INI.ini. UpdateWindowList rebuilds the Window menu from the tab pages, and
' OnWindowListItemClick selects a page and then rebuilds it so the check mark moves.
Imports System.Threading.Thread
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the selection's font from the family combo's text and the new size, keeping the
    ''' selection's current style. The size goes through Convert.ToInt32, so text such as "10.5"
    ''' throws and ends in the error message. A Nothing SelectionFont, as when the selection spans
    ''' several fonts, also ends there.
    ''' </summary>
    Private Sub cmbFontSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFontSize.SelectedIndexChanged 'Selects font size acording to cmb Text
        Try
            ' Only a change made while the combo has focus is applied, so code that sets the
            ' combo's text without focusing it does not restyle the text.
            If cmbFontSize.Focused = False Then Exit Sub
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont = New Font(cmbFont.Text, Convert.ToInt32(cmbFontSize.Text), CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont.Style)
            ' The size is stored only after the font was applied; if building the font threw,
            ' INI.ini keeps its old value.
            INIWrite(App_Path() & "\INI.ini", "Font", "Size", cmbFontSize.Text)
        Catch ex As Exception
            ' The message language follows whichever language menu item is checked; with neither
            ' checked, the error passes silently.
            If EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox("Something went wrong while apling font while changing index of Font size combo", MsgBoxStyle.Exclamation, "ERROR")
            ElseIf ArabicToolStripMenuItem.Checked = True Then
                MsgBox("ÍÕá ÎØÃ ãÇ ÃËäÇÁ ÊØÈíÞ ÇáÎØ ÚäÏ ÊÛííÑ ãÄÔÑ ãÑÈÚ ÇáãÌáÏ", MsgBoxStyle.Exclamation, "ÎØÃ")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the selection-change handler, Enter parses the size with Convert.ToSingle, so "10.5"
    ''' works. It builds the font without a style, so bold or italic on the selection is dropped,
    ''' and it stores nothing in INI.ini. Parse errors are swallowed.
    ''' </summary>
    Private Sub cmbFontSize_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFontSize.KeyUp
        If e.KeyCode = Keys.Enter Then
            Try
                CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont = New Font(cmbFont.Text, Convert.ToSingle(cmbFontSize.Text))
                ' Focus goes back to the editor so typing can go on after Enter.
                CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Focus()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Xor flips only the Strikeout bit and leaves the others. For example, Bold (1) plus Strikeout
    ''' (8) gives 9, and 9 Xor 8 gives 1, plain Bold. When SelectionFont is Nothing the button does
    ''' nothing.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_Strikeout.Click
        Try
            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont IsNot Nothing Then
                Dim currentFont As System.Drawing.Font = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont
                Dim newFontStyle As System.Drawing.FontStyle = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont.Style Xor FontStyle.Strikeout
                CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont = New Font(currentFont.FontFamily, currentFont.Size, newFontStyle)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' On Enter, applies the typed family with the size combo's whole-number size and the
    ''' selection's current style. Any failure, such as a non-numeric size, is ignored and nothing
    ''' is stored.
    ''' </summary>
    Private Sub cmbFont_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFont.KeyUp
        Try
            If e.KeyCode = Keys.Enter Then
                CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont = New Font(cmbFont.Text, Convert.ToInt32(cmbFontSize.Text), CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont.Style)
                CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbFont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFont.SelectedIndexChanged
        Try
            ' As with the size combo, only a change made while this combo has focus is acted on.
            If cmbFont.Focused = False Then Exit Sub
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont = New Font(cmbFont.Text, Convert.ToInt32(cmbFontSize.Text), CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont.Style)
            ' The family is stored only after the new font was applied without an exception.
            INIWrite(App_Path() & "\INI.ini", "Font", "FontFamily", cmbFont.Text)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Raising the menu item's Click lets the toolbar and the menu share one new-tab handler; the
    ''' buttons below that call PerformClick work the same way.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_NewTab.Click ' newtab
        ITEM_NewTab.PerformClick()
    End Sub
    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_Save.Click
        ITEM_CurrentFile.PerformClick()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_Print.Click ' print
        ITEM_Print.PerformClick()
    End Sub
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_MarkClean.Click
        ITEM_MarkClean.PerformClick()
    End Sub
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_Find.Click
        ITEM_Find.PerformClick()
    End Sub
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_Cut.Click
        ' Cut, copy, paste, undo and redo act directly on the current editor instead of going
        ' through a menu item.
        CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Cut()
    End Sub
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_Copy.Click
        CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Copy()
    End Sub
    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_Paste.Click
        CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Paste()
    End Sub
    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_Undo.Click
        CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Undo()
    End Sub
    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_DateTime.Click
        FrmTimeDate.ShowDialog()
    End Sub
    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_OpenFile.Click
        ITEM_FromFile.PerformClick()
    End Sub
    Private Sub ToolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_WordWrap.Click
        ITEM_WordWrap.PerformClick()
    End Sub
    Private Sub ToolStripButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_BulletPoints.Click
        ' The button's Checked state decides whether bullets are set or cleared on the selected
        ' paragraphs, and the menu item's check mark is made to match.
        If TBAR_BulletPoints.Checked = True Then
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionBullet = True
            ITEM_BulletStyle.Checked = True
        Else
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionBullet = False
            ITEM_BulletStyle.Checked = False
        End If

    End Sub
    Private Sub ToolStripButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_Replace.Click
        ITEM_Replace.PerformClick()
    End Sub
    Private Sub ToolStripButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_Redo.Click
        CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Redo()
    End Sub

    Private Sub PageSetupToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The document is attached before the dialog opens, so the margin and paper choices are
        ' written into PrintDocument1's settings.
        Me.PageSetupDialog1.Document = PrintDocument1
        Me.PageSetupDialog1.ShowDialog()
    End Sub

    Private Sub mainDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Only the plain Text and the control's base Font are drawn, so colours, sizes and bullets
        ' in the editor are not printed. The text starts 100 units in from the top-left.
        ' HasMorePages stays false, so printing ends after this page.
        e.Graphics.DrawString(CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text, CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Font, Brushes.Black, 100, 100)
    End Sub
    Private Sub ToolStripButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_TopMost.Click
        ' The button's check state sets TopMost and the menu item's check mark. SaveUserSettings
        ' then runs on both branches, so the choice is saved either way.
        If TBAR_TopMost.Checked = True Then
            Me.TopMost = True
            ITEM_TopMost.Checked = True
        Else
            Me.TopMost = False
            ITEM_TopMost.Checked = False
        End If
        UserSettings.SaveUserSettings()
    End Sub

    Private Sub ToolStripButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim colorDiag As ColorDialog = New ColorDialog()
        colorDiag.Color = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionColor
        ' And evaluates both sides, but the colour changes only when the dialog returned OK and
        ' the chosen colour differs from the current one.
        If (colorDiag.ShowDialog() = DialogResult.OK) And Not colorDiag.Color.Equals(CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionColor) Then
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionColor = colorDiag.Color
        End If
    End Sub
    Private Sub ToolStripButton22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The dialog result is not tested. After Cancel, FontDialog1.Font still holds its last
        ' value, and that font is then set on the selection.
        FontDialog1.ShowDialog()
        Dim fnt As System.Drawing.Font = FontDialog1.Font
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont = fnt
    End Sub
    Private Sub ToolStripButton23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_SelFontColor.Click
        Dim fcolorDiag As ColorDialog = New ColorDialog()
        fcolorDiag.Color = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionColor
        If (fcolorDiag.ShowDialog() = DialogResult.OK) And Not fcolorDiag.Color.Equals(CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionColor) Then
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionColor = fcolorDiag.Color
        End If
    End Sub
    ''' <summary>
    ''' Sets the whole control's Font, not just the selection's, and only when the dialog returns
    ''' OK.
    ''' </summary>
    Private Sub ToolStripButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_SelFont.Click
        FontDialog1.ShowApply = True
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Font = FontDialog1.Font
        End If
    End Sub
    Private Sub ToolStripButton21_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_SelBackColor.Click
        Dim bcolorDiag As ColorDialog = New ColorDialog()
        ' The dialog opens on the selection's current back colour. The new colour is set only on
        ' OK and only when it differs.
        bcolorDiag.Color = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionBackColor
        If (bcolorDiag.ShowDialog() = DialogResult.OK) And Not bcolorDiag.Color.Equals(CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionBackColor) Then
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionBackColor = bcolorDiag.Color
        End If
    End Sub
    Private Sub ToolStripButton22_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_CloseAll.Click
        CITEM_CloseAllTabs.PerformClick()
    End Sub
    Private Sub ToolStripButton25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_FullScreen.Click
        ITEM_FullScreen.PerformClick()
    End Sub
    Private Sub ToolStripButton26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_ReadOnly.Click 'read only
        ' The button's check state sets ReadOnly and the menu check mark. Image index 0 puts the
        ' image list's first image on the tab as a marker, and -1 removes it.
        If TBAR_ReadOnly.Checked = True Then
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ReadOnly = True
            ITEM_SetReadOnly.Checked = True
            TabControl1.SelectedTab.ImageIndex = 0
        Else
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ReadOnly = False
            ITEM_SetReadOnly.Checked = False
            TabControl1.SelectedTab.ImageIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' Each tick resets the counters and rescans the whole text. For "a1 b!" the digit count is 1
    ''' and the space count is 1. It then copies the editor's ReadOnly and WordWrap state onto both
    ''' sets of check marks, so switching tabs updates the buttons within one tick. Errors such as
    ''' no selected tab are swallowed.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            num = 0
            sc = 0
            spc = 0
            Dim str As String = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text
            Dim chr As Char
            ' For an empty text the loop runs from 0 to -1, so it does not run and both labels
            ' show 0.
            For I As Integer = 0 To str.Length - 1
                chr = str(I)
                If Char.IsNumber(chr) = True Then num += 1
                If Char.IsSymbol(chr) Or Char.IsPunctuation(chr) = True Then sc += 1
                ' Only the space character counts; tabs and line breaks do not.
                If chr = " " Then spc += 1
            Next
            lblspcchar.Text = "Spaces: " & spc
            lblnum.Text = "Numbers: " & num
            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ReadOnly = True Then
                TBAR_ReadOnly.Checked = True
                ITEM_SetReadOnly.Checked = True
            Else
                TBAR_ReadOnly.Checked = False
                ITEM_SetReadOnly.Checked = False
            End If
            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).WordWrap = True Then
                TBAR_WordWrap.Checked = True
                ITEM_WordWrap.Checked = True
            Else
                TBAR_WordWrap.Checked = False
                ITEM_WordWrap.Checked = False
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CITEM_CloseTab.PerformClick()
    End Sub


    Private Sub Notepad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Mouse tracking on the ruler is turned off while minimized and back on otherwise.
        If WindowState = FormWindowState.Minimized Then
            RulerControl1.MouseTrackingOn = False
        Else
            RulerControl1.MouseTrackingOn = True
        End If
        ' With minimize-to-tray checked, minimizing hides the form and shows the tray icon with a
        ' balloon tip. The form stays hidden until the tray icon's click handler shows it again.
        If ITEM_MinimizeToTray.Checked = True Then
            If WindowState = FormWindowState.Minimized Then
                RulerControl1.MouseTrackingOn = False
                Me.Hide()
                NotifyIcon1.Visible = True
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                NotifyIcon1.BalloonTipTitle = "System Tray"
                NotifyIcon1.BalloonTipText = "Double-click this icon, or right-click for options."
                NotifyIcon1.ShowBalloonTip(1)
            End If
        End If
        ' Full screen is disabled while the window is maximized and enabled in any other state.
        If WindowState = FormWindowState.Maximized Then
            ITEM_FullScreen.Enabled = False
            TBAR_FullScreen.Enabled = False
        Else
            ITEM_FullScreen.Enabled = True
            TBAR_FullScreen.Enabled = True
        End If
    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Restores only a minimized window. Show comes before WindowState is set to Normal, so the
        ' hidden form reappears before it is un-minimized.
        If WindowState = FormWindowState.Minimized Then
            Me.Show()
            NotifyIcon1.Visible = False
            WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub PostItToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Removing the border also removes the title bar and its caption buttons.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub


    ''' <summary>
    ''' Rebuilds the numbered tab list at the end of the Window menu. Every tab page must be a
    ''' cTabPage, or the For Each cast throws.
    ''' </summary>
    Public Sub UpdateWindowList()
        colWindowList = New Collection
        ' Removes items from the end down to index 3, so the first three fixed items stay. Going
        ' backwards keeps the indexes not yet removed from shifting.
        For wIndex As Integer = MITEM_Window.MenuItems.Count - 1 To 3 Step -1
            MITEM_Window.MenuItems.RemoveAt(wIndex)
        Next
        ' With no tabs, only the fixed items remain.
        If TabControl1.TabPages.Count = 0 Then
            Exit Sub
        End If
        For Each tp As cTabPage In TabControl1.TabPages
            colWindowList.Add(tp)
        Next
        Dim tIndex As Integer
        ' Collection is 1-based, so the first entry reads "1. " followed by the tab's text.
        For tIndex = 1 To colWindowList.Count
            Dim newItem As New System.Windows.Forms.MenuItem
            Dim tp As cTabPage
            tp = CType(colWindowList.Item(tIndex), cTabPage)
            newItem.Text = tIndex & ". " & tp.Text
            ' The page is kept in Tag so the click handler can find it, and only the selected tab
            ' gets a check mark.
            newItem.Tag = tp
            newItem.Checked = (tp Is TabControl1.SelectedTab)
            AddHandler newItem.Click, New EventHandler(AddressOf OnWindowListItemClick)
            MITEM_Window.MenuItems.Add(newItem)
        Next
    End Sub


    Private Sub OnWindowListItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim Item As System.Windows.Forms.MenuItem
        Dim newDoc As TabPage
        Item = CType(sender, System.Windows.Forms.MenuItem)
        ' Selecting the page stored in Tag switches tabs. The rebuild that follows moves the check
        ' mark to the newly selected page.
        newDoc = CType(Item.Tag, TabPage)
        TabControl1.SelectedTab = newDoc
        UpdateWindowList()
    End Sub
    ''' <summary>
    ''' Lowercases the whole text, then uppercases the first character and the first character
    ''' after ".", "!" or "?" and the spaces that follow it. For example "x! y" becomes "X! Y".
    ''' </summary>
    Public Function SentenceCase(ByVal strString As Char()) As String
        Dim bInSentence As Boolean
        bInSentence = True
        ' Lowercasing first means only the letters picked below end up capitalised. Empty input
        ' skips the loop and returns an empty string.
        strString = New String(strString).ToLower.ToCharArray
        For I = 0 To Len(New String(strString)) - 1
            If bInSentence Then
                ' ToUpper gives a String, and assigning it to the Char element keeps its single
                ' character.
                strString(I) = CStr(strString(I)).ToUpper
            End If
            ' InStr returns 0 when the character is not one of ".!?", so the flag is set only
            ' right after one of them; a space leaves it as it is.
            If CStr(strString(I)) <> " " Then bInSentence = (InStr(".!?", CStr(strString(I))) <> 0)
        Next I
        Return New String(strString)
    End Function
    Private Sub SentenceCaseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ITEM_SentenceCase.PerformClick()
    End Sub

    Private Sub DeselectAllToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ITEM_DeselectAll.PerformClick()
    End Sub
    ''' <summary>
    ''' The flag is flipped before each character, so the first character is lowercased and the
    ''' second uppercased: "hello" becomes "hElLo". Spaces take a turn too, so "a b" stays "a b".
    ''' Empty input returns an empty string.
    ''' </summary>
    Private Function AlternateCase(ByVal Input As String) As String
        Dim I As Integer
        Dim Temp As String = ""
        Dim strchar As String = ""
        Dim ToUpcase As Boolean = True
        For I = 0 To Input.Length - 1
            ToUpcase = Not ToUpcase
            strchar = Input.Substring(I, 1)
            If ToUpcase Then
                Temp &= strchar.ToUpper
            Else
                Temp &= strchar.ToLower
            End If
        Next
        Return Temp
    End Function

    Private Sub FunCaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Replaces the current selection with its alternating-case form. With nothing selected, an
        ' empty string is put back and the text is unchanged.
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = AlternateCase(CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText)
    End Sub
    Public Function GetFileEncoding(ByVal filePath As String) As System.Text.Encoding
        ' Opening with byte-order-mark detection and reading one character is what makes
        ' CurrentEncoding report the detected encoding. A file without a mark, or an empty one,
        ' reports the reader's default, UTF-8.
        Using r As System.IO.StreamReader = New IO.StreamReader(filePath, True)
            r.Read()
            Return r.CurrentEncoding
        End Using
    End Function

    Private Sub MruFileClicked(ByVal mruPath As String) Handles mruList.mruItemClick
        Try


            ' The MRU "asktodelete" key in options.ini counts as true when it is absent. When
            ' true, the file opens in a new tab; otherwise it goes to the shell. A value CBool
            ' cannot parse throws and ends in the error message.
            If CBool(INIRead(Application.StartupPath & "/options.ini", "MRU", "asktodelete", "True")) = True Then
                Dim extension As String = System.IO.Path.GetExtension(mruPath)

                ' GetExtension returns the extension with its leading dot, matched here without
                ' regard to case, so ".RTF" opens as rich text.
                Select Case extension.ToLowerInvariant()
                    ' Clicking the plain-text or rich-text menu item first sets the editor mode
                    ' that the open call below then uses.
                    Case ".txt"
                        ITEM_PlainText.PerformClick()
                        OpenTabTXT(mruPath)
                    Case ".rtf"
                        ITEM_RichText.PerformClick()
                        OpenTabRTF(mruPath)
                    Case ".rtx"
                        ITEM_RichText.PerformClick()
                        OpenTabRTF(mruPath)
                    Case ".rtx"
                        ITEM_RichText.PerformClick()
                        OpenTabRTF(mruPath)

                    ' Any other extension, and a path with none, for which GetExtension returns an
                    ' empty string, opens as plain text.
                    Case Else
                        ITEM_PlainText.PerformClick()
                        OpenTabTXT(mruPath)
                End Select
                ' URL detection on the new editor depends on the OPTIONS "WordWrapEnable" key in
                ' Settings.ini, and forced scroll bars on "ScrollEnable". Both keys count as true
                ' when absent.
                If CBool(INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "WordWrapEnable", "True")) = True Then
                    CType(TabControl1.SelectedTab.Controls(0), RichTextBox).DetectUrls = True
                End If
                If CBool(INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "ScrollEnable", "True")) = True Then
                    CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ScrollBars = RichTextBoxScrollBars.ForcedBoth
                End If
                ' Stores the path just opened so it can be read back at the next start.
                INIWrite(App_Path() & "\INI.ini", "Last-saved-document-path", "LSD-path", mruPath)
            Else
                ' Process.Start hands the path to the shell, which opens it in the program
                ' associated with its extension.
                Process.Start(mruPath)

            End If

            ' Select activates the form so keyboard focus returns to the editor window.
            Me.Select()
        Catch ex As Exception


            ' The message language again follows the checked language menu item.
            If EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox("Something went wrong!", MsgBoxStyle.Critical, "Error")
            ElseIf ArabicToolStripMenuItem.Checked = True Then
                MsgBox("ÍÕá ÎØÃ ãÇ ÃËäÇÁ ÚãáíÉ ÇáÅÝÊÍ ãä ÓÌá ÇáãáÝÇÊ ÇáãÄÎÑÉ", MsgBoxStyle.Critical, "ÎØÃ")
            End If
        End Try
    End Sub
End Class
