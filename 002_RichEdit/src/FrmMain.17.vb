' Handles the menu, toolbar and tab commands of a tabbed rich-text editor form. It checks an
' update page for the running version, launches the system information tool, refreshes the window
' list, and creates, duplicates and closes tabs. It also keeps toolbar and menu states in step
' with the active text box. Every tab handler assumes the selected tab's first control is a
' RichTextBox, and after creating a tab it gives that box ContextMenuStrip2. UpdateBoxStatus reads
' the selected box's undo, redo, text, alignment, bullet, character offset, font and selection
' length, and sets the Enabled and Checked state of each matching command from them.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Net

Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Takes the update address from program.ini next to the executable (section Program, key
    ''' UpdateAddress) and downloads that page as text. The running version counts as current if
    ''' Application.ProductVersion appears anywhere in the page. Otherwise it offers the download
    ''' dialog. The same address, with RichEdit.exe appended, becomes the download location.
    ''' </summary>
    Private Sub CheckForUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CheckUpdates.Click
        Dim HTML As String
        Dim CurrentVersion As String
        Dim reader As StreamReader = Nothing
        Dim Result As DialogResult
        Dim POP As String = Nothing
        ' The prompt text depends on which language item is checked, and all three branches give
        ' the same English sentence.
        If EnglishdefaultToolStripMenuItem.Checked = True Then
            POP = "A new version is available,Do you want to upgrade ?"
        ElseIf ArabicToolStripMenuItem.Checked = True Then
            POP = "A new version is available,Do you want to upgrade ?"
        ElseIf TurkishToolStripMenuItem.Checked = True Then
            POP = "A new version is available,Do you want to upgrade ?"
        End If
        ' The network check comes before any request. When no connection is found, only a
        ' localized message is shown and the cursor is never changed.
        If My.Computer.Network.IsAvailable = True Then
            Dim webReq As HttpWebRequest
            Dim webResp As HttpWebResponse = Nothing
            ' The wait cursor is set here and put back either once the page has been read or in
            ' the Catch block, so both paths restore it.
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim UpdateAddress As String = INIRead(Application.StartupPath & "\program.ini", "Program", "UpdateAddress", "https://updates.example/")
                ' WebRequest.Create picks the request type from the address scheme and the result
                ' is assigned to an HttpWebRequest. An address that is not http or https fails
                ' that conversion, and the Catch block reports it.
                webReq = WebRequest.Create(UpdateAddress)
                ' GetResponse throws a WebException for an unreachable host or an error status
                ' code. That exception ends up in the Catch block, not in the version comparison.
                webResp = webReq.GetResponse
                reader = New StreamReader(webResp.GetResponseStream())

                HTML = reader.ReadToEnd()

                CurrentVersion = Application.ProductVersion()

                Me.Cursor = Cursors.Default
                If HTML.Contains(CurrentVersion) = True Then
                    If EnglishdefaultToolStripMenuItem.Checked = True Then
                        MsgBox("The current version is the latest version", MsgBoxStyle.Information)
                    ElseIf ArabicToolStripMenuItem.Checked = True Then
                        MsgBox("الاصدار الحالى هو الاحدث", MsgBoxStyle.Information)
                    ElseIf TurkishToolStripMenuItem.Checked = True Then
                        MsgBox("Mevcut Versiyon en son sürümdür", MsgBoxStyle.Information)
                    End If

                Else

                    ' Only Yes and No are possible answers here, so the two tests below cover
                    ' every outcome of the dialog.
                    Result = MessageBox.Show(POP, "Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    ' Exit Sub inside the Try still runs the Finally block, so the reader and
                    ' response are closed on this path too.
                    If Result = DialogResult.No Then Exit Sub
                    ' The address is joined by plain concatenation, so it must end with a slash.
                    ' An address ending in /updates/ gives /updates/RichEdit.exe, while one
                    ' without the slash would run the file name into the last path segment.
                    FrmDownlaodUpdate.DownloadAddress = UpdateAddress & "RichEdit.exe"
                    ' ShowDialog is modal, so the Finally block, and with it the closing of the
                    ' response, waits until the download dialog is closed.
                    If Result = DialogResult.Yes Then FrmDownlaodUpdate.ShowDialog()

                End If
            Catch ex As Exception
                ' Every failure to fetch or read the page ends here and is shown to the user; the
                ' cursor is reset so it does not stay on the wait cursor.
                Me.Cursor = Cursors.Default
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Update")
            Finally
                ' The reader is closed before the response it wraps. Both are checked for Nothing
                ' because a failure in creating the request leaves them unset.
                If reader IsNot Nothing Then reader.Close()
                If webResp IsNot Nothing Then webResp.Close()
            End Try
        Else
            ' The no-connection message follows the same language choice as the prompts above. The
            ' Turkish branch is the only one without a caption.
            If EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox("An internate connection was not detected. try again ?", MsgBoxStyle.Exclamation, "Connection Failed")
            ElseIf ArabicToolStripMenuItem.Checked = True Then
                MsgBox("لم يتم الكشف عن اتصال بالانترنت , اعد المحاوله ؟", MsgBoxStyle.Exclamation, "الاتصال فشل")
            ElseIf TurkishToolStripMenuItem.Checked = True Then
                MsgBox("Bir internate bağlantı tespit edilmedi. Yeniden deneyin ?", MsgBoxStyle.Exclamation)
            End If
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Starts the Windows system information tool by file name. A failure to start it, such as the
    ''' tool being missing, is reported in a message box and not raised.
    ''' </summary>
    Private Sub SystemInformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SystemInformation.Click
        Try
            Process.Start("msinfo32.exe")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "RichEdit")
        End Try
    End Sub


    ''' <summary>
    ''' Runs on every opening of the Window menu, so the list is rebuilt from the current state each
    ''' time it is shown.
    ''' </summary>
    Private Sub WindowToolStripMenuItem_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MITEM_Window.Popup
        Call UpdateWindowList()
    End Sub
    ''' <summary>
    ''' Walks the pages from the last index down so that RemoveAt never shifts a page not yet
    ''' visited. With three tabs and the middle one selected, index 2 is removed, then index 0.
    ''' Pages are removed from the control here and their Close method is not called. Any exception
    ''' is swallowed.
    ''' </summary>
    Private Sub RTB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            For Y As Integer = TabControl1.TabPages.Count - 1 To 0 Step -1
                If TabControl1.TabPages(Y) IsNot TabControl1.SelectedTab Then
                    TabControl1.TabPages.RemoveAt(Y)
                End If
            Next Y
        Catch MS As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes every tab and then creates a fresh one, so the editor is left with exactly one empty
    ''' tab whose box has the shared context menu. Errors are ignored silently.
    ''' </summary>
    Private Sub RAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            For Each x As cTabPage In TabControl1.TabPages
                If x IsNot Nothing Then x.Close()
            Next
            NewTab()
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ContextMenuStrip = ContextMenuStrip2
        Catch MS As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The context menu is attached to whichever tab is selected once NewTab returns. If that tab's
    ''' first control is not a RichTextBox, the cast throws and the exception is swallowed.
    ''' </summary>
    Private Sub NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_NewTab.Click
        Try
            NewTab()
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ContextMenuStrip = ContextMenuStrip2
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Duplicates the current tab through the clipboard: select all, copy and deselect in the
    ''' source box, then paste into the new tab. Whatever the user had on the clipboard is replaced.
    ''' The controls are typed as Object, so SelectAll, Copy and Paste are late-bound calls.
    ''' </summary>
    Private Sub DT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_DuplicateTab.Click
        Try
            For Each C As Object In TabControl1.SelectedTab.Controls
                If TypeOf (C) Is RichTextBox Then
                    C.SelectAll()
                    C.Copy()
                    C.DeselectAll()
                End If
            Next
            ' Clicking the New Tab item runs its whole handler, so the new tab also gets the
            ' context menu. The paste loop below then targets the tab that handler left selected.
            CITEM_NewTab.PerformClick()

            For Each X As Object In TabControl1.SelectedTab.Controls
                If TypeOf (X) Is RichTextBox Then
                    X.Paste()
                End If
            Next
        Catch MS As Exception

        End Try
    End Sub



    ''' <summary>
    ''' Closes the selected tab with window redrawing locked through the Win32 LockWindowUpdate
    ''' call. The outer Finally unlocks with IntPtr.Zero even if the close or the re-selection
    ''' throws.
    ''' </summary>
    Private Sub RT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_CloseTab.Click
        Try
            LockWindowUpdate(TabControl1.Handle)
            LockWindowUpdate(RulerControl1.Handle)
            Try
                CType(TabControl1.SelectedTab, cTabPage).Close()
                ' Closing the only tab would leave the control empty, so a new tab with the shared
                ' context menu is created right away.
                If TabControl1.TabPages.Count < 1 Then
                    NewTab()
                    CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ContextMenuStrip = ContextMenuStrip2
                End If

                ' Always selects the last tab, not the neighbour of the one that was closed.
                ' Closing the second of four tabs leaves three, and index 2 becomes selected.
                TabControl1.SelectTab(TabControl1.TabPages.Count - 1)

            Catch ex As Exception

            End Try
        Finally
            LockWindowUpdate(IntPtr.Zero)
        End Try
    End Sub


    Private Sub RTB_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_CloseAllTabsButThis.Click
        ' ToList takes a snapshot of the pages so that closing them does not disturb the loop.
        ' Cast throws if any page is not a cTabPage, and there is no Try here, so such an error
        ' reaches the caller.
        For Each x As cTabPage In TabControl1.TabPages.Cast(Of cTabPage)().ToList()
            ' Compares by reference, so exactly the selected tab stays open, even if other tabs
            ' share its title.
            If x IsNot TabControl1.SelectedTab Then x.Close()
        Next
    End Sub
    Private Sub RAT_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_CloseAllTabs.Click
        Try
            ' Closing happens over a snapshot for the same reason as in close-all-but-this. A new
            ' tab is then created so that at least one tab always remains.
            For Each x As cTabPage In TabControl1.TabPages.Cast(Of cTabPage)().ToList()
                If x IsNot Nothing Then x.Close()
            Next
            NewTab()
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ContextMenuStrip = ContextMenuStrip2
        Catch MS As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selection by replacing it with an empty string, which the box records as an
    ''' undoable edit. With no selection, nothing changes.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = ""
    End Sub

    ''' <summary>
    ''' Requires a selected tab whose first control is a RichTextBox. Only the font and selection
    ''' part is inside a Try block, so a missing tab or a failed cast in the earlier checks throws
    ''' to the caller.
    ''' </summary>
    Sub UpdateBoxStatus()

        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).CanUndo = True Then
            Me.TBAR_Undo.Enabled = True
            Me.ITEM_Undo.Enabled = True
            Me.CITEM_Undo.Enabled = True
            ' The undo item shows the box's own name for the pending action appended to the word
            ' Undo, for example "Undo Typing".
            Me.CITEM_Undo.Text = "Undo " & CType(TabControl1.SelectedTab.Controls(0), RichTextBox).UndoActionName
        Else
            Me.TBAR_Undo.Enabled = False
            Me.ITEM_Undo.Enabled = False
            Me.CITEM_Undo.Enabled = False
            Me.CITEM_Undo.Text = "Undo"
        End If

        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).CanRedo = True Then
            Me.TBAR_Redo.Enabled = True
            Me.ITEM_Redo.Enabled = True
        Else
            Me.TBAR_Redo.Enabled = False
            Me.ITEM_Redo.Enabled = False
        End If

        ' An empty box disables every command that needs text and clears the Modified flag, so a
        ' box emptied by the user is marked as unmodified.
        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text = vbNullString Then
            TBAR_Print.Enabled = False
            ITEM_Print.Enabled = False
            ITEM_Find.Enabled = False
            ' The context Find item is also set by the selection-length checks further down, and
            ' those run later, so their result is the one that stays.
            CITEM_Find.Enabled = False  'context
            TBAR_Find.Enabled = False
            TBAR_Replace.Enabled = False
            ITEM_Replace.Enabled = False
            CITEM_Replace.Enabled = False
            ITEM_SelectAll.Enabled = False
            CITEM_SelectAll.Enabled = False
            ITEM_DeselectAll.Enabled = False
            ITEM_ReadText.Enabled = False
            ITEM_SpellCheck.Enabled = False
            ITEM_GoTo.Enabled = False
            ITEM_CurrentFile.Enabled = False
            TBAR_Save.Enabled = False
            ITEM_MoveLineUp.Enabled = False
            ITEM_MoveLineDown.Enabled = False
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Modified = False
        Else

            TBAR_Print.Enabled = True
            ITEM_Print.Enabled = True
            ITEM_Find.Enabled = True
            TBAR_Find.Enabled = True
            TBAR_Replace.Enabled = True
            ITEM_Replace.Enabled = True
            ITEM_SelectAll.Enabled = True
            CITEM_SelectAll.Enabled = True
            ITEM_DeselectAll.Enabled = True
            ITEM_ReadText.Enabled = True
            ITEM_SpellCheck.Enabled = True
            ITEM_GoTo.Enabled = True
            ITEM_CurrentFile.Enabled = True
            TBAR_Save.Enabled = True
            ITEM_MoveLineUp.Enabled = True
            ITEM_MoveLineDown.Enabled = True
        End If


        ' Each alignment button is checked only when the selection alignment matches it exactly,
        ' so at most one of the three ends up checked.
        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Left Then
            TBAR_AlignLeft.Checked = True
        Else
            TBAR_AlignLeft.Checked = False
        End If
        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Center Then
            Me.TBAR_AlignCenter.Checked = True
        Else
            Me.TBAR_AlignCenter.Checked = False
        End If


        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Right Then
            Me.TBAR_AlignRight.Checked = True
        Else
            Me.TBAR_AlignRight.Checked = False
        End If


        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionBullet = True Then
            TBAR_BulletPoints.Checked = True
        Else
            TBAR_BulletPoints.Checked = False
        End If


        ' Only the exact offsets 10 and -10 count as superscript and subscript. An offset of 5 or
        ' -3 leaves both buttons unchecked.
        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionCharOffset = 10 Then
            TBAR_Superscript.Checked = True
        Else
            TBAR_Superscript.Checked = False
        End If

        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionCharOffset = -10 Then
            TBAR_Subscript.Checked = True
        Else
            TBAR_Subscript.Checked = False
        End If
        Try


            ' SelectionFont is Nothing when the selection spans more than one font. The font
            ' buttons then keep their previous state, and the selection-length block still runs.
            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont IsNot Nothing Then
            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont.Bold = True Then
                TBAR_Bold.Checked = True
            Else
                TBAR_Bold.Checked = False
            End If

            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont.Italic = True Then
                Me.TBAR_Italic.Checked = True
            Else
                Me.TBAR_Italic.Checked = False
            End If

            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont.Underline = True Then
                Me.TBAR_Underline.Checked = True
            Else
                Me.TBAR_Underline.Checked = False
            End If

            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont.Strikeout = True Then
                Me.TBAR_Strikeout.Checked = True
            Else
                Me.TBAR_Strikeout.Checked = False
            End If
            End If


            ' Selection length picks one of three branches. A positive length enables every
            ' selection command, and a zero length disables them. The zero-length branch leaves
            ' the context Replace item alone, so it keeps whatever state an earlier call gave it.
            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength < 0 Then
                Me.ITEM_ProtectSelectedText.Enabled = False
                Me.ITEM_Cut.Enabled = False
                Me.CITEM_Cut.Enabled = False
                Me.TBAR_Cut.Enabled = False
                Me.TBAR_SelFontColor.Enabled = False
                Me.TBAR_SelFont.Enabled = False
                Me.TBAR_SelBackColor.Enabled = False
                Me.ITEM_Copy.Enabled = False
                Me.CITEM_Copy.Enabled = False
                Me.ITEM_CopyAppend.Enabled = False
                Me.TBAR_Copy.Enabled = False
                Me.ITEM_SwapWithClipborad.Enabled = False
                Me.CITEM_SwapWithClipboard.Enabled = False
                Me.CITEM_Find.Enabled = False ' context
                Me.CITEM_Replace.Enabled = False ' context
                Me.ITEM_Delete.Enabled = False
                Me.CITEM_Delete.Enabled = False
                Me.ITEM_UpperCase.Enabled = False
                Me.CITEM_UpperCase.Enabled = False
                Me.ITEM_LowerCase.Enabled = False
                Me.CITEM_LowerCase.Enabled = False
                Me.ITEM_TitleCase.Enabled = False
                Me.CITEM_TitleCase.Enabled = False
                Me.ITEM_SentenceCase.Enabled = False
                Me.CITEM_SentenceCase.Enabled = False
                Me.ITEM_InvertedCase.Enabled = False
                Me.CITEM_InvertedCase.Enabled = False
                Me.ITEM_ReversedCase.Enabled = False
                Me.CITEM_ReversedCase.Enabled = False
                Me.ASCIIBINToolStripMenuItem.Enabled = False
                Me.ASCIIHEXToolStripMenuItem.Enabled = False
                Me.HEXASCIIToolStripMenuItem.Enabled = False
                Me.HEXDecToolStripMenuItem.Enabled = False
                Me.DECHEXToolStripMenuItem.Enabled = False
                Me.BINASCIIToolStripMenuItem.Enabled = False
                Me.ASCIIBINToolStripMenuItem1.Enabled = False
                Me.BINASCIIToolStripMenuItem1.Enabled = False
                Me.ASCIIOctToolStripMenuItem.Enabled = False
                Me.OctASCIIToolStripMenuItem.Enabled = False
                Me.ASCIIBase64ToolStripMenuItem.Enabled = False
                Me.Base64ASCIIToolStripMenuItem.Enabled = False
                Me.MenuItem27.Enabled = False
                Me.ITEM_DuplicateLines.Enabled = False
                Me.ITEM_CompressLines.Enabled = False
                Me.ITEM_DeleteLine.Enabled = False
                Me.ITEM_JoinLines.Enabled = False
                Me.ITEM_SplitLines.Enabled = False
                Me.ITEM_GoogleSearch.Enabled = False
                Me.ITEM_WikipediaSearch.Enabled = False
                Me.ITEM_AskfmSearch.Enabled = False
                Me.ITEM_YahooSearch.Enabled = False
            ElseIf CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength > 0 Then
                Me.ITEM_ProtectSelectedText.Enabled = True
                Me.ITEM_Cut.Enabled = True
                Me.CITEM_Cut.Enabled = True
                Me.TBAR_Cut.Enabled = True
                Me.TBAR_SelFontColor.Enabled = True
                Me.TBAR_SelFont.Enabled = True
                Me.TBAR_SelBackColor.Enabled = True
                Me.ITEM_Copy.Enabled = True
                Me.CITEM_Copy.Enabled = True
                Me.ITEM_CopyAppend.Enabled = True
                Me.TBAR_Copy.Enabled = True
                Me.ITEM_SwapWithClipborad.Enabled = True
                Me.CITEM_SwapWithClipboard.Enabled = True
                Me.CITEM_Find.Enabled = True  ' context
                Me.CITEM_Replace.Enabled = True  ' context
                Me.ITEM_Delete.Enabled = True
                Me.CITEM_Delete.Enabled = True
                Me.ITEM_LowerCase.Enabled = True
                Me.CITEM_LowerCase.Enabled = True
                Me.ITEM_UpperCase.Enabled = True
                Me.CITEM_UpperCase.Enabled = True
                Me.ITEM_TitleCase.Enabled = True
                Me.CITEM_TitleCase.Enabled = True
                Me.ITEM_SentenceCase.Enabled = True
                Me.CITEM_SentenceCase.Enabled = True
                Me.ITEM_InvertedCase.Enabled = True
                Me.CITEM_InvertedCase.Enabled = True
                Me.ITEM_ReversedCase.Enabled = True
                Me.CITEM_ReversedCase.Enabled = True
                Me.ASCIIBINToolStripMenuItem.Enabled = True
                Me.ASCIIHEXToolStripMenuItem.Enabled = True
                Me.HEXASCIIToolStripMenuItem.Enabled = True
                Me.HEXDecToolStripMenuItem.Enabled = True
                Me.DECHEXToolStripMenuItem.Enabled = True
                Me.BINASCIIToolStripMenuItem.Enabled = True
                Me.ASCIIBINToolStripMenuItem1.Enabled = True
                Me.BINASCIIToolStripMenuItem1.Enabled = True
                Me.ASCIIOctToolStripMenuItem.Enabled = True
                Me.OctASCIIToolStripMenuItem.Enabled = True
                Me.ASCIIBase64ToolStripMenuItem.Enabled = True
                Me.Base64ASCIIToolStripMenuItem.Enabled = True
                Me.MenuItem27.Enabled = True
                Me.ITEM_DuplicateLines.Enabled = True
                Me.ITEM_CompressLines.Enabled = True
                Me.ITEM_DeleteLine.Enabled = True
                Me.ITEM_JoinLines.Enabled = True
                Me.ITEM_SplitLines.Enabled = True
                Me.ITEM_GoogleSearch.Enabled = True
                Me.ITEM_WikipediaSearch.Enabled = True
                Me.ITEM_AskfmSearch.Enabled = True
                Me.ITEM_YahooSearch.Enabled = True
            Else
                ' With only a caret and no selection, the same commands are disabled. The
                ' whole-document commands set earlier are not changed here.
                Me.ITEM_ProtectSelectedText.Enabled = False
                Me.ITEM_Cut.Enabled = False
                Me.CITEM_Cut.Enabled = False
                Me.TBAR_Cut.Enabled = False
                Me.TBAR_SelFontColor.Enabled = False
                Me.TBAR_SelFont.Enabled = False
                Me.TBAR_SelBackColor.Enabled = False
                Me.ITEM_Copy.Enabled = False
                Me.CITEM_Copy.Enabled = False
                Me.ITEM_CopyAppend.Enabled = False
                Me.TBAR_Copy.Enabled = False
                Me.ITEM_SwapWithClipborad.Enabled = False
                Me.CITEM_SwapWithClipboard.Enabled = False
                Me.CITEM_Find.Enabled = False ' context
                Me.ITEM_Delete.Enabled = False
                Me.CITEM_Delete.Enabled = False
                Me.ITEM_LowerCase.Enabled = False
                Me.CITEM_LowerCase.Enabled = False
                Me.ITEM_UpperCase.Enabled = False
                Me.CITEM_UpperCase.Enabled = False
                Me.ITEM_TitleCase.Enabled = False
                Me.CITEM_TitleCase.Enabled = False
                Me.ITEM_SentenceCase.Enabled = False
                Me.CITEM_SentenceCase.Enabled = False
                Me.ITEM_InvertedCase.Enabled = False
                Me.CITEM_InvertedCase.Enabled = False
                Me.ITEM_ReversedCase.Enabled = False
                Me.CITEM_ReversedCase.Enabled = False
                Me.ASCIIBINToolStripMenuItem.Enabled = False
                Me.ASCIIHEXToolStripMenuItem.Enabled = False
                Me.HEXASCIIToolStripMenuItem.Enabled = False
                Me.HEXDecToolStripMenuItem.Enabled = False
                Me.DECHEXToolStripMenuItem.Enabled = False
                Me.BINASCIIToolStripMenuItem.Enabled = False
                Me.ASCIIBINToolStripMenuItem1.Enabled = False
                Me.BINASCIIToolStripMenuItem1.Enabled = False
                Me.ASCIIOctToolStripMenuItem.Enabled = False
                Me.OctASCIIToolStripMenuItem.Enabled = False
                Me.ASCIIBase64ToolStripMenuItem.Enabled = False
                Me.Base64ASCIIToolStripMenuItem.Enabled = False
                Me.MenuItem27.Enabled = False
                Me.ITEM_DuplicateLines.Enabled = False
                Me.ITEM_CompressLines.Enabled = False
                Me.ITEM_DeleteLine.Enabled = False
                Me.ITEM_JoinLines.Enabled = False
                Me.ITEM_SplitLines.Enabled = False
                Me.ITEM_GoogleSearch.Enabled = False
                Me.ITEM_WikipediaSearch.Enabled = False
                Me.ITEM_AskfmSearch.Enabled = False
                Me.ITEM_YahooSearch.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Shows the converter panel's default form instance modally, so the main form stays blocked
    ''' until the panel is closed.
    ''' </summary>
    Private Sub MenuItem9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_ConvPanel.Click
        FrmConverPanel.ShowDialog()
    End Sub

End Class
