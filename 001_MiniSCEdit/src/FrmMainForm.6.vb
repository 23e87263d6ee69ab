' Menu and form event handlers for the editor's main window, all working on the single
' FastColoredTextBox1 and on the tab selected in TabControl1, whose Tag holds the file path and
' whose Title shows the file name. Commands that could lose edits check
' FastColoredTextBox1.IsChanged and go through Save, whose Boolean result decides whether opening,
' closing or renaming goes on. Three If/ElseIf chains over the same syntax menu items choose
' comment markers and the status bar label, and each takes the first checked item in the same
' order. View toggles flip a menu check mark, apply it to the editor and write the new state to
' SCE_Settings.ini under App_Path(). Closing the form stores window geometry and the recent-file
' list before asking about unsaved changes.
Imports System.Drawing.Printing
Imports FastColoredTextBoxNS
Imports Microsoft.Win32
Imports TabStrip
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Reflection
Imports System.ComponentModel

Partial Public Class FrmMainForm
    Inherits Form

    ''' <summary>
    ''' Opening a recent file asks first if the editor has edits. Yes saves and opens only when Save
    ''' returns True, so a failed or abandoned save keeps the current text. No opens and discards
    ''' the edits. The dialog has no Cancel button, so one of these two always runs.
    ''' </summary>
    Private Sub MruFileClicked(ByVal mruPath As String) Handles mruList.mruItemClick
        If FastColoredTextBox1.IsChanged = True Then
            Dim result As DialogResult = MessageBox.Show("Do you want save " & TabControl1.SelectedItem.Title & " ?", "Save", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                If Save(TabControl1.SelectedItem) Then OpenMyFile(mruPath)
            ElseIf result = DialogResult.No Then
                OpenMyFile(mruPath)

            End If
        Else
            OpenMyFile(mruPath)

        End If

    End Sub

    Private Sub MruError(ByVal ex As BrariLio.MRUMenu.MruException) Handles mruList.MruError
        ' The error type, message and inner exception are joined with vbCr so they show on three
        ' lines of one critical message box.
        Dim temp As String = "Error: " & ex.ErrorType.ToString & vbCr
        temp = temp & "Message: " & ex.message & vbCr
        temp = temp & "Inner Exception: " & ex.innerException
        MsgBox(temp, MsgBoxStyle.Critical, "Menu Error")
    End Sub

    Function getName(ByVal path As String) As String
        ' Keeps only the file name and extension, e.g. "C:\docs\a.txt" gives "a.txt".
        Return System.IO.Path.GetFileName(path)
    End Function

    Private Sub MenuItem5_Click_1(sender As Object, e As EventArgs) Handles MenuItem5.Click
        Try
            If Not TabControl1.SelectedItem Is Nothing Then
                ' The current path is kept before the Tag is cleared, so it can be put back if the
                ' save does not complete.
                Dim tag As String = TryCast(TabControl1.SelectedItem.Tag, String)

                ' With the Tag cleared, Save sees the tab as having no path, which is what makes
                ' this command a "save as".
                TabControl1.SelectedItem.Tag = Nothing
                ' OrElse skips the path check when Save succeeds. Tag and Title are restored only
                ' when Save returns False and a previous path existed. VB treats an empty string
                ' as equal to Nothing, so an empty path is not restored either.
                If Not (Save(TabControl1.SelectedItem) OrElse tag = Nothing) Then
                    ' NOTE: If an error occurred in the save process switch the tag back to the previous path
                    TabControl1.SelectedItem.Tag = tag
                    TabControl1.SelectedItem.Title = System.IO.Path.GetFileName(tag)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem10_Click_1(sender As Object, e As EventArgs) Handles MenuItem10.Click
        If Not FastColoredTextBox1 Is Nothing Then
            Dim ps As New PrintDialogSettings()
            ' The tab title becomes the print job title, and the header and footer strings use the
            ' format codes of FastColoredTextBox's print settings.
            ps.Title = TabControl1.SelectedItem.Title
            ps.Header = "&b&w&b"
            ps.Footer = "&b&p"
            FastColoredTextBox1.Print(ps)
        End If
    End Sub

    Private Sub mainDocument_PrintPage(sender As Object, e As Printing.PrintPageEventArgs)
        ' The whole text is drawn once at (100, 100) in black with the editor font, with no
        ' wrapping and no page breaks, so long text runs off the page. The method has no Handles
        ' clause and runs only when attached to a PrintPage event.
        e.Graphics.DrawString(FastColoredTextBox1.Text, FastColoredTextBox1.Font, Brushes.Black, 100, 100)
    End Sub

    Private Sub MenuItem7_Click_1(sender As Object, e As EventArgs) Handles MenuItem7.Click
        Try
            If Not TabControl1.SelectedItem Is Nothing Then
                ' Save's result is not used here, and any exception is swallowed.
                Save(TabControl1.SelectedItem)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem12_Click_1(sender As Object, e As EventArgs) Handles MenuItem12.Click
        ' The message warns that changes are lost, and the No branch does nothing, so the form
        ' stays open.
        Dim result As DialogResult = MessageBox.Show("Are you sure you would like to exit? Any changes to the current document will not be saved", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.No Then
        ElseIf result = DialogResult.Yes Then
            ' The changes are given up as the question says, so closing does not ask to save them.
            FastColoredTextBox1.IsChanged = False
            ' Close raises FormClosing. Because IsChanged was just cleared, that handler skips its
            ' save prompt and goes straight to NewDoc.
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' The first checked syntax item picks the marker. Line-based languages get a prefix on every
    ''' selected line through InsertLinePrefix. AutoIt, CSS, HTML and XML replace the selection with
    ''' itself wrapped in opening and closing markers, each on its own line. TXT (Custom1), or no
    ''' checked item, changes nothing.
    ''' </summary>
    Private Sub CommentSelectedLine()
        If Custom1.Checked Then
            'No comment characters declared for TXT
        ElseIf AdaSyntaxMenuItem.Checked Then
            FastColoredTextBox1.InsertLinePrefix("-- ")
        ElseIf AsmSyntaxMenuItem.Checked Then
            FastColoredTextBox1.InsertLinePrefix("; ")
        ElseIf AUTOIT1.Checked Then
            Dim stuff As String = "#CS" & vbCrLf & FastColoredTextBox1.SelectedText & vbCrLf & "#CE"
            FastColoredTextBox1.SelectedText = stuff
        ElseIf Batch1.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("REM ")
        ElseIf Csharp1.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("// ")
        ElseIf CppMenuItem.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("// ")
        ElseIf CSS1.Checked = True Then
            Dim stuff As String = "/*" & vbCrLf & FastColoredTextBox1.SelectedText & vbCrLf & "*/"
            FastColoredTextBox1.SelectedText = stuff
        ElseIf EIFFEL1.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("-- ")
        ElseIf HASKELL1.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("-- ")
        ElseIf HtmlMenuItem.Checked = True Then
            Dim stuff As String = "<!--" & vbCrLf & FastColoredTextBox1.SelectedText & vbCrLf & "-->"
            FastColoredTextBox1.SelectedText = stuff
        ElseIf InfSyntaxMenuItem.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("; ")
        ElseIf IniMenuItem.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("; ")
        ElseIf JavaScriptMenuItem.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("// ")
        ElseIf LISP1.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("; ")
        ElseIf LuaMenuItem.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("-- ")
        ElseIf ObjectiveCMenuItem.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("// ")
        ElseIf PASCAL1.Checked = True Then
            ' Pascal's prefix has no trailing space, unlike the others, and UncommentSelectedLine
            ' removes the same string, so the two must stay matched.
            FastColoredTextBox1.InsertLinePrefix("//")
        ElseIf PERL1.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("# ")
        ElseIf PhpMenuItem.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("// ")
        ElseIf PYTHON1.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("# ")
        ElseIf SCALA1.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("// ")
        ElseIf SHELL1.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("# ")
        ElseIf SQL1.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("-- ")
        ElseIf VisualBasicMenuItem.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("' ")
        ElseIf VhdlSyntaxMenuItem.Checked = True Then
            FastColoredTextBox1.InsertLinePrefix("-- ")
        ElseIf XML1.Checked = True Then
            Dim stuff As String = "<!--" & vbCrLf & FastColoredTextBox1.SelectedText & vbCrLf & "-->"
            FastColoredTextBox1.SelectedText = stuff
        End If

    End Sub

    ''' <summary>
    ''' Removes exactly the prefixes that CommentSelectedLine inserts, so a change to one list needs
    ''' the same change in the other. The block-wrapped syntaxes leave without editing. XML has no
    ''' branch and also does nothing.
    ''' </summary>
    Private Sub UncommentSelectedLine()
        If Custom1.Checked Then
            'No comment characters declared for TXT
        ElseIf AdaSyntaxMenuItem.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("-- ")
        ElseIf AsmSyntaxMenuItem.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("; ")
        ElseIf AUTOIT1.Checked Then
            Exit Sub
            'Cannot uncomment AutoIt selection
        ElseIf Batch1.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("REM ")
        ElseIf Csharp1.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("// ")
        ElseIf CppMenuItem.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("// ")
        ElseIf CSS1.Checked Then
            Exit Sub
            'Cannot uncomment CSS selection
        ElseIf EIFFEL1.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("-- ")
        ElseIf HASKELL1.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("-- ")
        ElseIf HtmlMenuItem.Checked Then
            Exit Sub
            'Cannot uncomment HTML selection
        ElseIf InfSyntaxMenuItem.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("; ")
        ElseIf IniMenuItem.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("; ")
        ElseIf JavaScriptMenuItem.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("// ")
        ElseIf LISP1.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("; ")
        ElseIf LuaMenuItem.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("-- ")
        ElseIf ObjectiveCMenuItem.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("// ")
        ElseIf PASCAL1.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("//")
        ElseIf PERL1.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("# ")
        ElseIf PhpMenuItem.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("// ")
        ElseIf PYTHON1.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("# ")
        ElseIf SCALA1.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("// ")
        ElseIf SHELL1.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("# ")
        ElseIf SQL1.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("-- ")
        ElseIf VisualBasicMenuItem.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("' ")
        ElseIf VhdlSyntaxMenuItem.Checked Then
            FastColoredTextBox1.RemoveLinePrefix("-- ")
        End If
    End Sub

    Private Sub MenuItem24_Click(sender As Object, e As EventArgs) Handles MenuItem24.Click
        CommentSelectedLine()

    End Sub

    Private Sub MenuItem25_Click(sender As Object, e As EventArgs) Handles MenuItem25.Click
        ' Expand widens the selection to whole lines, so the copy is always made of complete lines
        ' even if the selection started mid-line.
        FastColoredTextBox1.Selection.Expand()
        ' The leading newline makes the copy start on a new line after the last selected one. For
        ' example, selecting "a" on one line gives "a" followed by another line "a".
        Dim text As String = Environment.NewLine + FastColoredTextBox1.Selection.Text
        ' Moving Start to End collapses the selection to the end of the last selected line, so
        ' InsertText adds the copy instead of replacing the original.
        FastColoredTextBox1.Selection.Start = FastColoredTextBox1.Selection.End
        FastColoredTextBox1.InsertText(text)
    End Sub

    Private Sub MenuItem27_Click(sender As Object, e As EventArgs) Handles MenuItem27.Click
        ' The comment and the insert are grouped into one undo step, so a single undo restores the
        ' original lines.
        FastColoredTextBox1.BeginAutoUndo()
        FastColoredTextBox1.Selection.Expand()
        ' The text is read before CommentSelectedLine runs, so the inserted copy stays uncommented
        ' while the original lines get the comment markers.
        Dim text As String = Environment.NewLine + FastColoredTextBox1.Selection.Text
        CommentSelectedLine()


        FastColoredTextBox1.Selection.Start = FastColoredTextBox1.Selection.End
        FastColoredTextBox1.InsertText(text)
        FastColoredTextBox1.EndAutoUndo()
    End Sub

    Private Sub MenuItem29_Click(sender As Object, e As EventArgs) Handles MenuItem29.Click
        ' The bookmark goes on the zero-based line where the selection starts, whatever other
        ' lines the selection covers.
        FastColoredTextBox1.Bookmarks.Add(FastColoredTextBox1.Selection.Start.iLine)
    End Sub

    Private Sub MenuItem30_Click(sender As Object, e As EventArgs) Handles MenuItem30.Click
        ' Removes the bookmark on the line where the selection starts, so it must be on the same
        ' line that was bookmarked.
        FastColoredTextBox1.Bookmarks.Remove(FastColoredTextBox1.Selection.Start.iLine)
    End Sub

    Private Sub MenuItem33_Click(sender As Object, e As EventArgs) Handles MenuItem33.Click
        FastColoredTextBox1.DoAutoIndent()
    End Sub

    Private Sub MenuItem34_Click(sender As Object, e As EventArgs) Handles MenuItem34.Click
        FastColoredTextBox1.IncreaseIndent()
    End Sub

    Private Sub MenuItem35_Click(sender As Object, e As EventArgs) Handles MenuItem35.Click
        FastColoredTextBox1.DecreaseIndent()
    End Sub

    Private Sub MenuItem37_Click(sender As Object, e As EventArgs) Handles MenuItem37.Click
        ' The menu check mark, the editor's ReadOnly flag and the toolbar button's pushed state
        ' are switched together. Unlike the view toggles below, this one is not written to the
        ' settings file.
        If MenuItem37.Checked = False Then
            MenuItem37.Checked = True
            FastColoredTextBox1.ReadOnly = True
            ToolBarButton16.Pushed = True
        Else
            MenuItem37.Checked = False
            FastColoredTextBox1.ReadOnly = False
            ToolBarButton16.Pushed = False
        End If
    End Sub

    Private Sub MenuItem40_Click(sender As Object, e As EventArgs) Handles MenuItem40.Click
        ' Replays the actions last recorded by the macro manager.
        FastColoredTextBox1.MacrosManager.ExecuteMacros()
    End Sub

    Private Sub MenuItem39_Click(sender As Object, e As EventArgs) Handles MenuItem39.Click
        ' The same item starts recording on the first click and stops it on the next.
        FastColoredTextBox1.MacrosManager.IsRecording = Not FastColoredTextBox1.MacrosManager.IsRecording
    End Sub

    Private Sub MenuItem41_Click(sender As Object, e As EventArgs) Handles MenuItem41.Click
        Try
            ' Starts another copy of the editor's executable from the application folder. If it
            ' cannot start, the exception is swallowed.
            Process.Start(App_Path() & "\Mini SC Edit.exe")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem43_Click(sender As Object, e As EventArgs) Handles MenuItem43.Click
        If MenuItem43.Checked = False Then
            MenuItem43.Checked = True
            FastColoredTextBox1.VirtualSpace = True
        Else
            MenuItem43.Checked = False
            FastColoredTextBox1.VirtualSpace = False
        End If
        ' The Boolean check state is saved to the HeadBooleans section so the setting can be read
        ' back on a later run.
        INIWrite(App_Path() & "/SCE_Settings.ini", "HeadBooleans", "VirSpace", MenuItem43.Checked)
    End Sub

    Private Sub MenuItem46_Click(sender As Object, e As EventArgs) Handles MenuItem46.Click
        ' Runs the line-duplicate handler through PerformClick, so that logic stays in one place.
        MenuItem25.PerformClick()
    End Sub

    Private Sub MenuItem47_Click(sender As Object, e As EventArgs) Handles MenuItem47.Click
        ' Runs the comment-and-duplicate handler through PerformClick.
        MenuItem27.PerformClick()
    End Sub

    Private Sub MenuItem48_Click(sender As Object, e As EventArgs) Handles MenuItem48.Click
        If MenuItem48.Checked = False Then
            MenuItem48.Checked = True
            FastColoredTextBox1.ShowFoldingLines = True
        Else
            MenuItem48.Checked = False
            FastColoredTextBox1.ShowFoldingLines = False
        End If
        ' Saves the folding-lines check state under HeadBooleans.
        INIWrite(App_Path() & "/SCE_Settings.ini", "HeadBooleans", "FoldLines", MenuItem48.Checked)
    End Sub

    Private Sub MenuItem50_Click(sender As Object, e As EventArgs) Handles MenuItem50.Click
        If MenuItem50.Checked = False Then
            MenuItem50.Checked = True
            ' The highlight colour depends on which of MenuItem150 and MenuItem152 is checked. If
            ' neither is, CurrentLineColor is not changed.
            If MenuItem150.Checked Then
                FastColoredTextBox1.CurrentLineColor = Color.DimGray
            ElseIf MenuItem152.Checked Then
                FastColoredTextBox1.CurrentLineColor = Color.Khaki
            End If
        Else
            MenuItem50.Checked = False
            ' Transparent is what turns the current-line highlight off.
            FastColoredTextBox1.CurrentLineColor = Color.Transparent
        End If
        INIWrite(App_Path() & "/SCE_Settings.ini", "HeadBooleans", "HighlightCurrent", MenuItem50.Checked)
    End Sub

    Private Sub MenuItem8_Click_1(sender As Object, e As EventArgs) Handles MenuItem8.Click
        Try
            Dim d As New SaveFileDialog()
            d.Filter = "HTML File (*.html)|*.html"
            d.FileName = "MyExportedHTML"
            ' The suggested name "MyExportedHTML" gets the .html extension from the dialog's
            ' filter.
            If d.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim html As String = ""
                Dim exporter As New ExportToHTML()
                ' UseBr writes line breaks as br tags, UseForwardNbsp keeps leading spaces
                ' visible, and UseStyleTag puts the syntax colours in a style block instead of
                ' inline.
                exporter.UseBr = True
                exporter.UseNbsp = False
                exporter.UseForwardNbsp = True
                exporter.UseStyleTag = True
                html = exporter.GetHtml(FastColoredTextBox1)
                File.WriteAllText(d.FileName, html)
            End If
        Catch ex As Exception
            ' Dialog, export or write failures all show their message in one warning box.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub MenuItem54_Click(sender As Object, e As EventArgs) Handles MenuItem54.Click
        Try
            Dim d As New SaveFileDialog()
            d.Filter = "Rich Text File (*.rtf)|*.rtf"
            d.FileName = "MyExportedRTF"
            If d.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The control's Rtf property gives the text with its syntax colours, and it is
                ' written as is. The variable name html is kept from the HTML export.
                Dim html As String = FastColoredTextBox1.Rtf
                File.WriteAllText(d.FileName, html)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub MenuItem55_Click(sender As Object, e As EventArgs) Handles MenuItem55.Click
        Try
            ' The region search runs only for C# and VB. Other syntaxes leave every block as it
            ' is.
            If Csharp1.Checked Then
                For i As Integer = 0 To FastColoredTextBox1.LinesCount - 1
                    ' Lines are matched by exact string equality with the folding pattern the
                    ' syntax sets. C# uses "#region\b" and VB uses "#Region\b", so the case of
                    ' each string must match the highlighter's marker.
                    If FastColoredTextBox1(i).FoldingStartMarker = "#region\b" Then
                        FastColoredTextBox1.ExpandFoldedBlock(i)
                    End If
                Next
            ElseIf VisualBasicMenuItem.Checked Then
                For i As Integer = 0 To FastColoredTextBox1.LinesCount - 1
                    If FastColoredTextBox1(i).FoldingStartMarker = "#Region\b" Then
                        FastColoredTextBox1.ExpandFoldedBlock(i)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem56_Click(sender As Object, e As EventArgs) Handles MenuItem56.Click
        Try
            If Csharp1.Checked Then
                For i As Integer = 0 To FastColoredTextBox1.LinesCount - 1
                    ' Uses the same marker test as the expand handler, but collapses each matching
                    ' block.
                    If FastColoredTextBox1(i).FoldingStartMarker = "#region\b" Then
                        FastColoredTextBox1.CollapseFoldingBlock(i)
                    End If
                Next
            ElseIf VisualBasicMenuItem.Checked Then
                For i As Integer = 0 To FastColoredTextBox1.LinesCount - 1
                    If FastColoredTextBox1(i).FoldingStartMarker = "#Region\b" Then
                        FastColoredTextBox1.CollapseFoldingBlock(i)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem59_Click(sender As Object, e As EventArgs) Handles MenuItem59.Click
        If MenuItem59.Checked = False Then
            ' Marks the selected range read-only. Unchecking clears read-only only for whatever
            ' range is selected at that click.
            FastColoredTextBox1.Selection.ReadOnly = True
            MenuItem59.Checked = True
        Else
            MenuItem59.Checked = False
            FastColoredTextBox1.Selection.ReadOnly = False
        End If
    End Sub

    Private Sub MenuItem60_Click(sender As Object, e As EventArgs) Handles MenuItem60.Click
        Try
            ' Only the line where the selection starts gets the new background. Transparent
            ' removes any colour set by the handlers below, and errors are ignored.
            FastColoredTextBox1(FastColoredTextBox1.Selection.Start.iLine).BackgroundBrush = Brushes.Transparent
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem62_Click(sender As Object, e As EventArgs) Handles MenuItem62.Click
        Try
            FastColoredTextBox1(FastColoredTextBox1.Selection.Start.iLine).BackgroundBrush = Brushes.LightCoral
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem63_Click(sender As Object, e As EventArgs) Handles MenuItem63.Click
        Try
            FastColoredTextBox1(FastColoredTextBox1.Selection.Start.iLine).BackgroundBrush = Brushes.Yellow
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem31_Click(sender As Object, e As EventArgs) Handles MenuItem31.Click
        Try
            FastColoredTextBox1(FastColoredTextBox1.Selection.Start.iLine).BackgroundBrush = Brushes.Violet
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem64_Click(sender As Object, e As EventArgs) Handles MenuItem64.Click
        Try
            FastColoredTextBox1(FastColoredTextBox1.Selection.Start.iLine).BackgroundBrush = Brushes.LightGreen
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MyMainForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The recent-file list is saved first, so it is stored even if the close is cancelled
            ' later.
            mruList.Save()
            ' Nothing is written while minimized, because those bounds are not a useful size to
            ' restore.
            If Me.WindowState <> FormWindowState.Minimized Then
                If Me.WindowState = FormWindowState.Maximized Then
                    ' When maximized, only IsMax is written. The last normal width, height and
                    ' position stay in the file for restoring to normal size.
                    INIWrite(App_Path() & "/SCE_Settings.ini", "AppSLP", "IsMax", True)
                Else
                    INIWrite(App_Path() & "/SCE_Settings.ini", "AppSLP", "IsMax", False)
                    INIWrite(App_Path() & "/SCE_Settings.ini", "AppSLP", "Width", Me.Width)
                    INIWrite(App_Path() & "/SCE_Settings.ini", "AppSLP", "Height", Me.Height)
                    INIWrite(App_Path() & "/SCE_Settings.ini", "AppSLP", "LocX", Me.Location.X)
                    INIWrite(App_Path() & "/SCE_Settings.ini", "AppSLP", "LocY", Me.Location.Y)
                End If
            End If
        Catch ex As Exception
        End Try
        ' The save prompt comes after the settings are written, so the settings are stored even
        ' when the close is cancelled.
        If FastColoredTextBox1.IsChanged = True Then
            Dim result As DialogResult = MessageBox.Show("Do you want save " & TabControl1.SelectedItem.Title & " ?", "Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                ' A failed save cancels the close so the edits are not lost. Every path that
                ' closes the form calls NewDoc first.
                If Save(TabControl1.SelectedItem) Then
                    NewDoc()
                Else
                    e.Cancel = True
                End If
            ElseIf result = DialogResult.Cancel Then
                e.Cancel = True
            ElseIf result = DialogResult.No Then
                NewDoc()
            End If
        Else
            NewDoc()
        End If
    End Sub

    Private Sub MyMainForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' MenuItem15 and MenuItem72 can be used only while the window is not maximized, and this
        ' handler switches them on each resize.
        If Me.WindowState = FormWindowState.Maximized Then
            MenuItem15.Enabled = False
            MenuItem72.Enabled = False
        Else
            MenuItem15.Enabled = True
            MenuItem72.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the first checked syntax item in the status bar, checking items in the same order as
    ''' the comment chains. If no item is checked, the panel keeps its last text.
    ''' </summary>
    Private Sub CurrentSyntax()
        If Custom1.Checked Then
            StatusBarPanel2.Text = "Syntax: TXT"
        ElseIf AdaSyntaxMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: Ada"
        ElseIf AsmSyntaxMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: Assembly"
        ElseIf AUTOIT1.Checked Then
            StatusBarPanel2.Text = "Syntax: AutoIt"
        ElseIf Batch1.Checked Then
            StatusBarPanel2.Text = "Syntax: Batch"
        ElseIf Csharp1.Checked Then
            StatusBarPanel2.Text = "Syntax: C#"
        ElseIf CppMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: C++"
        ElseIf CSS1.Checked Then
            StatusBarPanel2.Text = "Syntax: CSS"
        ElseIf EIFFEL1.Checked Then
            StatusBarPanel2.Text = "Syntax: Eiffel"
        ElseIf HASKELL1.Checked Then
            StatusBarPanel2.Text = "Syntax: Haskell"
        ElseIf HtmlMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: HTML"
        ElseIf InfSyntaxMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: INF"
        ElseIf IniMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: INI"
        ElseIf JavaScriptMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: JS"
        ElseIf LISP1.Checked Then
            StatusBarPanel2.Text = "Syntax: LISP"
        ElseIf LuaMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: Lua"
        ElseIf ObjectiveCMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: Obj-C"
        ElseIf PASCAL1.Checked Then
            StatusBarPanel2.Text = "Syntax: Pascal"
        ElseIf PERL1.Checked Then
            StatusBarPanel2.Text = "Syntax: Perl"
        ElseIf PhpMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: PHP"
        ElseIf PYTHON1.Checked Then
            StatusBarPanel2.Text = "Syntax: Python"
        ElseIf SCALA1.Checked Then
            StatusBarPanel2.Text = "Syntax: Scala"
        ElseIf SHELL1.Checked Then
            StatusBarPanel2.Text = "Syntax: Shell"
        ElseIf SQL1.Checked Then
            StatusBarPanel2.Text = "Syntax: SQL"
        ElseIf VisualBasicMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: VB"
        ElseIf VhdlSyntaxMenuItem.Checked Then
            StatusBarPanel2.Text = "Syntax: VHDL"
        ElseIf XML1.Checked Then
            StatusBarPanel2.Text = "Syntax: XML"
        End If

    End Sub

End Class
