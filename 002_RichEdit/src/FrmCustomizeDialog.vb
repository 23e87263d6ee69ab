''' <summary>
''' The texts CustomizeToolStrip puts into FrmCustomizeDialog, one key each.
''' </summary>
Public Enum CustomizableToolStripLanguageStrings
    Add
    AvailableToolBarButtons
    Cancel
    CurrentToolBatButtons
    MoveDown
    MoveUp
    OK
    Remove
    Reset
    Separator
    TitleBar
    WarningText
    WarningTitle
End Enum

''' <summary>
''' Filled and read by CustomizeToolStrip.ShowDialog: ListView1 holds the current buttons in
''' order, ListView2 the available ones, its item 0 being the separator, which stays there.
''' </summary>
Public Class FrmCustomizeDialog
    Public Language_Separator As String = "Separator"
    Public Warning1 As String = ""
    Public Warning2 As String = ""

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If ListView2.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = ListView2.SelectedItems(0)
        If item.Index = 0 Then
            item = New ListViewItem(Language_Separator)
            item.Name = "ToolBarSeparator"
        Else
            ListView2.Items.Remove(item)
        End If
        ' The new button goes after the current selection, or last when nothing is selected.
        If ListView1.SelectedItems.Count > 0 Then
            ListView1.Items.Insert(ListView1.SelectedItems(0).Index + 1, item)
        Else
            ListView1.Items.Add(item)
        End If
        item.Selected = True
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = ListView1.SelectedItems(0)
        ListView1.Items.Remove(item)
        ' A removed separator is dropped; a button goes back to the available list.
        If item.Name <> "ToolBarSeparator" Then ListView2.Items.Add(item)
    End Sub

    Private Sub BTN_MoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_MoveUp.Click
        MoveSelected(-1)
    End Sub

    Private Sub BTN_MoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_MoveDown.Click
        MoveSelected(1)
    End Sub

    Private Sub MoveSelected(ByVal stp As Integer)
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = ListView1.SelectedItems(0)
        If item.Name = "ToolBarSeparator" Then
            MsgBox(Warning1, MsgBoxStyle.Exclamation, Warning2)
            Exit Sub
        End If
        Dim idx As Integer = item.Index + stp
        If idx < 0 Or idx >= ListView1.Items.Count Then Exit Sub
        ListView1.Items.Remove(item)
        ListView1.Items.Insert(idx, item)
        item.Selected = True
    End Sub
End Class
