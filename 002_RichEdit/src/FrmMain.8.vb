' Connects the spell checker, printing, timers, tray icon, saved language choice and menu or
' toolbar actions to the rich text box in the selected tab. Every action reaches the document
' through TabControl1.SelectedTab.Controls(0) cast to RichTextBox, so each tab must hold its
' editor as its first control. Printing shares printCharIndex: BeginPrint resets it and each
' PrintPage advances it. Deactivate writes tabs back to disk as the INI settings direct, and
' FormClosing gathers changed tabs, asks which to save, and keeps the form open while any chosen
' tab is still changed. Timer2 refreshes the caret position, paste availability and read-aloud
' caption every 100 ms.
Imports System.Speech.Synthesis
Imports System.IO.File
Imports RichEdit.ResizedTextBox
Imports RulerControl
Imports NotificationBox
Imports NetSpell.SpellChecker
Imports NetSpell.SpellChecker.Dictionary
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms.Design.Behavior
Imports FlatTabControl
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the word the checker reports at e.TextIndex, then puts back the user's earlier
    ''' selection, clamped to the shorter text. For example, with the selection at 10 and length 5
    ''' and 12 characters left, the start stays at 10 but 10 + 5 exceeds 12, so the length becomes
    ''' 0.
    ''' </summary>
    Private Sub Spelling1_DeletedWord(ByVal sender As Object, ByVal e As NetSpell.SpellChecker.SpellingEventArgs) Handles Spelling1.DeletedWord
        Dim selectionStartHold As Integer = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart
        Dim selectionLengthHold As Integer = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength

        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Select(e.TextIndex, e.Word.Length)
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = ""

        ' The start is only clamped to the new length, not shifted by the removed word, so an
        ' earlier deletion leaves the selection at the same index.
        If selectionStartHold > CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Length Then
            selectionStartHold = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Length
        End If

        If (selectionStartHold + selectionLengthHold) > CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Length Then
            selectionLengthHold = 0
        End If

        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Select(selectionStartHold, selectionLengthHold)
    End Sub

    ''' <summary>
    ''' Same steps as DeletedWord, but the reported word is overwritten with e.ReplacementWord, so
    ''' the text may grow or shrink before the old selection is clamped.
    ''' </summary>
    Private Sub Spelling1_ReplacedWord(ByVal sender As Object, ByVal e As NetSpell.SpellChecker.ReplaceWordEventArgs) Handles Spelling1.ReplacedWord
        Dim selectionStartHold As Integer = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart
        Dim selectionLengthHold As Integer = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength

        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Select(e.TextIndex, e.Word.Length)
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = e.ReplacementWord

        If selectionStartHold > CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Length Then
            selectionStartHold = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Length
        End If

        If (selectionStartHold + selectionLengthHold) > CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Length Then
            selectionLengthHold = 0
        End If

        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Select(selectionStartHold, selectionLengthHold)
    End Sub

    Private Sub Spelling1_DoubledWord(ByVal sender As Object, ByVal e As NetSpell.SpellChecker.SpellingEventArgs) Handles Spelling1.DoubledWord
        ' When the texts differ, assigning Text replaces the whole content with the checker's copy,
        ' so rich formatting in this tab is not kept and the caret resets.
        If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text <> Spelling1.Text Then
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text = Spelling1.Text 'the "doubled" word was removed in the Spell check dialog
        End If
    End Sub

    ''' <summary>
    ''' Reaching the end of the text only writes a trace line to the console; the editor is left
    ''' unchanged.
    ''' </summary>
    Private Sub Spelling1_EndOfText(ByVal sender As Object, ByVal e As System.EventArgs) Handles Spelling1.EndOfText
        Console.WriteLine("EndOfText")
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Menu = MainMenu1
        TabControl1.ContextMenu = ContextMenu1
        ' The INI values are used as Booleans, so the "False" defaults leave the language alone.
        ' Arabic is tested first, then English, then Turkish, and PerformClick runs that item's
        ' own click handler.
        If INIRead(Application.StartupPath + AutoSaveFile, "Language", "Remember", "False") Then
            If INIRead(Application.StartupPath + AutoSaveFile, "Language", "Arabic", "False") Then
                ArabicToolStripMenuItem.PerformClick()
            ElseIf INIRead(Application.StartupPath + AutoSaveFile, "Language", "English", "False") Then
                EnglishdefaultToolStripMenuItem.PerformClick()
            ElseIf INIRead(Application.StartupPath + AutoSaveFile, "Language", "Turkish", "False") Then
                TurkishToolStripMenuItem.PerformClick()
            End If
        End If
        NotifyIcon1.Text = "RichEdit"
        NotifyIcon1.Icon = Icon
        ' These objects are created with New rather than declared WithEvents, so their handlers
        ' have to be attached here by AddHandler.
        AddHandler NotifyIcon1.MouseClick, AddressOf NotifyIcon1_MouseClick
        AddHandler PrintDocument1.PrintPage, AddressOf PrintDocument1_PrintPage
        AddHandler PrintDocument1.BeginPrint, AddressOf PrintDocument1_BeginPrint
        PrintDocument1.DocumentName = "Untitled"
        PageSetupDialog1.Document = PrintDocument1
        PageSetupDialog1.AllowMargins = True
        PageSetupDialog1.AllowOrientation = True
        PageSetupDialog1.AllowPaper = True
        PageSetupDialog1.AllowPrinter = True
        PrintDialog1.UseEXDialog = True
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowIcon = False
        AddHandler Timer2.Tick, AddressOf Timer2_Tick
        AddHandler Timer3.Tick, AddressOf Timer3_Tick
        ' Both timers tick every 100 ms from the start; Timer2 drives the status bar and menu
        ' state.
        Timer2.Enabled = True
        Timer2.Interval = 100
        Timer3.Enabled = True
        Timer3.Interval = 100
        ' Autosave stays off unless the INI section says Enabled, and its interval comes from the
        ' minutes setting below.
        AutoSaveTMR.Enabled = INIRead(Application.StartupPath + AutoSaveFile, AutoSaveFileSection, "Enabled", "False")
        ConvertAutoSaveMinutes()
    End Sub
    Friend ASDF As String = Application.StartupPath


    ''' <summary>
    ''' Created with the form and set up in the constructor; preview, page setup and print all share
    ''' PrintDocument1.
    ''' </summary>
    Dim PrintPreviewDialog1 As New PrintPreviewDialog, PrintDialog1 As New PrintDialog, PageSetupDialog1 As New PageSetupDialog, PrintDocument1 As New Printing.PrintDocument, NotifyIcon1 As New NotifyIcon
    Friend ColorDialog1 As New ColorDialog, OpenFileDialog1 As New OpenFileDialog, FontDialog1 As New FontDialog, ofd As New OpenFileDialog
    Dim Timer2 As New Timer, Timer3 As New Timer


    ''' <summary>
    ''' The prompt text follows whichever language item is checked; if none is checked, msgx stays
    ''' Nothing.
    ''' </summary>
    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim msgx As String = Nothing
        If EnglishdefaultToolStripMenuItem.Checked Then
            msgx = "Are You SURE you want to clear EVERYTHING in this Document?"
        ElseIf TurkishToolStripMenuItem.Checked Then
            msgx = "EMN MÝSÝNÝZ ?? BÜTÜN ÝÇERÝÐÝ SÝLMEK ÝSTEDÝÐÝNÝZE"
        ElseIf ArabicToolStripMenuItem.Checked Then
            msgx = "هل انت متاكد تريد ح ذف هذا النص ك له؟"
        End If
        If MsgBoxResult.Yes = MsgBox(msgx, MsgBoxStyle.YesNo) Then
            ' Only the plain Text is kept in prev, so Unclear brings back the characters without
            ' their rich formatting.
            prev = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Restores whatever Clear last stored, into whichever tab is selected now, not necessarily the
    ''' tab that was cleared.
    ''' </summary>
    Private Sub UnclearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text = prev
    End Sub

    Private Sub BackColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).BackColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub CurrentInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Reports the box's own Font, not SelectionFont, so formatting applied to the selection is
        ' not shown.
        MsgBox("Font Name: " + CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Font.Name.ToString + vbNewLine + "Font Size: " + CStr(CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Font.Size) + vbNewLine + "Font Bold?: " + CStr(CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Font.Bold))
    End Sub

    Private Sub DeveloperToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call New FrmAbout().Show()

    End Sub


    ''' <summary>
    ''' Character offset into the selected tab's text where the next printed page begins.
    ''' </summary>
    Dim printCharIndex As Integer = 0

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' Reset at the start of each print or preview run so the document is drawn again from its
        ' first character.
        printCharIndex = 0
    End Sub

    ''' <summary>
    ''' Example: 5000 characters with 1800 fitting per page gives pages starting at 0, 1800 and
    ''' 3600, and the third page reaches 5000, which ends the run.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Each page draws the text that fits from (100, 100) to the margin bounds, and
        ' HasMorePages asks for another page while text remains.
        Dim remaining As String = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Substring(printCharIndex)
        ' The area starts at (100, 100), and its width and height are the margin bounds' right and
        ' bottom minus 100, so with Right 750 the text runs from x 100 to 750.
        Dim area As New RectangleF(100, 100, e.MarginBounds.Right - 100, e.MarginBounds.Bottom - 100)
        Dim charsFitted As Integer, linesFilled As Integer
        e.Graphics.MeasureString(remaining, CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Font, area.Size, StringFormat.GenericDefault, charsFitted, linesFilled)
        e.Graphics.DrawString(remaining.Substring(0, charsFitted), CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Font, Brushes.Blue, area, StringFormat.GenericDefault)
        printCharIndex += charsFitted
        ' The charsFitted > 0 test stops an endless run of blank pages when not even one character
        ' fits.
        e.HasMorePages = charsFitted > 0 AndAlso printCharIndex < CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Length

    End Sub
    ''' <summary>
    ''' Opens a fresh preview dialog on each call and disposes it afterwards. An empty document only
    ''' shows a message, in English or Arabic, and the function always returns 0.
    ''' </summary>
    Function printPreview()
        With New PrintPreviewDialog
            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text = "" Then
                If EnglishdefaultToolStripMenuItem.Checked Then
                    MsgBox("You cannot print an empty document" + Chr(33), MsgBoxStyle.Exclamation, "Error 1:")
                ElseIf ArabicToolStripMenuItem.Checked Then
                    MsgBox("لا يمكنك طباعة مستند فارغ", MsgBoxStyle.Exclamation, "خطأ  1:")
                End If
            Else
                PrintDocument1.DocumentName = strDocName
                .Document = PrintDocument1
                .ShowDialog()
            End If
            .Dispose()
        End With
        Return 0
    End Function
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim currentLine As Long 'Create Current Line
        Dim cch As Integer 'Create Current Character
        Try
            ' Line and column are zero-based: with the text "abc" newline "def" and the caret at
            ' 5, the line is 1, its first index is 4, and the labels read Line #: 2 and Ch #: 1.
            currentLine = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).GetLineFromCharIndex(CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart)
            cch = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart - CType(TabControl1.SelectedTab.Controls(0), RichTextBox).GetFirstCharIndexFromLine(currentLine)

            lblLineInfo.Text = "Line #: " + CStr(currentLine + 1)
            lbChInfo.Text = "Ch #: " + CStr(cch)

            ' The paste items and the clear-clipboard item follow the clipboard on every tick,
            ' whatever the user does.
            If Clipboard.ContainsText Then
                ITEM_Paste.Enabled = True
                CITEM_Paste.Enabled = True
                TBAR_Paste.Enabled = True
                ITEM_ClearClipboard.Enabled = True

            Else
                ITEM_Paste.Enabled = False
                CITEM_Paste.Enabled = False
                TBAR_Paste.Enabled = False
                ITEM_ClearClipboard.Enabled = False

            End If
        Catch exx As Exception

        End Try
        Try
            ' The caption switches between stop and read wording; states other than Speaking or
            ' Ready, such as Paused, leave it as it is.
            If Synth.State = SynthesizerState.Speaking = True Then
                If EnglishdefaultToolStripMenuItem.Checked Then
                    ITEM_ReadText.Text = "&Stop Read Aloud"
                ElseIf TurkishToolStripMenuItem.Checked Then
                    ITEM_ReadText.Text = "&Durdur Sesli okuma"
                ElseIf ArabicToolStripMenuItem.Checked Then
                    ITEM_ReadText.Text = "ا&ستراحة القراءة بصوت عالي"
                End If
            ElseIf Synth.State = SynthesizerState.Ready = True Then
                If EnglishdefaultToolStripMenuItem.Checked Then
                    ITEM_ReadText.Text = "&Read Text Aloud"
                ElseIf TurkishToolStripMenuItem.Checked Then
                    ITEM_ReadText.Text = "&Sesli Oku"
                ElseIf ArabicToolStripMenuItem.Checked Then
                    ITEM_ReadText.Text = "&قراءة النص بصوت عالي"
                End If
            End If
        Catch exx As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Form-level flag backed by _DocChanged; the close check below reads each tab's own DocChanged
    ''' instead.
    ''' </summary>
    Public Property DocChanged() As Boolean
        Get
            Return _DocChanged
        End Get
        Set(ByVal Value As Boolean)
            _DocChanged = Value
        End Set
    End Property
    Private Sub FrmMain_Deactivate(sender As Object, e As System.EventArgs) Handles MyBase.Deactivate
        ' Deactivate Code not resize code!
        If INIRead(Application.StartupPath + AutoSaveFile, AutoSaveFileSection, AutoSaveFileOpen, "0") Then
            If INIRead(Application.StartupPath + AutoSaveFile, AutoSaveFileSave, AutoSaveFileSave, "True") Then
                Dim x As cTabPage
                x = Me.getTab()
                If Not x Is Nothing Then
                    ' Only a tab whose DocSaved is set is written, in the format of the checked
                    ' format item, and nothing is written if none is checked.
                    If x.DocSaved Then
                        If ITEM_RichText.Checked Then
                            SaveTabRTF(x)
                        ElseIf ITEM_PlainText.Checked Then
                            SaveTabTXT(x)
                        ElseIf ITEM_PlainTextUni.Checked Then
                            SaveTabUNI(x)
                        End If
                    End If
                End If
            Else
                If INIRead(Application.StartupPath + AutoSaveFile, AutoSaveFileSaveAll, AutoSaveFileSaveAll, "True") Then
                    Dim x As cTabPage
                    ' Each tab page is cast to cTabPage, so every page in TabControl1 has to be
                    ' one.
                    For y = 0 To Me.TabControl1.TabCount - 1
                        x = TabControl1.TabPages(y)
                        If Not x Is Nothing Then
                            ' Tabs with DocSaved False are skipped, whatever the state of the
                            ' other tabs.
                            If x.DocSaved Then
                                If ITEM_RichText.Checked Then
                                    SaveTabRTF(x)
                                ElseIf ITEM_PlainText.Checked Then
                                    SaveTabTXT(x)
                                ElseIf ITEM_PlainTextUni.Checked Then
                                    SaveTabUNI(x)
                                End If
                            End If
                        End If
                    Next y
                End If
            End If
        End If

        'End Code not resize code!

    End Sub

    Private Sub Notepad_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' End stops the whole application once the form has closed, not just this window.
        Dispose()
        End
    End Sub

    Private Sub Notepad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any exception in this block is shown and e.Cancel is set to True, so the form stays
        ' open.
        Try
            ' The MRU list and user settings are written before the save prompt, so they are kept
            ' even if closing is then cancelled.
            mruList.Save()
            UserSettings.SaveUserSettings()

            Dim docs() As cTabPage
            Dim i As Integer
            Dim doccnt As Integer
            Dim x As cTabPage
            ' The array is sized to the tab count, and unused trailing slots stay Nothing: with
            ' three tabs and one changed, FrmSaveOnClose gets one tab and two Nothing entries.
            ReDim docs(TabControl1.TabCount - 1)
            doccnt = 0
            i = 0
            For i = 0 To Me.TabControl1.TabCount - 1
                x = TabControl1.TabPages(i)
                If x.DocChanged Then
                    docs(doccnt) = x
                    doccnt = doccnt + 1
                End If
            Next i
            If doccnt > 0 Then
                Dim fsc As New FrmSaveOnClose(docs)
                Dim r As Windows.Forms.DialogResult
                r = fsc.ShowDialog()
                If r = Windows.Forms.DialogResult.Yes Then
                    Dim x2() As cTabPage
                    x2 = fsc.DocsToSave
                    Dim c As cTabPage
                    ' Tabs that already have a file are saved in place, and others go through the
                    ' Save As path, in the format of the checked format item.
                    For Each c In x2
                        If ITEM_RichText.Checked Then
                            If c.DocSaved Then
                                SaveTabRTF(c)
                            Else
                                SaveTabAsRTF(c)
                            End If
                        ElseIf ITEM_PlainText.Checked Then
                            If c.DocSaved Then
                                SaveTabTXT(c)
                            Else
                                SaveTabAsTXT(c)
                            End If
                        ElseIf ITEM_PlainTextUni.Checked Then
                            If c.DocSaved Then
                                SaveTabUNI(c)
                            Else
                                SaveTabAsUNI(c)
                            End If
                        End If
                    Next c
                    ' A tab whose save failed or was given up is still changed: the form stays open.
                    e.Cancel = x2.Any(Function(d) d.DocChanged)
                ElseIf r = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel keeps the form open; any other result, such as No, closes it without
                    ' saving.
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            Else
                e.Cancel = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
            e.Cancel = True
        End Try
    End Sub

    Private Sub SetReadOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The menu item's check state must already show the new choice when this runs; the toolbar
        ' button is set to match it.
        If ITEM_SetReadOnly.Checked Then
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ReadOnly = True
            TBAR_ReadOnly.Checked = True
        Else
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ReadOnly = False
            TBAR_ReadOnly.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The three alignment buttons act as one group: exactly one is checked, and the alignment
    ''' applies to the selected paragraphs.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_AlignLeft.Click
        TBAR_AlignLeft.Checked = True
        TBAR_AlignCenter.Checked = False
        TBAR_AlignRight.Checked = False
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Left
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_AlignCenter.Click
        TBAR_AlignLeft.Checked = False
        TBAR_AlignCenter.Checked = True
        TBAR_AlignRight.Checked = False
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Center
    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_AlignRight.Click
        TBAR_AlignLeft.Checked = False
        TBAR_AlignCenter.Checked = False
        TBAR_AlignRight.Checked = True
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Right
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAR_Bold.Click
        Try
            ' SelectionFont is Nothing when the selection mixes fonts, so bold is then left
            ' unchanged.
            If Not CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont Is Nothing Then
                Dim currentFont As System.Drawing.Font = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont
                ' Xor flips only the bold bit and keeps the other styles: Italic plus Bold gives
                ' Italic, and Italic alone gives Italic plus Bold.
                Dim newFontStyle As System.Drawing.FontStyle = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont.Style Xor FontStyle.Bold
                CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont = New Font(currentFont.FontFamily, currentFont.Size, newFontStyle)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Dim openflag As Boolean = True
    ''' <summary>
    ''' Used by printPreview as the print job's document name.
    ''' </summary>
    Dim strDocName As String = "Untitled"

    Public Sub ConvertAutoSaveMinutes()
        ' The setting must be a whole number of at least one minute, because Convert.ToInt32
        ' throws on other text and Timer.Interval rejects values below 1. The default of 5 gives
        ' 300000 ms.
        Dim i As Integer = Convert.ToInt32(INIRead(Application.StartupPath + AutoSaveFile, AutoSaveFileSection, AutoSaveFileMinutes, "5"))
        Dim copy As Long = (i * 60000)
        AutoSaveTMR.Interval = copy
    End Sub

    Protected Overloads Sub OnResize(ByVal e As EventArgs)

        MyBase.OnResize(e)
        ' Assigning the property to itself runs its setter again with the current value after the
        ' base resize.
        mruList.AutoResize = mruList.AutoResize
    End Sub

    ''' <summary>
    ''' Shared speech engine: Timer2_Tick reads its State each tick to choose the read-aloud
    ''' caption.
    ''' </summary>
    Dim Synth As New SpeechSynthesizer()

End Class
