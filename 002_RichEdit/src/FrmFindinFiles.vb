' Searches a chosen folder and all its subfolders for files matching wildcard filters, then lists
' them, lists those containing a text, or replaces that text in them. The button handlers call
' SearchForFiles or SearchForFiles2, which parse the filters through ParsePatterns and
' TextBetween, then start SearchDirectory, which recurses and hands each file to ProcessFile.
' lstFilePaths is the shared result: it is cleared first, it skips repeat paths, and its count
' goes into the closing message. ValidateInputs enables the two buttons from the texts and that
' list.
Imports System.IO

Public Class FrmFindinFiles
    ''' <summary>
    ''' One dialog instance, set up in New, serves every browse.
    ''' </summary>
    Dim FBD As New FolderBrowserDialog

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FBD.Description = "Choose a directory"
        ' Only folders under this root can be browsed to.
        FBD.RootFolder = Environment.SpecialFolder.DesktopDirectory
        FBD.ShowNewFolderButton = True
    End Sub

    ''' <summary>
    ''' Search or Replace All with English messages only; all errors, including ones from parsing
    ''' the filters or walking folders, end here in one message box.
    ''' </summary>
    Private Sub SearchForFiles(ByVal lst As ListBox, ByVal start_dir As String, ByVal pattern As String, ByVal from_string As String, ByVal to_string As String)
        Try
            'erase the items from the list, if any
            lstFilePaths.Items.Clear()
            ' Make an array of the patterns.
            Dim patterns() As String = ParsePatterns(pattern)

            ' An empty find text becomes Nothing, which makes ProcessFile list every matching file
            ' without reading it.
            If from_string.Length < 1 Then from_string = Nothing

            ' Make the DirectoryInfo for the starting directory.
            Dim dir_info As New DirectoryInfo(start_dir)

            SearchDirectory(lst, dir_info, patterns, from_string, to_string)

            If from_string IsNot Nothing Then
                MsgBox("Replaced in " & lst.Items.Count & " files!", MsgBoxStyle.Information)
            Else
                MsgBox("Found in " & lst.Items.Count & " files!", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same search as SearchForFiles but picks the message language from FrmMain's menu;
    ''' with neither English nor Arabic checked, no message is shown.
    ''' </summary>
    Private Sub SearchForFiles2(ByVal lst As ListBox, ByVal start_dir As String, ByVal pattern As String, ByVal from_string As String, ByVal to_string As String)
        Try
            'erase the items from the list, if any
            lstFilePaths.Items.Clear()
            ' Make an array of the patterns.
            Dim patterns() As String = ParsePatterns(pattern)

            If from_string.Length < 1 Then from_string = Nothing

            ' Make the DirectoryInfo for the starting directory.
            Dim dir_info As New DirectoryInfo(start_dir)

            SearchDirectory(lst, dir_info, patterns, from_string, to_string)

            If from_string Is Nothing Then
                If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
                    MsgBox("Replaced in " & lst.Items.Count & " files!", MsgBoxStyle.Information)
                ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then
                    MsgBox("تم الاستبدال في " & lst.Items.Count & " ملف", MsgBoxStyle.Information)
                End If

            Else
                If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
                    MsgBox("Found in " & lst.Items.Count & " files!", MsgBoxStyle.Information)
                ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then
                    MsgBox("تم العثور في " & lst.Items.Count & " ملف", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ' Search the directory and its subdirectories.
    Private Sub SearchDirectory(ByVal lst As ListBox, ByVal dir_info As DirectoryInfo, ByVal patterns() As String, ByVal from_string As String, ByVal to_string As String)
        ' Search the directory.
        For Each pattern As String In patterns
            ' Get this directory's matching files.
            Dim files() As System.IO.FileInfo = dir_info.GetFiles(pattern)

            ' Process the files.
            For Each file_info As FileInfo In files
                ' A file that matches more than one pattern is processed once only, even where a
                ' pattern repeats (the preset "*.fs" appears twice in the filter list).
                If Not lst.Items.Contains(file_info.FullName) Then ProcessFile(lst, file_info, from_string, to_string)
            Next file_info
        Next pattern

        ' Search the subdirectories.
        Dim subdirs() As DirectoryInfo = dir_info.GetDirectories()
        ' Depth-first recursion: an exception from GetFiles or GetDirectories, such as an
        ' unreadable folder, is not caught here and stops the whole walk in the caller, keeping
        ' whatever was listed so far.
        For Each subdir As DirectoryInfo In subdirs
            SearchDirectory(lst, subdir, patterns, from_string, to_string)
        Next subdir
    End Sub

    ' Process this file.
    Private Sub ProcessFile(ByVal lst As ListBox, ByVal file_info As FileInfo, ByVal from_string As String, ByVal to_string As String)
        ' Errors in one file are shown and the walk goes on to the next file.
        Try
            ' With no find text the file is listed unread.
            If from_string Is Nothing Then
                ' Add the file to the list.
                lst.Items.Add(file_info.FullName)
            Else
                ' See if the file contains the text.
                Dim txt As String = System.IO.File.ReadAllText(file_info.FullName)
                ' A file holding NUL characters is binary (a word processor's .doc or .docx):
                ' Replace All leaves it out rather than write it back as text.
                If txt.Contains(from_string) AndAlso (to_string Is Nothing OrElse Not txt.Contains(vbNullChar)) Then
                    ' Add the file to the list.
                    lst.Items.Add(file_info.FullName)

                    ' Replace the text.
                    If to_string IsNot Nothing Then
                        ' String.Replace is case-sensitive and replaces every occurrence: "cat
                        ' cat" with "cat" to "dog" becomes "dog dog".
                        System.IO.File.WriteAllText(file_info.FullName, txt.Replace(from_string, to_string))
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error processing file " & file_info.FullName & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts either a plain list such as "*.vb; *.cs" or a filter text carrying "format=*.txt;
    ''' *.rtf" followed by a line break. Both yield trimmed entries, here "*.txt" and "*.rtf".
    ''' </summary>
    Private Function ParsePatterns(ByVal pattern_string As String) As String()
        ' See if the patterns are separate by the format text.
        If pattern_string.Contains("format=") Then
            pattern_string = TextBetween(pattern_string, "format=", vbCrLf)
        End If

        ' Text with no semicolon gives a one-entry array.
        Dim pats() As String = pattern_string.Split(";")
        For i As Integer = 0 To pats.Length - 1
            pats(i) = pats(i).Trim()
        Next i
        Return pats
    End Function

    ''' <summary>
    ''' A line break must follow delimiter1: if not, pos2 is -1, Substring gets a negative length
    ''' and throws, and SearchForFiles reports it.
    ''' </summary>
    Private Function TextBetween(ByVal txt As String, ByVal delimiter1 As String, ByVal delimiter2 As String) As String
        Dim pos1 As Integer = txt.IndexOf(delimiter1)
        Dim pos2 As Integer = txt.IndexOf(delimiter2, pos1 + delimiter1.Length)
        ' For "a format=*.txt" plus CRLF: pos1 = 2, start 2 + 7 = 9, pos2 = 14, length 14 - 2 - 7
        ' = 5, giving "*.txt".
        Return txt.Substring(pos1 + delimiter1.Length, pos2 - pos1 - delimiter1.Length)
    End Function


    Private Sub btnFind1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind1.Click
        Try
            If FBD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                cmbDir.Text = FBD.SelectedPath
                ' The new path is added first, then the loops drop every later copy of each
                ' earlier entry. Choosing a path already listed keeps the older entry and removes
                ' the new one, so each path appears once.
                cmbDir.Items.Add(FBD.SelectedPath)
                Dim s As Short
                Dim s2 As Short
                For s = 0 To cmbDir.Items.Count - 2 Step 1
                    For s2 = cmbDir.Items.Count - 1 To s + 1 Step -1
                        If cmbDir.Items(s).ToString = cmbDir.Items(s2).ToString Then
                            cmbDir.Items.RemoveAt(s2)
                        End If
                    Next
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_FndNext.Click
        ' Nothing as replacement makes ProcessFile only list files containing the find text,
        ' binary ones included.
        SearchForFiles2(lstFilePaths, cmbDir.Text, ComboBox1.Text, ComboBox2.Text, Nothing)
        ' The list has changed, and Replace All needs at least one listed file.
        ValidateInputs(Nothing, Nothing)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Replace.Click
        ' Replace All runs a fresh walk with the replacement text rather than reusing the listed
        ' files, so files added since the last search are changed too.
        SearchForFiles(lstFilePaths, cmbDir.Text, ComboBox1.Text, ComboBox2.Text, ComboBox3.Text)
    End Sub

    Private Sub cmbDir_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbDir.KeyPress
        ' Swallowing every typed character means the folder comes only from the browse dialog or
        ' the dropdown.
        e.Handled = True
    End Sub

    Private Sub FrmFindinFiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The find and replace texts, and a search, re-run ValidateInputs. Changing the filter
        ' does not.
        AddHandler ComboBox2.TextChanged, AddressOf ValidateInputs
        AddHandler ComboBox3.TextChanged, AddressOf ValidateInputs

        ' Follows the main form's always-on-top setting so this dialog is not hidden behind it.
        If FrmMain.TopMost = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
        ' The search starts on the desktop until another folder is chosen.
        cmbDir.Text = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        ' With no language item checked, the designer's captions stay.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
            Me.Text = "Search in files"
            TabPage1.Text = "Find in files"
            GB1.Text = "Source"
            LBL_Dir.Text = "Directory:"
            LBL_Filter.Text = "Search filters:"
            LBL_FndWhat.Text = "Find what:"
            LBL_RepWith.Text = "Replace with:"
            BTN_FndNext.Text = "Search"
            BTN_Replace.Text = "Replace All"
            BTN_Close.Text = "Close"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked Then
            Me.Text = "Verilerde ara"
            TabPage1.Text = "Verilerde bul"
            GB1.Text = "Kaynak"
            LBL_Dir.Text = "Yon:"
            LBL_Filter.Text = "Süzgeçleri ara:"
            LBL_FndWhat.Text = "Bulmak uğraşılr:"
            LBL_RepWith.Text = "Ile değiştir:"
            BTN_FndNext.Text = "Arama"
            BTN_Replace.Text = "Hepsini değiştir"
            BTN_Close.Text = "Kapat"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then
            Me.Text = "البحث عن الملفات"
            TabPage1.Text = "البحث في ملفات"
            GB1.Text = "المصدر"
            LBL_Dir.Text = "دليل : "
            LBL_Filter.Text = "عوامل التصفيه:"
            LBL_FndWhat.Text = "البحث ماذا:"
            LBL_RepWith.Text = "استبدل بـ:"
            BTN_FndNext.Text = "بحث"
            BTN_Replace.Text = "استبدل الكل"
            BTN_Close.Text = "أغلق"
        End If
    End Sub
    Private Sub ValidateInputs(ByVal Sender As Object, ByVal e As EventArgs)
        ' Replace All needs a find text, a replacement and at least one listed file; an empty
        ' replacement is never allowed through here.
        BTN_Replace.Enabled = If(ComboBox2.Text = String.Empty OrElse ComboBox3.Text = String.Empty OrElse lstFilePaths.Items.Count = 0, False, True)
        ' Search needs a find text and a filter.
        BTN_FndNext.Enabled = If(ComboBox2.Text = String.Empty OrElse ComboBox1.Text = String.Empty, False, True)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Close.Click
        Me.Close()
    End Sub

    Private Sub lstFilePaths_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFilePaths.DoubleClick
        Dim rslt As DialogResult
        rslt = MessageBox.Show("Open this file in the application's default editor? Fragments on other formats may look wierd.", "Notice", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        Select Case rslt
            ' No leaves the file closed.
            Case DialogResult.No
            Case DialogResult.Yes

                Try
                    ' Starting the path opens it with whatever program the system associates with
                    ' its type.
                    System.Diagnostics.Process.Start(lstFilePaths.SelectedItem)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                End Try
        End Select
    End Sub

End Class
