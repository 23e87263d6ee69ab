' Menu, context-menu and timer handlers for the main editor form. Every handler reaches the active
' document as the first control of TabControl1's selected tab cast to RichTextBox, so each tab
' must hold its editor at index 0. Six clip slots are the text boxes of FrmShowClips: the copy-to
' handlers write them, the paste-from handlers read them, and they are checked when the Clips menu
' opens. The current file path is read from FrmFIN.TextBox1, where an empty value stands for an
' unsaved document. Popup and Opening handlers recompute which items are available from the
' current selection each time a menu opens, and the autosave timer rereads its settings on every
' tick.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports RegainAbacus
Imports RichEdit.Bin
Imports System.Speech
Imports System.Speech.Synthesis
Imports System.Drawing.Text
Imports System.Globalization.DateTimeFormatInfo

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Returns True only when the file exceeds 1024 * 1024 * 5 = 5,242,880 bytes, so a file of
    ''' exactly that size is not too large. FileInfo.Length throws FileNotFoundException for a
    ''' missing path, so the file must exist.
    ''' </summary>
    Friend Shared Function IsFileTooLargeRTF(ByVal filepath As String) As Boolean
        Dim fi As New System.IO.FileInfo(filepath)
        Dim secured As Boolean
        If fi.Length > 1024 * 1024 * 5 Then 'RTF FILE SIZE
            secured = True
        End If
        Return secured
    End Function

    ''' <summary>
    ''' Same strict test with a plain-text limit of 1024 * 50 = 51,200 bytes: a 51,200-byte file
    ''' passes, and a 51,201-byte one is reported too large.
    ''' </summary>
    Friend Shared Function IsFileTooLargeTXT(ByVal filepath As String) As Boolean
        Dim fi As New System.IO.FileInfo(filepath)
        Dim secured As Boolean
        If fi.Length > 1024 * 50 Then 'PLAIN FILE SIZE
            secured = True
        End If
        Return secured
    End Function


#Region "Clipboard"

    ''' <summary>
    ''' The six slots are text boxes on this dialog, and the handlers below read and write them
    ''' whether or not it is showing.
    ''' </summary>
    Private Sub MenuItem61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_ViewAll.Click
        FrmShowClips.ShowDialog()
    End Sub
    ''' <summary>
    ''' After clearing, the next opening of the Clips menu disables every paste-from item.
    ''' </summary>
    Private Sub MenuItem62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_ClearAll.Click
        FrmShowClips.TextBox1.Clear()
        FrmShowClips.TextBox2.Clear()
        FrmShowClips.TextBox3.Clear()
        FrmShowClips.TextBox4.Clear()
        FrmShowClips.TextBox5.Clear()
        FrmShowClips.TextBox6.Clear()
    End Sub

    ''' <summary>
    ''' Stores the active document's selection as plain text in slot 1, overwriting what was there,
    ''' so an empty selection empties the slot. The handlers for slots 2 to 6 follow the same
    ''' pattern.
    ''' </summary>
    Private Sub CopyTo1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_CopyTo1.Click
        FrmShowClips.TextBox1.Text = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
    End Sub

    Private Sub CopyTo2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_CopyTo2.Click
        FrmShowClips.TextBox2.Text = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
    End Sub

    Private Sub CopyTo3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_CopyTo3.Click
        FrmShowClips.TextBox3.Text = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
    End Sub

    Private Sub CopyTo4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_CopyTo4.Click
        FrmShowClips.TextBox4.Text = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
    End Sub

    Private Sub CopyTo5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_CopyTo5.Click
        FrmShowClips.TextBox5.Text = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
    End Sub

    Private Sub CopyTo6ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_CopyTo6.Click
        FrmShowClips.TextBox6.Text = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
    End Sub


    Private Sub MenuItem64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_PasteFrom1.Click

        ' Collapsing the selection keeps SelectionStart, so the clip is inserted at the start of
        ' the old selection instead of replacing it: with start 10 and length 5, the clip lands at
        ' 10 and the five selected characters follow it.
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = FrmShowClips.TextBox1.Text

    End Sub
    ''' <summary>
    ''' Slots 2 to 6 repeat the collapse-then-insert steps of slot 1, each with its own text box.
    ''' </summary>
    Private Sub MenuItem65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_PasteFrom2.Click

        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = FrmShowClips.TextBox2.Text

    End Sub
    Private Sub MenuItem67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_PasteFrom3.Click

        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = FrmShowClips.TextBox3.Text

    End Sub
    Private Sub MenuItem68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_PasteFrom4.Click

        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = FrmShowClips.TextBox4.Text

    End Sub
    Private Sub MenuItem69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_PasteFrom5.Click

        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = FrmShowClips.TextBox5.Text

    End Sub
    Private Sub MenuItem70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_PasteFrom6.Click

        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = FrmShowClips.TextBox6.Text

    End Sub


    Private Sub MenuItem59_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MITEM_Clips.Popup

        'DISABLING EMPTY CLIPS
        ITEM_PasteFrom1.Enabled = FrmShowClips.TextBox1.Text <> String.Empty
        ' The test is a plain comparison with String.Empty, so a slot holding only spaces or a
        ' line break still enables its paste item.
        ITEM_PasteFrom2.Enabled = FrmShowClips.TextBox2.Text <> String.Empty
        ITEM_PasteFrom3.Enabled = FrmShowClips.TextBox3.Text <> String.Empty
        ITEM_PasteFrom4.Enabled = FrmShowClips.TextBox4.Text <> String.Empty
        ITEM_PasteFrom5.Enabled = FrmShowClips.TextBox5.Text <> String.Empty
        ITEM_PasteFrom6.Enabled = FrmShowClips.TextBox6.Text <> String.Empty

    End Sub
#End Region

#Region "File"

    Private Sub FileToolStripMenuItem_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MITEM_File.Popup
        ' In VB a string equals Nothing when it is empty, so a blank path disables reloading.
        If FrmFIN.TextBox1.Text = Nothing Then
            ITEM_ReloadFromDisk.Enabled = False
        Else
            ITEM_ReloadFromDisk.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the top-left point that centres Form_to_Center over this form's outer bounds: with
    ''' Left 100, Width 800 and a 400-wide form, X = 100 + (800 - 400) / 2 = 300. The division is
    ''' floating-point and CInt rounds halves to even, so Left 100 with a 401-pixel difference gives
    ''' 300.5, which becomes 300.
    ''' </summary>
    Function centerForm(ByVal Form_to_Center As System.Windows.Forms.Form, ByVal Form_Location As Drawing.Point) As Drawing.Point

        ' centre the form
        centerForm.X = CInt(Me.Left + (Me.Width - Form_to_Center.Width) / 2)
        centerForm.Y = CInt(Me.Top + (Me.Height - Form_to_Center.Height) / 2)

    End Function

    ''' <summary>
    ''' The extension is matched without regard to case, so ".RTF" counts as rich text. Any other
    ''' extension or an empty path leaves the format unchanged.
    ''' </summary>
    Sub AutoChangeFileExt()

        ' Switching is done by raising the format item's Click event, so it runs the same handler
        ' as a user choosing that format from the menu.
        If FrmFIN.TextBox1.Text.EndsWith(".rtf", StringComparison.OrdinalIgnoreCase) Then
            ITEM_RichText.PerformClick()
        ElseIf FrmFIN.TextBox1.Text.EndsWith(".txt", StringComparison.OrdinalIgnoreCase) Then
            ITEM_PlainText.PerformClick()
        ElseIf FrmFIN.TextBox1.Text = Nothing Then
            Return
        End If

    End Sub

    Private Sub MenuItem73_Click(sender As Object, e As EventArgs) Handles ITEM_IncreaseIndent2.Click
        ' A failing step, such as a tab whose first control is not a RichTextBox, is caught, and
        ' the command then does nothing.
        Try
            Dim rtf = CType(TabControl1.SelectedTab.Controls(0), RichTextBox)
            ' BulletIndent is measured in pixels, so each click shifts the bullet indent by 5. The
            ' decrease handler below applies the same step with the opposite sign.
            rtf.BulletIndent = rtf.BulletIndent + 5
        Catch ex As Exception

        End Try
    End Sub
    Private Sub MenuItem75_Click(sender As Object, e As EventArgs) Handles ITEM_DecreaseIndent2.Click
        Try
            Dim rtf = CType(TabControl1.SelectedTab.Controls(0), RichTextBox)
            rtf.BulletIndent = rtf.BulletIndent - 5
        Catch ex As Exception

        End Try
    End Sub
    Private Sub MenuItem76_Click(sender As Object, e As EventArgs) Handles CITEM_ReadOnlyFlag.Click
        ' Any exception from the steps below ends the handler without a message.
        Try
            If FrmFIN.TextBox1.Text = Nothing Then
                ' Messages follow the checked interface-language item, and if neither English nor
                ' Arabic is checked no message is shown.
                If EnglishdefaultToolStripMenuItem.Checked Then
                    MsgBox("File not saved !", MsgBoxStyle.Exclamation)
                ElseIf ArabicToolStripMenuItem.Checked Then
                    MsgBox("لم يتم حفظ الملف !", MsgBoxStyle.Exclamation)
                End If
                Return
            End If
            Dim f = FrmFIN.TextBox1.Text
            Dim isreadonly = IsFileReadOnly(f)
            ' Only a file that is not yet read-only is changed, by passing True to
            ' SetFileReadAccess. Otherwise a notice is shown and the file is left as it is.
            If Not isreadonly Then
                SetFileReadAccess(f, True)
                If EnglishdefaultToolStripMenuItem.Checked Then
                    MsgBox("Set as Read-Only.", MsgBoxStyle.Information)
                ElseIf ArabicToolStripMenuItem.Checked Then
                    MsgBox("تم تعيين الملف لوضعية قراءة فقط.", MsgBoxStyle.Information)
                End If
            Else
                If EnglishdefaultToolStripMenuItem.Checked Then
                    MsgBox("File is already set as Read-Only. click again to unset it.", MsgBoxStyle.Exclamation)
                ElseIf ArabicToolStripMenuItem.Checked Then
                    MsgBox("هذا الملف معين في الاصل كملف لا يقبل الكتابة. اضغط مرة اخرى لالغاء الامر.", MsgBoxStyle.Exclamation)
                End If
                Return
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem78_Click(sender As Object, e As EventArgs) Handles ITEM_CopyAppend.Click
        ' Appends the selection to the clipboard's text with no separator: clipboard "abc" and
        ' selection "def" leave "abcdef". When the clipboard holds no text, GetText returns an
        ' empty string, so only the selection is copied.
        Clipboard.SetText(Clipboard.GetText + CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText)
    End Sub
    Private Sub EmptyRecycleBinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_EmptyRecycleBin.Click
        EmptyRecycleBin()
    End Sub


#End Region

#Region "Edit"

    Private Sub EditToolStripMenuItem_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MITEM_Edit.Popup
        ' Recomputed on every opening, so all selection-based commands, including the case and
        ' number conversions and the line tools, are enabled exactly when the active editor has
        ' selected text. An empty SelectedText equals Nothing in VB.
        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = Nothing Then
            ITEM_ProtectSelectedText.Enabled = False
            ITEM_Cut.Enabled = False
            ITEM_Copy.Enabled = False
            ITEM_CopyAppend.Enabled = False
            ITEM_SwapWithClipborad.Enabled = False
            ITEM_Delete.Enabled = False
            ITEM_UpperCase.Enabled = False
            ITEM_LowerCase.Enabled = False
            ITEM_TitleCase.Enabled = False
            ITEM_SentenceCase.Enabled = False
            ITEM_InvertedCase.Enabled = False
            ITEM_ReversedCase.Enabled = False
            ASCIIBINToolStripMenuItem.Enabled = False
            ASCIIHEXToolStripMenuItem.Enabled = False
            HEXASCIIToolStripMenuItem.Enabled = False
            HEXDecToolStripMenuItem.Enabled = False
            DECHEXToolStripMenuItem.Enabled = False
            BINASCIIToolStripMenuItem.Enabled = False
            ASCIIOctToolStripMenuItem.Enabled = False
            OctASCIIToolStripMenuItem.Enabled = False
            ASCIIBase64ToolStripMenuItem.Enabled = False
            Base64ASCIIToolStripMenuItem.Enabled = False
            ITEM_DuplicateLines.Enabled = False
            ITEM_CompressLines.Enabled = False
            ITEM_DeleteLine.Enabled = False
            ITEM_JoinLines.Enabled = False
            ITEM_SplitLines.Enabled = False
            MenuItem27.Enabled = False
        Else
            ITEM_ProtectSelectedText.Enabled = True
            ITEM_Cut.Enabled = True
            ITEM_Copy.Enabled = True
            ITEM_CopyAppend.Enabled = True
            ITEM_SwapWithClipborad.Enabled = True
            ITEM_Delete.Enabled = True
            ITEM_UpperCase.Enabled = True
            ITEM_LowerCase.Enabled = True
            ITEM_TitleCase.Enabled = True
            ITEM_SentenceCase.Enabled = True
            ITEM_InvertedCase.Enabled = True
            ITEM_ReversedCase.Enabled = True
            ASCIIBINToolStripMenuItem.Enabled = True
            ASCIIHEXToolStripMenuItem.Enabled = True
            HEXASCIIToolStripMenuItem.Enabled = True
            HEXDecToolStripMenuItem.Enabled = True
            DECHEXToolStripMenuItem.Enabled = True
            BINASCIIToolStripMenuItem.Enabled = True
            ASCIIOctToolStripMenuItem.Enabled = True
            OctASCIIToolStripMenuItem.Enabled = True
            ASCIIBase64ToolStripMenuItem.Enabled = True
            Base64ASCIIToolStripMenuItem.Enabled = True
            ITEM_DuplicateLines.Enabled = True
            ITEM_CompressLines.Enabled = True
            ITEM_DeleteLine.Enabled = True
            ITEM_JoinLines.Enabled = True
            ITEM_SplitLines.Enabled = True
            MenuItem27.Enabled = True
        End If
    End Sub


#End Region

#Region "More"

    Private Sub MoreItemsToolStripMenuItem_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MITEM_More.Popup

        ' The web search items use the same selection test, so they are available only while text
        ' is selected.
        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = Nothing Then
            ITEM_GoogleSearch.Enabled = False
            ITEM_WikipediaSearch.Enabled = False
            ITEM_AskfmSearch.Enabled = False
            ITEM_YahooSearch.Enabled = False
        Else
            ITEM_GoogleSearch.Enabled = True
            ITEM_WikipediaSearch.Enabled = True
            ITEM_AskfmSearch.Enabled = True
            ITEM_YahooSearch.Enabled = True
        End If

    End Sub


#End Region

#Region "ContextMenu"
    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        ' Opening fires before the menu appears, and the event is never cancelled here, so the
        ' menu always opens, with the selection-dependent items enabled only when text is
        ' selected.
        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = Nothing Then
            CITEM_Copy.Enabled = False
            CITEM_Cut.Enabled = False
            CITEM_Delete.Enabled = False
            CITEM_Find.Enabled = False
            CITEM_Replace.Enabled = False
            CITEM_SwapWithClipboard.Enabled = False
            CITEM_UpperCase.Enabled = False
            CITEM_LowerCase.Enabled = False
            CITEM_TitleCase.Enabled = False
            CITEM_SentenceCase.Enabled = False
            CITEM_InvertedCase.Enabled = False
            CITEM_ReversedCase.Enabled = False
            ASCIIBINToolStripMenuItem1.Enabled = False
            BINASCIIToolStripMenuItem1.Enabled = False
        Else
            CITEM_Copy.Enabled = True
            CITEM_Cut.Enabled = True
            CITEM_Delete.Enabled = True
            CITEM_Find.Enabled = True
            CITEM_Replace.Enabled = True
            CITEM_SwapWithClipboard.Enabled = True
            CITEM_UpperCase.Enabled = True
            CITEM_LowerCase.Enabled = True
            CITEM_TitleCase.Enabled = True
            CITEM_SentenceCase.Enabled = True
            CITEM_InvertedCase.Enabled = True
            CITEM_ReversedCase.Enabled = True
            ASCIIBINToolStripMenuItem1.Enabled = True
            BINASCIIToolStripMenuItem1.Enabled = True
        End If
    End Sub

    Private Sub CITEM_TabColor_Click(sender As Object, e As EventArgs) Handles CITEM_TabColor.Click
        Dim clrDialog As New ColorDialog()
        ' FullOpen shows the custom-colour section at once, and the dialog is disposed whether or
        ' not a colour was accepted.
        clrDialog.FullOpen = True
        ' The selected tab is cast to cTabPage and only its ForeColor changes, so cancelling the
        ' dialog leaves the tab untouched.
        If clrDialog.ShowDialog() = DialogResult.OK Then CType(TabControl1.SelectedTab, cTabPage).ForeColor = clrDialog.Color
        clrDialog.Dispose()
    End Sub

#End Region

#Region "AutoSave"

    Private Sub AutoSaveTMR_Tick(sender As Object, e As EventArgs) Handles AutoSaveTMR.Tick

        ' The setting is read on every tick, so a change takes effect at the next tick without
        ' restarting.
        Dim GenSENABLED = CBool(INIRead(Application.StartupPath & AutoSaveFile, AutoSaveFileSave, AutoSaveFileSave, "False"))

        If GenSENABLED = True Then
            Dim tab = getTab()
            ' Single-tab mode saves only the selected tab, and saves nothing when no tab is
            ' selected.
            If tab Is Nothing Then Return

            ' Only a tab whose DocSaved flag is True is written. The format comes from whichever
            ' of the three format items is checked, and if none is checked nothing is saved.
            If tab.DocSaved = True Then
                If ITEM_RichText.Checked Then
                    SaveTabRTF(tab)
                ElseIf ITEM_PlainText.Checked Then
                    SaveTabTXT(tab)

                ElseIf ITEM_PlainTextUni.Checked Then
                    SaveTabUNI(tab)
                End If
            End If
        Else
            ' The save-all setting is consulted only when single-tab autosave is off, so
            ' single-tab mode wins when both are enabled.
            Dim SELALLENABLED = CBool(INIRead(Application.StartupPath & AutoSaveFile, AutoSaveFileSaveAll, AutoSaveFileSaveAll, "False"))

            If SELALLENABLED = True Then


                'autosave all
                Dim tab As cTabPage
                ' All tabs are written in the one format checked on the menu, tested in the same
                ' order as in single-tab mode.
                For ntab = 0 To TabControl1.TabCount - 1
                    tab = TabControl1.TabPages(ntab)
                    If tab Is Nothing Then Continue For
                    ' Each tab is gated by its own DocSaved, whatever the selected tab's state.
                    If tab.DocSaved = True Then
                        If ITEM_RichText.Checked Then
                            SaveTabRTF(tab)
                        ElseIf ITEM_PlainText.Checked Then
                            SaveTabTXT(tab)
                        ElseIf ITEM_PlainTextUni.Checked Then
                            SaveTabUNI(tab)
                        End If
                    End If
                Next

            End If


        End If


    End Sub

#End Region

End Class
