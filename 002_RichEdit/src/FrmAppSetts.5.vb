Partial Public Class FrmAppSetts
    Inherits System.Windows.Forms.Form

    Private Sub CheckBox3_Click(sender As Object, e As EventArgs) Handles CB_ShowConfirmation.Click
        FrmMain.INIWrite(FrmMain.App_Path & SEP.Genel.CONFIGFILE, "AppSettings", "ExitConfirmation", CB_ShowConfirmation.Checked)
    End Sub
    Private Sub CheckBox4_Click(sender As Object, e As EventArgs) Handles RB_RegisterRunCmd.Click
        ' Registers or removes the shell run command to match the button's state after the click,
        ' and only then records that state in the run-command INI.
        If RB_RegisterRunCmd.Checked = True Then
            ShellAssociation.ShellManager.SetRunCommand()
        Else
            ShellAssociation.ShellManager.RemoveRunCommand()
        End If
        FrmMain.INIWrite(FrmMain.App_Path & MSTR_FILEMMRUNCMDS, MSTR_RUNCMD, MSTR_DEFAULT, RB_RegisterRunCmd.Checked)
    End Sub
    Private Sub CheckBox5_Click(sender As Object, e As EventArgs) Handles CB_RememberLastFile.Click
        ' This option goes to a separate file, INI.ini, not the shared config file.
        FrmMain.INIWrite(FrmMain.App_Path & "\INI.ini", "INSTRUCTIONs", "enableGetMyExtAndOpenLast", CB_RememberLastFile.Checked)
    End Sub
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles LBL_Admin.Click
        ' Prepare the process to run
        Dim startInfo As New ProcessStartInfo()
        ' The "runas" verb is honored only through the shell, so UseShellExecute must stay True
        ' for the elevation prompt to appear.
        startInfo.UseShellExecute = True
        startInfo.WorkingDirectory = Environment.CurrentDirectory
        startInfo.FileName = Application.ExecutablePath
        startInfo.Verb = "runas"
        ' Start the process with administrative privileges
        Try
            ' If the user declines the elevation prompt, Process.Start throws and the handler
            ' returns, so the current instance keeps running.
            Process.Start(startInfo)
        Catch
            ' The user refused to allow privileges elevation.
            ' Do nothing and return directly ...
            Return
        End Try
        ' Reached only after the elevated copy has started, so two instances never stay open side
        ' by side.
        Application.Exit()  ' Quit itself
    End Sub
    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CB_AutoFocusNewTabs.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\Settings.ini", "OPTIONS", "FocusAfterNew", CB_AutoFocusNewTabs.Checked)
    End Sub
    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CB_AutoFocusSwapTabs.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & SEP.Genel.CONFIGFILE, "AppSettings", "AutoFocusSwapTabs", CB_AutoFocusSwapTabs.Checked)
    End Sub
    Private Sub CheckBox8_CheckedChanged(sender As Object, e As EventArgs) Handles CB_OpenLicenseRichEdit.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & SEP.Genel.CONFIGFILE, "AppSettings", "OpenLicenseRichEdit", CB_OpenLicenseRichEdit.Checked)
    End Sub
    Private Sub CheckBox9_CheckedChanged(sender As Object, e As EventArgs) Handles CB_HighlightURLs.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\Settings.ini", "OPTIONS", "WordWrapEnable", CB_HighlightURLs.Checked)
        ' Besides saving the setting, it is applied to every open tab; the typed loop variable
        ' casts each TabPage, so every page in TabControl1 must be a cTabPage.
        For Each atTab As cTabPage In FrmMain.TabControl1.TabPages
            If CB_HighlightURLs.Checked = True Then
                atTab.RTB22.DetectUrls = True
            Else
                atTab.RTB22.DetectUrls = False
            End If
        Next
    End Sub
    Private Sub CheckBox10_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ScrollVisible.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\Settings.ini", "OPTIONS", "ScrollEnable", CB_ScrollVisible.Checked)
        For Each atTab As cTabPage In FrmMain.TabControl1.TabPages
            If CB_ScrollVisible.Checked = True Then
                ' ForcedBoth shows both scroll bars even when the text fits; Both shows them only
                ' when needed.
                atTab.RTB22.ScrollBars = RichTextBoxScrollBars.ForcedBoth
            Else
                atTab.RTB22.ScrollBars = RichTextBoxScrollBars.Both
            End If
        Next
    End Sub
    Private Sub CheckBox11_CheckedChanged(sender As Object, e As EventArgs) Handles CB_UseLineNum.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\RichEdit.ini", "RichEdit Settings", "Line Numbers", CB_UseLineNum.Checked)
        ' The line-number sub-options are only enabled or disabled here; their saved values stay
        ' as they are, so they come back unchanged when line numbers are turned on again.
        If CB_UseLineNum.Checked = True Then
            CB_ShowGrid.Enabled = True
            CB_ShowMargin.Enabled = True
            CB_ShowZeros.Enabled = True
            CB_AntiAlias.Enabled = True
        Else
            CB_ShowGrid.Enabled = False
            CB_ShowMargin.Enabled = False
            CB_ShowZeros.Enabled = False
            CB_AntiAlias.Enabled = False
        End If
    End Sub
    Private Sub CheckBox12_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ShowGrid.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\RichEdit.ini", "RichEdit Settings", "GridLines", CB_ShowGrid.Checked)
    End Sub
    Private Sub CheckBox13_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ShowMargin.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\RichEdit.ini", "RichEdit Settings", "MarginLines", CB_ShowMargin.Checked)
    End Sub
    Private Sub CheckBox14_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ShowZeros.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\RichEdit.ini", "RichEdit Settings", "LineNrs_LeadingZeroes", CB_ShowZeros.Checked)
    End Sub
    Private Sub CheckBox15_CheckedChanged(sender As Object, e As EventArgs) Handles CB_AntiAlias.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\RichEdit.ini", "RichEdit Settings", "LineNrs_AntiAlias", CB_AntiAlias.Checked)
    End Sub
    Private Sub CheckBox16_CheckedChanged(sender As Object, e As EventArgs) Handles CB_AutoCopyMouseSel.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\RichEdit.ini", "RichEdit Settings", "CopyOnSelection", CB_AutoCopyMouseSel.Checked)
        ' The Ctrl-key option only matters while copy-on-selection is on, so it is greyed out
        ' otherwise.
        If CB_AutoCopyMouseSel.Checked = True Then
            CB_CTRLPressed.Enabled = True
        Else
            CB_CTRLPressed.Enabled = False
        End If
    End Sub

    Private Sub CheckBox17_CheckedChanged(sender As Object, e As EventArgs) Handles CB_CTRLPressed.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & "\RichEdit.ini", "RichEdit Settings", "AutoCopyCTRL", CB_CTRLPressed.Checked)
    End Sub

    Private Sub CheckBox18_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ShowHeader.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & SEP.Genel.CONFIGFILE, "ShowHeader", "Ayarlar", CB_ShowHeader.Checked)
    End Sub
    Private Sub CheckBox19_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ShowFooter.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & SEP.Genel.CONFIGFILE, "ShowFooter", "Ayarlar", CB_ShowFooter.Checked)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LNK_RestoreDefault1.LinkClicked
        ' Restores header 1's default layout string; header 2's default has the same parts in
        ' reverse order.
        TB_Header1.Text = "%p| |%d"
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LNK_RestoreDefault2.LinkClicked
        TB_Header2.Text = "%d| |%p"
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LNK_DesktopShortcut.LinkClicked
        DesktopShortcut.CheckShortcut()
    End Sub

    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles CB_Delimiter.KeyDown
        ' Swallowing both KeyDown and KeyPress stops typed keys from editing the delimiter text.
        e.Handled = True
    End Sub

    Private Sub ComboBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CB_Delimiter.KeyPress
        e.Handled = True
    End Sub

    Private Sub CheckBox20_CheckedChanged(sender As Object, e As EventArgs) Handles CB_EnableAutosave.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & FrmMain.AutoSaveFile, FrmMain.AutoSaveFileSection, "Enabled", CB_EnableAutosave.Checked)
        ' Turns the autosave timer on FrmMain on or off at once, together with the spinner that
        ' sets its interval.
        If CB_EnableAutosave.Checked = True Then
            FrmMain.AutoSaveTMR.Enabled = True
            NumericUpDown2.Enabled = True
        Else
            FrmMain.AutoSaveTMR.Enabled = False
            NumericUpDown2.Enabled = False
        End If
    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown2.ValueChanged
        ' The spinner holds minutes; Convert.ToInt32 rounds a decimal value, and the result is
        ' turned into milliseconds, e.g. 5 gives 5 × 60000 = 300000 ms for the timer Interval.
        Dim sayi As Integer = Convert.ToInt32(NumericUpDown2.Value)
        Dim Ayar_Val As Long = sayi * 60000
        FrmMain.AutoSaveTMR.Interval = CInt(Ayar_Val)
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RB_CurrentFile.CheckedChanged
        ' Each radio button stores its own flag, using its constant as both the section and the
        ' key.
        FrmMain.INIWrite(FrmMain.App_Path & FrmMain.AutoSaveFile, FrmMain.AutoSaveFileSave, FrmMain.AutoSaveFileSave, RB_CurrentFile.Checked)
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RB_AllOpenedFiles.CheckedChanged
        FrmMain.INIWrite(FrmMain.App_Path & FrmMain.AutoSaveFile, FrmMain.AutoSaveFileSaveAll, FrmMain.AutoSaveFileSaveAll, RB_AllOpenedFiles.Checked)
    End Sub

    Private Sub CheckBox21_CheckedChanged(sender As Object, e As EventArgs) Handles CB_LosesFocus.CheckedChanged
        ' The save-on-focus-loss flag lives in the same autosave section as the Enabled flag.
        FrmMain.INIWrite(FrmMain.App_Path & FrmMain.AutoSaveFile, FrmMain.AutoSaveFileSection, FrmMain.AutoSaveFileOpen, CB_LosesFocus.Checked)
    End Sub

End Class
