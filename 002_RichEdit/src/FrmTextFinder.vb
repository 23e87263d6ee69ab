' Runs a find-and-replace dialog against the RichTextBox that is the first control of FrmMain's
' selected tab. The find handlers turn the Match Case, Whole Word and direction controls into
' RichTextBoxFinds flags, work out a search range from the current selection, and call
' FindAndSelect. Replace and Replace All change the text through SelectedText, and Replace then
' clicks the Find button to move to the next match. The options and transparency settings are read
' from Settings.ini on Load and written back whenever they change, and captions follow FrmMain's
' language menu items. Each find or replace adds its text to the combo box history, with
' duplicates removed.
Option Explicit On
Public Class FrmTextFinder
    ''' <summary>
    ''' The designer controls must exist before any of the handlers below can touch them, so
    ''' InitializeComponent runs first.
    ''' </summary>
    Sub New()
        Me.InitializeComponent()
    End Sub
#Region "UID 316 - 330,UID 680 -690"
    ''' <summary>
    ''' Each HelpRequested handler shows a fixed popup at the mouse position carried by the
    ''' HelpEventArgs, copied into a new Point.
    ''' </summary>
    Private Sub chkMatchCase_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles CB_MatchCase.HelpRequested
        Help.ShowPopup(Me, "Case-sensitive phrases are searched.", New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub chkWholeWord_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles CB_MatchWord.HelpRequested
        Help.ShowPopup(Me, "Whole Word phrases are searched.", New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub btnFind1_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles BTN_FindNext.HelpRequested
        Help.ShowPopup(Me, "Searches for the first instance of the word or phrase", New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub btnFind2_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles BTN_Find.HelpRequested
        Help.ShowPopup(Me, "Searches for the first instance of the word or phrase", New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub btnCancel_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles BTN_Cancel.HelpRequested
        Help.ShowPopup(Me, "Dismisses the Textfinder dialog and the frame around the search string is removed.", New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub btnReplace_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles BTN_Replace.HelpRequested
        Help.ShowPopup(Me, "Searches for the first instance of the word or phrase when declared and replaces it with the replacement word or phrase.", New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub btnReplaceAll_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles BTN_ReplaceAll.HelpRequested
        Help.ShowPopup(Me, "Replaced all phrases that matches the search string with the replacement string.  Clicking the button continuously will result in replacing only the first instance of the word.", New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub cmbFind2_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles cmbFind2.HelpRequested
        Help.ShowPopup(Me, "Declares the word or phrase to be searched and replaced in the document, must pass validation before searching and replacing can proceed.  Phrases longer that 100 characters are truncated and only the first 100 characters will be searched.  The last 10 keywords are saved and can be recalled by dropping down the combo box.", New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub cmbFind1_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles cmbFind1.HelpRequested
        Help.ShowPopup(Me, "Declares the word or phrase to be searched and replaced in the document, must pass validation before searching and replacing can proceed.  Phrases longer that 100 characters are truncated and only the first 100 characters will be searched.  The last 10 keywords are saved and can be recalled by dropping down the combo box.", New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
    Private Sub cmbReplace_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles cmbReplace.HelpRequested
        Help.ShowPopup(Me, "Declares the word or phrase to be substituted for the found word or phrase, must pass validation before replacing can proceed.  Phrases longer that 100 characters are truncated and only the first 100 characters will be replaced.  The last 10 keywords are saved and can be recalled by dropping down the combo box.", New Point(hlpevent.MousePos.X, hlpevent.MousePos.Y))
    End Sub
#End Region
#Region "UID 544 - 623"
    ''' <summary>
    ''' RichTextBox.Find, selecting the match it returns as the callers expect: Mono's Find returns the
    ''' match without selecting it.
    ''' </summary>
    Private Shared Function FindAndSelect(ByVal box As RichTextBox, ByVal text As String, ByVal start As Integer, ByVal [end] As Integer, ByVal options As RichTextBoxFinds) As Integer
        ' When Find returns -1, the existing selection is left as it was, so callers can test the
        ' result and keep the caret where it was.
        Dim found As Integer = box.Find(text, start, [end], options)
        If found <> -1 Then box.Select(found, text.Length)
        Return found
    End Function
    ''' <summary>
    ''' Handles Find Next on the Find tab, which uses cmbFind1; the Replace tab's Find button has
    ''' its own copy below that reads cmbFind2.
    ''' </summary>
    Private Sub btnFind1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_FindNext.Click
        Try
            Dim StartPosition As Long
            Dim StartEnd As Long
            Dim Options As Integer = 0
            Dim T As TabPage
            ' Adding the flags gives the same result as Or because each is a separate bit and each
            ' is added at most once; for example, MatchCase (4) plus WholeWord (2) gives 6.
            If CB_MatchCase.Checked Then Options = Options + RichTextBoxFinds.MatchCase
            If CB_MatchWord.Checked Then Options = Options + RichTextBoxFinds.WholeWord
            If RB_Up.Checked Then Options = Options + RichTextBoxFinds.Reverse
            ' With no selected tab the search is skipped, but the typed text is still added to the
            ' history below.
            T = FrmMain.TabControl1.SelectedTab
            If T IsNot Nothing Then
                ' Searching up scans from 0 to the caret with the Reverse flag, so Find returns
                ' the match nearest before the caret; with the caret at 50, the range is 0 to 50.
                If RB_Up.Checked Then
                    StartPosition = 0
                    StartEnd = CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart
                    ' The box gets focus so the selection made by FindAndSelect is shown to the
                    ' user.
                    CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).Focus()
                Else
                    ' Searching down starts just past the current selection, so repeated clicks
                    ' step past the match already found; a selection at 10 with length 5 gives a
                    ' search from 15 to the end of the text.
                    StartPosition = CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart + CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength
                    StartEnd = CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).TextLength
                    CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).Focus()
                End If
                ' On -1, focus goes back to the dialog and a message appears in English or Arabic
                ' to match FrmMain's menu; if neither item is checked, no message is shown.
                If FindAndSelect(CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox), cmbFind1.Text, StartPosition, StartEnd, Options) = -1 Then
                    Me.Focus()
                    If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
                        MsgBox("No More Occurences of: '" & cmbFind1.Text & "'", MsgBoxStyle.Information)
                    ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
                        MsgBox("لا مزيد من وجود:  '" & cmbFind1.Text & "'", MsgBoxStyle.Information)
                    End If
                    ' The text box takes focus again after the message, so the user can keep
                    ' editing where the caret was.
                    CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).Select()
                End If
            End If
            ' The current text is appended and then duplicates are pruned, keeping the earliest
            ' copy; items "a", "b", "a" become "a", "b", because the inner loop removes index 2.
            cmbFind1.Items.Add(cmbFind1.Text)
            Dim I As Short
            Dim J As Short
            For I = 0 To cmbFind1.Items.Count - 2
                ' J runs backward so that RemoveAt only shifts items that have already been
                ' compared.
                For J = cmbFind1.Items.Count - 1 To I + 1 Step -1
                    If cmbFind1.Items.Item(I).ToString = cmbFind1.Items.Item(J).ToString Then
                        cmbFind1.Items.RemoveAt(J)
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The form is disposed and then closed; FormClosing below also calls Dispose.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        Dispose()
        Close()
    End Sub
    ''' <summary>
    ''' Mirrors btnFind1_Click but reads cmbFind2, and on no match it leaves focus on the dialog.
    ''' btnReplace_Click also calls it through PerformClick to move to the next match.
    ''' </summary>
    Private Sub btnFind2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Find.Click
        Try
            Dim StartPosition As Long
            Dim StartEnd As Long
            Dim Options As Integer = 0
            Dim T As TabPage
            If CB_MatchCase.Checked Then Options = Options + RichTextBoxFinds.MatchCase
            If CB_MatchWord.Checked Then Options = Options + RichTextBoxFinds.WholeWord
            If RB_Up.Checked Then Options = Options + RichTextBoxFinds.Reverse
            T = FrmMain.TabControl1.SelectedTab
            If T IsNot Nothing Then
                If RB_Up.Checked Then
                    StartPosition = 0
                    StartEnd = CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart
                    CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).Focus()
                Else
                    StartPosition = CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionStart + CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionLength
                    StartEnd = CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).TextLength
                    CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).Focus()
                End If
                ' The search text comes from the Replace tab's find box, so Replace and Replace
                ' All share it with this button.
                If FindAndSelect(CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox), cmbFind2.Text, StartPosition, StartEnd, Options) = -1 Then
                    Me.Focus()
                    If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
                        MsgBox("No More Occurences of: '" & cmbFind2.Text & "'", MsgBoxStyle.Information)
                    ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
                        MsgBox("لا مزيد من وجود:  '" & cmbFind2.Text & "'", MsgBoxStyle.Information)
                    End If
                End If
            End If
            cmbFind2.Items.Add(cmbFind2.Text)
            Dim I As Short
            Dim J As Short
            For I = 0 To cmbFind2.Items.Count - 2
                For J = cmbFind2.Items.Count - 1 To I + 1 Step -1
                    If cmbFind2.Items.Item(I).ToString = cmbFind2.Items.Item(J).ToString Then
                        cmbFind2.Items.RemoveAt(J)
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the current selection only if it equals the search text. The comparison is exact
    ''' when Match Case is checked; otherwise both sides are lowercased first. If they differ, the
    ''' handler only searches, so the first click on a fresh selection just finds a match.
    ''' </summary>
    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Replace.Click
        Try
            Dim TB As RichTextBox
            Dim MyStartPosition As Long
            Dim T As TabPage
            T = FrmMain.TabControl1.SelectedTab
            If T IsNot Nothing Then
                TB = CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox)
                ' The start is saved before SelectedText is assigned, so the inserted text can be
                ' selected again afterwards.
                MyStartPosition = TB.SelectionStart
                If CB_MatchCase.Checked Then
                    If TB.SelectedText = cmbFind2.Text Then
                        TB.SelectedText = cmbReplace.Text
                        ' Selecting the replacement makes the next downward Find begin after it;
                        ' replacing "cat" at 20 with "lion" selects 20 to 24, so the search
                        ' resumes at 24.
                        TB.SelectionStart = MyStartPosition
                        TB.SelectionLength = cmbReplace.Text.Length
                        ' PerformClick runs btnFind2_Click, which selects the next match so that
                        ' the next Replace click can replace it.
                        BTN_Find.PerformClick()
                    Else
                        BTN_Find.PerformClick()
                    End If
                Else
                    ' Without Match Case, both strings are lowercased, so "Cat" selected matches
                    ' "cat" typed in the box.
                    If TB.SelectedText.ToLower = cmbFind2.Text.ToLower Then
                        TB.SelectedText = cmbReplace.Text
                        TB.SelectionStart = MyStartPosition
                        TB.SelectionLength = cmbReplace.Text.Length
                        BTN_Find.PerformClick()
                    Else
                        BTN_Find.PerformClick()
                    End If
                End If
                TB = Nothing
            End If
            ' The replacement text goes into the cmbReplace history with the same duplicate
            ' pruning as the find boxes.
            cmbReplace.Items.Add(cmbReplace.Text)
            Dim I As Short
            Dim J As Short
            For I = 0 To cmbReplace.Items.Count - 2
                For J = cmbReplace.Items.Count - 1 To I + 1 Step -1
                    If cmbReplace.Items.Item(I).ToString = cmbReplace.Items.Item(J).ToString Then
                        cmbReplace.Items.RemoveAt(J)
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Replaces every match from the start of the text forward and reports the count. No Reverse
    ''' flag is added, so the direction setting has no effect here.
    ''' </summary>
    Private Sub btnReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_ReplaceAll.Click
        Try
            Dim TB As RichTextBox
            Dim MyOptions As Integer = 0
            Dim I As Long
            Dim T As TabPage
            T = FrmMain.TabControl1.SelectedTab
            If T IsNot Nothing Then
                I = 0
                TB = CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox)
                ' The loop starts from the top, because each search begins at the current
                ' SelectionStart.
                TB.SelectionStart = 0
                If CB_MatchCase.Checked Then MyOptions = MyOptions + RichTextBoxFinds.MatchCase
                If CB_MatchWord.Checked Then MyOptions = MyOptions + RichTextBoxFinds.WholeWord
                Me.Cursor = Cursors.WaitCursor
                ' The box is hidden during the loop and the wait cursor is shown for the duration.
                TB.Visible = False
                ' Text.Length is read on each pass, because every replacement can change the
                ' length. After SelectedText is assigned, the caret sits after the inserted text,
                ' so the next Find continues from there.
                While FindAndSelect(TB, cmbFind2.Text, TB.SelectionStart, TB.Text.Length, MyOptions) <> -1
                    ' DoEvents lets queued window messages run between replacements while the loop
                    ' is working.
                    Application.DoEvents()
                    TB.SelectedText = cmbReplace.Text
                    I += 1
                End While
                TB.Visible = True
                Me.Cursor = Cursors.Default
                ' The count is shown in English or Arabic to match FrmMain's menu; if neither item
                ' is checked, no message is shown.
                If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
                    MsgBox(CStr(I) & " Replacement(s) Made.", MsgBoxStyle.Information)
                ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
                    MsgBox(CStr(I) & " عدد الاستعاضة المصنوعة ", MsgBoxStyle.Information)
                End If
                TB = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Find Next is enabled only while cmbFind1 has text; comparing a string to Nothing with = is
    ''' true for an empty string in VB.
    ''' </summary>
    Private Sub cmbFind1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFind1.TextChanged
        If cmbFind1.Text = Nothing Then
            BTN_FindNext.Enabled = False
        Else
            BTN_FindNext.Enabled = True
        End If
    End Sub
#End Region
#Region "UID 631 - 732"
    ''' <summary>
    ''' Disposes the form whenever it closes, whether by Cancel or by the window's close box.
    ''' </summary>
    Private Sub FrmTextFinder_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Centers the dialog through FrmMain.centerForm and restores the saved options from the
    ''' "Tranparency" section, with defaults of Down selected and transparency 100. It then attaches
    ''' ValidateInputs and sets the captions.
    ''' </summary>
    Private Sub FrmTextFinder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Location = FrmMain.centerForm(Me, Location)
        ' Reads come from Application.StartupPath while the writes below use FrmMain.App_Path(),
        ' so both must resolve to the same folder for the settings to round-trip.
        CB_MatchCase.Checked = CBool(FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Settings.ini", "Tranparency", "MatchCase", False))
        CB_MatchWord.Checked = CBool(FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Settings.ini", "Tranparency", "MatchWord", False))
        RB_Up.Checked = CBool(FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Settings.ini", "Tranparency", "Up", False))
        RB_Down.Checked = CBool(FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Settings.ini", "Tranparency", "Down", True))
        CB_EnableTrans.Checked = CBool(FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Settings.ini", "Tranparency", "Enable", False))
        ' TrackBar.Value throws if the stored number is outside the bar's range; the exception is
        ' not caught here.
        TrackBar1.Value = CInt(FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Settings.ini", "Tranparency", "Value", 100))
        ' ValidateInputs is attached here rather than with Handles, so it runs only on text
        ' changes after Load, and the buttons keep their designer enabled state until the user
        ' types.
        AddHandler cmbFind2.TextChanged, AddressOf ValidateInputs
        AddHandler cmbReplace.TextChanged, AddressOf ValidateInputs
        ' Keeps the track bar's enabled state matched to the checkbox, the same rule that
        ' ChkTrans_CheckedChanged applies.
        If CB_EnableTrans.Checked = True Then
            TrackBar1.Enabled = True
        Else
            TrackBar1.Enabled = False
        End If
        ' The first checked item wins, in the order English, Turkish, Arabic; if none is checked,
        ' the designer captions stay.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
            Me.Text = "Find and Replace:"
            TabPage1.Text = "Find"
            TabPage2.Text = "Replace"
            TabPage3.Text = "Other"
            GB1.Text = "Find"
            GB2.Text = "Replace"
            GB3.Text = "Options"
            LBL_FndWhat.Text = "Find What:"
            BTN_FindNext.Text = "Find Next"
            LBL_FndWhat2.Text = "Find What:"
            LBL_ReplaceWith.Text = "Replace With:"
            BTN_Find.Text = "Find"
            BTN_Replace.Text = "Replace"
            BTN_ReplaceAll.Text = "Replace All"
            CB_MatchCase.Text = "Match Case"
            CB_MatchWord.Text = "Match Whole Word"
            LBL_Direct.Text = "Direction:"
            RB_Up.Text = "Up"
            RB_Down.Text = "Down"
            LBL_Trans.Text = "Transparency:"
            CB_EnableTrans.Text = "Opacity"
            BTN_Cancel.Text = "Cancel"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
            Me.Text = "Bul ve Değiştir:"
            TabPage1.Text = "Bulmak için"
            TabPage2.Text = "Değiştirmek"
            TabPage3.Text = "Diğer"
            GB1.Text = "Bulmak için"
            GB2.Text = "Değiştirmek"
            GB3.Text = "Seçenekler"
            LBL_FndWhat.Text = "Arama Dizesi:"
            BTN_FindNext.Text = "Sonraki"
            LBL_FndWhat2.Text = "Arama Dizesi:"
            LBL_ReplaceWith.Text = "Değiştirme Dizesi:"
            BTN_Find.Text = "Bul"
            BTN_Replace.Text = "Değiştir"
            BTN_ReplaceAll.Text = "Tümünü Değiştir"
            CB_MatchCase.Text = "Vaka Maç"
            CB_MatchWord.Text = "Tam Kelime Eşleştir"
            LBL_Direct.Text = "Yöne:"
            RB_Up.Text = "Yukarı"
            RB_Down.Text = "Aşağı"
            LBL_Trans.Text = "Aşırılık:"
            CB_EnableTrans.Text = "Saydamlık"
            BTN_Cancel.Text = "Vazgeç"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
            Me.Text = "البحث عن واستبدال:"
            TabPage1.Text = "للعثور على"
            TabPage2.Text = "استبدال"
            TabPage3.Text = "أخرى"
            GB1.Text = "للعثور على"
            GB2.Text = "استبدال"
            GB3.Text = "خيارات"
            LBL_FndWhat.Text = "حدد نص:"
            BTN_FindNext.Text = "العثور"
            LBL_FndWhat2.Text = "حدد نص:"
            LBL_ReplaceWith.Text = "استبدال النص ب:"
            BTN_Find.Text = "العثور"
            BTN_Replace.Text = "استبدال"
            BTN_ReplaceAll.Text = "استبدال الكل"
            CB_MatchCase.Text = "حالة تطابق"
            CB_MatchWord.Text = "تطابق كامل كلمة"
            LBL_Direct.Text = "لتوجيه الكمبيوتر ل :"
            RB_Up.Text = "إلى الأعلى"
            RB_Down.Text = "نزولا"
            LBL_Trans.Text = "شفافية:"
            CB_EnableTrans.Text = "شفافية"
            BTN_Cancel.Text = "إلغاء الامر"
        End If
    End Sub
    ''' <summary>
    ''' All three Replace-tab buttons need both boxes filled, so that tab's Find button stays
    ''' disabled until replacement text is entered.
    ''' </summary>
    Private Sub ValidateInputs(ByVal Sender As Object, ByVal e As EventArgs)
        BTN_Find.Enabled = cmbFind2.Text <> String.Empty AndAlso cmbReplace.Text <> String.Empty
        BTN_Replace.Enabled = cmbFind2.Text <> String.Empty AndAlso cmbReplace.Text <> String.Empty
        BTN_ReplaceAll.Enabled = cmbFind2.Text <> String.Empty AndAlso cmbReplace.Text <> String.Empty
    End Sub
    ''' <summary>
    ''' Each option is saved the moment it changes, so the next time the dialog loads it shows the
    ''' last choice.
    ''' </summary>
    Private Sub chkMatchCase_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_MatchCase.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path() & "\Settings.ini", "Tranparency", "MatchCase", CB_MatchCase.Checked)
    End Sub
    Private Sub chkWholeWord_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_MatchWord.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path() & "\Settings.ini", "Tranparency", "MatchWord", CB_MatchWord.Checked)
    End Sub
    ''' <summary>
    ''' Up and Down are stored under separate keys. Switching the radio button raises CheckedChanged
    ''' on both buttons, so both keys are rewritten together.
    ''' </summary>
    Private Sub RBup_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_Up.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path() & "\Settings.ini", "Tranparency", "Up", RB_Up.Checked)
    End Sub
    Private Sub RBdown_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_Down.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path() & "\Settings.ini", "Tranparency", "Down", RB_Down.Checked)
    End Sub
    ''' <summary>
    ''' The track bar is usable only while transparency is enabled, and the flag is saved as it
    ''' changes.
    ''' </summary>
    Private Sub ChkTrans_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CB_EnableTrans.CheckedChanged
        If CB_EnableTrans.Checked = True Then
            TrackBar1.Enabled = True
        Else
            TrackBar1.Enabled = False
        End If
        FrmMain.INIWrite(FrmMain.App_Path() & "\Settings.ini", "Tranparency", "Enable", CB_EnableTrans.Checked)
    End Sub
    ''' <summary>
    ''' When the dialog loses focus with transparency enabled, its opacity becomes the track bar
    ''' value divided by 100; a value of 60 gives 0.6.
    ''' </summary>
    Private Sub FrmTextFinder_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Deactivate
        If CB_EnableTrans.Checked = True Then
            Opacity = TrackBar1.Value / 100
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Form.Opacity treats any value above 1.0 as fully opaque, so the dialog is solid again
    ''' whenever it is activated.
    ''' </summary>
    Private Sub FrmTextFinder_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        Opacity = 100
    End Sub
    ''' <summary>
    ''' The value is saved on every scroll step and takes effect the next time the dialog is
    ''' deactivated.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBar1.Scroll
        FrmMain.INIWrite(FrmMain.App_Path() & "\Settings.ini", "Tranparency", "Value", TrackBar1.Value)
    End Sub
#End Region
End Class
