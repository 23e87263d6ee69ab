''' <summary>
''' A small clip window that keeps six text snippets, each with its own paste button that inserts
''' that snippet into the rich text editor of the main form's selected tab. A paste button is
''' enabled only while its text box holds text. Load sets that initial state and attaches one shared
''' TextChanged handler to keep it current, and FormClosing detaches the handler again. Load also
''' copies the main form's always-on-top setting and picks captions from whichever language menu
''' item is checked there. Two check boxes decide whether a pasted clip gets a trailing line break
''' and whether the window closes after a paste.
''' </summary>
Public Class FrmShowClips

    ''' <summary>
    ''' Each RemoveHandler here matches one AddHandler in Load, keeping the subscriptions balanced
    ''' so ValidateInputs is attached at most once per box while the form is open.
    ''' </summary>
    Private Sub FrmShowClips_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler TextBox1.TextChanged, AddressOf Me.ValidateInputs
        RemoveHandler TextBox2.TextChanged, AddressOf Me.ValidateInputs
        RemoveHandler TextBox3.TextChanged, AddressOf Me.ValidateInputs
        RemoveHandler TextBox4.TextChanged, AddressOf Me.ValidateInputs
        RemoveHandler TextBox5.TextChanged, AddressOf Me.ValidateInputs
        RemoveHandler TextBox6.TextChanged, AddressOf Me.ValidateInputs
    End Sub

    Private Sub FrmShowClips_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The handlers only react to later edits, because setting up the handler does not raise
        ' TextChanged for text already present, so the explicit checks below set the starting
        ' button state.
        AddHandler TextBox1.TextChanged, AddressOf Me.ValidateInputs
        AddHandler TextBox2.TextChanged, AddressOf Me.ValidateInputs
        AddHandler TextBox3.TextChanged, AddressOf Me.ValidateInputs
        AddHandler TextBox4.TextChanged, AddressOf Me.ValidateInputs
        AddHandler TextBox5.TextChanged, AddressOf Me.ValidateInputs
        AddHandler TextBox6.TextChanged, AddressOf Me.ValidateInputs

        ' In Visual Basic, comparing a String with Nothing treats Nothing as an empty string, so
        ' this is true for "" as well and matches the String.Empty test in ValidateInputs.
        If TextBox1.Text = Nothing Then
            BTN_Paste1.Enabled = False
        Else
            BTN_Paste1.Enabled = True
        End If
        If TextBox2.Text = Nothing Then
            BTN_Paste2.Enabled = False
        Else
            BTN_Paste2.Enabled = True
        End If
        If TextBox3.Text = Nothing Then
            BTN_Paste3.Enabled = False
        Else
            BTN_Paste3.Enabled = True
        End If
        If TextBox4.Text = Nothing Then
            BTN_Paste4.Enabled = False
        Else
            BTN_Paste4.Enabled = True
        End If
        If TextBox5.Text = Nothing Then
            BTN_Paste5.Enabled = False
        Else
            BTN_Paste5.Enabled = True
        End If
        If TextBox6.Text = Nothing Then
            BTN_Paste6.Enabled = False
        Else
            BTN_Paste6.Enabled = True
        End If

        ' The clip window mirrors the main form's TopMost once, at load, so it is not hidden
        ' behind an always-on-top main window; a later change on the main form is not followed.
        If FrmMain.TopMost = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        ' Languages are tested in the order English, Turkish, Arabic, and the first checked item
        ' wins; if none is checked, the captions set in the designer stay unchanged.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
            Me.Text = "Clips"
            Me.TabPage1.Text = "Clips"
            Me.TabPage2.Text = "Settings"
            Me.BTN_Paste1.Text = "Paste"
            Me.BTN_Paste2.Text = "Paste"
            Me.BTN_Paste3.Text = "Paste"
            Me.BTN_Paste4.Text = "Paste"
            Me.BTN_Paste5.Text = "Paste"
            Me.BTN_Paste6.Text = "Paste"
            Me.CB_CloseAfter.Text = "Close after picking choice"
            Me.CB_NewLine.Text = "Add new line after choice"
            Me.BTN_Close.Text = "Close"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
            Me.Text = "Kırpıntılar"
            Me.TabPage1.Text = "Kırpıntıları"
            Me.TabPage2.Text = "Ayarlar"
            Me.BTN_Paste1.Text = "Yapıştır"
            Me.BTN_Paste2.Text = "Yapıştır"
            Me.BTN_Paste3.Text = "Yapıştır"
            Me.BTN_Paste4.Text = "Yapıştır"
            Me.BTN_Paste5.Text = "Yapıştır"
            Me.BTN_Paste6.Text = "Yapıştır"
            Me.CB_CloseAfter.Text = "Seçimden Sonra Kapat"
            Me.CB_NewLine.Text = "Yeni satırdan başla"
            Me.BTN_Close.Text = "Kapat"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
            Me.Text = "كليبس"
            Me.TabPage1.Text = "كليبس"
            Me.TabPage2.Text = "إعدادات"
            Me.BTN_Paste1.Text = "لصق"
            Me.BTN_Paste2.Text = "لصق"
            Me.BTN_Paste3.Text = "لصق"
            Me.BTN_Paste4.Text = "لصق"
            Me.BTN_Paste5.Text = "لصق"
            Me.BTN_Paste6.Text = "لصق"
            Me.CB_CloseAfter.Text = "أغلق بعد اختيار الفقرة"
            Me.CB_NewLine.Text = "إبدأ سطراً جديداً"
            Me.BTN_Close.Text = "إغلاق"
        End If
    End Sub

    ''' <summary>
    ''' Shared by all six text boxes, it ignores Sender and recomputes every button, so an edit in
    ''' one box also refreshes the others. For example, clearing TextBox3 leaves BTN_Paste3 disabled
    ''' and the other five as they were.
    ''' </summary>
    Private Sub ValidateInputs(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        Me.BTN_Paste1.Enabled = (Me.TextBox1.Text <> String.Empty)
        Me.BTN_Paste2.Enabled = (Me.TextBox2.Text <> String.Empty)
        Me.BTN_Paste3.Enabled = (Me.TextBox3.Text <> String.Empty)
        Me.BTN_Paste4.Enabled = (Me.TextBox4.Text <> String.Empty)
        Me.BTN_Paste5.Enabled = (Me.TextBox5.Text <> String.Empty)
        Me.BTN_Paste6.Enabled = (Me.TextBox6.Text <> String.Empty)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Paste1.Click
        ' The target editor is the first control on the main form's selected tab page, so a tab
        ' must be selected and its first control must be a RichTextBox, or DirectCast fails.
        ' Collapsing the selection makes the SelectedText assignment insert at the selection start
        ' instead of replacing selected text. For example, with 3 characters selected at position
        ' 5, the clip goes in at 5 and those 3 characters remain after it.
        DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectionLength = 0
        ' With CB_NewLine checked, vbNewLine (carriage return plus line feed) is appended, so the
        ' caret ends at the start of the next line.
        If CB_NewLine.Checked = True Then
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox1.Text & vbNewLine
        Else
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox1.Text
        End If
        ' Closing here raises FormClosing, which detaches the TextChanged handlers.
        If CB_CloseAfter.Checked = True Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same insert sequence as Button1_Click, using TextBox2 as the source.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Paste2.Click
        ' Both the collapsed selection and the following insert target whichever tab is selected
        ' on the main form at click time.
        DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectionLength = 0
        If CB_NewLine.Checked = True Then
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox2.Text & vbNewLine
        Else
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox2.Text
        End If
        If CB_CloseAfter.Checked = True Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same insert sequence as Button1_Click, using TextBox3 as the source.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Paste3.Click
        DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectionLength = 0
        If CB_NewLine.Checked = True Then
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox3.Text & vbNewLine
        Else
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox3.Text
        End If
        If CB_CloseAfter.Checked = True Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same insert sequence as Button1_Click, using TextBox4 as the source.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Paste4.Click
        DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectionLength = 0
        If CB_NewLine.Checked = True Then
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox4.Text & vbNewLine
        Else
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox4.Text
        End If
        If CB_CloseAfter.Checked = True Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same insert sequence as Button1_Click, using TextBox5 as the source.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Paste5.Click
        DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectionLength = 0
        If CB_NewLine.Checked = True Then
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox5.Text & vbNewLine
        Else
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox5.Text
        End If
        If CB_CloseAfter.Checked = True Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same insert sequence as Button1_Click, using TextBox6 as the source.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Paste6.Click
        DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectionLength = 0
        If CB_NewLine.Checked = True Then
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox6.Text & vbNewLine
        Else
            DirectCast(DirectCast(FrmMain.TabControl1, Global.System.Windows.Forms.TabControl).SelectedTab.Controls.Item(0), Global.System.Windows.Forms.RichTextBox).SelectedText = TextBox6.Text
        End If
        ' Without CB_CloseAfter the window stays open, so several clips can be pasted in a row,
        ' each at the caret left by the one before.
        If CB_CloseAfter.Checked = True Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closes without inserting anything; FormClosing still runs and detaches the handlers.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Close.Click
        Me.Close()
    End Sub
End Class
