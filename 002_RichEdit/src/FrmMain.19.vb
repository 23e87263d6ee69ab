' Handles menu, context-menu and tab-strip events for the editor's main form. Text actions work on
' the RichTextBox that is the first control of TabControl1's selected tab. Text tools rewrite that
' box's selection in place (ROT13, clipboard swap), while export tools zip the current file from
' disk or write the tab text into a PDF, and batch save loops over every tab. Tab reordering
' shares DragStartPosition between MouseDown and MouseMove, and DragOver uses HoverTab and
' SwapBetweenPages to move pages while a tab is dragged. Several actions read the current file
' path from FrmFIN.TextBox1 and pick English or Arabic messages from whichever language menu item
' is checked.
Imports System.IO
Imports System.Text
Imports ICSharpCode.SharpZipLib.Zip
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Cipher"
    'Rotate letters by 13 characters
    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        ' Each character is handled on its own: a letter is rotated 13 places within its case
        ' range and anything else is copied as is, so running the command twice gives back the
        ' original ASCII text. Any exception is ignored by the empty Catch.
        Try
            'Declrations
            Dim Result As New StringBuilder
            ' m holds the letter's offset after rotation, 0 to 25 for ASCII letters, and b holds
            ' the code of 'a' or 'A'.
            Dim m As Integer
            Dim b As Integer
            Dim SelectedText As String = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
            For Each c As Char In SelectedText
                If Not Char.IsLetter(c) Then Result.Append(c) : Continue For
                ' CInt(True) is -1 in Visual Basic, so an uppercase letter gives 97 - (-1 * -32) =
                ' 65 ('A') and a lowercase one gives 97 - 0 = 97 ('a'); b is the base of the
                ' letter's alphabet.
                b = 97 - CInt(Char.IsUpper(c)) * -32
                ' Worked example: 'A' gives (65 - 65 + 13) Mod 26 = 13, so 'N'; 'z' gives 122 - 97
                ' + 13 = 38, and 38 Mod 26 = 12, so 97 + 12 = 109, which is 'm'. The Mod wraps
                ' offsets past 25 back to the start of the alphabet.
                m = ((Asc(c) - b) + 13) Mod 26
                Result.Append(Chr(b + m))
            Next
            ' Assigning SelectedText replaces only the selection; with nothing selected the loop
            ' adds nothing and an empty string is inserted at the caret.
            CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = Result.ToString
        Catch : End Try
    End Sub
#End Region
#Region "Search"
    'Advanced Search Google
    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_GoogleSearch.Click
        Try
            ' The selected text is appended unchanged to the string from eBtrhqJVQ(149720) and the
            ' result is passed to Process.Start, which opens it through the shell; any failure is
            ' swallowed.
            Process.Start(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(149720) & CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText)
        Catch ex As Exception
        End Try
    End Sub
    'Advanced Search The Free Ecyclopedia
    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_WikipediaSearch.Click
        Try
            ' Same pattern as the other search entries with a different prefix; an empty selection
            ' still starts the process with the bare prefix.
            Process.Start(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(149786) & CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText)
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "ZIP"
#Region "Zip By #Zip Lib"
    'Zip Function 
    Public Shared Sub ZipMain(ByVal SrcFile As String, ByVal DstFile As String, ByVal BufferSize As Integer)
        ' Writes a single-entry zip archive of SrcFile to DstFile, copying up to BufferSize bytes
        ' per step. Any exception is swallowed, so callers get no sign of failure.
        Try
            ' Declres
            Dim buffer() As Byte
            Dim s As New FileStream(SrcFile, FileMode.Open, FileAccess.Read)
            Dim d As New FileStream(DstFile, FileMode.Create, FileAccess.Write)
            ' c wraps d, so everything written to c is compressed into the destination file.
            Dim c As New ZipOutputStream(d)
            Dim x As Integer
            ' The entry is named with Path.GetFileName, so the archive holds the bare file name
            ' without its folders.
            Dim z As ZipEntry
            'Set buffer with size given by caller
            ReDim buffer(BufferSize - 1)
            'Create ZipEntry Of The File 
            z = New ZipEntry(Path.GetFileName(SrcFile))
            'put entry to stream
            c.PutNextEntry(z)
            'Read Stream
            Do
                ' Read returns the count actually filled, which can be less than the buffer on the
                ' last block, and only that many bytes are written. The loop ends after a Read
                ' returns 0, whose zero-length Write adds nothing. Example: a 10,000-byte file
                ' with a 4096-byte buffer reads 4096, 4096, 1808, then 0.
                x = s.Read(buffer, 0, buffer.Length)
                c.Write(buffer, 0, x)
            Loop While x > 0
            'Close Streams
            c.Close()
            ' c is closed before d so the zip stream can finish the archive while the file stream
            ' is still open.
            d.Close()
            s.Close()
        Catch ex As Exception
        End Try
    End Sub
    'Zip File 
    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_FileAsZip.Click
        ' Zips the file on disk at FrmFIN.TextBox1's path, not the editor text, so unsaved edits
        ' are not included. Comparing a String to Nothing with = in Visual Basic also matches an
        ' empty string, so a blank path takes the warning branch.
        Try
            'Check if file not Created 
            If FrmFIN.TextBox1.Text = Nothing Then
                ' The message follows the checked language item; if neither is checked no message
                ' appears, but the handler still exits.
                If EnglishdefaultToolStripMenuItem.Checked = True Then
                    'Msg Box if file not created yet
                    MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(149886), MsgBoxStyle.Exclamation)
                ElseIf ArabicToolStripMenuItem.Checked = True Then
                    'Msg Box if file not created yet
                    MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150050), MsgBoxStyle.Exclamation)

                End If
                Exit Sub
            Else
                'Save Dialog To Get Zip FilePath 
                Dim Save As New SaveFileDialog
                ' The suggested name is the tab caption plus a fixed string, and the path chosen
                ' in the dialog gets another fixed string appended when it is handed to ZipMain
                ' with a 4096-byte buffer.
                Save.FileName = TabControl1.SelectedTab.Text & ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150180)
                Save.Filter = ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150192)
                'Set DESKTOP Dir 
                Save.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                'If OK Then 
                If Save.ShowDialog = DialogResult.OK Then
                    'Clal ZipMain With Buffer Size:4096
                    ZipMain(FrmFIN.TextBox1.Text, Save.FileName & ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150246), 4096)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region
#End Region
#Region "Save As.."
    'Save All Files As ..
    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_AllFilesAs.Click
        ' The format is checked for each tab in the order RichText, PlainText, PlainTextUni; the
        ' first checked item wins, and with none checked nothing is saved. An exception from any
        ' save ends the loop, leaving later tabs unsaved.
        Try
            'Save each tab with selected format 
            For Each tabForSave As cTabPage In TabControl1.TabPages
                If ITEM_RichText.Checked = True Then
                    'RTF
                    SaveTabAsRTF(tabForSave)
                ElseIf ITEM_PlainText.Checked = True Then
                    'TXT
                    SaveTabAsTXT(tabForSave)
                ElseIf ITEM_PlainTextUni.Checked = True Then
                    'Unicode TXT
                    SaveTabAsUNI(tabForSave)
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub
#End Region
    'Double click to close tab 
    Private Sub TabControl1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.DoubleClick
        ' The If converts INIRead's result to Boolean; when it is true the double-click is routed
        ' through CITEM_CloseTab, so closing runs the same code as the context menu.
        If INIRead(Application.StartupPath & ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150258), ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150288), ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150312), ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150352)) Then
            CITEM_CloseTab.PerformClick()
        Else : Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The tooltip shows FrmFIN.TextBox1's path and is set on the selected tab, whichever header
    ''' the pointer is over.
    ''' </summary>
    Private Sub TabControl1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.MouseHover
        Try
            'File path tooltip 
            TabControl1.SelectedTab.ToolTipText = FrmFIN.TextBox1.Text
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Records where the button went down; MouseMove measures the drag threshold from this point.
    ''' </summary>
    Private Sub TabControl1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl1.MouseDown
        DragStartPosition = New Point(e.X, e.Y)
    End Sub
    'When Mouse Move
    Private Sub TabControl1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl1.MouseMove
        'Check Left Mouse Button
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        'Declares 
        Dim tabMD As CTabPage
        'Size Arrange 
        Dim dragRegion As New System.Drawing.Rectangle(DragStartPosition, Size.Empty)
        ' Rectangle.Inflate(Size) grows each side by the given width and height, so the region is
        ' centred on the start point. Example: with DragSize 4 by 4 and a start at (100,10) the
        ' region begins at (96,6) with size 8 by 8, and a move to (105,10) lies outside it.
        dragRegion.Inflate(SystemInformation.DragSize)
        'Get Hover Tab
        tabMD = HoverTab()
        'Check if not Nothing
        If tabMD IsNot Nothing Then
            ' A drag starts only when the pointer is over a tab header and has left the region;
            ' DoDragDrop carries that page as CTabPage data, which DragOver looks for.
            If Not dragRegion.Contains(e.X, e.Y) Then
                TabControl1.DoDragDrop(tabMD, System.Windows.Forms.DragDropEffects.All)
            End If
        End If

        DragStartPosition = Point.Empty
    End Sub

    ''' <summary>
    ''' Runs repeatedly during a drag, so pages are reordered live while the pointer moves rather
    ''' than on drop.
    ''' </summary>
    Private Sub TabControl1_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TabControl1.DragOver
        'Declare 
        Dim tabHover As CTabPage
        ' HoverTab uses the current cursor position, not the event's coordinates.
        tabHover = HoverTab()
        Dim tabMD As CTabPage
        If tabHover Is Nothing Then
            ' Outside every tab header any drop effect is allowed.
            e.Effect = DragDropEffects.All
        Else
            'check formatet data
            If e.Data.GetDataPresent(GetType(CTabPage)) Then
                'if tab is SHIFT MOVE DRAG Mode 
                e.Effect = DragDropEffects.Move
                'reset ,get new page data
                tabMD = CType(e.Data.GetData(GetType(CTabPage)), CTabPage)
                ' Hovering the dragged tab over its own header changes nothing.
                If tabHover Is tabMD Then Exit Sub
                'Rec define
                Dim rec As System.Drawing.Rectangle = TabControl1.GetTabRect(TabControl1.TabPages.IndexOf(tabHover))
                ' Shrinking the header by 3 pixels on each side means the swap fires only once the
                ' pointer is inside the target header, not on its border; e.X and e.Y are screen
                ' coordinates, hence PointToClient. Example: a header 80 by 20 at (0,0) becomes
                ' (3,3) with size 74 by 14.
                rec.Inflate(-3, -3)
                'Swap if has new location
                If rec.Contains(TabControl1.PointToClient(New Point(e.X, e.Y))) Then
                    SwapBetweenPages(tabMD, tabHover)
                    ' After the swap the dragged page is reselected so it stays active at its new
                    ' position.
                    TabControl1.SelectedTab = tabMD
                End If
            End If
        End If
    End Sub

    Private Sub TabControl1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TabControl1.DragEnter
        ' File-drop data is shown as Move, and any other data as Copy.
        e.Effect = If(e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop), DragDropEffects.Move, DragDropEffects.Copy)
    End Sub
    'Drag and Drop File(s) To Open 
    Private Sub TabControl1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TabControl1.DragDrop
        ' Dropped paths arrive as a String array; data without file-drop content gives Nothing,
        ' the For Each then throws, and the Catch swallows it.
        Try
            Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
            For Each fileforDrop As String In files
                ' BeginInvoke queues each NewTab call to run after this handler returns, so the
                ' files are opened once the drop event has finished.
                Me.BeginInvoke(New MethodInvoker(Sub()
                    NewTab(fileforDrop, True, True)
                End Sub))
            Next
        Catch ex As Exception
        End Try
    End Sub
    'Get Hover Tab location
    Private Function HoverTab() As TabPage
        ' Returns the first tab whose header rectangle contains the cursor, converted from screen
        ' to client coordinates, or Nothing when the cursor is over no header.
        For i As Integer = 0 To TabControl1.TabCount - 1
            If TabControl1.GetTabRect(i).Contains(TabControl1.PointToClient(Cursor.Position)) Then Return TabControl1.TabPages(i)
        Next
        Return Nothing
    End Function
    'Swap between pages 
    Private Sub SwapBetweenPages(ByVal tp1 As TabPage, ByVal tp2 As TabPage)
        ' Both indexes are read before either move, since the first move shifts the pages and
        ' changes the index IndexOf would return.
        Dim indexTab1 As Integer = TabControl1.TabPages.IndexOf(tp1)
        Dim indexTab2 As Integer = TabControl1.TabPages.IndexOf(tp2)

        ' Each page is taken out and put in at the other's place (Mono's TabPages(i) = page drops a page).
        TabControl1.TabPages.Remove(tp2)
        ' Example with pages A, B, C, tp1 = A (0) and tp2 = C (2): removing C and inserting it at
        ' 0 gives C, A, B; removing A and inserting it at 2 gives C, B, A. Adjacent pages A (0)
        ' and B (1) end as B, A, C.
        TabControl1.TabPages.Insert(indexTab1, tp2)
        TabControl1.TabPages.Remove(tp1)
        TabControl1.TabPages.Insert(indexTab2, tp1)
    End Sub
    'Change TabPage Index or Selected 
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Title and status are refreshed before the optional focus step so they reflect the newly
        ' selected page; any error is swallowed.
        Try
            'Change Title According to New Selected Page
            UpdateTitle()
            'Update Settings 
            UpdateBoxStatus()
            'Check first INI_Config autofocus 
            If INIRead(Application.StartupPath & ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150366), ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150396), ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150418), ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150450)) Then
                ' Gated by a setting read through INIRead; when true, keyboard focus moves into
                ' the new tab's text box.
                CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub
    'Advanced Search Ask.FM
    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_AskfmSearch.Click
        Try
            ' Same prefix-plus-selection pattern as the other search entries, with its own prefix
            ' string.
            Process.Start(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150462) & CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText)
        Catch ex As Exception
        End Try
    End Sub
    'Advanced Search Yahoo
    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_YahooSearch.Click
        Try
            ' Same pattern again; the selection is appended without any encoding.
            Process.Start(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150530) & CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText)
        Catch ex As Exception
        End Try
    End Sub
    'Save current tab as PDF
    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_FileAsPDF.Click
        ' The margins are left, right, top and bottom in points, so text sits 40 points in from
        ' the sides and top and runs to 10 points from the bottom of each A4 page.
        Dim doc As New iTextSharp.text.Document(PageSize.A4, 40, 40, 40, 10)
        Dim saveDialogPDF As New SaveFileDialog
        saveDialogPDF.Filter = ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150600)
        ' Trim removes asterisk characters from both ends of the caption before it is offered as
        ' the file name.
        saveDialogPDF.FileName = TabControl1.SelectedTab.Text.Trim(New Char() {"*"c})
        Dim result As DialogResult = saveDialogPDF.ShowDialog
        If result = DialogResult.OK Then
            If saveDialogPDF.FileName = "" Then
                Exit Sub
            Else
                Try
                    ' GetInstance ties the writer to doc and the new file and must come before
                    ' doc.Open, so that content added afterwards is written to that file; the
                    ' dialog path gets a fixed string appended.
                    Dim Writer As iTextSharp.text.pdf.PdfWriter = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, New System.IO.FileStream(saveDialogPDF.FileName & ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150680), System.IO.FileMode.Create))

                    doc.Open()
                    Dim mainText As New Paragraph()
                    Dim space As Single = 1
                    ' The font is loaded from a file path under Application.StartupPath, with the
                    ' encoding from eBtrhqJVQ(150726), and embedded in the PDF.
                    mainText.Font = FontFactory.GetFont(Application.StartupPath & ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150692), ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150726), BaseFont.EMBEDDED)
                    ' Only the plain Text of the box is exported, so RTF formatting such as fonts
                    ' and colours is not carried over.
                    mainText.Add(New Chunk(CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Text))
                    doc.Add(mainText)
                    doc.Close()
                Catch dex As iTextSharp.text.DocumentException
                    ' Specific exceptions are caught before the general one; each shows its
                    ' message in a box.
                    MessageBox.Show(dex.Message)
                Catch ioex As System.IO.IOException
                    MessageBox.Show(ioex.Message)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    ' Finally runs after the Close in the Try block as well as on every error
                    ' path, so the document is closed whichever way the block ends.
                    doc.Close()
                End Try
            End If
        End If
    End Sub

    'Swap With ClipBoard 
    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SwapWithClipborad.Click
        'Swap With Clipboard 
        'It will swap the Selected Text with Windows clipboard 
        Try
            ' Both values are read first, and the selection is kept in originalText before it is
            ' overwritten.
            Dim clipboardContent As String = Clipboard.GetText
            Dim selectedText As String = CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText
            Dim originalText As String = selectedText
            ' When the clipboard holds no text the selection is left untouched and only a warning
            ' in the checked language is shown.
            If Not Clipboard.ContainsText Then
                If EnglishdefaultToolStripMenuItem.Checked = True Then
                    MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150750), MsgBoxStyle.Exclamation)
                ElseIf ArabicToolStripMenuItem.Checked = True Then
                    MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150792), MsgBoxStyle.Exclamation)
                End If
                Exit Sub
            Else
                ' The selection is replaced with the clipboard text first, then the saved
                ' selection goes onto the clipboard, so neither value is lost in the exchange.
                CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = clipboardContent
                Clipboard.SetText(originalText)
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Full Text Search Area 
    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_FindInFiles.Click
        ' Shown modally, so the main form waits until the dialog closes; the next two dialogs work
        ' the same way.
        FrmFindinFiles.ShowDialog()
    End Sub
    'Merge Text Files 
    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_MergeFiles.Click
        FrmMergeFile.ShowDialog()
    End Sub
    'Rename Tab
    Private Sub MenuItem49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_RenameTab.Click
        FrmRenameTab.ShowDialog()
    End Sub
    'Open Action Buttons 
    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_OpenInExplorer.Click
        Try
            ' Starts the program named by eBtrhqJVQ(150844) with an argument string that ends with
            ' the current file path; if starting it fails, a warning in the checked language is
            ' shown.
            Process.Start(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150844), ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150872) & FrmFIN.TextBox1.Text)
        Catch ex As Exception
            If EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(150892), MsgBoxStyle.Exclamation)
            ElseIf ArabicToolStripMenuItem.Checked = True Then
                MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151018), MsgBoxStyle.Exclamation)
            End If
        End Try
    End Sub
    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_OpenInCMD.Click
        Try


            ' This action checks TextBox2 rather than TextBox1; when it is empty only a warning is
            ' shown.
            If FrmFIN.TextBox2.Text = Nothing Then

                If EnglishdefaultToolStripMenuItem.Checked = True Then
                    MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151098), MsgBoxStyle.Exclamation)
                ElseIf ArabicToolStripMenuItem.Checked = True Then
                    MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151224), MsgBoxStyle.Exclamation)
                End If
                Exit Sub
            Else

                ' The lines are gathered in order, with TextBox2's text appended to the fourth,
                ' then written to a file under Application.StartupPath before Process.Start
                ' launches a path there.
                Dim sb As New System.Text.StringBuilder
                sb.AppendLine(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151304))
                sb.AppendLine(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151326))
                sb.AppendLine(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151374))
                sb.AppendLine(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151426) & FrmFIN.TextBox2.Text)
                sb.AppendLine(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151442))
                sb.AppendLine(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151458))
                IO.File.WriteAllText(Application.StartupPath & ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151472), sb.ToString)
                sb.AppendLine(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151518))
                Process.Start(Application.StartupPath & ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151528))


            End If
        Catch ex As Exception
            ' Unlike most handlers here, errors are reported with the exception's own message.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_Reload.Click
        ' Context-menu reload forwards to the main menu item, so both run the same handler.
        ITEM_ReloadFromDisk.PerformClick()
    End Sub
    Private Sub MenuItem54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_DocSummary.Click
        ' Forwards to ITEM_Summary in the same way.
        ITEM_Summary.PerformClick()
    End Sub

#Region "CONTEXT MENU COPY PASTE CUT SELECT DELETE"
    'Tab Menu Cut
    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_Cut.Click
        ' The context-menu edit actions act directly on the selected tab's box instead of
        ' forwarding to main menu items.
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Cut()
    End Sub
    'Tab Menu Copy
    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_Copy.Click
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Copy()
    End Sub
    'Tab Menu Paste 
    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_Paste.Click
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).Paste()
    End Sub
    'Tab Menu Delete 
    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_Delete.Click
        ' Setting SelectedText to an empty string deletes the selection without touching the
        ' clipboard, unlike Cut.
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectedText = ""
    End Sub
    'Tab Menu Select All 
    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_SelectAll.Click
        CType(TabControl1.SelectedTab.Controls(0), RichTextBox).SelectAll()
    End Sub
#End Region

    'Convert Text to UPPER CASE VIA CONTEXT MENU
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_UpperCase.Click
        ' The context-menu conversions forward to main menu items with PerformClick, so each
        ' conversion is coded once and both menus behave alike.
        ITEM_UpperCase.PerformClick()
    End Sub
    'Convert Text to LOWER CASE VIA CONTEXT MENU
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_LowerCase.Click
        ITEM_LowerCase.PerformClick()
    End Sub
    'Convert First Letter To The UPPER & rest To The LOWER CASE VIA CONTEXT MENU
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_SentenceCase.Click
        ITEM_SentenceCase.PerformClick()
    End Sub
    'Convert To Title Text 
    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_TitleCase.Click
        ITEM_TitleCase.PerformClick()
    End Sub
    'Convert To INVERT Text
    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_InvertedCase.Click
        ITEM_InvertedCase.PerformClick()
    End Sub
    'Convert To Reversed Text
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_ReversedCase.Click
        ITEM_ReversedCase.PerformClick()
    End Sub
    'Context menu convert tab text *ASCII -> BIN<-* 
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ASCIIBINToolStripMenuItem1.Click
        ' The binary conversions forward the same way, to the main menu items without the trailing
        ' 1.
        ASCIIBINToolStripMenuItem.PerformClick()
    End Sub
    'Context menu convert tab text *BIN -> ASCII<-* 
    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BINASCIIToolStripMenuItem1.Click
        BINASCIIToolStripMenuItem.PerformClick()
    End Sub
    'Find To Tab Menu 
    Private Sub FindToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_Find.Click
        ' Find, Replace, swap and undo also forward; the handler behind ITEM_SwapWithClipborad is
        ' the clipboard swap above.
        ITEM_Find.PerformClick()
    End Sub
    'Replace Tab Menu 
    Private Sub ReplaceToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_Replace.Click
        ITEM_Replace.PerformClick()
    End Sub
    Private Sub SwapWithClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_SwapWithClipboard.Click
        ITEM_SwapWithClipborad.PerformClick()
    End Sub
    Private Sub UndoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_Undo.Click
        ITEM_Undo.PerformClick()
    End Sub
    Private Sub MenuItem57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CITEM_ClearReadOnlyFlag.Click
        ' Works on the file at FrmFIN.TextBox1's path; a blank path shows a warning in the checked
        ' language and stops.
        Try
            If FrmFIN.TextBox1.Text = Nothing Then

                If EnglishdefaultToolStripMenuItem.Checked = True Then


                    MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151574), MsgBoxStyle.Exclamation)
                ElseIf ArabicToolStripMenuItem.Checked = True Then
                    MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151708), MsgBoxStyle.Exclamation)
                End If
                Exit Sub
            Else

                Dim x As String = FrmFIN.TextBox1.Text
                '// Store whether file is read-only...
                Dim z As Boolean = IsFileReadOnly(x)

                ' Only a read-only file is changed: the attribute is cleared and an information
                ' message confirms it; otherwise an exclamation message reports that it was
                ' already editable.
                If z Then
                    '	// If file is read-only then try to Reset it to editable...
                    SetFileReadAccess(FileName:=x, SetReadOnly:=False)
                    If EnglishdefaultToolStripMenuItem.Checked = True Then
                        MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151806), MsgBoxStyle.Information)
                    ElseIf ArabicToolStripMenuItem.Checked = True Then
                        MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151870), MsgBoxStyle.Information)
                    End If
                Else
                    '// Report that the file is an already editable file...
                    If EnglishdefaultToolStripMenuItem.Checked = True Then
                        MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(151918), MsgBoxStyle.Exclamation)
                    ElseIf ArabicToolStripMenuItem.Checked = True Then
                        MsgBox(ekI1ilMRELhtSOAtZU.eejtfkcrlGw2SwoiQ6.eBtrhqJVQ(152012), MsgBoxStyle.Exclamation)
                    End If
                    Exit Sub
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sets or clears the read-only attribute through FileInfo.IsReadOnly, which applies the change
    ''' to the file itself.
    ''' </summary>
    Public Sub SetFileReadAccess(FileName As String, SetReadOnly As Boolean)
        Dim fInfo As New FileInfo(FileName)
        fInfo.IsReadOnly = SetReadOnly
    End Sub
    ''' <summary>
    ''' Reads the attribute from the file system on each call, so it reflects changes made outside
    ''' the editor.
    ''' </summary>
    Public Function IsFileReadOnly(FileName As String) As Boolean
        Dim fInfo As New FileInfo(FileName)
        Return fInfo.IsReadOnly
    End Function
End Class
