' Shows the open documents as a checked list and reports the user's choice through DialogResult
' and DocsToSave. The constructor fills the list from the given array and ticks every entry, while
' Load sets the window's captions and TopMost from the main form. Yes gathers the pages of the
' ticked rows into DocsToSave, Cancel only closes the dialog, and No disposes the form and then
' ends the whole program.
Imports System.Runtime.InteropServices


Public Class FrmSaveOnClose

    ''' <summary>
    ''' Remains Nothing unless Yes is clicked; after that it holds the pages in the order of the
    ''' checked rows.
    ''' </summary>
    Private _DocsToSave() As cTabPage

    Public Property DocsToSave() As cTabPage()
        Get
            Return Me._DocsToSave
        End Get
        Set(ByVal value As cTabPage())
            Me._DocsToSave = value
        End Set
    End Property

    ''' <summary>
    ''' Called with "explorer" on the list view's handle to give the list the Explorer visual style.
    ''' </summary>
    <DllImport("uxtheme", CharSet:=CharSet.Unicode)> _
     Public Shared Function SetWindowTheme( _
         ByVal hWnd As System.IntPtr, _
         ByVal textSubAppName As String, _
         ByVal textSubIdList As String) As Integer
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BTN_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps Yes disabled whenever no row is ticked.
    ''' </summary>
    Private Sub lst_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lst.ItemChecked
        If Me.lst.CheckedItems.Count = 0 Then
            Me.BTN_Yes.Enabled = False
        Else
            Me.BTN_Yes.Enabled = True
        End If
    End Sub

    Public Sub New(ByVal docs As cTabPage())
        ' This call is required by the designer.
        Me.InitializeComponent()
        SetWindowTheme(Me.lst.Handle, "explorer", Nothing)

        ' Add any initialization after the InitializeComponent() call.

        If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
            Me.lst.Columns.Add("File")
            Me.lst.Columns.Add("Path")
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked Then
            Me.lst.Columns.Add("Dosya")
            Me.lst.Columns.Add("Yol")
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then
            Me.lst.Columns.Add("المستندات")
            Me.lst.Columns.Add("جزئ الملف")
        End If

        ' The first column gets a third of the list width and the second gets 95 pixels more, so a
        ' list 300 wide gives columns of 100 and 195.
        Me.lst.Columns(0).Width = Me.lst.Width / 3
        Me.lst.Columns(1).Width = Me.lst.Columns(0).Width + 95
        Me.lst.MultiSelect = False

        ' Null slots in the array are skipped, so the list can be shorter than the array.
        For i As Integer = 0 To docs.GetUpperBound(0)
            If Not docs(i) Is Nothing Then
                Dim tppage As cTabPage = DirectCast(docs(i), cTabPage)
                Dim lstitem As New ListViewItem
                lstitem.Text = tppage.DocName
                lstitem.SubItems.Add(tppage.DocPath)
                ' The page is kept in Tag so that btnYes can recover it from the checked row.
                lstitem.Tag = tppage
                lstitem.ImageIndex = 0
                ' Every document starts ticked, so saving all of them is the default.
                lstitem.Checked = True
                Me.lst.Items.Add(lstitem)
            End If

        Next

        ' None keeps the dialog open until one of the buttons sets a result.
        Me.DialogResult = Windows.Forms.DialogResult.None

    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BTN_Yes.Click
        ' Sized to the number of checked rows, so three ticked rows give slots 0 to 2.
        Dim ls(lst.CheckedItems.Count - 1) As cTabPage
        For i As Integer = 0 To lst.CheckedItems.Count - 1
            ls(i) = DirectCast(lst.CheckedItems(i).Tag, cTabPage)
        Next

        Me.DocsToSave = ls
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BTN_No.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        ' After the form is disposed, End stops the application, so no later code runs.
        Me.Dispose()
        End
    End Sub

    Private Sub SaveOnClose_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        SetWindowTheme(Me.lst.Handle, "explorer", Nothing)

        ' Copies the main form's TopMost setting so the dialog follows the same always-on-top
        ' state.
        If FrmMain.TopMost Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        ' Captions use the same language check order as the constructor's columns; if none of the
        ' three language items is checked, the designer texts stay.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
            Me.Text = "Save before closing ?"
            LBL_Text.Text = "Please check the files which you need to save :"
            BTN_Yes.Text = "Yes"
            BTN_No.Text = "No"
            BTN_Cancel.Text = "Cancel"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked Then
            Me.Text = "Kapatmadan önce dökümanları kaydetmek istermisiniz ?"
            LBL_Text.Text = "Lütfen döküman kaydetmek isterseniz dosyayı işaretleyin :"
            BTN_Yes.Text = "Evet"
            BTN_No.Text = "Hayır"
            BTN_Cancel.Text = "İptal"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then
            Me.Text = "ترغب في حفظ المستندات قبل الإغلاق ؟"
            LBL_Text.Text = "الرجاء التعليم علي أي مستند تريد حفظه :"
            BTN_Yes.Text = "نعم"
            BTN_No.Text = "لا"
            BTN_Cancel.Text = "إلغاء"
        End If

    End Sub

End Class
