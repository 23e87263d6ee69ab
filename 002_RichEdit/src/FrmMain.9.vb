' Handles the form's formatting toggles, the Escape key and the startup sequence, driven mostly by
' entries in INI.ini in the startup folder. On load the form restores window geometry, the
' recent-files menu, a first tab, the font lists, the toolbar layout, the text-mode controls, the
' tab appearance and the colours. It may then reopen the last saved document through
' GetMyExtAndOpenLast. Every editor action works on the first control of the selected tab, cast to
' RichTextBox, so a tab must exist before those steps run.
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles TBAR_Italic.Click
        Try
            ' SelectionFont is Nothing when the selection mixes several fonts, so the toggle is
            ' skipped in that case rather than building a font from nothing.
            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont IsNot Nothing Then

                Dim currentFont As System.Drawing.Font = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont

                Dim newFontStyle As System.Drawing.FontStyle

                ' Xor flips only the Italic bit and keeps the other styles, so Bold+Italic becomes
                ' Bold and Bold becomes Bold+Italic.
                newFontStyle = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont.Style Xor Drawing.FontStyle.Italic
                CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont = New Font(currentFont.FontFamily, currentFont.Size, newFontStyle)
            End If
        Catch ex As Exception

            ' A failed cast or font creation is shown to the user instead of ending the click
            ' handler.
            MessageBox.Show(ex.Message.ToString, "Notepad")

        End Try
    End Sub

    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles TBAR_Underline.Click
        Try
            If CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont IsNot Nothing Then

                Dim currentFont As System.Drawing.Font = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont

                Dim newFontStyle As System.Drawing.FontStyle

                ' Same toggle as italic: Xor flips only the Underline bit, so a second click
                ' removes it again.
                newFontStyle = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont.Style Xor FontStyle.Underline
                CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectionFont = New Font(currentFont.FontFamily, currentFont.Size, newFontStyle)
            End If
        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString, "Notepad")

        End Try
    End Sub

    Private Sub Notepad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the window only when the Exit/Exit-Escape-key entry reads as true;
            ' otherwise the key does nothing here.
            If INIRead(Application.StartupPath & "\INI.ini", "Exit", "Exit-Escape-key", "") = True Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Notepad_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' User settings are loaded before anything below reads them.
        UserSettings.LoadUserSettings()

        Dim IFCollection As Drawing.Text.InstalledFontCollection
        Dim fSize As Integer
        Dim FFamily As FontFamily

        'SET WINDOW SIZE AND POSITION 
        Dim StartMaximize As Boolean = False
        StartMaximize = INIRead(Application.StartupPath & "\INI.ini", "WindowSize", "Maximize", "")
        If StartMaximize = True Then
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Else
            Dim StartNormal As Boolean = False
            ' The Normal flag is written back as False after it is used once, so the next launch
            ' falls through to the saved Width, Height and Location.
            StartNormal = INIRead(Application.StartupPath & "\INI.ini", "WindowSize", "Normal", "")
            If StartNormal = True Then
                INIWrite(App_Path() & "\INI.ini", "WindowSize", "Normal", CStr(False))
                ' 550 by 346 is the default size, centred on the screen.
                Me.Width = 550
                Me.Height = 346
                Me.CenterToScreen()
            Else
                ' These CInt calls sit outside any Try, so a missing or non-numeric entry here
                ' raises during Load.
                Me.Width = CInt(INIRead(Application.StartupPath & "\INI.ini", "WindowSize", "Width", ""))
                Me.Height = CInt(INIRead(Application.StartupPath & "\INI.ini", "WindowSize", "Height", ""))

                Me.Location = New Point(CInt(INIRead(Application.StartupPath & "\INI.ini", "WindowSize", "Location.X", "")), CInt(INIRead(Application.StartupPath & "\INI.ini", "WindowSize", "Location.Y", "")))
            End If
        End If

        mruList = New BrariLio.MRUMenu(ITEM_RecentFiles, Me)
        mruList.FileName = Application.StartupPath & "\mru.indx"
        ' The recent-files limit is taken from the Settings/Spellcheck entry of User-sett.ini.
        mruList.MaxItems = CInt(INIRead(Application.StartupPath & "\User-sett.ini", "Settings", "Spellcheck"))
        mruList.Load()

        ' NewTab must run before any SelectedTab.Controls(0) access below, because those lines
        ' need a selected tab holding a RichTextBox.
        NewTab()

        Try

            'Add font sizes to drop down and set the size of the text
            'in the note pad          
            cmbFontSize.Items.AddRange({"8",
                                          "9",
                                          "10",
                                          "11",
                                          "12",
                                          "14",
                                          "16",
                                          "18",
                                          "20",
                                          "22",
                                          "24",
                                          "26",
                                          "28",
                                          "36",
                                          "48",
                                          "72"})
            IFCollection = New System.Drawing.Text.InstalledFontCollection

            cmbFont.Items.Clear()

            For Each FFamily In IFCollection.Families
                cmbFont.Items.Add(FFamily.Name)
            Next
            ' The family names are already copied into the combo box, so the collection can be
            ' released.
            IFCollection.Dispose()

            cmbFont.Text = INIRead(Application.StartupPath & "\INI.ini", "Font", "FontFamily", "Microsoft Sans Serif")
            cmbFontSize.Text = INIRead(Application.StartupPath & "\INI.ini", "Font", "Size", "9")

            'added custom font size
            fSize = CInt(cmbFontSize.Text)

            ' If the size text is not numeric, CInt throws, the Catch swallows it, and the editor
            ' keeps its current font.
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Font = New Font(INIRead(Application.StartupPath & "\INI.ini", "Font", "FontFamily", "Microsoft Sans Serif"), fSize, FontStyle.Regular)

        Catch ex As Exception

        End Try
        ' Runs outside the Try, so Multiline is set even when the font setup failed.
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Multiline = True

        CTS = New CustomizeToolStrip
        CTS.ToolStrip = ToolStrip1
        CTS.DefaultSetting = "buttons 1 7"
        ' The saved layout string is applied to ToolStrip1, with "buttons 1 7" as the default
        ' setting.
        CTS.UpdateToolStripWithString(INIRead(Application.StartupPath & "\INI.ini", "CustomizeToolStrip", "1", ""))

        FrmFIN.TextBox3.Text = INIRead(Application.StartupPath & "\INI.ini", "CustomizeToolStrip", "1", "")

        ' Only the rich-text mode enables the format bar and formatting menus; both plain modes
        ' disable them, and if no mode is checked nothing changes.
        If ITEM_RichText.Checked = True Then
            FormatBar.Enabled = True
            ToolStrip1.Enabled = True
            ITEM_SpecialChar.Enabled = True
            ITEM_Image.Enabled = True
            ITEM_Align.Enabled = True
            ITEM_BulletIndent2.Enabled = True
            ITEM_Font.Enabled = True
            ITEM_BulletStyle.Enabled = True

            TBAR_Subscript.Enabled = True
            TBAR_Superscript.Enabled = True

        ElseIf ITEM_PlainText.Checked = True Then
            FormatBar.Enabled = False

            ITEM_SpecialChar.Enabled = False
            ITEM_Image.Enabled = False
            ITEM_Align.Enabled = False
            ITEM_BulletIndent2.Enabled = False
            ITEM_Font.Enabled = False
            ITEM_BulletStyle.Enabled = False

            TBAR_Subscript.Enabled = False
            TBAR_Superscript.Enabled = False

        ElseIf ITEM_PlainTextUni.Checked = True Then
            FormatBar.Enabled = False

            ITEM_SpecialChar.Enabled = False
            ITEM_Image.Enabled = False
            ITEM_Align.Enabled = False
            ITEM_BulletIndent2.Enabled = False
            ITEM_Font.Enabled = False
            ITEM_BulletStyle.Enabled = False

            TBAR_Subscript.Enabled = False
            TBAR_Superscript.Enabled = False

        End If

        ' Top is used when Direction-TOP is true; Bottom only when Direction-BOTTOM reads false;
        ' in any other case the alignment is left unchanged.
        If INIRead(Application.StartupPath & "\INI.ini", "Tab", "Direction-TOP", "") = True Then
            TabControl1.Alignment = TabAlignment.Top
        ElseIf INIRead(Application.StartupPath & "\INI.ini", "Tab", "Direction-BOTTOM", "") = False Then
            TabControl1.Alignment = TabAlignment.Bottom
        End If

        If INIRead(Application.StartupPath & "\INI.ini", "Tab", "TabFontSizeBIG", "") = True Then
            ' The same pattern picks between a 10.25-point and an 8.25-point tab font.
            TabControl1.Font = New Font("Times New Roman", 10.25, FontStyle.Regular)
        ElseIf INIRead(Application.StartupPath & "\INI.ini", "Tab", "TabFontSizeSMALL", "") = False Then
            TabControl1.Font = New Font("Times New Roman", 8.25, FontStyle.Regular)
        End If

        If INIRead(Application.StartupPath & "\INI.ini", "Paragraph", "RightToLeftTRUE", "") = True Then
            ' RightToLeftLayout is set together with RightToLeft so that the tab strip mirrors as
            ' well as the text direction.
            TabControl1.RightToLeft = Windows.Forms.RightToLeft.Yes
            TabControl1.RightToLeftLayout = True
        ElseIf INIRead(Application.StartupPath & "\INI.ini", "Paragraph", "RightToLeftFALSE", "") = False Then
            TabControl1.RightToLeft = Windows.Forms.RightToLeft.No
            TabControl1.RightToLeftLayout = False
        End If

        ' FromHtml parses the stored strings, such as "#RRGGBB" or a colour name, and applies them
        ' only to the first tab's editor.
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ForeColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath & "\INI.ini", "Color", "FOREColor"))
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).BackColor = ColorTranslator.FromHtml(INIRead(Application.StartupPath & "\INI.ini", "Color", "BACKColor"))

        OpenFilesByDoubleClicking()

        ' The last document is reopened only when the option is enabled and the saved path still
        ' exists on disk.
        If INIRead(Application.StartupPath & "\INI.ini", "INSTRUCTIONs", "enableGetMyExtAndOpenLast", "") = True _
        Then
            If File.Exists(INIRead(Application.StartupPath & "\INI.ini", "Last-saved-document-path", "LSD-path")) Then

                GetMyExtAndOpenLast()

            End If
        End If
    End Sub

    Public Sub GetMyExtAndOpenLast()
        Try

            ' GetExtension keeps the dot, so "notes.RTF" gives ".RTF", which the Select below
            ' lower-cases to ".rtf".
            Dim ext As String = System.IO.Path.GetExtension(INIRead(Application.StartupPath & "\INI.ini", "Last-saved-document-path", "LSD-path"))

            ' The extension picks the text mode, matched without regard to case, so ".RTF" opens
            ' as rich text.
            Select Case ext.ToLowerInvariant()
                Case ".log"
                    ' PerformClick runs the mode item's handler first, so the editor is switched
                    ' to the right mode before the file is loaded into a tab.
                    ITEM_PlainText.PerformClick()
                    OpenTabTXT(INIRead(Application.StartupPath & "\INI.ini", "Last-saved-document-path", "LSD-path"))

                Case ".rtf"
                    ITEM_RichText.PerformClick()
                    OpenTabRTF(INIRead(Application.StartupPath & "\INI.ini", "Last-saved-document-path", "LSD-path"))

                ' ".sch" files open through the same rich-text path as ".rtf".
                Case ".sch"
                    ITEM_RichText.PerformClick()
                    OpenTabRTF(INIRead(Application.StartupPath & "\INI.ini", "Last-saved-document-path", "LSD-path"))

                Case "EXTENSION_PLACEHOLDER"
                    ITEM_RichText.PerformClick()
                    OpenTabRTF(INIRead(Application.StartupPath & "\INI.ini", "Last-saved-document-path", "LSD-path"))

                ' Any other or missing extension opens as plain text, and any error from opening
                ' is silently ignored.
                Case Else
                    ITEM_PlainText.PerformClick()
                    OpenTabTXT(INIRead(Application.StartupPath & "\INI.ini", "Last-saved-document-path", "LSD-path"))

            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbFontSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbFontSize.KeyPress
        ' Marking every key press as handled blocks typing, so sizes can only be picked from the
        ' drop-down list or set by code.
        e.Handled = True
    End Sub

End Class
