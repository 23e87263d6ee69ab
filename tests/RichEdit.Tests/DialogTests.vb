''' <summary>Issue 12: each secondary form of RichEdit does its jobs from where the main window opens it.</summary>
Public Class DialogTests
    Private Const NoWelcome As String = "[Program]" & vbCrLf & "ShowWelcome=True" & vbCrLf
    Private Shared failure As Exception

    ''' <summary>Starts RichEdit at its main window, runs the body with it and the document of its tab, and closes it.</summary>
    Private Shared Sub WithMain(ByVal body As Action(Of RichEdit.FrmMain, RichTextBox))
        Ui.Run(Sub()
                   Try
                       failure = Nothing
                       Dim main = DirectCast(Ui.Start(NoWelcome), RichEdit.FrmMain)
                       body(main, Ui.Editor(main))
                       If failure IsNot Nothing Then Throw failure
                   Finally
                       Ui.Close()
                   End Try
               End Sub)
    End Sub

    ''' <summary>Acts on the next form of type T once it shows (as a user would on a modal dialog); call BEFORE the action that opens it.</summary>
    Private Shared Sub OnShown(Of T As Form)(ByVal act As Action(Of T))
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim form = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                   If form Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       act(form)
                                   Catch ex As Exception
                                       failure = ex
                                       form.Close()
                                   End Try
                               End Sub
        timer.Start()
    End Sub

    Private Shared Function TempDir() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "re12_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    <Fact>
    Public Sub GoLineMovesTheCaretToTheTypedLineAndIgnoresALineOutOfRange()
        WithMain(Sub(main, doc)
                     doc.Text = "one" & vbLf & "two" & vbLf & "three"
                     OnShown(Of RichEdit.FrmGoLine)(Sub(f)
                                                        Ui.Type(f.txtLine, "x3")
                                                        Assert.Equal("3", f.txtLine.Text)
                                                        f.BTN_GoTo.PerformClick()
                                                    End Sub)
                     main.ITEM_GoTo.PerformClick()
                     Assert.Equal(8, doc.SelectionStart)
                     doc.SelectionStart = 0
                     OnShown(Of RichEdit.FrmGoLine)(Sub(f)
                                                        f.txtLine.Text = "9"
                                                        f.BTN_GoTo.PerformClick()
                                                    End Sub)
                     main.ITEM_GoTo.PerformClick()
                     Assert.Equal(0, doc.SelectionStart)
                 End Sub)
    End Sub

    <Fact>
    Public Sub MaxLengthIsSetAndANumberTooBigIsRefused()
        WithMain(Sub(main, doc)
                     Dim invalid As Boolean
                     OnShown(Of RichEdit.FrmMaxL)(Sub(f)
                                                      f.TextBox1.Text = "3000000000"
                                                      f.BTN_OK.PerformClick()
                                                      invalid = f.LBL_Invalid.Visible
                                                      f.TextBox1.Text = "50"
                                                      f.BTN_OK.PerformClick()
                                                  End Sub)
                     main.ITEM_MaxTextLength.PerformClick()
                     Assert.True(invalid)
                     Assert.Equal(50, doc.MaxLength)
                 End Sub)
    End Sub

    <Fact>
    Public Sub RenameTabRenamesAndABlankTitleCannotBeConfirmed()
        WithMain(Sub(main, doc)
                     Dim blankEnabled As Boolean = True
                     OnShown(Of RichEdit.FrmRenameTab)(Sub(f)
                                                           f.TextBox1.Text = "   "
                                                           blankEnabled = f.BTN_Confirm.Enabled
                                                           f.TextBox1.Text = "Notes"
                                                           f.BTN_Confirm.PerformClick()
                                                       End Sub)
                     main.CITEM_RenameTab.PerformClick()
                     Assert.False(blankEnabled)
                     Assert.Equal("Notes", DirectCast(main.TabControl1.SelectedTab, RichEdit.cTabPage).DocName)
                     Assert.StartsWith("Notes", main.TabControl1.SelectedTab.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ConversionPanelShowsTheCodesAndRot13OfTypedText()
        WithMain(Sub(main, doc)
                     Dim shown As String() = Nothing
                     OnShown(Of RichEdit.FrmConverPanel)(Sub(f)
                                                             f.TB_ASC.Text = "Ab"
                                                             shown = {f.TB_DEC.Text, f.TB_HEX.Text, f.TB_BIN.Text, f.TB_OCT.Text, f.TB_ROT13.Text}
                                                             f.BTN_OK.PerformClick()
                                                         End Sub)
                     main.ITEM_ConvPanel.PerformClick()
                     Assert.Equal({"6598", "4162", "10000011100010", "101142", "No"}, shown)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AppendFileAddsAFileAtTheStartOrEndAndKeepsTheChoice()
        WithMain(Sub(main, doc)
                     doc.Text = "B"
                     Dim ini = Ui.Setting("RichEditSettings.ini")
                     File.Delete(ini)
                     OnShown(Of RichEdit.FrmAppendFile)(Sub(f)
                                                            Assert.False(f.BTN_Append.Enabled)
                                                            f.RB_AddToBegining.Checked = True
                                                            f.TB_Text.Text = "A"
                                                            f.BTN_Append.PerformClick()
                                                        End Sub)
                     main.ITEM_AppendFile.PerformClick()
                     Assert.Equal("A" & vbLf & vbLf & "B", doc.Text.Replace(vbCr, ""))
                     OnShown(Of RichEdit.FrmAppendFile)(Sub(f)
                                                            Assert.True(f.RB_AddToBegining.Checked)
                                                            f.RB_AddToEnd.Checked = True
                                                            f.TB_Text.Text = "C"
                                                            f.BTN_Append.PerformClick()
                                                        End Sub)
                     main.ITEM_AppendFile.PerformClick()
                     Assert.Equal("A" & vbLf & vbLf & "B" & vbLf & vbLf & "C", doc.Text.Replace(vbCr, ""))
                     Assert.Contains("AddToEnd=True", File.ReadAllText(ini))
                 End Sub)
    End Sub

    <Fact>
    Public Sub InsertUrlAtTheCaretOrAppendedKeepsTheChoice()
        WithMain(Sub(main, doc)
                     ' The options go to a Settings folder, which the INI functions do not make.
                     Directory.CreateDirectory(Ui.Setting("Settings"))
                     doc.Text = "ab"
                     doc.Select(1, 0)
                     OnShown(Of RichEdit.FrmInsURL)(Sub(f)
                                                        Assert.False(f.BTN_Insert.Enabled)
                                                        f.RB_InsertAtCursor.Checked = True
                                                        f.ComboBox2.SelectedIndex = 0
                                                        f.TextBox2.Text = "example"
                                                        f.ComboBox1.Text = ".org"
                                                        f.CB_CloseAfter.Checked = True
                                                        f.BTN_Insert.PerformClick()
                                                    End Sub)
                     main.ITEM_URL.PerformClick()
                     Dim prefix = RichEdit.My.MyProject.Forms.FrmInsURL.ComboBox2.Items(0).ToString()
                     Assert.Equal("a" & prefix & "example.org" & "b", doc.Text)
                     OnShown(Of RichEdit.FrmInsURL)(Sub(f)
                                                        Assert.True(f.RB_InsertAtCursor.Checked)
                                                        f.RB_AppendExisting.Checked = True
                                                        f.ComboBox2.SelectedIndex = 0
                                                        f.TextBox2.Text = "x"
                                                        f.ComboBox1.Text = ".net"
                                                        f.CB_CloseAfter.Checked = True
                                                        f.BTN_Insert.PerformClick()
                                                    End Sub)
                     main.ITEM_URL.PerformClick()
                     Assert.EndsWith("b<a href=" & prefix & "x.net", doc.Text)
                     Assert.Contains("Append To Existing=True", File.ReadAllText(Ui.Setting("Settings/RichEdit2.ini")))
                 End Sub)
    End Sub

    <Fact>
    Public Sub TimeDateInsertsTheChosenFormatAtTheCaretOrAppended()
        WithMain(Sub(main, doc)
                     doc.Text = "ab"
                     doc.Select(1, 0)
                     Dim chosen As String = Nothing
                     OnShown(Of RichEdit.FrmTimeDate)(Sub(f)
                                                          Assert.False(f.BTN_Insert.Enabled)
                                                          f.RB_InsertAtCursor.Checked = True
                                                          f.CB_CloseAfter.Checked = True
                                                          f.lstFormats.SelectedIndex = 0
                                                          chosen = f.lstFormats.SelectedItem.ToString()
                                                          f.BTN_Insert.PerformClick()
                                                      End Sub)
                     main.TBAR_DateTime.PerformClick()
                     Assert.Equal("a" & chosen & "b", doc.Text)
                     OnShown(Of RichEdit.FrmTimeDate)(Sub(f)
                                                          f.RB_Append.Checked = True
                                                          f.CB_CloseAfter.Checked = True
                                                          f.lstFormats.SelectedIndex = 1
                                                          chosen = f.lstFormats.SelectedItem.ToString()
                                                          f.BTN_Insert.PerformClick()
                                                      End Sub)
                     main.TBAR_DateTime.PerformClick()
                     Assert.EndsWith(chosen, doc.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ClipsPasteWithOrWithoutANewLineAndAnEmptyClipCannotBePasted()
        WithMain(Sub(main, doc)
                     doc.Text = "clip"
                     doc.SelectAll()
                     main.CITEM_CopyTo2.PerformClick()
                     main.ITEM_ClearAll.PerformClick()
                     doc.SelectAll()
                     main.CITEM_CopyTo1.PerformClick()
                     doc.Text = ""
                     Dim emptyEnabled As Boolean = True
                     OnShown(Of RichEdit.FrmShowClips)(Sub(f)
                                                           emptyEnabled = f.BTN_Paste2.Enabled
                                                           f.CB_CloseAfter.Checked = False
                                                           f.CB_NewLine.Checked = True
                                                           f.BTN_Paste1.PerformClick()
                                                           f.CB_CloseAfter.Checked = True
                                                           f.CB_NewLine.Checked = False
                                                           f.BTN_Paste1.PerformClick()
                                                       End Sub)
                     main.ITEM_ViewAll.PerformClick()
                     Assert.False(emptyEnabled)
                     Assert.Equal("clip" & vbLf & "clip", doc.Text.Replace(vbCr, ""))
                 End Sub)
    End Sub
    ''' <summary>Answers the next modal message box with the button, keeping its message in the list; call BEFORE the action.</summary>
    Private Shared Sub Reply(ByVal button As String, ByVal messages As List(Of String))
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.GetType().Name = "MessageBoxForm")
                                   If box Is Nothing Then Return
                                   timer.Stop()
                                   messages.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                                   Ui.Answer(button)
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub TextFinderFindsByCaseWordAndDirectionReplacesAndKeepsItsOptions()
        WithMain(Sub(main, doc)
                     File.Delete(Ui.Setting("Settings.ini"))
                     doc.Text = "Cat cat catalog cat"
                     doc.Select(0, 0)
                     main.ITEM_Find.PerformClick()
                     Dim f = RichEdit.My.MyProject.Forms.FrmTextFinder
                     f.CB_MatchCase.Checked = False
                     f.CB_MatchWord.Checked = True
                     f.RB_Down.Checked = True
                     f.cmbFind1.Text = "cat"
                     Dim found As New List(Of Integer)
                     For i As Integer = 1 To 3
                         f.BTN_FindNext.PerformClick()
                         found.Add(doc.SelectionStart)
                     Next
                     Assert.Equal({0, 4, 16}, found)
                     f.CB_MatchCase.Checked = True
                     f.RB_Up.Checked = True
                     f.BTN_FindNext.PerformClick()
                     Assert.Equal(4, doc.SelectionStart)
                     ' Nothing more upwards: the user is told so and the selection stays.
                     Dim messages As New List(Of String)
                     Reply("OK", messages)
                     f.BTN_FindNext.PerformClick()
                     Assert.Equal({"No More Occurences of: 'cat'"}, messages)
                     Assert.Equal(4, doc.SelectionStart)
                     Dim ini = File.ReadAllText(Ui.Setting("Settings.ini"))
                     Assert.Contains("MatchCase=True", ini)
                     Assert.Contains("MatchWord=True", ini)
                     Assert.Contains("Up=True", ini)
                     ' Transparency while inactive.
                     f.CB_EnableTrans.Checked = True
                     f.TrackBar1.Value = 40
                     f.GetType().GetMethod("OnDeactivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                     Assert.Equal(0.4, f.Opacity, 2)

                     main.ITEM_Replace.PerformClick()
                     f.CB_MatchCase.Checked = False
                     f.RB_Down.Checked = True
                     f.cmbFind2.Text = "cat"
                     f.cmbReplace.Text = "dog"
                     doc.Select(0, 0)
                     f.BTN_Replace.PerformClick()
                     Assert.Equal(0, doc.SelectionStart)
                     f.BTN_Replace.PerformClick()
                     Assert.Equal("dog cat catalog cat", doc.Text)
                     Reply("OK", messages)
                     f.BTN_ReplaceAll.PerformClick()
                     Assert.Equal("dog dog catalog dog", doc.Text)
                     Assert.Equal("2 Replacement(s) Made.", messages.Last())
                 End Sub)
    End Sub

    <Fact>
    Public Sub FindInFilesSearchesAFolderTreeReplacesInTheFoundFilesAndReportsAMissingFolder()
        WithMain(Sub(main, doc)
                     Dim dir = TempDir()
                     Directory.CreateDirectory(Path.Combine(dir, "sub"))
                     File.WriteAllText(Path.Combine(dir, "a.txt"), "hello world")
                     File.WriteAllText(Path.Combine(dir, "sub", "b.txt"), "say hello")
                     File.WriteAllText(Path.Combine(dir, "c.txt"), "bye")
                     Dim messages As New List(Of String)
                     Dim listed As String() = Nothing
                     OnShown(Of RichEdit.FrmFindinFiles)(Sub(f)
                                                             f.cmbDir.Text = Path.Combine(dir, "none")
                                                             f.ComboBox1.Text = "*.txt"
                                                             f.ComboBox2.Text = "hello"
                                                             Reply("OK", messages)
                                                             f.BTN_FndNext.PerformClick()
                                                             f.cmbDir.Text = dir
                                                             Reply("OK", messages)
                                                             f.BTN_FndNext.PerformClick()
                                                             f.ComboBox3.Text = "hi"
                                                             Reply("OK", messages)
                                                             f.BTN_Replace.PerformClick()
                                                             listed = f.lstFilePaths.Items.Cast(Of String)().ToArray()
                                                             f.BTN_Close.PerformClick()
                                                         End Sub)
                     main.ITEM_FindInFiles.PerformClick()
                     Assert.Equal(3, messages.Count)
                     Assert.Contains("none", messages(0))
                     Assert.Equal({"Found in 2 files!", "Replaced in 2 files!"}, messages.Skip(1))
                     Assert.Equal(2, listed.Length)
                     Assert.Equal("hi world", File.ReadAllText(Path.Combine(dir, "a.txt")))
                     Assert.Equal("say hi", File.ReadAllText(Path.Combine(dir, "sub", "b.txt")))
                     Assert.Equal("bye", File.ReadAllText(Path.Combine(dir, "c.txt")))
                 End Sub)
    End Sub
End Class
