' Event handlers of the main editor form for its insert, format, edit and view menus, nearly all
' acting on the RichTextBox that is the first control of the selected tab page. The conversion
' handlers read that box's selected text and write back octal-to-character, Base64 and 8-bit
' binary conversions, so the result replaces the selection in place. Other handlers insert fixed
' texts, dates or images at the caret, set alignment and indents, move the caret and refresh the
' character and line status labels, or open helper forms. A few handlers keep menu check marks and
' toolbar buttons in step, and the read-aloud item uses its own caption as its on/off state.
Imports System.Text
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports FlatTabControl
Imports System.Runtime.InteropServices
Imports System.Speech.Synthesis
Imports NetSpell.SpellChecker.Dictionary
Imports NetSpell.SpellChecker

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Treats the selection as space-separated octal codes and replaces it with the characters they
    ''' encode, e.g. "110 151" gives 72 and 105, so "Hi".
    ''' </summary>
    Private Sub OctASCIIToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OctASCIIToolStripMenuItem.Click
        Try
            Dim str As String = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
            ' Only outer spaces are trimmed, so two spaces in a row leave an empty entry that
            ' cannot be converted; the exception is shown in the message box and the selection is
            ' left unchanged.
            Dim arrstr As String() = str.Trim(" "c).Split(" "c)
            Dim strtr As String = ""
            For Each c As String In arrstr
                strtr += Convert.ToChar(Convert.ToInt32(c, 8))
            Next
            DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = strtr
        Catch ex As Exception
            MessageBox.Show(uiMessage1 + ex.Message, uiMessage2)
        End Try
    End Sub

    ''' <summary>
    ''' Encodes the selection as UTF-8 bytes and replaces it with their Base64 text, e.g. "Hi"
    ''' becomes bytes 72,105 and then "SGk=".
    ''' </summary>
    Private Sub MenuItem7_Click(sender As System.Object, e As System.EventArgs) Handles ASCIIBase64ToolStripMenuItem.Click
        Try
            Dim oldstring As Byte() = System.Text.Encoding.UTF8.GetBytes(DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText)
            Dim newstring As String = Convert.ToBase64String(oldstring)
            DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = newstring
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the Base64 encoding: the selection must be valid Base64, or FromBase64String throws
    ''' and the error is shown before anything is replaced.
    ''' </summary>
    Private Sub MenuItem9_Click(sender As System.Object, e As System.EventArgs) Handles Base64ASCIIToolStripMenuItem.Click
        Try
            Dim a As Byte() = Convert.FromBase64String(DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText)
            ' Decoded as UTF-8, matching the encoder above, so text encoded there round-trips,
            ' including non-ASCII characters.
            Dim ascii As String = System.Text.Encoding.UTF8.GetString(a)
            DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = ascii
        Catch ex As Exception
            MessageBox.Show(uiMessage5 + ex.Message, uiMessage6)
        End Try
    End Sub

    Private Sub ASCIIBINToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ASCIIBINToolStripMenuItem.Click
        Try
            Dim str As String = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText

            Dim tempstring As String
            Dim sb As String = ""
            For j As Integer = 0 To str.Length - 1
                ' Asc gives the character code in the system ANSI code page; only the last eight
                ' characters of the LongToBinary result are kept, so each input character adds
                ' exactly eight digits to the output.
                tempstring = LongToBinary(Asc(str.Substring(j, 1)), True)
                sb &= tempstring.Substring(tempstring.Length - 8)

            Next
            DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = sb
        Catch ex As Exception
            MessageBox.Show(uiMessage7 + ex.Message, uiMessage8)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the selection in groups of eight binary digits and turns each group's value into one
    ''' character, e.g. a group worth 65 becomes Chr(65), "A".
    ''' </summary>
    Private Sub BINASCIIToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BINASCIIToolStripMenuItem.Click
        Try
            Dim str As String = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
            Dim sb As String = ""

            Dim tempvalue As Long
            Dim tempstring As String

            For i As Integer = 0 To str.Length - 1 Step 8
                ' Substring needs a full group, so a selection whose length is not a multiple of
                ' eight throws on its last group and is reported without being replaced.
                tempstring = str.Substring(i, 8)
                tempvalue = BinaryToLong(tempstring)
                sb &= Chr(CInt(tempvalue))
            Next
            DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = sb

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UnicodeCharactersToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_SpecialChar.Click
        ' Opened modally, so the editor waits until the special-character window closes.
        FrmSpecialChars.ShowDialog()
    End Sub

    Private Sub MenuItem117_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_Copyright.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = uiMessage9
    End Sub
    Private Sub MenuItem118_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_Registered.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = uiMessage10
    End Sub

    Private Sub MenuItem119_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_Trademark.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = uiMessage11
    End Sub

    Private Sub TimeDateToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_TimeDate.Click
        ' The Date is converted to a string by Visual Basic's implicit conversion, so it appears
        ' in the current culture's date and time format.
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = Now()
    End Sub
    Private Sub TimeOnlyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_TimeOnly.Click
        ' TimeValue keeps only the time part; a Date whose date part is the default day converts
        ' to text as the time alone.
        Dim tempTime As Date = TimeValue(Now())
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = tempTime
    End Sub

    Private Sub DateOnlyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_DateOnly.Click
        ' DateValue sets the time to midnight, and a midnight Date converts to text as the date
        ' alone.
        Dim tempDate As Date = DateValue(Now())
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = tempDate
    End Sub


    Private Sub LineAfterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_LineAfter.Click
        ' Collapsing the selection first makes the newline insert at the selection start instead
        ' of replacing the selected text.
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength = 0
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = (Environment.NewLine)
    End Sub

    Private Sub ImageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_Image.Click
        Dim img As Image = Nothing
        OpenFileDialog1.Title = uiMessage21
        OpenFileDialog1.DefaultExt = "*.*"
        ' The filter string is built from two shared strings, and FilterIndex is 1-based, so 2
        ' preselects the second filter pair.
        OpenFileDialog1.Filter = extensionstr + extensionhigh
        OpenFileDialog1.FilterIndex = 2
        ' Clearing the name first lets an empty FileName after the dialog mean that the user
        ' cancelled.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName = "" Then
            Exit Sub
        End If

        Dim cpos As Integer
        Try
            img = Image.FromFile(OpenFileDialog1.FileName)
            ' The image is inserted through the clipboard because RichTextBox.Paste inserts
            ' whatever the clipboard holds at the selection; False means the data is not kept on
            ' the clipboard after the application exits.
            Clipboard.SetDataObject(img, False)
            If cpos = 0 Then
                DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Paste()
            Else
                DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart = cpos
                DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Paste()
            End If
            OpenFileDialog1.Dispose()
            ' Image.FromFile keeps the file locked until the image is disposed. The Finally block
            ' disposes it whether or not the paste succeeds, and any failure is reported.
        Catch ex As Exception
            MessageBox.Show(ex.Message, uiMSG, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Exit Sub inside Catch still runs the Finally block, so the image is disposed on
            ' failure as well.
            Exit Sub
        Finally
            If img IsNot Nothing Then
                img.Dispose()
            End If
        End Try
    End Sub

    Private Sub URLToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_URL.Click
        FrmInsURL.ShowDialog()
    End Sub

    Private Sub StatisticsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_Statistics.Click
        Dim rich As RichTextBox = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox)
        ' AppendText always writes at the end of the document, whatever the caret position,
        ' joining the current texts of the line, character, special-character and number status
        ' labels.
        rich.AppendText(lblLineInfo.Text + uiMessage24 + lbChInfo.Text + uiMessage25 + lblspcchar.Text + uiMessage26 + lblnum.Text)
    End Sub

    Private Sub LoremIpsumToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_LoremIpsum.Click
        ' Assigning Text replaces the whole content with plain text, so any character formatting
        ' already in the box is lost when the sample paragraph is added.
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Text = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Text + Environment.NewLine + uiMessage27 + Environment.NewLine
    End Sub

    Private Sub ReadTextToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_ReadText.Click
        ' The menu caption serves as the state: uiMessage28 starts reading, uiMessage30 cancels it
        ' and restores uiMessage28, and any other caption does nothing.
        If ITEM_ReadText.Text = uiMessage28 Then
            ' Volume accepts 0 to 100, so this is the loudest setting.
            Synth.Volume = 100
            If DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText <> "" Then
                ' SpeakAsync returns at once and speech continues in the background, so the editor
                ' stays usable; the selection is read if there is one, otherwise the whole text.
                Synth.SpeakAsync(DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText)
            Else
                Synth.SpeakAsync(DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Text)
            End If
        ElseIf ITEM_ReadText.Text = uiMessage30 Then
            ' Cancels the spoken text and any queued prompts.
            Synth.SpeakAsyncCancelAll()
            ITEM_ReadText.Text = uiMessage28
        End If
    End Sub

    Private Sub SpellCheckToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_SpellCheck.Click
        Try
            Dim apppath As String = Application.StartupPath
            WordDictionary1.DictionaryFolder = apppath
            WordDictionary1.DictionaryFile = "En-US.dic"
            ' The dictionary is looked for only in the application's startup folder; if it is
            ' missing, the message shown depends on which language item is checked, and with
            ' neither checked nothing happens.
            If My.Computer.FileSystem.FileExists(Application.StartupPath + "\En-US.dic") Then
                ' The whole document text is handed to the spell checker, not just the selection.
                Spelling1.Text = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Text
                Spelling1.SpellCheck()

            ElseIf EnglishdefaultToolStripMenuItem.Checked Then
                MsgBox(uiSpellcheck1, MsgBoxStyle.Exclamation, uiSpellcheck2)

            ElseIf ArabicToolStripMenuItem.Checked Then
                MsgBox(uiSpellcheck3)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub LeftToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_AlignLeft.Click
        ' The three alignment buttons are kept mutually exclusive so the toolbar matches the
        ' alignment applied to the selected paragraphs.
        TBAR_AlignLeft.Checked = True
        TBAR_AlignCenter.Checked = False
        TBAR_AlignRight.Checked = False
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Left
    End Sub

    Private Sub CenterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_AlignCenter.Click
        TBAR_AlignLeft.Checked = False
        TBAR_AlignCenter.Checked = True
        TBAR_AlignRight.Checked = False
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Center
    End Sub


    Private Sub RightToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_AlignRight.Click
        TBAR_AlignLeft.Checked = False
        TBAR_AlignCenter.Checked = False
        TBAR_AlignRight.Checked = True
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionAlignment = HorizontalAlignment.Right
    End Sub

    'manuall indentation control
    Private Sub mnuIndent0_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_IndentNone.Click
        ' SelectionIndent is in pixels and applies to the paragraphs touched by the selection; the
        ' items below set fixed steps of 5 up to 25.
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionIndent = 0
    End Sub

    Private Sub mnuIndent5_Click(sender As System.Object, e As System.EventArgs) Handles mnuIndent5.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionIndent = 5
    End Sub

    Private Sub mnuIndent10_Click(sender As System.Object, e As System.EventArgs) Handles mnuIndent10.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionIndent = 10
    End Sub

    Private Sub mnuIndent15_Click(sender As System.Object, e As System.EventArgs) Handles mnuIndent15.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionIndent = 15
    End Sub

    Private Sub mnuIndent20_Click(sender As System.Object, e As System.EventArgs) Handles mnuIndent20.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionIndent = 20
    End Sub


    Private Sub mnuIndent25_Click(sender As System.Object, e As System.EventArgs) Handles mnuIndent25.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionIndent = 25
    End Sub

    Private Sub btIndent0_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_IndentNone2.Click
        ' BulletIndent is also in pixels and sets the gap between the bullet and the text in
        ' bulleted paragraphs.
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).BulletIndent = 0
    End Sub

    Private Sub btIndent5_Click(sender As System.Object, e As System.EventArgs) Handles btIndent5.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).BulletIndent = 5
    End Sub

    Private Sub btIndent15_Click(sender As System.Object, e As System.EventArgs) Handles btIndent15.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).BulletIndent = 15
    End Sub

    Private Sub btIndent20_Click(sender As System.Object, e As System.EventArgs) Handles btIndent20.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).BulletIndent = 20
    End Sub

    Private Sub btIndent10_Click(sender As System.Object, e As System.EventArgs) Handles btIndent10.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).BulletIndent = 10
    End Sub

    Private Sub btIndent25_Click(sender As System.Object, e As System.EventArgs) Handles btIndent25.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).BulletIndent = 25
    End Sub

    Private Sub SetAMaximumLengthToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_MaxTextLength.Click
        FrmMaxL.ShowDialog()
    End Sub

    'edit menu
    Private Sub FindToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_Find.Click
        ' Shown modeless so the finder stays open while editing; tab 0 holds find and tab 1 holds
        ' replace.
        FrmTextFinder.Show()
        FrmTextFinder.TabControl1.SelectedIndex = 0
        ' Comparing a String with Nothing in Visual Basic treats Nothing as an empty string, so
        ' this tests for a non-empty selection to prefill the search box.
        If DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText <> Nothing Then
            FrmTextFinder.cmbFind1.Text = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
        Else
            FrmTextFinder.cmbFind1.Text = Nothing
        End If
    End Sub

    Private Sub ReplaceToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_Replace.Click
        FrmTextFinder.Show()
        FrmTextFinder.TabControl1.SelectedIndex = 1
        If DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText <> Nothing Then
            FrmTextFinder.cmbFind2.Text = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
        Else
            FrmTextFinder.cmbFind2.Text = Nothing
        End If
    End Sub

    Private Sub GoToToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_GoTo.Click
        FrmGoLine.ShowDialog()
    End Sub
    Private Sub SelectAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_SelectAll.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectAll()
    End Sub

    Private Sub DeselectAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_DeselectAll.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).DeselectAll()
    End Sub

    Private Sub BeginningOfDocumentToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_BeginningOfDoc.Click
        Try
            DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart = 0
            ' After moving the caret, the character label shows the caret index and the line label
            ' adds 1 because GetLineFromCharIndex is zero-based.
            lbChInfo.Text = uiCharcount + DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart.ToString
            lblLineInfo.Text = uiLinecount + CType((DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).GetLineFromCharIndex(DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart) + 1), String)
        Catch ex As Exception
            MessageBox.Show(ex.Message, uiMSG, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MiddleOfDocumentToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_MiddleOfDoc.Click
        Try
            Dim myhalfvalue As Integer
            ' TextLength / 2 is floating-point division and CInt rounds to the nearest even
            ' number, so 5 characters gives 2.5 and then 2, while 7 gives 3.5 and then 4.
            myhalfvalue = CInt(DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).TextLength / 2)
            DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart = myhalfvalue
            lbChInfo.Text = uiCharcount + DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart.ToString
            lblLineInfo.Text = uiLinecount + CType((DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).GetLineFromCharIndex(DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart) + 1), String)
        Catch ex As Exception
            MessageBox.Show(ex.Message, uiMSG, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub EndOfDocumentToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_EndOfDoc.Click
        Try
            Dim myend As Integer
            ' Placing the caret at the text length puts it after the last character.
            myend = DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Text.Length
            DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart = myend
            lbChInfo.Text = uiCharcount + DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart.ToString
            lblLineInfo.Text = uiLinecount + CType((DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).GetLineFromCharIndex(DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart) + 1), String)
        Catch ex As Exception
            MessageBox.Show(ex.Message, uiMSG, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SetReadOnlyToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles ITEM_SetReadOnly.Click
        ' The menu check mark holds the read-only state; the toolbar button follows it, and tab
        ' image 0 marks a read-only tab while -1 removes the image.
        If ITEM_SetReadOnly.Checked = False Then
            ITEM_SetReadOnly.Checked = True
            DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).ReadOnly = True
            TBAR_ReadOnly.Checked = True
            TabControl1.SelectedTab.ImageIndex = 0
        Else
            ITEM_SetReadOnly.Checked = False
            DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).ReadOnly = False
            TBAR_ReadOnly.Checked = False
            TabControl1.SelectedTab.ImageIndex = -1
        End If

    End Sub

    Private Sub MarkCleanToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_MarkClean.Click
        ' DirectCast throws InvalidCastException if the selected tab is not a cTabPage.
        DirectCast(TabControl1.SelectedTab, cTabPage).MarkClean()
    End Sub


    'view format menu item
    Private Sub IBeamToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles IBeamToolStripMenuItem.Click
        ' The two cursor items are kept mutually exclusive; only the current tab's text box gets
        ' the new cursor.
        IBeamToolStripMenuItem.Checked = True
        CrossToolStripMenuItem.Checked = False
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Cursor = Cursors.IBeam
    End Sub

    Private Sub CrossToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CrossToolStripMenuItem.Click
        IBeamToolStripMenuItem.Checked = False
        CrossToolStripMenuItem.Checked = True
        DirectCast(TabControl1.SelectedTab.Controls(0), RichTextBox).Cursor = Cursors.Cross
    End Sub

    Private Sub VerticalNumbersToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ITEM_VerticalNumbers.Click
        If ITEM_VerticalNumbers.Checked = False Then
            ITEM_VerticalNumbers.Checked = True
            RulerControl1.VerticalNumbers = True
        Else
            RulerControl1.VerticalNumbers = False
            ITEM_VerticalNumbers.Checked = False
        End If
        ' Saved straight after the toggle so the ruler choice persists even if the program ends
        ' without a normal close.
        UserSettings.SaveUserSettings() 'save settings to make sure no data is lost
    End Sub

    '-----Form defined variables------

    'status label to diplay info to user
    'spellcheckers

End Class
