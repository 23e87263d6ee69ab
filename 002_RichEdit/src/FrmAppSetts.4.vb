' Handlers for the application settings dialog. Most of them apply a choice at once to the main
' form's toolbar buttons or ruler control and write that choice to the INI file found by joining
' FrmMain.App_Path and IniSettingsFileName. Each option has its own section and key. The OK button
' writes the header fields and delimiter, then calls MySettings.WriteSettings and
' UserSettings.SaveUserSettings, and closes the dialog with an OK result. Selecting a tree node
' switches the tab page shown, matched by the node's text. The Explorer integration box adds or
' removes a shell link and unchecks itself when that fails.
Imports Lyquidity.UtilityLibrary.Controls

Partial Public Class FrmAppSetts
    Inherits System.Windows.Forms.Form


#Region "General Settings"
    ''' <summary>
    ''' The two header texts go to the "Headers" section and the delimiter goes to
    ''' "Header&amp;Footer". These INI writes happen before the two settings objects save. Setting
    ''' DialogResult to OK before Close lets a caller that used ShowDialog tell a confirmed dialog
    ''' from a cancelled one.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click

        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "Headers", "Header1", Me.TB_Header1.Text)
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "Headers", "Header2", Me.TB_Header2.Text)
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "Header&Footer", "HeadersDelimiter", Me.CB_Delimiter.Text)
        MySettings.WriteSettings()
        UserSettings.SaveUserSettings()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region

#Region "ToolBar"

    ''' <summary>
    ''' CheckedChanged is raised when the button becomes checked and again when it becomes
    ''' unchecked. The handler therefore runs on both transitions, and the stored value is CStr of
    ''' the current state, either "True" or "False".
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Images.CheckedChanged
        'display toolbar images
        FrmMain.TBAR_NewTab.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_OpenFile.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Save.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Print.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_CloseAll.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_MarkClean.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Find.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Replace.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Cut.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Copy.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Paste.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Undo.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Redo.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_WordWrap.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_TopMost.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_DateTime.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_FullScreen.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_ReadOnly.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Subscript.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_IncreaseIndent.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_DecreaseIndent.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Superscript.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Bold.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Italic.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Underline.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_Strikeout.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_AlignLeft.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_AlignCenter.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_AlignRight.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_BulletPoints.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_SelFontColor.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_SelBackColor.DisplayStyle = ToolStripItemDisplayStyle.Image
        FrmMain.TBAR_SelFont.DisplayStyle = ToolStripItemDisplayStyle.Image

        ' The choice is kept as a flag under its own "Images" key rather than as one shared style
        ' value. Code reading it back has to check this key and the "Text" key separately.
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "Images", CStr(Me.RB_Images.Checked))
    End Sub

    ''' <summary>
    ''' This mirrors the image handler, but it uses ToolStripItemDisplayStyle.Text, so the same
    ''' toolbar items show their captions instead of icons.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Text.CheckedChanged
        'display toolbar text
        FrmMain.TBAR_NewTab.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_OpenFile.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Save.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Print.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_CloseAll.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_MarkClean.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Find.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Replace.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Cut.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Copy.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Paste.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Undo.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Redo.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_WordWrap.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_TopMost.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_DateTime.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_FullScreen.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_ReadOnly.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Subscript.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Subscript.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_IncreaseIndent.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_DecreaseIndent.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Superscript.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Bold.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Italic.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Underline.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_Strikeout.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_AlignLeft.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_AlignCenter.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_AlignRight.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_BulletPoints.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_SelFontColor.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_SelBackColor.DisplayStyle = ToolStripItemDisplayStyle.Text
        FrmMain.TBAR_SelFont.DisplayStyle = ToolStripItemDisplayStyle.Text
        ' Written under the "Text" key in "AppSettings", alongside the "Images" flag.
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "Text", CStr(Me.RB_Text.Checked))
    End Sub
    ''' <summary>
    ''' Places the main form's ruler on its top or left edge, using the alignment type from the
    ''' imported Lyquidity controls library, and records the state under the "Top" key.
    ''' </summary>
    Private Sub RadioButton17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Top.CheckedChanged
        FrmMain.RulerControl1.RulerAlignment = enumRulerAlignment.raTopOrLeft
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "Top", CStr(Me.RB_Top.Checked))

    End Sub
    ''' <summary>
    ''' The bottom-or-right counterpart of the top handler, stored under its own "Bottom" key.
    ''' </summary>
    Private Sub RadioButton16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Bottom.CheckedChanged
        FrmMain.RulerControl1.RulerAlignment = enumRulerAlignment.raBottomOrRight
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "Bottom", CStr(Me.RB_Bottom.Checked))
    End Sub
    ''' <summary>
    ''' Each scale-mode radio button sets RulerControl1.ScaleMode and saves its own flag. Points are
    ''' stored under the "Points" key.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Points.CheckedChanged
        FrmMain.RulerControl1.ScaleMode = enumScaleMode.smPoints
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "Points", CStr(Me.RB_Points.Checked))

    End Sub
    ''' <summary>
    ''' Centimetres are saved under the key "CentimetresInches", not "Centimetres". Code that reads
    ''' this setting back must use that exact key name.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Centimetres.CheckedChanged
        FrmMain.RulerControl1.ScaleMode = enumScaleMode.smCentimetres
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "CentimetresInches", CStr(Me.RB_Centimetres.Checked))

    End Sub
    ''' <summary>
    ''' Switches the ruler scale to pixels and records the state under the "Pixels" key.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Pixels.CheckedChanged
        FrmMain.RulerControl1.ScaleMode = enumScaleMode.smPixels
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "Pixels", CStr(Me.RB_Pixels.Checked))

    End Sub
    ''' <summary>
    ''' Inches are saved under the key "Inches2", so the stored key name differs from the option
    ''' name.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Inches.CheckedChanged
        FrmMain.RulerControl1.ScaleMode = enumScaleMode.smInches
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "Inches2", CStr(Me.RB_Inches.Checked))

    End Sub
    ''' <summary>
    ''' Each of the four border handlers sets RulerControl1.BorderStyle to one Border3DStyle value
    ''' and saves a flag named after that style.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Etched.CheckedChanged
        FrmMain.RulerControl1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "Etched", CStr(Me.RB_Etched.Checked))
    End Sub
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Flat.CheckedChanged
        FrmMain.RulerControl1.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "Flat", CStr(Me.RB_Flat.Checked))
    End Sub
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_RaisedOuter.CheckedChanged
        FrmMain.RulerControl1.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "RaisedOuter", CStr(Me.RB_RaisedOuter.Checked))
    End Sub
    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Sunken.CheckedChanged
        FrmMain.RulerControl1.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "Sunken", CStr(Me.RB_Sunken.Checked))
    End Sub
    ''' <summary>
    ''' The track bar's integer Value is passed straight to the ruler's ZoomFactor. For example, a
    ''' bar at 2 sets ZoomFactor to 2. The zoom is not written to the INI file here. Any exception
    ''' is caught. A message is shown only when the English or Arabic menu item on the main form is
    ''' checked; otherwise the failure passes silently.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Try
            ' OK is enabled before the zoom assignment, so it stays enabled even if setting
            ' ZoomFactor throws.
            Me.BTN_OK.Enabled = True
            FrmMain.RulerControl1.ZoomFactor = Me.TrackBar1.Value
        Catch ex As Exception
            If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox("Nothing", MsgBoxStyle.Exclamation, "False")
            ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
                MsgBox("No chaning", MsgBoxStyle.Exclamation, "No changing")
            End If
        End Try

    End Sub

#End Region
#Region "Selected Text Editior"
    ''' <summary>
    ''' This handler and the RichEdit one only save their flag. Neither changes anything on the main
    ''' form.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_WindowsDefault.CheckedChanged
        'save to app settings
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "WindowsDefault", CStr(Me.RB_WindowsDefault.Checked))
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_RichEdit.CheckedChanged
        'save to app settings
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "AppSettings", "RichEdit", CStr(Me.RB_RichEdit.Checked))
    End Sub
#End Region

    ''' <summary>
    ''' Maps a node's display text to a fixed tab index from 0 to 9. Renaming a node or reordering
    ''' the tab pages breaks this mapping. Text that matches none of the branches leaves the current
    ''' tab as it is.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TV_Settings.AfterSelect
        If TV_Settings.SelectedNode.Text = "General" Then
            TabControl1.SelectedIndex = 0
        ElseIf TV_Settings.SelectedNode.Text = "Font" Then
            TabControl1.SelectedIndex = 1
        ElseIf TV_Settings.SelectedNode.Text = "Code" Then
            TabControl1.SelectedIndex = 2
        ElseIf TV_Settings.SelectedNode.Text = "Printing" Then
            TabControl1.SelectedIndex = 3
        ElseIf TV_Settings.SelectedNode.Text = "Status" Then
            TabControl1.SelectedIndex = 4
        ElseIf TV_Settings.SelectedNode.Text = "Debug" Then
            TabControl1.SelectedIndex = 5
        ElseIf TV_Settings.SelectedNode.Text = "Colors" Then
            TabControl1.SelectedIndex = 6
        ElseIf TV_Settings.SelectedNode.Text = "Settings" Then
            TabControl1.SelectedIndex = 7
        ElseIf TV_Settings.SelectedNode.Text = "Spellchecker" Then
            TabControl1.SelectedIndex = 8
        ElseIf TV_Settings.SelectedNode.Text = "MagicWand" Then
            TabControl1.SelectedIndex = 9
        End If
    End Sub
    ''' <summary>
    ''' If SetOpenWithLink or RemoveOpenWithLink throws, the INI write is skipped and the error
    ''' message is shown. Setting Checked to False then raises this handler again with the box
    ''' unchecked, which calls RemoveOpenWithLink and stores "False" under "AddToShell". If that
    ''' removal also throws, the box is already unchecked, so no further event follows.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_ExplorereIntegration.CheckedChanged


        Try
            If RB_ExplorereIntegration.Checked = True Then

                ShellAssociation.ShellManager.SetOpenWithLink()


            Else

                ShellAssociation.ShellManager.RemoveOpenWithLink()
            End If
            ' Runs only after the shell change succeeded, so the stored flag follows the shell
            ' state.
            FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "File Association", "AddToShell", CStr(Me.RB_ExplorereIntegration.Checked))

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Me.RB_ExplorereIntegration.Checked = False

        End Try

    End Sub

    ''' <summary>
    ''' Handled on Click rather than CheckedChanged. A user click has already toggled the box when
    ''' this runs, so Checked holds the new value. A change made to Checked in code does not raise
    ''' Click and is therefore not saved. The value is stored under "Program" with the key
    ''' "OneInstance".
    ''' </summary>
    Private Sub CheckBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_MultipleInstances.Click
        FrmMain.INIWrite(FrmMain.App_Path & IniSettingsFileName, "Program", "OneInstance", CStr(Me.CB_MultipleInstances.Checked))
    End Sub

End Class
