' Menu and editor event handlers for the main form, all acting on the FastColoredTextBox1 editor.
' They capture the editor to an image file, replace whitespace across the whole text, and convert
' the selected text to and from hex, decimal, octal, binary and Base64. Most conversions read
' SelectedText and assign the result back to it as their last step, so any exception leaves the
' selection untouched and is shown in a message box. The binary pair relies on LongToBinary and
' BinaryToLong. The file commands treat FaTabStripItem1.Tag as the open file's full path and read
' metadata into the form-level infoReader field. MenuItem2_Popup enables the selection-based
' commands only when something is selected.
Imports System.Globalization
Imports System.Text.RegularExpressions

Partial Public Class FrmMainForm
    Inherits System.Windows.Forms.Form

    Private Sub MenuItem103_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem103.Click
        ' The bitmap has the control's current size, so only the visible part of the editor is
        ' captured, not the whole document.
        Dim bmp As New Bitmap(FastColoredTextBox1.Width, FastColoredTextBox1.Height)
        FastColoredTextBox1.DrawToBitmap(bmp, New Rectangle(0, 0, FastColoredTextBox1.Width, FastColoredTextBox1.Height))
        Try
            Dim dlgR As New SaveFileDialog
            With dlgR
                .FileName = "CapturedImage"
                .Filter = "PNG File (*.png)|*.png|JPEG File (*.jpg)|*.jpg|BMP File (*.bmp)|*.bmp"
                Dim result As DialogResult = dlgR.ShowDialog()
                If result = Windows.Forms.DialogResult.OK Then
                    ' FilterIndex is 1-based: 2 gives JPEG, 3 gives BMP, and anything else gives
                    ' PNG. The format follows the chosen filter, not the typed extension, so
                    ' "a.png" saved with the JPEG filter holds JPEG data.
                    If .FileName.Length > 0 Then bmp.Save(.FileName, If(.FilterIndex = 2, System.Drawing.Imaging.ImageFormat.Jpeg, If(.FilterIndex = 3, System.Drawing.Imaging.ImageFormat.Bmp, System.Drawing.Imaging.ImageFormat.Png)))
                End If
            End With
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Exclamation)
        Finally
            ' The Finally disposes the bitmap whether the dialog was cancelled, the save succeeded
            ' or the save threw.
            bmp.Dispose()
        End Try
    End Sub
    Private Sub MenuItem107_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem107.Click
        ' Assigning Text rewrites the whole document, not just the selection, and each tab becomes
        ' exactly one space.
        FastColoredTextBox1.Text = FastColoredTextBox1.Text.Replace(vbTab, " ")
    End Sub

    Private Sub MenuItem108_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem108.Click
        ' Every single space becomes its own tab, so four spaces become four tabs, including
        ' spaces inside words or strings.
        FastColoredTextBox1.Text = FastColoredTextBox1.Text.Replace(" ", vbTab)
    End Sub

    Private Sub MenuItem110_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem110.Click
        ' Each space becomes a CRLF line break, so two spaces in a row produce an empty line.
        FastColoredTextBox1.Text = FastColoredTextBox1.Text.Replace(" ", vbCrLf)
    End Sub

    Private Sub MenuItem111_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem111.Click
        ' Only the LF character is matched, so a CRLF pair in the text becomes CR followed by a
        ' space.
        FastColoredTextBox1.Text = FastColoredTextBox1.Text.Replace(vbLf, " ")
    End Sub

    Private Sub MenuItem113_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem113.Click
        Try
            Dim chars As Char() = FastColoredTextBox1.SelectedText.ToCharArray()
            Dim str As String = ""
            For Each c As Char In chars
                ' Each UTF-16 code unit becomes lowercase hex followed by a space; for example
                ' "Hi" becomes "48 69 ".
                str += Convert.ToString(Convert.ToInt32(c), 16) + " "
            Next
            FastColoredTextBox1.SelectedText = str
        Catch ex As Exception
            MessageBox.Show("Conversion Error: " & ex.Message, "Conversion Error")
        End Try
    End Sub

    Private Sub MenuItem114_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem114.Click
        Try
            ' Trim drops the trailing separator written by the hex encoder, so "48 69 " splits
            ' into "48" and "69" and gives "Hi". A double space inside yields an empty token, and
            ' that token, any non-hex token, or a value above FFFF throws and is caught below.
            Dim s As String() = FastColoredTextBox1.SelectedText.Trim(" "c).Split(" "c)
            Dim str As String = ""
            For Each a As String In s
                str += Convert.ToChar(Convert.ToInt32(a, 16))
            Next
            FastColoredTextBox1.SelectedText = str
        Catch ex As Exception
            MessageBox.Show("Conversion Error: " & ex.Message, "Conversion Error")
        End Try
    End Sub

    Private Sub MenuItem116_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem116.Click
        Try
            Dim chars As Char() = FastColoredTextBox1.SelectedText.ToCharArray()
            Dim str As String = ""
            For Each c As Char In chars
                ' Same as the hex encoder but in base 10; "Hi" becomes "72 105 ".
                str += Convert.ToString(Convert.ToInt32(c), 10) + " "
            Next
            FastColoredTextBox1.SelectedText = str
        Catch ex As Exception
            MessageBox.Show("Conversion Error: " & ex.Message, "Conversion Error")
        End Try
    End Sub

    Private Sub MenuItem117_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem117.Click
        Try
            ' Decimal tokens go back to characters the same way; "72 105" becomes "Hi", and any
            ' bad token aborts the whole conversion.
            Dim s As String() = FastColoredTextBox1.SelectedText.Trim(" "c).Split(" "c)
            Dim str As String = ""
            For Each a As String In s
                str += Convert.ToChar(Convert.ToInt32(a, 10))
            Next
            FastColoredTextBox1.SelectedText = str
        Catch ex As Exception
            MessageBox.Show("Conversion Error: " & ex.Message, "Conversion Error")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a 64-character bit string, most significant bit first, by formatting the value as
    ''' hex, left-padding it to 16 digits and expanding each digit into four bits. Negative values
    ''' come out in two's complement because "X" formatting does so. With separate_bytes the bits
    ''' are grouped into eight 8-bit groups joined by single spaces (71 characters).
    ''' </summary>
    Private Function LongToBinary(ByVal long_value As Long, _
        Optional ByVal separate_bytes As Boolean = True) As String

        Dim s As String = long_value.ToString("X")
        s = s.PadLeft(16, "0")

        Dim result As String = ""
        For pos As Integer = 0 To 15
            ' Get the byte value.
            Dim byte_value As Integer = _
                Integer.Parse(s.Substring(pos, 1), _
                NumberStyles.HexNumber)

            ' The mask walks 8, 4, 2, 1, so the nybble is written high bit first; hex digit A (10)
            ' gives "1010".
            Dim mask As Integer = 8
            Dim nybble_str As String = ""
            For bit As Integer = 0 To 3
                If (byte_value And mask) <> 0 Then
                    ' This bit is 1.
                    nybble_str &= "1"
                Else
                    ' This bit is 0.
                    nybble_str &= "0"
                End If

                mask \= 2
            Next bit

            result &= nybble_str
        Next pos

        If separate_bytes Then
            ' Add spaces to separate bytes.
            Dim new_result As String = ""
            Dim i As Integer
            For i = 0 To result.Length - 8 Step 8
                new_result &= result.Substring(i, 8) & " "
            Next i
            result = new_result.Substring(0, new_result.Length - 1)
        End If

        Return result
    End Function
    ''' <summary>
    ''' Inverse of LongToBinary. It accepts an optional &amp;B prefix (any case, because of
    ''' ToUpper), removes spaces and left-pads to 64 characters. PadLeft never truncates, so only
    ''' the first 64 characters are read from longer input. Each 4-character group becomes one hex
    ''' digit, and the 16 digits are parsed as a Long, so a leading 1 bit yields a negative value.
    ''' </summary>
    Private Function BinaryToLong(ByVal binary_value As String) As Long
        binary_value = binary_value. _
            Trim(). _
            ToUpper()
        If binary_value.StartsWith("&B") Then _
            binary_value = binary_value.Substring(2)

        binary_value = binary_value. _
            Replace(" ", ""). _
            PadLeft(64, "0"c)

        Dim s As String = ""
        Dim power As Integer
        Dim nybble As Integer
        Dim bit_num As Integer
        For nybble = 0 To 15
            ' Get the nybble value.
            power = 1
            Dim nybble_value As Integer = 0
            ' bit_num runs from 3 down to 0 while power doubles, so the rightmost character of the
            ' group is worth 1. For "0101", position 3 adds 1 and position 1 adds 4, giving 5. Any
            ' character other than "1" counts as 0.
            For bit_num = 3 To 0 Step -1
                If binary_value.Substring( _
                     nybble * 4 + bit_num, 1).Equals("1") _
                Then
                    nybble_value = nybble_value + power
                End If
                power = (power << 1)
            Next bit_num
            s = s & nybble_value.ToString("X")
        Next nybble
        Return Long.Parse(s, System.Globalization.NumberStyles.HexNumber)
    End Function

    Private Sub MenuItem119_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem119.Click
        Try
            Dim original As String = FastColoredTextBox1.SelectedText
            Dim binary_result As String = ""
            Dim i As Integer
            For i = 0 To original.Length - 1
                ' Get the next character and convert.
                Dim ch As Long = Asc(original.Substring(i, 1))
                Dim temp As String = LongToBinary(ch)
                binary_result &= temp.Substring(temp.Length - 8)
            Next i
            FastColoredTextBox1.SelectedText = binary_result
        Catch ex As Exception
            MessageBox.Show("Conversion Error: " & ex.Message, "Conversion Error")
        End Try
    End Sub

    Private Sub MenuItem120_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem120.Click
        Try
            Dim binary As String = FastColoredTextBox1.SelectedText
            Dim result As String = ""
            Dim i As Integer
            For i = 0 To binary.Length - 1 Step 8
                ' Get the next character and convert.
                Dim byte_string As String = binary.Substring(i, 8)
                Dim new_value As Long = BinaryToLong(byte_string)
                ' Chr maps the byte back through the system code page, mirroring the Asc used when
                ' encoding.
                result &= Chr(new_value)
            Next i
            FastColoredTextBox1.SelectedText = result
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem122_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem122.Click
        Try
            Dim chars As Char() = FastColoredTextBox1.SelectedText.ToCharArray()
            Dim str As String = ""
            For Each c As Char In chars
                ' Octal form of each character code followed by a space; "A" (65) becomes "101 ".
                str += Convert.ToString(Convert.ToInt32(c), 8) + " "
            Next
            FastColoredTextBox1.SelectedText = str
        Catch ex As Exception
            MessageBox.Show("Conversion Error: " & ex.Message, "Conversion Error")
        End Try
    End Sub

    Private Sub MenuItem123_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem123.Click
        Try
            ' Octal tokens go back to characters; "101" becomes "A", and a token with digits 8 or
            ' 9 throws and is caught.
            Dim s As String() = FastColoredTextBox1.SelectedText.Trim(" "c).Split(" "c)
            Dim str As String = ""
            For Each a As String In s
                str += Convert.ToChar(Convert.ToInt32(a, 8))
            Next
            FastColoredTextBox1.SelectedText = str
        Catch ex As Exception
            MessageBox.Show("Conversion Error: " & ex.Message, "Conversion Error")
        End Try
    End Sub

    Private Sub MenuItem125_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem125.Click
        Try
            ' The text is encoded as UTF-8 before Base64, so "Hi" (bytes 48 69) becomes "SGk=" and
            ' non-ASCII characters survive the round trip.
            Dim toEncodeAsBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(FastColoredTextBox1.SelectedText)
            FastColoredTextBox1.SelectedText = Convert.ToBase64String(toEncodeAsBytes)
        Catch ex As Exception
            MessageBox.Show("Conversion Error: " & ex.Message, "Conversion Error")
        End Try
    End Sub

    Private Sub MenuItem126_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem126.Click
        Try
            ' Malformed Base64 (a bad character or bad padding length) throws a FormatException
            ' that is caught below. The decoded bytes are read back as UTF-8, matching the
            ' encoder.
            Dim toDecodeAsBytes As Byte() = System.Convert.FromBase64String(FastColoredTextBox1.SelectedText)
            FastColoredTextBox1.SelectedText = System.Text.Encoding.UTF8.GetString(toDecodeAsBytes)
        Catch ex As Exception
            MessageBox.Show("Conversion Error: " & ex.Message, "Conversion Error")
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only when attached with AddHandler; it makes
    ''' the selected range read-only.
    ''' </summary>
    Private Sub MenuItem127_Click(sender As System.Object, e As System.EventArgs)
        FastColoredTextBox1.Selection.ReadOnly = True
    End Sub

    Private Sub MenuItem129_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem129.Click
        If Not FastColoredTextBox1 Is Nothing Then
            FastColoredTextBox1.GoHome()
        End If
    End Sub

    Private Sub MenuItem130_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem130.Click
        If Not FastColoredTextBox1 Is Nothing Then
            FastColoredTextBox1.GoEnd()
        End If
    End Sub

    Private Sub MenuItem132_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem132.Click
        Try
            ' A tab with no path in Tag (a document never saved) does nothing here.
            If FaTabStripItem1.Tag IsNot Nothing Then
                Dim result As DialogResult
                result = MessageBox.Show("The file """ & FaTabStripItem1.Tag + Chr(34) + vbNewLine + "will be moved to your Recycle Bin folder and this document will be closed" + vbNewLine + vbNewLine + "Do you want to continue?",
                                             "Confirm",
                                              MessageBoxButtons.YesNo,
                                              MessageBoxIcon.Question)

                If result = Windows.Forms.DialogResult.Yes Then
                    ' With UICancelOption.ThrowException, cancelling the shell dialog throws, so
                    ' the Catch shows the message and NewDoc is skipped. The document is replaced
                    ' by a new one only after the file has actually gone to the Recycle Bin.
                    My.Computer.FileSystem.DeleteFile(FaTabStripItem1.Tag, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.ThrowException)
                    NewDoc()
                ElseIf result = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub MenuItem133_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem133.Click
        If Not FastColoredTextBox1 Is Nothing Then
            ' Puts the editor's RTF output on the clipboard, which keeps the syntax colouring when
            ' pasted into rich-text editors.
            Clipboard.SetText(FastColoredTextBox1.Rtf, TextDataFormat.Rtf)
        End If
    End Sub

    Private Sub FastColoredTextBox1_ZoomChanged(sender As System.Object, e As System.EventArgs) Handles FastColoredTextBox1.ZoomChanged
        ' Zoom is a percentage, so the panel reads, for example, "Zoom: 100%".
        StatusBarPanel3.Text = "Zoom: " & FastColoredTextBox1.Zoom & "%"
    End Sub

    Private Sub MenuItem137_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem137.Click
        Try
            ' The map is re-targeted and re-coloured on every toggle. If neither theme item
            ' (MenuItem150 or MenuItem152) is checked, its earlier colours stay.
            With FCTBDocMap
                .Dock = DockStyle.Fill
                .Target = FastColoredTextBox1

                If MenuItem150.Checked = True Then
                    .BackColor = Color.White
                    .ForeColor = Color.Gray
                ElseIf MenuItem152.Checked = True Then
                    .BackColor = Color.Black
                    .ForeColor = Color.White
                End If
            End With

            ' The check mark records whether the map is shown. Hiding it collapses Panel2 and
            ' removes the map from the panel's Controls without disposing it, so the next toggle
            ' can add the same control again.
            If MenuItem137.Checked = False Then
                MenuItem137.Checked = True
                SplitContainer1.Panel2.Controls.Add(FCTBDocMap)
                SplitContainer1.Panel2Collapsed = False
            Else
                MenuItem137.Checked = False
                SplitContainer1.Panel2Collapsed = True
                SplitContainer1.Panel2.Controls.Clear()
            End If
        Catch ex As Exception
            MsgBox("Failed to initialize Document Map. See detailed below:" + vbNewLine + vbNewLine + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Function GetSizeKB(ByVal filename As String) As Double
        Dim info As New System.IO.FileInfo(filename)
        ' "/" is floating-point division, so 1536 bytes gives 1.5.
        Return CDbl(info.Length / 1024)
    End Function

    Function GetSizeByte(ByVal filename As String) As Double
        Dim info As New System.IO.FileInfo(filename)
        Return CDbl(info.Length)
    End Function

    Private Sub MenuItem131_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem131.Click
        Try
            ' A tab without a file path, empty or Nothing, gets the text-only statistics in the
            ' Else branch.
            If Not FaTabStripItem1.Tag = Nothing Then
                Dim LineInfos As String = FastColoredTextBox1.LineInfos.Count
                ' Counts runs of letters, digits and underscores, so "don't stop" counts as 3
                ' words ("don", "t", "stop").
                Dim wordCount As Integer = Regex.Matches(FastColoredTextBox1.Text, "\w+").Count
                ' If the file no longer exists, reading its Length in GetSizeKB throws here, and
                ' the Catch shows the error instead of the dialog.
                Dim fileSizeInKb As Double = GetSizeKB(FaTabStripItem1.Tag)
                ' Formats to one decimal place, for example 1536 bytes gives "1.5 KB ".
                Dim fileSize As String = String.Format("{0:0.0}", fileSizeInKb) & " KB "
                infoReader = My.Computer.FileSystem.GetFileInfo(FaTabStripItem1.Tag)
                ' "Total Letters" is the full Text length, so line-break characters are counted as
                ' well.
                MsgBox("Name: " & infoReader.Name & vbNewLine +
                       "Full Path: " & FaTabStripItem1.Tag & vbNewLine +
                       "Dir Path: " & infoReader.DirectoryName & vbNewLine & vbNewLine +
                       "Created: " & infoReader.CreationTime & vbNewLine +
                                    "Modified: " & infoReader.LastWriteTime & vbNewLine +
                                    "Accessed: " & infoReader.LastAccessTime & vbNewLine & vbNewLine +
                       "File Size: " & fileSize & "(" & GetSizeByte(FaTabStripItem1.Tag) & " bytes" & ")" & vbNewLine & vbNewLine +
                       "Total Lines: " + LineInfos.ToString() + vbNewLine +
                                       "Total Words : " + wordCount.ToString() + vbNewLine +
                                       "Total Letters: " + FastColoredTextBox1.Text.Length.ToString() + vbNewLine +
                       "Selected Characters: " & FastColoredTextBox1.SelectionLength & " / " & FastColoredTextBox1.Text.Length, MsgBoxStyle.OkOnly, Nothing)
            Else
                Dim LineInfos As String = FastColoredTextBox1.LineInfos.Count
                Dim wordCount As Integer = Regex.Matches(FastColoredTextBox1.Text, "\w+").Count

                MsgBox("Total Lines: " + LineInfos.ToString() + vbNewLine +
                                       "Total Words : " + wordCount.ToString() + vbNewLine +
                                       "Total Letters: " + FastColoredTextBox1.Text.Length.ToString() + vbNewLine +
                       "Selected Characters: " & FastColoredTextBox1.SelectionLength & " / " & FastColoredTextBox1.Text.Length, MsgBoxStyle.OkOnly, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub MenuItem139_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem139.Click
        Try
            ' Copies the selected tab's title; any failure, such as no tab being selected, is
            ' silently ignored.
            My.Computer.Clipboard.SetText(TabControl1.SelectedItem.Title)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem140_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem140.Click
        Try
            ' Resolving through GetFileInfo copies the full path; a missing Tag throws and is
            ' swallowed, and the popup handler disables this item in that case.
            infoReader = My.Computer.FileSystem.GetFileInfo(FaTabStripItem1.Tag)
            My.Computer.Clipboard.SetText(infoReader.FullName)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem141_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem141.Click
        Try
            infoReader = My.Computer.FileSystem.GetFileInfo(FaTabStripItem1.Tag)
            My.Computer.Clipboard.SetText(infoReader.DirectoryName)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem2_Popup(sender As System.Object, e As System.EventArgs) Handles MenuItem2.Popup
        ' Runs each time the menu opens, so item states follow the current tab and selection. The
        ' two path-copy items need the selected tab to carry a path.
        If TabControl1.SelectedItem.Tag = Nothing Then
            MenuItem140.Enabled = False
            MenuItem141.Enabled = False
        Else
            MenuItem140.Enabled = True
            MenuItem141.Enabled = True
        End If

        ' Comparing a string to Nothing with "=" is also true for an empty string, so an empty
        ' document disables these three items.
        If FastColoredTextBox1.Text = Nothing Then
            MenuItem20.Enabled = False
            MenuItem67.Enabled = False
            MenuItem133.Enabled = False
        Else
            MenuItem20.Enabled = True
            MenuItem67.Enabled = True
            MenuItem133.Enabled = True
        End If

        ' These items, including every selection-based conversion above, are enabled only when the
        ' selection is non-empty, so those handlers are not reached from this menu with nothing
        ' selected.
        If Not FastColoredTextBox1.SelectionLength = 0 Then
            CutToolStripMenuItem2.Enabled = True
            CopyToolStripMenuItem2.Enabled = True
            DeleteToolStripMenuItem2.Enabled = True
            MenuItem147.Enabled = True
            MenuItem33.Enabled = True
            MenuItem77.Enabled = True
            MenuItem78.Enabled = True
            MenuItem113.Enabled = True
            MenuItem114.Enabled = True
            MenuItem116.Enabled = True
            MenuItem117.Enabled = True
            MenuItem119.Enabled = True
            MenuItem120.Enabled = True
            MenuItem122.Enabled = True
            MenuItem123.Enabled = True
            MenuItem125.Enabled = True
            MenuItem126.Enabled = True
            MenuItem92.Enabled = True
            MenuItem93.Enabled = True
            MenuItem24.Enabled = True
            MenuItem169.Enabled = True
            MenuItem25.Enabled = True
            MenuItem27.Enabled = True
            MenuItem96.Enabled = True
        Else
            CutToolStripMenuItem2.Enabled = False
            CopyToolStripMenuItem2.Enabled = False
            DeleteToolStripMenuItem2.Enabled = False
            MenuItem147.Enabled = False
            MenuItem33.Enabled = False
            MenuItem77.Enabled = False
            MenuItem78.Enabled = False
            MenuItem113.Enabled = False
            MenuItem114.Enabled = False
            MenuItem116.Enabled = False
            MenuItem117.Enabled = False
            MenuItem119.Enabled = False
            MenuItem120.Enabled = False
            MenuItem122.Enabled = False
            MenuItem123.Enabled = False
            MenuItem125.Enabled = False
            MenuItem126.Enabled = False
            MenuItem92.Enabled = False
            MenuItem93.Enabled = False
            MenuItem24.Enabled = False
            MenuItem169.Enabled = False
            MenuItem25.Enabled = False
            MenuItem27.Enabled = False
            MenuItem96.Enabled = False
        End If
    End Sub

    Private Sub MenuItem90_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem90.Click
        ' Folds the block covering the lines from the selection's start line to its end line
        ' (iLine is zero-based).
        FastColoredTextBox1.CollapseBlock(FastColoredTextBox1.Selection.Start.iLine, FastColoredTextBox1.Selection.End.iLine)
    End Sub

End Class
