' Lists every tab page of FrmMain.TabControl1 as a row of title and document path, and lets the
' user activate, save or close the tabs picked in that list. Each row stores its tab page object
' in Tag, so the toolbar handlers read the tab straight from the selected row. Captions and column
' headers follow whichever language item is checked on FrmMain, and saving follows its checked
' format item. After a change, RefreshList rebuilds the rows from the current tab pages and
' reselects the row of the active tab.
Imports System.Runtime.InteropServices

Public Class FrmWindowList

    Dim I As Integer

    ''' <summary>
    ''' Passing "explorer" as the sub-app name gives the list view the Explorer visual style, and
    ''' vbNullString leaves the id list unset.
    ''' </summary>
    <DllImport("uxtheme", CharSet:=CharSet.Unicode)> _
       Public Shared Function SetWindowTheme(ByVal hWnd As IntPtr, ByVal textSubAppName As String, ByVal textSubIdList As String) As Integer
    End Function

    Private Sub WindowList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = FrmMain.centerForm(Me, Me.Location)
        SetWindowTheme(lst.Handle, "explorer", vbNullString)
        lst.View = View.Details
        lst.GridLines = False
        lst.FullRowSelect = True
        lst.HideSelection = False
        lst.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lst.MultiSelect = False
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
            lst.Columns.Add("Document Title")
            lst.Columns.Add("Path")
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
            lst.Columns.Add("Doküman")
            lst.Columns.Add("Yol")
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
            lst.Columns.Add("???")
            lst.Columns.Add("Path")
        End If
        ' The width division gives a Double that is rounded into the Integer width. For example, a
        ' list 301 pixels wide makes column 0 100 pixels and column 1 210 pixels.
        lst.Columns.Item(0).Width = (lst.Width / 3)
        lst.Columns.Item(1).Width = (lst.Columns.Item(0).Width) + 110

        lst.Items.Clear()

        Dim page As cTabPage
        Dim tmp As ListViewItem

        ' This fills the rows the same way RefreshList does, but it neither marks the active tab's
        ' row nor sets the toolbar buttons.
        For Each page In FrmMain.TabControl1.TabPages()
            tmp = New ListViewItem
            tmp.Text = page.Text
            tmp.Tag = page
            tmp.SubItems.Add(page.DocPath)
            tmp.ImageIndex = 0
            lst.Items.Add(tmp)
        Next

        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
            Me.Text = "Window List"
            TBAR_Activate.Text = "Activate"
            TBAR_Save.Text = "Save"
            TBAR_Close.Text = "Close"
            TBAR_Refresh.Text = "Refresh"

            BTN_OK.Text = "Close"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
            Me.Text = "Pencere Listesi"
            TBAR_Activate.Text = "Aktifleştir"
            TBAR_Save.Text = "Kaydet"
            TBAR_Close.Text = "Kapat"
            TBAR_Refresh.Text = "Yenile"

            BTN_OK.Text = "Kapat"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
            Me.Text = "قائمة النوافذ"
            TBAR_Activate.Text = "تنشيط"
            TBAR_Save.Text = "حفظ"
            TBAR_Close.Text = "إغلاق"
            TBAR_Refresh.Text = "تحديث"

            BTN_OK.Text = "خروج"
        End If
    End Sub

    Sub RefreshList()
        lst.Items.Clear()
        Dim E As cTabPage
        Dim tmp As ListViewItem

        For Each E In FrmMain.TabControl1.TabPages()
            tmp = New ListViewItem
            tmp.Text = E.Text
            tmp.Tag = E
            tmp.SubItems.Add(E.DocPath)
            tmp.ImageIndex = 0
            lst.Items.Add(tmp)
            ' Marking the active tab's row raises SelectedIndexChanged, which turns the Activate,
            ' Save and Close buttons on.
            If FrmMain.TabControl1.SelectedTab Is E Then tmp.Selected = True

            lst.Refresh()
        Next

        ' Save is left to lst_SelectedIndexChanged, because it depends on a row being selected
        ' rather than on the list having rows.
        If lst.Items.Count = 0 Then
            TBAR_Activate.Enabled = False
            TBAR_Close.Enabled = False

        Else
            TBAR_Activate.Enabled = True
            TBAR_Close.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' If no row is selected, SelectedItems(0) throws, and the Catch shows the localized message
    ''' instead.
    ''' </summary>
    Private Sub btnActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBAR_Activate.Click
        Try
            Dim T As TabPage = CType(lst.SelectedItems(0).Tag, TabPage)
            If T IsNot Nothing Then FrmMain.TabControl1.SelectedTab = T
            ' The rows are rebuilt before the form closes, so the active tab's row is selected in
            ' the list.
            RefreshList()
            Me.Close()
        Catch ex As Exception
            If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox("Cannot activate selected tab", MsgBoxStyle.Exclamation, "Error")
            ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
                MsgBox("???? ????? ??? ???? ?", MsgBoxStyle.Exclamation, "???")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' With MultiSelect off, this loop runs at most once. The format comes from FrmMain's checked
    ''' format item. DocSaved True calls the plain save routine for that format, and False calls its
    ''' Save As routine.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBAR_Save.Click

        Dim tp As cTabPage
        For I As Integer = 0 To lst.SelectedItems.Count - 1
            tp = CType(lst.SelectedItems(I).Tag, TabPage)

            ' Each row has its own Try, so a failed save only shows its message and the loop moves
            ' on.
            Try
                If FrmMain.ITEM_RichText.Checked = True Then
                    If tp IsNot Nothing Then
                        If tp.DocSaved = True Then
                            FrmMain.SaveTabRTF(tp)
                        Else
                            FrmMain.SaveTabAsRTF(tp)
                        End If
                    End If
                ElseIf FrmMain.ITEM_PlainText.Checked = True Then
                    If tp IsNot Nothing Then
                        If tp.DocSaved = True Then
                            FrmMain.SaveTabTXT(tp)
                        Else
                            FrmMain.SaveTabAsTXT(tp)
                        End If
                    End If
                ElseIf FrmMain.ITEM_PlainTextUni.Checked = True Then
                    If tp IsNot Nothing Then
                        If tp.DocSaved = True Then
                            FrmMain.SaveTabUNI(tp)
                        Else
                            FrmMain.SaveTabAsUNI(tp)
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next

        RefreshList()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBAR_Refresh.Click
        RefreshList()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBAR_Close.Click
        Try
            ' When the last remaining tab closes, a fresh tab replaces it so the control always
            ' keeps one page. That replacement tab's first control is treated as a RichTextBox and
            ' gets ContextMenuStrip2.
            If FrmMain.TabControl1.TabPages.Count = 1 Then
                ' With one page, the selected tab is closed whatever row is picked in the list.
                CType(FrmMain.TabControl1.SelectedTab, cTabPage).Close()
                FrmMain.NewTab()
                CType(FrmMain.TabControl1.SelectedTab.Controls(0), RichTextBox).ContextMenuStrip = FrmMain.ContextMenuStrip2
                RefreshList()
            Else

                Dim tp As cTabPage

                For I As Integer = 0 To lst.SelectedItems.Count - 1
                    tp = CType(lst.SelectedItems(I).Tag, cTabPage)
                    If tp IsNot Nothing Then
                        tp.Close()
                        ' After each close, the last remaining page becomes the selected tab.
                        FrmMain.TabControl1.SelectTab(FrmMain.TabControl1.TabPages.Count - 1)
                    End If
                Next

                RefreshList()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try

    End Sub


    ''' <summary>
    ''' A double-click runs the same path as the Activate button, including closing this form on
    ''' success.
    ''' </summary>
    Private Sub lst_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst.DoubleClick
        TBAR_Activate.PerformClick()
    End Sub

    ''' <summary>
    ''' Save is switched here together with the other two buttons, so every action needs a selected
    ''' row.
    ''' </summary>
    Private Sub lst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst.SelectedIndexChanged
        If lst.SelectedItems.Count = 0 Then
            TBAR_Activate.Enabled = False
            TBAR_Save.Enabled = False
            TBAR_Close.Enabled = False

        Else
            TBAR_Activate.Enabled = True
            TBAR_Save.Enabled = True
            TBAR_Close.Enabled = True
        End If
    End Sub
End Class
