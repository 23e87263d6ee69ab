Imports System.Globalization
Imports System.IO
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Public Sub OpenTabUNI()

        Try
            Dim open_dialog As New OpenFileDialog()
            open_dialog.Title = "Open Text Files"
            open_dialog.Filter = "Text Files|*.txt|RichText Files (*.rtf)|*.rtf|All Files|*.*"
            open_dialog.Multiselect = True
            Using open_dialog

                If open_dialog.ShowDialog() = DialogResult.OK Then
                    Dim filesarray() As String = open_dialog.FileNames
                    For Each filepath As String In filesarray
                        If IsFileTooLargeTXT(filepath) Then
                            MsgBox("File is too large", MsgBoxStyle.Exclamation)
                            Continue For
                        End If
                        If filepath <> "" Then
                            OpenTabUNI(filepath)
                        End If
                        mruList.AddItem(filepath)
                        Dim detectlinks As Boolean = INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "WordWrapEnable", "False")
                        If detectlinks = True Then
                            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).DetectUrls = True
                        End If
                        Dim alwayshorizontal As Boolean = INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "ScrollEnable", "True")
                        If alwayshorizontal = True Then
                            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).ScrollBars = RichTextBoxScrollBars.ForcedBoth
                        End If
                    Next

                    'write ini for storing last valid open file location 
                    INIWrite(App_Path() & "\INI.ini", "Last-saved-document-path", "LSD-path", open_dialog.FileName)
                End If

            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Public Sub OpenTabUNI(ByVal path As String)
        Try
            If checkExisting(path, True) = False Then
                Dim tabPage As New cTabPage
                If tabPage.LoadFileUNI(path) = True Then
                    tabPage.DocName = getName(path)
                    tabPage.DocPath = path
                    tabPage.DirectoryPath = IO.Path.GetDirectoryName(path)
                    FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(path)
                    FrmFIN.TextBox1.Text = path
                    Dim nfo As FileInfo = My.Computer.FileSystem.GetFileInfo(FrmFIN.TextBox1.Text)
                    FrmFIN.Label1.Text = nfo.LastWriteTime
                    tabPage.Text = tabPage.DocName
                    tabPage.DocChanged = False
                    tabPage.DocSaved = True

                    TabControl1.TabPages.Add(tabPage)
                    TabControl1.SelectedTab = tabPage
                    UpdateTitle()
                End If
                ShortenTabName()
            End If
        Catch ex As Exception
            'do nothing
        End Try

    End Sub
    Public Sub SaveTabRTF(ByVal tab As cTabPage)
        Try
            If tab.SaveFileRTF(tab.DocPath) Then
                tab.DocSaved = True
                tab.DocChanged = False
                Dim nfo As FileInfo = My.Computer.FileSystem.GetFileInfo(tab.DocPath)
                FrmFIN.Label1.Text = nfo.LastWriteTime
                tab.UpdateTitle()
                UpdateTitle()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Public Sub SaveTabTXT(ByVal tab As cTabPage)
        Try
            If tab.SaveFileTXT(tab.DocPath) Then
                tab.DocSaved = True
                tab.DocChanged = False
                Dim nfo As FileInfo = My.Computer.FileSystem.GetFileInfo(tab.DocPath)
                FrmFIN.Label1.Text = nfo.LastWriteTime
                tab.UpdateTitle()
                UpdateTitle()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub SaveTabUNI(ByVal tab As cTabPage)
        Try
            If tab.SaveFileUNI(tab.DocPath) Then
                tab.DocSaved = True
                tab.DocChanged = False
                Dim nfo As FileInfo = My.Computer.FileSystem.GetFileInfo(tab.DocPath)
                FrmFIN.Label1.Text = nfo.LastWriteTime
                tab.UpdateTitle()
                UpdateTitle()

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub SaveTabAsRTF(ByVal tab As cTabPage)
        Using save_dialog As New SaveFileDialog()
            save_dialog.Title = "Save File - " & tab.DocName
            save_dialog.FileName = tab.DocName
            save_dialog.Filter = "RichText Files (*.rtf)|*.rtf|Text Files (*.txt)|*.txt|All Files|*.*"

            If save_dialog.ShowDialog() = DialogResult.OK Then
                If tab.SaveFileRTF(save_dialog.FileName) Then
                    tab.DocSaved = True
                    tab.DocChanged = False
                    tab.DocPath = save_dialog.FileName
                    tab.DirectoryPath = IO.Path.GetDirectoryName(save_dialog.FileName)
                    FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(save_dialog.FileName)
                    tab.DocName = getName(save_dialog.FileName)
                    tab.UpdateTitle()
                    UpdateTitle()
                    mruList.AddItem(save_dialog.FileName)
                End If
            End If
        End Using
    End Sub

    Public Sub SaveTabAsRTF(ByVal tab As cTabPage, ByVal path As String)
        If tab.SaveFileRTF(path) Then
            tab.DocSaved = True
            tab.DocChanged = False
            tab.DocPath = path
            tab.DirectoryPath = IO.Path.GetDirectoryName(path)
            FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(path)
            tab.DocName = getName(path)
            tab.UpdateTitle()
            UpdateTitle()
        End If

    End Sub


    Public Sub SaveTabAsTXT(ByVal tab As cTabPage)
        Using save_dialog As New SaveFileDialog()
            save_dialog.Title = "Save File - " & tab.DocName
            save_dialog.FileName = tab.DocName
            save_dialog.Filter = "Text Files (*.txt)|*.txt|RichText Files (*.rtf)|*.rtf|All Files|*.*"

            If save_dialog.ShowDialog() = DialogResult.OK Then
                If tab.SaveFileTXT(save_dialog.FileName) Then
                    tab.DocSaved = True
                    tab.DocChanged = False
                    tab.DocPath = save_dialog.FileName
                    tab.DirectoryPath = IO.Path.GetDirectoryName(save_dialog.FileName)
                    FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(save_dialog.FileName)
                    tab.DocName = getName(save_dialog.FileName)
                    tab.UpdateTitle()
                    UpdateTitle()
                    mruList.AddItem(save_dialog.FileName)
                End If
            End If
        End Using
    End Sub

    Public Sub SaveTabAsTXT(ByVal tab As cTabPage, ByVal path As String)
        If tab.SaveFileTXT(path) Then
            tab.DocSaved = True
            tab.DocChanged = False
            tab.DocPath = path
            tab.DirectoryPath = IO.Path.GetDirectoryName(path)
            FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(path)
            tab.DocName = getName(path)
            tab.UpdateTitle()
            UpdateTitle()
        End If
    End Sub

    Public Sub SaveTabAsUNI(ByVal tab As cTabPage)
        Using save_dialog As New SaveFileDialog()
            save_dialog.Title = "Save File As - " & tab.DocName
            save_dialog.FileName = tab.DocName
            save_dialog.Filter = "Text Files (*.txt)|*.txt|RichText Files (*.rtf)|*.rtf|All Files|*.*"

            If save_dialog.ShowDialog() = DialogResult.OK Then
                If tab.SaveFileUNI(save_dialog.FileName) Then
                    tab.DocSaved = True
                    tab.DocChanged = False
                    tab.DocPath = save_dialog.FileName
                    tab.DirectoryPath = IO.Path.GetDirectoryName(save_dialog.FileName)
                    FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(save_dialog.FileName)
                    tab.DocName = getName(save_dialog.FileName)
                    tab.UpdateTitle()
                    UpdateTitle()
                    mruList.AddItem(save_dialog.FileName)
                End If
            End If
        End Using
    End Sub

    Public Sub SaveTabAsUNI(ByVal tab As cTabPage, ByVal path As String)
        If tab.SaveFileUNI(path) Then
            tab.DocSaved = True
            tab.DocChanged = False
            tab.DocPath = path
            tab.DirectoryPath = IO.Path.GetDirectoryName(path)
            FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(path)
            tab.DocName = getName(path)
            tab.UpdateTitle()
            UpdateTitle()
        End If
    End Sub

    Public Sub SaveTabAndExitRTF(ByVal tab As cTabPage)
        If tab.SaveFileRTF(tab.DocPath) Then
            tab.DocSaved = True
            tab.DocChanged = False
            tab.UpdateTitle()
            UpdateTitle()
            End
        End If
    End Sub

    Public Sub SaveTabAsAndExitRTF(ByVal tab As cTabPage)
        Using save_dialog As New SaveFileDialog()
            save_dialog.Title = "Save As - " & tab.DocName
            save_dialog.FileName = tab.DocName
            save_dialog.Filter = "RichText Files (*.rtf)|*.rtf|Text Files (*.txt)|*.txt|All Files|*.*"
            If save_dialog.ShowDialog() = DialogResult.OK Then
                If tab.SaveFileRTF(save_dialog.FileName) Then
                    tab.DocSaved = True
                    tab.DocChanged = False
                    tab.DocPath = save_dialog.FileName
                    tab.DirectoryPath = IO.Path.GetDirectoryName(save_dialog.FileName)
                    FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(save_dialog.FileName)
                    tab.DocName = getName(save_dialog.FileName)
                    tab.UpdateTitle()
                    UpdateTitle()
                    mruList.AddItem(save_dialog.FileName)
                    mruList.Save()
                    End
                End If
            End If
        End Using
    End Sub

    Public Sub SaveTabAndExitTXT(ByVal tab As cTabPage)
        If tab.SaveFileTXT(tab.DocPath) Then
            tab.DocSaved = True
            tab.DocChanged = False
            tab.UpdateTitle()
            UpdateTitle()
            End
        End If
    End Sub

    Public Sub SaveTabAsAndExitTXT(ByVal tab As cTabPage)
        Using save_dialog As New SaveFileDialog()
            save_dialog.Title = "Save As - " & tab.DocName
            save_dialog.FileName = tab.DocName
            save_dialog.Filter = "Text Files (*.txt)|*.txt|RichText Files (*.rtf)|*.rtf|All Files|*.*"
            If save_dialog.ShowDialog() = DialogResult.OK Then
                If tab.SaveFileTXT(save_dialog.FileName) Then
                    tab.DocSaved = True
                    tab.DocChanged = False
                    tab.DocPath = save_dialog.FileName
                    tab.DirectoryPath = IO.Path.GetDirectoryName(save_dialog.FileName)
                    FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(save_dialog.FileName)
                    tab.DocName = getName(save_dialog.FileName)
                    tab.UpdateTitle()
                    UpdateTitle()
                    mruList.AddItem(save_dialog.FileName)
                    mruList.Save()
                    End
                End If
            End If
        End Using
    End Sub

    Public Sub SaveTabAndExitUNI(ByVal tab As cTabPage)
        If tab.SaveFileUNI(tab.DocPath) Then
            tab.DocSaved = True
            tab.DocChanged = False
            tab.UpdateTitle()
            UpdateTitle()
            End
        End If
    End Sub

    Public Sub SaveTabAsAndExitUNI(ByVal tab As cTabPage)
        Using save_dialog As New SaveFileDialog()
            save_dialog.Title = "Save As - " & tab.DocName
            save_dialog.FileName = tab.DocName
            save_dialog.Filter = "Text Files (*.txt)|*.txt|RichText Files (*.rtf)|*.rtf|All Files|*.*"
            If save_dialog.ShowDialog() = DialogResult.OK Then
                If tab.SaveFileUNI(save_dialog.FileName) Then
                    tab.DocSaved = True
                    tab.DocChanged = False
                    tab.DocPath = save_dialog.FileName
                    tab.DirectoryPath = IO.Path.GetDirectoryName(save_dialog.FileName)
                    FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(save_dialog.FileName)
                    tab.DocName = getName(save_dialog.FileName)
                    tab.UpdateTitle()
                    UpdateTitle()
                    mruList.AddItem(save_dialog.FileName)
                    mruList.Save()
                    End
                End If
            End If
        End Using
    End Sub

    Private Sub RemoveLeadAndTrailSpaces()

        Dim t As String
        Dim T2 As String
        Dim Output() As String
        t = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text()
        T2 = Trim(t)
        Output = T2.Split(" "c)
        t = String.Join(" ", Output)


        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text = t

    End Sub
    Private Sub RemoveTrailSpaces()
        Dim t As String
        t = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text()
        t = RTrim(t)

        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text = t
    End Sub

    Private Sub RemoveLeadSpaces()
        Dim t As String
        t = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text()
        t = LTrim(t)

        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text = t
    End Sub
    Private Function BinaryToLong(ByVal binary_value As String) As Long
        binary_value = binary_value.Trim().ToUpper()

        'Remove "0B" first, if any present.
        If binary_value.StartsWith("0B") Then
            binary_value = binary_value.Substring(2)
        End If

        'Remove any whitespace.
        binary_value = binary_value.Replace(" ", "")

        'Pad to 64 bits.
        binary_value = binary_value.PadLeft(64, "0"c)

        Dim hex_value As String = ""

        For h As Integer = 0 To 15
            Dim power As Integer = 1
            Dim digit_total As Integer = 0
            For bin_digit As Integer = 3 To 0 Step -1
                If binary_value.Substring(h * 4 + bin_digit, 1).Equals("1") Then
                    digit_total += power
                End If
                power *= 2
            Next bin_digit
            hex_value &= digit_total.ToString("X")
        Next h

        Return Long.Parse(hex_value, System.Globalization.NumberStyles.HexNumber)
    End Function
    Private Function LongToBinary( _
    ByVal long_value As Long, _
    Optional ByVal separate_bytes As Boolean = True) _
As String
        Dim hex_value As String = long_value.ToString("X16")
        hex_value = hex_value.PadLeft(16, "0"c)

        Dim bin_value As String = ""
        For h As Integer = 0 To 15
            Dim digit As Integer = _
                Integer.Parse(hex_value.Substring(h, 1), _
                    System.Globalization.NumberStyles.HexNumber)
            Dim power As Integer = 8

            Dim four_bits As String = ""
            For p As Integer = 0 To 3
                If (digit And power) <> 0 Then
                    four_bits &= "1"
                Else
                    four_bits &= "0"
                End If
                power \= 2
            Next p

            bin_value &= four_bits
        Next h

        If separate_bytes Then
            Dim result As String = ""
            For v As Integer = 0 To bin_value.Length - 8 Step 8
                result &= bin_value.Substring(v, 8) & " "
            Next v
            bin_value = result.Substring(0, result.Length - 1)
        End If

        Return bin_value
    End Function
    Private Sub NewTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_NewTab.Click
        CITEM_NewTab.PerformClick()
    End Sub

    Private Sub DuplicateTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_DuplicateTab.Click
        CITEM_DuplicateTab.PerformClick()
    End Sub

    Private Sub RemoveTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CloseTab.Click
        CITEM_CloseTab.PerformClick()
    End Sub

    Private Sub RemoveAllTabsButThisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CloseAllButThis.Click
        CITEM_CloseAllTabsButThis.PerformClick()
    End Sub

    Private Sub RemoveAllTabsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CloseAll.Click
        CITEM_CloseAllTabs.PerformClick()
    End Sub

    Private Sub RichTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_RichText.Click

        ITEM_RichText.Checked = True
        ITEM_PlainText.Checked = False
        ITEM_PlainTextUni.Checked = False


        INIWrite(App_Path() & MainForm, LoadFileFormatW, IsCheckedRT, ITEM_RichText.Checked)
        INIWrite(App_Path() & MainForm, LoadFileFormatP, IsCheckedPT, ITEM_PlainText.Checked)
        INIWrite(App_Path() & MainForm, LoadFileFormatU, IsCheckedPTU, ITEM_PlainTextUni.Checked)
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
        TBAR_IncreaseIndent.Enabled = True


    End Sub

    Private Sub PlainTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_PlainText.Click
        ITEM_RichText.Checked = False
        ITEM_PlainTextUni.Checked = False
        ITEM_PlainText.Checked = True

        INIWrite(App_Path() & MainForm, LoadFileFormatW, IsCheckedRT, ITEM_RichText.Checked)
        INIWrite(App_Path() & MainForm, LoadFileFormatP, IsCheckedPT, ITEM_PlainText.Checked)
        INIWrite(App_Path() & MainForm, LoadFileFormatU, IsCheckedPTU, ITEM_PlainTextUni.Checked)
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

End Class
