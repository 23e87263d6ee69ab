' Handles the editor window's File and Edit menu commands and several Advanced ones, almost all
' acting on the RichTextBox that is the first control of the selected tab. Three format check
' marks (rich text, plain text, Unicode plain text) decide the behaviour: open, save, save-all,
' copy-as and save-and-exit all test them in that order and call the RTF, TXT or UNI variant of a
' helper for the first one set. For single-tab saves the page comes from getTab, and its DocSaved
' flag picks between the in-place save routine and the Save As routine. Warnings appear in English
' or Arabic depending on which language menu item is checked, and none appears if neither is.
Imports ICSharpCode.SharpZipLib.Core
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Security.Cryptography
Imports System.Media
Imports System.Speech.Synthesis
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Resources

Partial Public Class FrmMain

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region
    Private Sub PlainTextUnicodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_PlainTextUni.Click
        ' Switching to Unicode plain text clears the other two format marks, so the If/ElseIf
        ' chains in the handlers below reach the Unicode branch.
        ITEM_RichText.Checked = False
        ITEM_PlainTextUni.Checked = True
        ITEM_PlainText.Checked = False

        ' All three mark states are written to the INI file at App_Path() & MainForm, one key per
        ' format, so the stored choice always reflects this handler's result.
        INIWrite(App_Path() & MainForm, LoadFileFormatW, IsCheckedRT, CStr(ITEM_RichText.Checked))
        INIWrite(App_Path() & MainForm, LoadFileFormatP, IsCheckedPT, CStr(ITEM_PlainText.Checked))
        INIWrite(App_Path() & MainForm, LoadFileFormatU, IsCheckedPTU, CStr(ITEM_PlainTextUni.Checked))

        ' Formatting tools are turned off while this format is active, since a UnicodePlainText
        ' save keeps only the characters.
        FormatBar.Enabled = False
        ITEM_SpecialChar.Enabled = False
        ITEM_Image.Enabled = False
        ITEM_Align.Enabled = False
        ITEM_BulletIndent2.Enabled = False
        ITEM_Font.Enabled = False
        ITEM_BulletStyle.Enabled = False
        TBAR_Subscript.Enabled = False
        TBAR_Superscript.Enabled = False
        TBAR_IncreaseIndent.Enabled = False
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_FromFile.Click
        ' When no format mark is set, no branch matches and nothing is opened.
        If ITEM_RichText.Checked = True Then
            OpenTabRTF()
        ElseIf ITEM_PlainText.Checked = True Then
            OpenTabTXT()
        ElseIf ITEM_PlainTextUni.Checked = True Then
            OpenTabUNI()
        End If
    End Sub

    Private Sub AppendFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_AppendFile.Click
        FrmAppendFile.ShowDialog()
    End Sub

    Private Sub CompressFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CompressFiles.Click
        ' The compress dialog opens only if the file named by Zip7File exists under the startup
        ' folder; otherwise a warning is shown in the checked language.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & Zip7File) Then
            _7Zip.ShowDialog()
        Else
            If EnglishdefaultToolStripMenuItem.Checked Then MsgBox(NotFound7z, MsgBoxStyle.Exclamation, Warning) Else If ArabicToolStripMenuItem.Checked Then MsgBox(Arabic_NotFound7z, MsgBoxStyle.Exclamation, Arabic_Warning)
        End If
    End Sub

    Private Sub SAveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CurrentFile.Click
        ' A Nothing page from getTab is skipped silently, and any exception from the save routines
        ' is reported with its raw message.
        Try
            If ITEM_RichText.Checked = True Then
                Dim page = getTab()
                If page IsNot Nothing Then
                    ' DocSaved True leads to the in-place save for the format, False to the Save
                    ' As routine; the same split is repeated for each format below.
                    If page.DocSaved = True Then
                        SaveTabRTF(page)
                    Else
                        SaveTabAsRTF(page)
                    End If
                End If
            ElseIf ITEM_PlainText.Checked = True Then
                Dim page = getTab()
                If page IsNot Nothing Then
                    If page.DocSaved = True Then
                        SaveTabTXT(page)
                    Else
                        SaveTabAsTXT(page)
                    End If
                End If
            ElseIf ITEM_PlainTextUni.Checked = True Then
                Dim page = getTab()
                If page IsNot Nothing Then
                    If page.DocSaved = True Then
                        SaveTabUNI(page)
                    Else
                        SaveTabAsUNI(page)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_FileAs.Click
        ' Save As ignores DocSaved and always goes through the SaveTabAs routine of the checked
        ' format.
        Try
            If ITEM_RichText.Checked = True Then
                Dim page = getTab()
                If page IsNot Nothing Then SaveTabAsRTF(page)
            ElseIf ITEM_PlainText.Checked = True Then
                Dim page = getTab()
                If page IsNot Nothing Then SaveTabAsTXT(page)
            ElseIf ITEM_PlainTextUni.Checked Then
                Dim page = getTab()
                If page IsNot Nothing Then SaveTabAsUNI(page)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_AllFiles.Click
        ' The loop variable is typed cTabPage, so every page in TabControl1 must be one; unlike
        ' the single-tab save there is no Try here, so an exception leaves the handler and stops
        ' the remaining tabs.
        For Each tab As cTabPage In TabControl1.TabPages
            ' Each tab gets the same DocSaved split as the single-tab save, with the format read
            ' from the menu marks for every tab.
            If tab.DocSaved = True Then
                If ITEM_RichText.Checked = True Then
                    SaveTabRTF(tab)
                ElseIf ITEM_PlainText.Checked = True Then
                    SaveTabTXT(tab)
                ElseIf ITEM_PlainTextUni.Checked = True Then
                    SaveTabUNI(tab)
                End If
            Else
                If ITEM_RichText.Checked = True Then
                    SaveTabAsRTF(tab)
                ElseIf ITEM_PlainText.Checked = True Then
                    SaveTabAsTXT(tab)
                ElseIf ITEM_PlainTextUni.Checked = True Then
                    SaveTabAsUNI(tab)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the current tab's content to a file the user picks without calling any SaveTab
    ''' routine; the chosen path is kept in the shared field fname.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_ACopyAs.Click
        Try
            Dim sfDialog As New SaveFileDialog
            If ITEM_RichText.Checked = True Then
                sfDialog.FileName = "*.rtf"
                sfDialog.Filter = "*.rtf|*.rtf"
                ' DefaultExt makes a name typed without an extension end in .rtf.
                sfDialog.DefaultExt = ".rtf"
                If sfDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    fname = sfDialog.FileName
                    ' RichText keeps all formatting; the plain-text branches below save only the
                    ' characters, with spaces where OLE objects were.
                    DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SaveFile(fname, RichTextBoxStreamType.RichText)
                End If
            ElseIf ITEM_PlainText.Checked = True Then
                sfDialog.FileName = CopyAsTXT_FileName
                sfDialog.Filter = CopyAsTXT_Filter
                If sfDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    fname = sfDialog.FileName
                    DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SaveFile(fname, RichTextBoxStreamType.PlainText)
                End If
            ElseIf ITEM_PlainTextUni.Checked = True Then
                sfDialog.FileName = CopyAsUniTXT_FileName
                sfDialog.Filter = CopyAsUniTXT_Filter
                If sfDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    fname = sfDialog.FileName
                    ' UnicodePlainText differs from the PlainText branch only in writing the text
                    ' in Unicode encoding.
                    DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SaveFile(fname, RichTextBoxStreamType.UnicodePlainText)
                End If
            End If
        Catch ex As Exception
            ' Any failure, including no selected tab (SelectedTab is Nothing), lands here and
            ' shows the same "no document saved" warning.
            If EnglishdefaultToolStripMenuItem.Checked Then MsgBox(NoDocumentwastSaved_Warning, MsgBoxStyle.Exclamation) Else If ArabicToolStripMenuItem.Checked Then MsgBox(Arabic_NoDocumentwastSaved_Warning, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ManageFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_ManageFiles.Click
        FrmChooseItem.ShowDialog()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Print.Click
        Try
            ' An empty document shows a hint instead of opening the preview.
            If DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Text = "" Then
                If EnglishdefaultToolStripMenuItem.Checked Then MsgBox(Nocontent_Warning, MsgBoxStyle.Exclamation, ShowHint) Else If ArabicToolStripMenuItem.Checked Then MsgBox(Arabic_Nocontent_Warning, MsgBoxStyle.Exclamation, Arabic_ShowHint)
            Else
                Dim rt As New PrintPreviewRichTextBox.RichTextBoxDocument(DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox))
                ' Header and footer switches default to True when the PrintProperties INI has no
                ' value; the header joins the stored header text and the stored date-time text
                ' with a tab, each falling back to Console.Header.
                If CBool(INIRead(Application.StartupPath & PrintProperties, PrintUseHeader, PrintEnableHeader, CStr(True))) Then rt.Header = String.Format(INIRead(Application.StartupPath & PrintProperties, MSTR_HEADER1VAL, PrintTextHeader, CStr(Console.Header)) & vbTab & INIRead(Application.StartupPath & PrintProperties, MSTR_HEADER2VAL, PrintDateTimeHeader, CStr(Console.Header)))
                ' The footer template Console.Footer gets today's short date as {0} and the
                ' current short time as {1}.
                If CBool(INIRead(Application.StartupPath & PrintProperties, PrintUseFooter, PrintEnableFooter, CStr(True))) Then rt.Footer = String.Format(CStr(Console.Footer), DateTime.Today.ToShortDateString(), DateTime.Now.ToShortTimeString())
                ' The Using block disposes the preview dialog once ShowDialog returns.
                Using PrintDialog = New FrmPrintPreviewDialog()
                    PrintDialog.Document = rt
                    PrintDialog.ShowDialog(Me)
                End Using
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub FTPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_ToFTP.Click
        FrmUploadFTP.Show()
    End Sub

    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SaveAndExit.Click
        Try
            ' Mirrors the Save handler, but calls the AndExit variants of each routine.
            If ITEM_RichText.Checked = True Then
                Dim page = getTab()
                If page IsNot Nothing Then
                    If page.DocSaved = True Then
                        SaveTabAndExitRTF(page)
                    Else
                        SaveTabAsAndExitRTF(page)
                    End If
                End If
            ElseIf ITEM_PlainText.Checked = True Then
                Dim page = getTab()
                If page IsNot Nothing Then
                    If page.DocSaved = True Then
                        SaveTabAndExitTXT(page)
                    Else
                        SaveTabAsAndExitTXT(page)
                    End If
                End If
            ElseIf ITEM_PlainTextUni.Checked = True Then
                Dim page = getTab()
                If page IsNot Nothing Then
                    If page.DocSaved = True Then
                        SaveTabAndExitUNI(page)
                    Else
                        SaveTabAsAndExitUNI(page)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Exit.Click
        Close()
    End Sub

    ''' <summary>
    ''' These edit commands assume a tab is selected whose first control is a RichTextBox; they have
    ''' no Try, so with no open tab the exception is not caught here.
    ''' </summary>
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Undo.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Undo()
    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Redo.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Redo()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Cut.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Cut()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Copy.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Copy()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Paste.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Paste()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Delete.Click
        ' Assigning an empty string removes the selected text; with a zero-length selection
        ' nothing changes.
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = ""
    End Sub

#Region "Advanced"
    Private Sub DeleteFileToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_DeleteFile.Click
        Try
            ' Several files can be picked; a single Yes/No confirmation covers all of them.
            Dim selectfile As New OpenFileDialog()
            selectfile.Multiselect = True
            selectfile.Filter = MulipleFilters
            selectfile.Title = Select_File
            If selectfile.ShowDialog() = DialogResult.OK Then
                Dim Replay As MsgBoxResult = MsgBox(Are_You_Sure_You_Want_To_Delete_This_File, MsgBoxStyle.YesNo, Delete_File)
                If Replay = MsgBoxResult.No Then
                    Exit Sub
                ElseIf Replay = MsgBoxResult.Yes Then
                    For Each file As String In selectfile.FileNames
                        ' Files are deleted in the order returned; if one fails, the loop stops,
                        ' the ones before it are already gone, and the catch shows its message
                        ' without the success notice.
                        IO.File.Delete(file)
                    Next
                    MsgBox(Delete_File_Successfull, MsgBoxStyle.Information, Delete_File)
                End If
            End If
        Catch ex As Exception
            MsgBox(Cannot_Delete_This_File_Before_Exit_From_FEI, MsgBoxStyle.Critical, Warning)
        End Try
    End Sub

    Private Sub ProtectSelectedTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_ProtectSelectedText.Click
        Try
            ' The menu check and the selection's protection are flipped together, so the check
            ' records this item's last action rather than being read from the current selection.
            If ITEM_ProtectSelectedText.Checked = False Then
                ITEM_ProtectSelectedText.Checked = True
                DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionProtected = True
            Else
                ITEM_ProtectSelectedText.Checked = False
                DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionProtected = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CurrentFileNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CurrentFileName.Click
        Try
            If TabControl1.SelectedTab.Text.EndsWith(NoFileNamePath) Then
                ' TrimEnd removes the changed mark, its asterisk and the spaces before it.
                My.Computer.Clipboard.SetText(TabControl1.SelectedTab.Text.TrimEnd(New Char() {"*"c, " "c}))
            Else
                My.Computer.Clipboard.SetText(TabControl1.SelectedTab.Text)
            End If
        Catch ex As Exception
            ' No selected tab, or a caption the clipboard refuses, ends here with the "no opened
            ' tab" warning.
            If EnglishdefaultToolStripMenuItem.Checked Then MsgBox(Noopenedtab_Warning, MsgBoxStyle.Exclamation) Else If ArabicToolStripMenuItem.Checked Then MsgBox(Arabic_Noopenedtab_Warning, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub CurrentFilePathToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CurrentFilePath.Click
        Try
            ' The path comes from FrmFIN.TextBox1, not from the tab; Clipboard.SetText throws on
            ' an empty string, so an empty box also ends in the "no opened tab" warning.
            My.Computer.Clipboard.SetText(FrmFIN.TextBox1.Text)
        Catch ex As Exception
            If EnglishdefaultToolStripMenuItem.Checked Then MsgBox(Noopenedtab_Warning, MsgBoxStyle.Exclamation) Else If ArabicToolStripMenuItem.Checked Then MsgBox(Arabic_Noopenedtab_Warning, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub CurrentFileDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CurrentFileDirectory.Click
        Try
            ' Same as the path copy, but takes the text of FrmFIN.TextBox2.
            My.Computer.Clipboard.SetText(FrmFIN.TextBox2.Text)
        Catch ex As Exception
            If EnglishdefaultToolStripMenuItem.Checked Then MsgBox(Noopenedtab_Warning, MsgBoxStyle.Exclamation) Else If ArabicToolStripMenuItem.Checked Then MsgBox(Arabic_Noopenedtab_Warning, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ClearClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_ClearClipboard.Click
        Clipboard.Clear()
    End Sub
#End Region

    Private Sub SplitLinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SplitLines.Click
        Try
            ' The separator setting is read from the UserInformations INI with "false" as default;
            ' only a value equal to SeparateEnter selects the first branch, where SeparteE
            ' occurrences in the selection become SeparateSpace.
            If INIRead(Application.StartupPath & UserInformations, UserSeparateLines, Separte, "false") = SeparateEnter Then
                DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.Replace(SeparteE, SeparateSpace)
            Else
                ' Otherwise the token to replace is read with key "Text" and default "[br]"; with
                ' that default a selection "a[br]b" becomes "a", SeparateSpace, "b", and an empty
                ' selection changes nothing.
                DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText.Replace(INIRead(Application.StartupPath & UserInformations, UserSeparateLines, "Text", "[br]"), SeparateSpace)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
