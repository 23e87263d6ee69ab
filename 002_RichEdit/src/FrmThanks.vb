''' <summary>
''' Shows a credits dialog that lists names in a two-column details list and closes when OK is
''' clicked. On load it fills the list, copies the main form's TopMost setting, and sets the
''' caption, labels, column headers and button text. The language comes from whichever language menu
''' item on the main form is checked, tested in the order English, Turkish, Arabic. If none of the
''' three is checked, the texts set in the designer stay. All of this is read from the FrmMain
''' default instance at load time, so later changes on the main form do not reach an open dialog.
''' </summary>
Public Class FrmThanks
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles BTN_OK.Click
        Me.Close()
    End Sub

    Private Sub Thanks_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Removes any rows set in the designer, so that only the rows added below appear.
        ListView1.Items.Clear()
        ListView1.View = View.Details
        ' Applies the "Explorer" visual style to the list. Nothing is passed as the id list. The
        ' returned result is ignored.
        SetWindowTheme(ListView1.Handle, "Explorer", Nothing)

        Dim vLstItm As ListViewItem
        ' Items.Add returns the new row, whose text fills the first column; SubItems.Add fills the
        ' second column.
        vLstItm = ListView1.Items.Add("Microsoft")
        vLstItm.SubItems.Add("Visual Basic")

        Dim vLstItm2 As ListViewItem
        vLstItm2 = ListView1.Items.Add("RulerControl")
        vLstItm2.SubItems.Add("Lee Sample - Singapore")

        Dim vLstItm3 As ListViewItem
        vLstItm3 = ListView1.Items.Add("Icon Sets")
        vLstItm3.SubItems.Add("Ken Example")

        Dim vLstItm4 As ListViewItem
        vLstItm4 = ListView1.Items.Add("Notification Box")
        vLstItm4.SubItems.Add("Deniz Sample - Turkey")

        Dim vLstItm5 As ListViewItem
        vLstItm5 = ListView1.Items.Add("ToolStripTabControl")
        vLstItm5.SubItems.Add("Chris Example - Australia")

        Dim vLstItm6 As ListViewItem
        vLstItm6 = ListView1.Items.Add("DropBox")
        vLstItm6.SubItems.Add("Pat Sample - United States")

        Dim vLstItm7 As ListViewItem
        vLstItm7 = ListView1.Items.Add("iTextSharp PDF")
        vLstItm7.SubItems.Add("Minh Example - Vietnam")

        Dim vLstItm8 As ListViewItem
        vLstItm8 = ListView1.Items.Add("NetSpell - Spell Checker")
        vLstItm8.SubItems.Add("Robin Sample - Switzerland")

        Dim vLstItm9 As ListViewItem
        vLstItm9 = ListView1.Items.Add("Hidden Signal")
        vLstItm9.SubItems.Add("SampleUser - Russia")

        Dim vLstItm10 As ListViewItem
        vLstItm10 = ListView1.Items.Add("System Icons")
        vLstItm10.SubItems.Add("ScoutJet")

        Dim vLstItm31 As ListViewItem
        vLstItm31 = ListView1.Items.Add("Go TO")
        vLstItm31.SubItems.Add("Olga Example - site.example")

        Dim vLstItm11 As ListViewItem
        vLstItm11 = ListView1.Items.Add("Barcode Library")
        vLstItm11.SubItems.Add("Ravi Sample India")

        ' Copying TopMost keeps the dialog from opening behind a main form that is set to stay on
        ' top.
        If FrmMain.TopMost = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        ' Only the first checked item in this order takes effect.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then

            Me.Text = "Thanks"
            LBL_Text1.Text = "Thanks for use and support editor:"
            ' Chr(13) and Chr(10) form a CR LF pair, which splits the label across two lines.
            LBL_Text2.Text = "RichEdit compiled by ""Sam Developer""" & Chr(13) & Chr(10) & "developer@mail.example"
            ColumnHeader1.Text = "Organization"
            ColumnHeader2.Text = "Name"
            BTN_OK.Text = "OK"

        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then

            Me.Text = "Teşekkürler"
            LBL_Text1.Text = "Geliştiricileri kullandığınız ve desteklediğiniz için Teşekkür ederiz:"
            LBL_Text2.Text = "Editör ""Sam Developer"" tarafından derlendi" & Chr(13) & Chr(10) & "developer@mail.example"
            ColumnHeader1.Text = "Kurumlar"
            ColumnHeader2.Text = "İsim"
            BTN_OK.Text = "Tamam"

        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then

            Me.Text = "شكر"
            LBL_Text1.Text = "شكرا لك على استخدام وتأييد المحرر:"
            LBL_Text2.Text = "سجل من طرف ""Sam Developer"""
            ColumnHeader1.Text = "مكان"
            ColumnHeader2.Text = "اسم"
            BTN_OK.Text = "موافق"

        End If

    End Sub

    ''' <summary>
    ''' Declare Unicode together with LPWStr passes both strings as UTF-16. The Integer result is
    ''' the call's HRESULT.
    ''' </summary>
    Public Declare Unicode Function SetWindowTheme Lib "uxtheme" (ByVal hWnd As IntPtr,
         <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal textSubAppName As String,
         <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal textSubIdList As String) As Integer
End Class
