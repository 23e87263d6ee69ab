' Manages the main form's tab-based documents: each open document is a cTabPage in TabControl1,
' and its first child control is cast to a RichTextBox wherever text is edited. The parameterless
' OpenTabRTF and OpenTabTXT show a file dialog and call their path overloads for each chosen file.
' Those overloads use checkExisting to skip paths already open, load the file into a new page, add
' and select it, then call UpdateTitle, which shortens the caption and copies the page's paths
' into FrmFIN. NewTab numbers untitled pages through getNextIndex, and the remaining handlers work
' on the selected tab's box or on files on disk.
Imports System.Data.OleDb
Imports System.Xml.XPath
Imports NSpell
Imports System.IO
Imports System.Drawing.Printing
Imports iTextSharp
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Security
Imports NetSpell.SpellChecker
Imports NetSpell.SpellChecker.Dictionary
Imports Lyquidity.UtilityLibrary.Controls.RulerControl

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shows the MRU list's error type, message and inner exception in one critical message box,
    ''' one item per line.
    ''' </summary>
    Private Sub MruError(ByVal ex As BrariLio.MRUMenu.MruException) Handles mruList.MruError
        Dim msg As String = "Ex Type : " & ex.ErrorType.ToString & vbCrLf
        msg += "Ex msg : " & ex.message & vbCrLf
        msg += "Inner Ex : " & ex.innerException
        MsgBox(msg, MsgBoxStyle.Critical, ChrW(1605) + ChrW(1606) + ChrW(1610) + ChrW(1575))

    End Sub

    ''' <summary>
    ''' Selects the whole line holding the caret in the selected tab's box by sending standard
    ''' edit-control messages to its window handle, and stores the results in _selLnx.
    ''' </summary>
    Private Sub SelectTheCurrentLineToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        ' With -1 as the character index, the line-from-char message reports the line of the
        ' current selection start, so _selLnx(1) is that line number.
        _selLnx(1) = SendMessage(CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Handle, EM_LINEFROMCHAR, -1, 0)
        ' The line-index message turns the line number into the character offset of that line's
        ' first character. For example, a caret on the third line after two 10-character lines
        ' gives 22, counting each line break as one character.
        _selLnx(0) = SendMessage(CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Handle, EM_LINEINDEX, _selLnx(1), 0)
        ' The line-length message takes a character index and returns the length of the line
        ' holding that character. Using SelectionStart keeps this the same line as _selLnx(1).
        _selLnx(2) = SendMessage(CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Handle, EM_LINELENGTH, CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionStart, 0)

        ' Start offset and length together span the line without its line break.
        CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionStart = _selLnx(0)
        CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionLength = _selLnx(2)

    End Sub

    ''' <summary>
    ''' Shows the ruler value under the mouse with three decimals in the status bar. For example,
    ''' 1.5 is shown as "$ 1.500".
    ''' </summary>
    Private Sub RulerControl1_HooverValue(sender As System.Object, e As HooverValueEventArgs) Handles RulerControl1.HooverValue
        ToolStripStatusLabel3.Text = "$ " + e.Value.ToString("0.000")
    End Sub

    ''' <summary>
    ''' Puts the selected tab's current selection on the clipboard and leaves it in place, then
    ''' opens a new tab and pastes it there.
    ''' </summary>
    Private Sub DuplicateTabToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs)
        For Each Ctrl As Object In TabControl1.SelectedTab.Controls
            If TypeOf Ctrl Is RichTextBox Then
                ' Cut moves the selection to the clipboard. The Paste two lines below puts it
                ' back, so the source text ends up unchanged while the clipboard holds the
                ' selection.
                Ctrl.Cut()
                Ctrl.Copy()
                Ctrl.Paste()
            End If
        Next
        ' Clicking the new-tab menu item changes SelectedTab, so the second loop pastes into the
        ' freshly created page, not the source.
        CITEM_NewTab.PerformClick()
        For Each Ctrl As Object In TabControl1.SelectedTab.Controls
            If TypeOf Ctrl Is RichTextBox Then
                Ctrl.Paste()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lets the user pick one or more .ric files and deletes them permanently from disk after a
    ''' Yes/No confirmation.
    ''' </summary>
    Private Sub DeleteFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        Dim message As String = Nothing

        ' Both language branches build the same confirmation text. If neither language item is
        ' checked, message stays Nothing.
        If EnglishdefaultToolStripMenuItem.Checked Then
            message = ChrW(1607) + ChrW(1606) + ChrW(1575) + ChrW(32) + ChrW(1587) + ChrW(1578) + ChrW(1602) + ChrW(1585) + ChrW(1582) + ChrW(1576) + ChrW(1576) + ChrW(32) + ChrW(1578) + ChrW(1602) + ChrW(1608) + ChrW(1605) + ChrW(32) + ChrW(1576) + ChrW(1581) + ChrW(1584) + ChrW(1601) + ChrW(1547) + ChrW(10) + ChrW(1576) + ChrW(1576) + ChrW(32) + ChrW(1578) + ChrW(1605) + ChrW(1606) + ChrW(1606) + ChrW(32) + ChrW(1605) + ChrW(1585) + ChrW(1575) + ChrW(1580) + ChrW(1593) + ChrW(1577) + ChrW(32) + ChrW(1602) + ChrW(1576) + ChrW(1608) + ChrW(1604) + ChrW(32) + ChrW(1578) + ChrW(1608) + ChrW(1604) + ChrW(1610) + ChrW(1583) + ChrW(1610) + ChrW(1576) + ChrW(1608) + ChrW(1587) + ChrW(1578) + ChrW(1577) + ChrW(10) + ChrW(1584) + ChrW(1607) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1585) + ChrW(1587) + ChrW(1575) + ChrW(1604) + ChrW(1577) + ChrW(63)
        ElseIf ArabicToolStripMenuItem.Checked Then
            message = ChrW(1607) + ChrW(1606) + ChrW(1575) + ChrW(32) + ChrW(1587) + ChrW(1578) + ChrW(1602) + ChrW(1585) + ChrW(1582) + ChrW(1576) + ChrW(1576) + ChrW(32) + ChrW(1578) + ChrW(1602) + ChrW(1608) + ChrW(1605) + ChrW(32) + ChrW(1576) + ChrW(1581) + ChrW(1584) + ChrW(1601) + ChrW(1547) + ChrW(10) + ChrW(1576) + ChrW(1576) + ChrW(32) + ChrW(1578) + ChrW(1605) + ChrW(1606) + ChrW(1606) + ChrW(32) + ChrW(1605) + ChrW(1585) + ChrW(1575) + ChrW(1580) + ChrW(1593) + ChrW(1577) + ChrW(32) + ChrW(1602) + ChrW(1576) + ChrW(1608) + ChrW(1604) + ChrW(32) + ChrW(1578) + ChrW(1608) + ChrW(1604) + ChrW(1610) + ChrW(1583) + ChrW(1610) + ChrW(1576) + ChrW(1608) + ChrW(1587) + ChrW(1578) + ChrW(1577) + ChrW(10) + ChrW(1584) + ChrW(1607) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1585) + ChrW(1587) + ChrW(1575) + ChrW(1604) + ChrW(1577) + ChrW(63)
        End If

        Try
            Dim f As New OpenFileDialog()
            f.Multiselect = True
            f.Filter = "Rich TextBox (*.ric)|*.ric"
            f.Title = ChrW(1581) + ChrW(1584) + ChrW(1601) + ChrW(32) + ChrW(1605) + ChrW(1604) + ChrW(1601) + ChrW(1575) + ChrW(1578) + ChrW(32) + ChrW(1581) + ChrW(1610) + ChrW(1606) + ChrW(1580) + ChrW(1578) + ChrW(1581) + ChrW(1578) + ChrW(32) + ChrW(1605) + ChrW(1606)
            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim c As MsgBoxResult = MsgBox(message, MsgBoxStyle.YesNo, ChrW(1581) + ChrW(1584) + ChrW(1601) + ChrW(32) + ChrW(1605) + ChrW(1604) + ChrW(1601) + ChrW(1575) + ChrW(1578))

                ' Any answer other than Yes leaves every file untouched.
                If c = MsgBoxResult.No Then
                    Return
                ElseIf c = MsgBoxResult.Yes Then
                    ' Files are deleted one by one. If one delete throws, the loop stops and the
                    ' Catch shows its message, but files deleted before it stay deleted.
                    For Each p As String In f.FileNames()
                        File.Delete(p)
                    Next
                    If EnglishdefaultToolStripMenuItem.Checked Then
                        MsgBox(ChrW(1578) + ChrW(1605) + ChrW(32) + ChrW(1581) + ChrW(1584) + ChrW(1601) + ChrW(32) + ChrW(1580) + ChrW(1605) + ChrW(1610) + ChrW(1593) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1605) + ChrW(1604) + ChrW(1601) + ChrW(1575) + ChrW(1578) + ChrW(32) + ChrW(1576) + ChrW(1606) + ChrW(1580) + ChrW(1575) + ChrW(1581), MsgBoxStyle.Information, ChrW(1573) + ChrW(1593) + ChrW(1604) + ChrW(1575) + ChrW(1605))
                    ElseIf ArabicToolStripMenuItem.Checked Then
                        MsgBox(ChrW(1578) + ChrW(1605) + ChrW(32) + ChrW(1581) + ChrW(1584) + ChrW(1601) + ChrW(32) + ChrW(1580) + ChrW(1605) + ChrW(1610) + ChrW(1593) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1605) + ChrW(1604) + ChrW(1601) + ChrW(1575) + ChrW(1578) + ChrW(32) + ChrW(1576) + ChrW(1606) + ChrW(1580) + ChrW(1575) + ChrW(1581), MsgBoxStyle.Information, ChrW(1573) + ChrW(1593) + ChrW(1604) + ChrW(1575) + ChrW(1605))
                    End If

                End If

            End If
        Catch ex As Exception
            If EnglishdefaultToolStripMenuItem.Checked Then
                MsgBox(ChrW(1590) + ChrW(1607) + ChrW(1585) + ChrW(32) + ChrW(1582) + ChrW(1588) + ChrW(1575) + ChrW(1595) + ChrW(32) + ChrW(1601) + ChrW(1610) + ChrW(32) + ChrW(1605) + ChrW(1581) + ChrW(1608) + ChrW(1585) + ChrW(1610) + ChrW(32) + ChrW(1581) + ChrW(1584) + ChrW(1601) + ChrW(32) + ChrW(1577) + ChrW(1601) + ChrW(1581) + ChrW(1589) + ChrW(32) + ChrW(1592) + ChrW(1607) + ChrW(1585) + ChrW(32) + ChrW(1580) + ChrW(1583) + ChrW(1608) + ChrW(1604) + ChrW(32) + ChrW(1576) + ChrW(1581) + ChrW(1584) + ChrW(1601) + ChrW(32) + ChrW(1605) + ChrW(1604) + ChrW(1601) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1605) + ChrW(1581) + ChrW(1583) + ChrW(1583), MsgBoxStyle.Critical, ChrW(1573) + ChrW(1602) + ChrW(1601) + ChrW(1575) + ChrW(1604))
            ElseIf ArabicToolStripMenuItem.Checked Then
                MsgBox(ChrW(1604) + ChrW(1602) + ChrW(1583) + ChrW(32) + ChrW(1581) + ChrW(1583) + ChrW(1579) + ChrW(32) + ChrW(1582) + ChrW(1591) + ChrW(1571) + ChrW(32) + ChrW(1601) + ChrW(1610) + ChrW(32) + ChrW(1581) + ChrW(1584) + ChrW(1601) + ChrW(32) + ChrW(1607) + ChrW(1584) + ChrW(1575) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1605) + ChrW(1604) + ChrW(1601), MsgBoxStyle.Critical, ChrW(1573) + ChrW(1594) + ChrW(1604) + ChrW(1575) + ChrW(1602))
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Superscript and subscript exclude each other: checking one unchecks the other.
    ''' SelectionCharOffset raises the selected text 10 pixels above the baseline, and unchecking
    ''' sets it back to the baseline.
    ''' </summary>
    Private Sub ToolStripButton28_Click(sender As System.Object, e As System.EventArgs) Handles TBAR_Superscript.Click
        If TBAR_Superscript.Checked = True Then
            TBAR_Subscript.Checked = False
            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionCharOffset = 10
        Else
            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionCharOffset = 0
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the superscript handler: a negative offset of 10 pixels lowers the selection, and
    ''' unchecking resets it to 0.
    ''' </summary>
    Private Sub ToolStripButton27_Click(sender As System.Object, e As System.EventArgs) Handles TBAR_Subscript.Click
        If TBAR_Subscript.Checked = True Then
            TBAR_Superscript.Checked = False
            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionCharOffset = -10
        Else
            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionCharOffset = 0
        End If
    End Sub

    ''' <summary>
    ''' Empties the Recycle Bin for all drives without the sound. Passing no root path selects all
    ''' drives, and the no-sound flag suppresses the sound.
    ''' </summary>
    Private Sub EmptyRecycleBin()
        Try
            ' The result code in rslt is not inspected, so only a thrown exception reaches the
            ' message box.
            Dim rslt As UInteger = SHEmptyRecycleBin(IntPtr.Zero, Nothing, BinFlags.SHERB_NOSOUND)
        Catch ex As Exception
            MessageBox.Show(ChrW(1606) + ChrW(1581) + ChrW(1606) + ChrW(32) + ChrW(1604) + ChrW(1575) + ChrW(32) + ChrW(1606) + ChrW(1587) + ChrW(1578) + ChrW(1591) + ChrW(1610) + ChrW(1593) + ChrW(32) + ChrW(1602) + ChrW(1605) + ChrW(1589) + ChrW(32) + ChrW(1575) + ChrW(1578) + ChrW(1580) + ChrW(1575) + ChrW(1607) + ChrW(32) + ChrW(1606) + ChrW(1587) + ChrW(1583) + ChrW(32) + ChrW(1605) + ChrW(1587) + ChrW(1578) + ChrW(1576) + ChrW(1575) + ChrW(1578) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1601) + ChrW(1575) + ChrW(1578) + ChrW(1608) + ChrW(1585) + ChrW(1575) + ChrW(32) + ChrW(1604) + ChrW(1584) + ChrW(1604) + ChrW(1603) + ChrW(32) + ChrW(1606) + ChrW(1581) + ChrW(1606) + ChrW(32) + ChrW(1571) + ChrW(1587) + ChrW(1601) + ChrW(46), ChrW(1605) + ChrW(1606) + ChrW(1610) + ChrW(1575), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the string character by character. For example, "abc" becomes "cba".
    ''' </summary>
    Public Function Reverse(ByVal value As String) As String
        Dim charArray() As Char = value.ToCharArray()
        Array.Reverse(charArray)
        Return New String(charArray)
    End Function


    ''' <summary>
    ''' Keeps the window caption and FrmFIN's path boxes in step with the selected tab. It does
    ''' nothing when no tab is selected.
    ''' </summary>
    Public Sub UpdateTitle()
        If TabControl1.SelectedTab IsNot Nothing Then
            ' Shortening runs first so that the caption built on the next line already uses the
            ' trimmed tab text.
            ShortenTabName()
            Text = TabControl1.SelectedTab.Text & " - " & ChrW(1605) & ChrW(1581) & ChrW(1585) & ChrW(1585) & ChrW(1577)
            ' The cast requires every tab page to be a cTabPage. Untitled pages store empty paths,
            ' so both boxes become empty for them.
            FrmFIN.TextBox1.Text = CType(TabControl1.SelectedTab, cTabPage).DocPath
            FrmFIN.TextBox2.Text = CType(TabControl1.SelectedTab, cTabPage).DirectoryPath
        End If
    End Sub

    ''' <summary>
    ''' Returns the selected page as a cTabPage, or Nothing when no tab is selected.
    ''' </summary>
    Public Function getTab() As cTabPage
        If Not TabControl1.SelectedTab Is Nothing Then
            Return CType(TabControl1.SelectedTab, cTabPage)
        End If
        Return Nothing
    End Function

    Public Function getName(ByVal path As String) As String
        Return IO.Path.GetFileName(path)
    End Function

    ''' <summary>
    ''' Finds the smallest document number from 1 to 1000 that no open tab uses, so untitled names
    ''' reuse freed numbers. For example, tabs numbered 1, 2 and 4 give 3.
    ''' </summary>
    Public Function getNextIndex() As Integer
        Dim found As Boolean = False
        Dim counter As Integer = TabControl1.TabPages.Count - 1
        ' Slots 0 to 1000, each marked -1 for "free". Slot 0 is never returned because the search
        ' starts at 1.
        Dim arry(1000) As Integer
        Dim ind As Integer

        For i As Integer = 0 To 1000
            arry(i) = -1
        Next

        For i As Integer = 0 To counter
            ind = CType(TabControl1.TabPages(i), cTabPage).DocIndex
            ' Indexes of 0 or below, or above 1000, are ignored, so they never block a number.
            If ind > 0 And ind <= 1000 Then
                arry(ind) = ind
            End If
        Next

        ' If all 1000 numbers are taken, the loop ends without a Return and the function yields
        ' Integer's default, 0.
        For i As Integer = 1 To 1000
            If arry(i) < 0 Then
                Return i
            End If
        Next

    End Function

    ''' <summary>
    ''' Reports whether any open tab already holds this exact path, and by default warns through
    ''' WriteError when one does. An empty path matches any untitled tab, because NewTab stores
    ''' DocPath as an empty string.
    ''' </summary>
    Public Function checkExisting(ByVal path As String, Optional ByVal showError As Boolean = True) As Boolean
        For Each tabP As cTabPage In TabControl1.TabPages
            If tabP.DocPath = path Then
                If showError = True Then
                    WriteError(ChrW(1604) + ChrW(1602) + ChrW(1583) + ChrW(32) + ChrW(1578) + ChrW(1605) + ChrW(32) + ChrW(1580) + ChrW(1605) + ChrW(1610) + ChrW(1593) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1605) + ChrW(1604) + ChrW(1601) + ChrW(1575) + ChrW(1578) + ChrW(32) + path, modErrorHandler.ErrorType.tWarning, Nothing, MessageBoxButtons.OK)
                End If
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Creates an untitled page, named by a fixed text plus its getNextIndex number, and selects
    ''' it. It then applies the optional settings from Settings.ini.
    ''' </summary>
    Public Sub NewTab()
        Try
            Dim newPage As New cTabPage
            Dim idx As Integer = getNextIndex()
            newPage.DocName = ChrW(1578) & ChrW(1587) & ChrW(1605) & ChrW(1610) & ChrW(1577) & ChrW(1578) & ChrW(1581) & ChrW(1585) & ChrW(1585) & ChrW(32) & idx
            newPage.DocPath = ""
            newPage.DirectoryPath = ""
            newPage.Text = newPage.DocName
            newPage.DocIndex = idx
            newPage.DocChanged = False
            ' DocSaved False marks a page that has no file on disk yet. The open routines set it
            ' True instead.
            newPage.DocSaved = False
            newPage.ForeColor = Color.Black
            TabControl1.TabPages.Add(newPage)
            ' The page must be selected before the calls below, because UpdateTitle and the
            ' settings code all work on SelectedTab.
            TabControl1.SelectedTab = newPage
            UpdateTitle()
            UpdateBoxStatus()

            ' Each setting is read with a default of "False", so a missing key leaves that option
            ' off. The WordWrapEnable key controls DetectUrls here, not word wrap.
            If CBool(INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "FocusAfterNew", "False")) Then
                CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Focus()
            End If

            If CBool(INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "WordWrapEnable", "False")) Then
                CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).DetectUrls = True
            End If

            If CBool(INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "ScrollEnable", "False")) Then
                CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).ScrollBars = RichTextBoxScrollBars.ForcedBoth
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Trims the selected tab's caption to 30 characters at most. Captions over 30 keep their first
    ''' 25 characters plus "[...]", so a 40-character name becomes 30, while names of 26 to 30
    ''' characters are left as they are.
    ''' </summary>
    Public Sub ShortenTabName()
        If TabControl1.SelectedTab.Text.Length > 30 Then
            TabControl1.SelectedTab.Text = TabControl1.SelectedTab.Text.Remove(25)
            TabControl1.SelectedTab.Text = TabControl1.SelectedTab.Text & "[...]"
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick several .Ric files and opens each one in its own tab through the path
    ''' overload, adding each to the recent-files list.
    ''' </summary>
    Public Sub OpenTabRTF()
        Try
            Using ofd As New OpenFileDialog
                ofd.Title = ChrW(1573) & ChrW(1601) & ChrW(1578) & ChrW(1581) & ChrW(32) & ChrW(1605) & ChrW(1604) & ChrW(1601)
                ' The filter's description includes Unicode direction marks around the pattern so
                ' it displays correctly next to the right-to-left text. The pattern part after the
                ' bar is what the dialog matches on.
                ofd.Filter = ChrW(1605) & ChrW(1604) & ChrW(1601) & ChrW(1575) & ChrW(1578) & ChrW(32) & ChrW(1607) & ChrW(1575) & ChrW(1605) & ChrW(1588) & ChrW(1610) & ChrW(32) & ChrW(1582) & ChrW(1575) & ChrW(1589) & ChrW(1577) & ChrW(32) & "(" & ChrW(8206) & "*.Ric)" & ChrW(8236) & "|" & ChrW(8206) & "*.Ric" & ChrW(8236)
                ofd.Multiselect = True
                If ofd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    For Each fl As String In ofd.FileNames
                        ' Hitting one oversized file ends the whole batch: files after it are not
                        ' opened and the last path is not written, while files opened before it stay
                        ' open.
                        If IsFileTooLargeRTF(fl) Then
                            If EnglishdefaultToolStripMenuItem.Checked Then
                                MsgBox(ChrW(1578) + ChrW(1593) + ChrW(1610) + ChrW(1606) + ChrW(1575) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1605) + ChrW(1604) + ChrW(1601) + ChrW(32) + ChrW(1576) + ChrW(1581) + ChrW(1580) + ChrW(1605) + ChrW(32) + ChrW(1593) + ChrW(1575) + ChrW(1604) + ChrW(1610) + ChrW(32) + ChrW(1576) + ChrW(1575) + ChrW(1604) + ChrW(1606) + ChrW(1587) + ChrW(1576) + ChrW(1577) + ChrW(32) + ChrW(1573) + ChrW(1604) + ChrW(1609) + ChrW(32) + ChrW(1605) + ChrW(1581) + ChrW(1585) + ChrW(1585) + ChrW(32) + ChrW(1584) + ChrW(1576) + ChrW(1575) + ChrW(1603) + ChrW(1585) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1584) + ChrW(1575) + ChrW(1603) + ChrW(1585) + ChrW(1577) + ChrW(46), MsgBoxStyle.Exclamation)
                            ElseIf ArabicToolStripMenuItem.Checked Then
                                MsgBox(ChrW(1575) + ChrW(1604) + ChrW(1605) + ChrW(1604) + ChrW(1601) + ChrW(32) + ChrW(1605) + ChrW(1606) + ChrW(32) + ChrW(1581) + ChrW(1580) + ChrW(1605) + ChrW(32) + ChrW(1613) + ChrW(1605) + ChrW(32) + ChrW(1576) + ChrW(1575) + ChrW(1604) + ChrW(1606) + ChrW(1587) + ChrW(1576) + ChrW(1577) + ChrW(32) + ChrW(1604) + ChrW(32) + ChrW(1606) + ChrW(1604) + ChrW(1575) + ChrW(32) + ChrW(1577) + ChrW(1610) + ChrW(1605) + ChrW(1603) + ChrW(1606) + ChrW(32) + ChrW(1591) + ChrW(1587) + ChrW(32) + ChrW(1584) + ChrW(1605) + ChrW(1575) + ChrW(32) + ChrW(1605) + ChrW(1581) + ChrW(1585) + ChrW(1585) + ChrW(32) + ChrW(8207) + "R" + ChrW(8236) + ChrW(32) + ChrW(1587) + ChrW(1605) + ChrW(1575) + ChrW(1581) + ChrW(1610) + ChrW(1577) + ChrW(46), MsgBoxStyle.Exclamation)
                            End If
                            Exit Sub
                        End If
                        If Not fl = "" Then
                            OpenTabRTF(fl)
                        End If
                        ' The name is added to the MRU list even when the overload skipped it as
                        ' already open or failed to load it, since that overload reports no
                        ' result.
                        mruList.AddItem(fl)
                        ' These settings apply to whichever tab is selected afterwards. That is
                        ' the new page when the load succeeded, otherwise the tab that was already
                        ' selected.
                        If CBool(INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "WordWrapEnable", "")) Then
                            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).DetectUrls = True
                        End If

                        If CBool(INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "ScrollEnable", "")) Then
                            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).ScrollBars = RichTextBoxScrollBars.ForcedBoth
                        End If
                    Next
                    ' With multiple selection, FileName is the first of the chosen files. That
                    ' single path is what gets stored in INI.ini.
                    INIWrite(App_Path() & "\INI.ini", "Last-saved-document-path", "LSD-path", ofd.FileName)
                End If
            End Using
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens one RTF file in a new tab unless it is already open. In that case checkExisting shows
    ''' its warning and nothing else happens.
    ''' </summary>
    Public Sub OpenTabRTF(ByVal path As String)

        Try
            If Not checkExisting(path) Then
                Dim newPage As New cTabPage
                ' The page is filled in and added only when LoadFileRTF reports success. A failed
                ' load leaves the tab control unchanged.
                If newPage.LoadFileRTF(path) Then
                    newPage.DocName = getName(path)
                    newPage.DocPath = path
                    newPage.DirectoryPath = IO.Path.GetDirectoryName(path)
                    FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(path)
                    FrmFIN.TextBox1.Text = path
                    Dim Cfile As IO.FileInfo
                    ' The file info is looked up through the path just written to FrmFIN.TextBox1,
                    ' so FrmFIN shows the opened file's last write time.
                    Cfile = My.Computer.FileSystem.GetFileInfo(FrmFIN.TextBox1.Text)
                    FrmFIN.Label1.Text = Cfile.LastWriteTime
                    newPage.Text = newPage.DocName
                    newPage.DocChanged = False
                    ' DocChanged False with DocSaved True marks the content as matching the file
                    ' on disk.
                    newPage.DocSaved = True
                    TabControl1.TabPages.Add(newPage)
                    TabControl1.SelectedTab = newPage
                    UpdateTitle()
                End If
                ' This runs whether or not the load succeeded, so on failure it trims the caption
                ' of the tab that was already selected.
                ShortenTabName()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the RTF picker, but for .txt files, with each one opened through the text
    ''' overload of OpenTabTXT.
    ''' </summary>
    Public Sub OpenTabTXT()

        Try
            Using ofd As New OpenFileDialog
                ofd.Title = ChrW(1573) & ChrW(1601) & ChrW(1578) & ChrW(1581) & ChrW(32) & ChrW(1605) & ChrW(1604) & ChrW(1601)
                ofd.Filter = ChrW(1605) & ChrW(1604) & ChrW(1601) & ChrW(1575) & ChrW(1578) & ChrW(32) & ChrW(1606) & ChrW(1589) & ChrW(1610) & ChrW(8206) & " (*.txt)|*.txt"
                ofd.Multiselect = True
                If ofd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    For Each fl As String In ofd.FileNames
                        If IsFileTooLargeTXT(fl) Then
                            If EnglishdefaultToolStripMenuItem.Checked Then
                                MsgBox(ChrW(1578) + ChrW(1593) + ChrW(1610) + ChrW(1606) + ChrW(1575) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1605) + ChrW(1604) + ChrW(1601) + ChrW(32) + ChrW(1576) + ChrW(1581) + ChrW(1580) + ChrW(1605) + ChrW(32) + ChrW(1593) + ChrW(1575) + ChrW(1604) + ChrW(1610) + ChrW(32) + ChrW(1576) + ChrW(1575) + ChrW(1604) + ChrW(1606) + ChrW(1587) + ChrW(1576) + ChrW(1577) + ChrW(32) + ChrW(1573) + ChrW(1604) + ChrW(1609) + ChrW(32) + ChrW(1605) + ChrW(1581) + ChrW(1585) + ChrW(1585) + ChrW(32) + ChrW(1584) + ChrW(1576) + ChrW(1575) + ChrW(1603) + ChrW(1585) + ChrW(32) + ChrW(1575) + ChrW(1604) + ChrW(1584) + ChrW(1575) + ChrW(1603) + ChrW(1585) + ChrW(1577) + ChrW(46), MsgBoxStyle.Exclamation)
                            ElseIf ArabicToolStripMenuItem.Checked Then
                                MsgBox(ChrW(1575) + ChrW(1604) + ChrW(1605) + ChrW(1604) + ChrW(1601) + ChrW(32) + ChrW(1605) + ChrW(1606) + ChrW(32) + ChrW(1581) + ChrW(1580) + ChrW(1605) + ChrW(32) + ChrW(1613) + ChrW(1605) + ChrW(32) + ChrW(1576) + ChrW(1575) + ChrW(1604) + ChrW(1606) + ChrW(1587) + ChrW(1576) + ChrW(1577) + ChrW(32) + ChrW(1604) + ChrW(32) + ChrW(1606) + ChrW(1604) + ChrW(1575) + ChrW(32) + ChrW(1577) + ChrW(1610) + ChrW(1605) + ChrW(1603) + ChrW(1606) + ChrW(32) + ChrW(1591) + ChrW(1587) + ChrW(32) + ChrW(1584) + ChrW(1605) + ChrW(1575) + ChrW(32) + ChrW(1605) + ChrW(1581) + ChrW(1585) + ChrW(1585) + ChrW(32) + ChrW(8207) + "R" + ChrW(8236) + ChrW(32) + ChrW(1587) + ChrW(1605) + ChrW(1575) + ChrW(1581) + ChrW(1610) + ChrW(1577) + ChrW(46), MsgBoxStyle.Exclamation)
                            End If
                            ' As in the RTF picker, an oversized file ends the whole batch: files
                            ' opened before it stay open, and the last-path setting is not
                            ' written.
                            Exit Sub
                        End If

                        If Not fl = "" Then
                            OpenTabTXT(fl)
                        End If
                        ' Recorded in the MRU list whether or not a tab was actually opened for
                        ' this file.
                        mruList.AddItem(fl)

                        If CBool(INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "WordWrapEnable", "")) Then
                            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).DetectUrls = True
                        End If

                        If CBool(INIRead(Application.StartupPath & "\Settings.ini", "OPTIONS", "ScrollEnable", "")) Then
                            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).ScrollBars = RichTextBoxScrollBars.ForcedBoth
                        End If
                    Next
                    INIWrite(App_Path() & "\INI.ini", "Last-saved-document-path", "LSD-path", ofd.FileName)
                End If
            End Using
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens one plain-text file in a new tab unless its path is already open. The page-setup steps
    ''' match the RTF overload, differing only in the loader and the order in which FrmFIN's fields
    ''' are filled.
    ''' </summary>
    Public Sub OpenTabTXT(ByVal path As String)

        Try
            If Not checkExisting(path) Then
                Dim newPage As New cTabPage

                ' Only a successful LoadFileTXT leads to the page being named, added and selected.
                If newPage.LoadFileTXT(path) Then

                    newPage.DocName = getName(path)
                    newPage.DocPath = path
                    newPage.DirectoryPath = IO.Path.GetDirectoryName(path)
                    FrmFIN.TextBox1.Text = path
                    Dim Cfile As IO.FileInfo
                    Cfile = My.Computer.FileSystem.GetFileInfo(FrmFIN.TextBox1.Text)
                    FrmFIN.Label1.Text = Cfile.LastWriteTime
                    FrmFIN.TextBox2.Text = IO.Path.GetDirectoryName(path)
                    newPage.Text = newPage.DocName
                    newPage.DocChanged = False
                    newPage.DocSaved = True
                    TabControl1.TabPages.Add(newPage)
                    TabControl1.SelectedTab = newPage
                    UpdateTitle()

                End If

                ' Runs even after a failed load, acting on the tab that is currently selected.
                ShortenTabName()
            End If


        Catch ex As Exception

        End Try

    End Sub

End Class
