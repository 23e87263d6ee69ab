Imports Mini_SC_Edit

''' <summary>The start of Mini SC Edit and its basic editing jobs, through the real main form.</summary>
Public Class StartAndEditTests

    ''' <summary>
    ''' Nothing is typed or clicked here, so this checks only the state the form starts in.
    ''' </summary>
    <Fact>
    Public Sub StartsWithAnEmptyUntitledDocumentAndItsBars()
        ' Passing Nothing makes WithForm restore only the shipped settings files, with no settings
        ' text appended before the form is shown.
        Ui.WithForm(Nothing, Sub(f)
                   Assert.Equal("Untitled", f.FaTabStripItem1.Title)
                   Assert.Equal("", f.FastColoredTextBox1.Text)
                   ' The menu and toolbar counts are lower bounds, so adding items keeps this
                   ' passing, but five or fewer items fails it.
                   Assert.True(f.Menu.MenuItems.Count > 5)
                   Assert.True(f.ToolBar1.Visible AndAlso f.ToolBar1.Buttons.Count > 5)
                   Assert.True(f.StatusBar1.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub TypedTextShowsInTheEditorAndTheStatusBar()
        Ui.WithForm(Nothing, Sub(f)
                   f.FastColoredTextBox1.Text = "first line" & vbLf
                   f.FastColoredTextBox1.GoEnd()
                   Ui.Type(f.FastColoredTextBox1, "hello world")
                   ' Pump runs the message loop for a while so that status bar updates made on
                   ' timers or later events have happened before they are read.
                   Pump()
                   ' Carriage returns are stripped so the check holds whether the editor keeps
                   ' line breaks as LF or CRLF.
                   Assert.Equal("first line" & vbLf & "hello world", f.FastColoredTextBox1.Text.Replace(vbCr, ""))
                   ' The length is taken from the editor's own text, so only the line count of 2
                   ' is fixed by the test.
                   Assert.Equal("Length: " & f.FastColoredTextBox1.Text.Length & " Lines: 2", f.StatusBarPanel1.Text)
                   Assert.Equal("Ln 2 Col 12", f.StatusBarPanel4.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectAllCutPasteUndoRedoCopyDelete()
        Ui.WithForm(Nothing, Sub(f)
                   f.FastColoredTextBox1.Text = "alpha beta"
                   f.SelectAllToolStripMenuItem1.PerformClick()
                   Assert.Equal("alpha beta", f.FastColoredTextBox1.SelectedText)
                   f.CutToolStripMenuItem2.PerformClick()
                   Assert.Equal("", f.FastColoredTextBox1.Text)
                   f.PasteToolStripMenuItem2.PerformClick()
                   ' Pasting twice shows that the cut text stayed on the clipboard: 10 characters
                   ' become 20.
                   f.PasteToolStripMenuItem2.PerformClick()
                   Assert.Equal("alpha betaalpha beta", f.FastColoredTextBox1.Text)
                   ' One undo takes back only the second paste, so each paste is a separate undo
                   ' step.
                   f.UndoToolStripMenuItem.PerformClick()
                   Assert.Equal("alpha beta", f.FastColoredTextBox1.Text)
                   f.RedoToolStripMenuItem.PerformClick()
                   Assert.Equal("alpha betaalpha beta", f.FastColoredTextBox1.Text)
                   ' Setting Text directly gives the copy and delete steps fresh content, apart
                   ' from the undo history above.
                   f.FastColoredTextBox1.Text = "one two"
                   f.SelectAllToolStripMenuItem1.PerformClick()
                   f.CopyToolStripMenuItem2.PerformClick()
                   ' The clipboard is read on the STA thread that Ui.Run set up, where Clipboard
                   ' calls are allowed.
                   Assert.Equal("one two", Clipboard.GetText())
                   f.DeleteToolStripMenuItem2.PerformClick()
                   Assert.Equal("", f.FastColoredTextBox1.Text)
               End Sub)
    End Sub
End Class
