' Lists the main editor's bookmarks, each with its line number and trimmed line text, and a
' double-click on one scrolls the editor to its line. A "close after jump" option is kept in an
' INI file beside the executable. On load the option is read before the list is filled, and each
' toggle writes it back.
Imports System.Runtime.InteropServices
Public Class FrmBookmarks

    <DllImport("uxtheme", CharSet:=CharSet.Unicode)> _
    Public Shared Function SetWindowTheme(ByVal hWnd As IntPtr, ByVal textSubAppName As String, ByVal textSubIdList As String) As Integer
    End Function

    Private Sub LoadBookmarks()

        For Each Bookmark As FastColoredTextBoxNS.Bookmark In FrmMainForm.FastColoredTextBox1.Bookmarks
            Dim Item = ListView1.Items.Add(Bookmark.Name)
            Item.SubItems.Add(Bookmark.LineIndex + 1)
            Item.SubItems.Add(FrmMainForm.FastColoredTextBox1.Item(Bookmark.LineIndex).Text.TrimStart())
            ' The Tag keeps the bookmark itself, so a double-click can jump to it without
            ' searching the editor's list.
            Item.Tag = Bookmark
        Next Bookmark

    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

        Dim Item As ListViewItem = ListView1.SelectedItems(0)
        Dim Bookmark = TryCast(Item.Tag, FastColoredTextBoxNS.Bookmark)

        If Not Bookmark Is Nothing Then
            Bookmark.DoVisible()
        End If
        If CheckBox1.Checked = True Then
            Me.Close()
        End If

    End Sub

    Private Sub FrmBookmarks_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub FrmBookmarks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        SetWindowTheme(ListView1.Handle, "explorer", Nothing)
        ' If this changes the box's state, CheckedChanged fires and writes the value straight back
        ' to the INI file.
        CheckBox1.Checked = FrmMainForm.INIRead(Application.StartupPath & "/SCE_Settings.ini", "BookmarksDLG", "CloseAfter", "False")
        LoadBookmarks()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' The setting is saved on every toggle, so the choice carries over to later openings of
        ' the dialog.
        FrmMainForm.INIWrite(FrmMainForm.App_Path() + "/SCE_Settings.ini", "BookmarksDLG", "CloseAfter", CheckBox1.Checked)
    End Sub

End Class
