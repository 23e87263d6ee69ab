' Handles the main window's menu commands: view and formatting toggles, tab navigation, launching
' outside programs, and opening help documents. Toggle handlers read a menu item's Checked state,
' flip it, and apply the matching effect to the form or to the RichTextBox that is the first
' control of the selected tab. Some handlers also mirror the state onto a TBAR_ toolbar button,
' and some persist it through UserSettings.SaveUserSettings. Help commands derive a documents
' folder from Application.StartupPath. The EnableRTF value in Settings.ini then decides whether a
' document opens in an editor tab or is handed to the shell. Help and editor-launch failures show
' a message in whichever language menu item is checked.
Imports System.ComponentModel
Imports FlatTabControl
Imports System.Speech.Synthesis
Imports System.Windows.Forms
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports NetSpell.SpellChecker

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "new/edit stuf"

#End Region 'new/edit stuf

#Region "Autoprocess"

    ''' <summary>
    ''' Flips word wrap on the first control of the selected tab and keeps the menu check and
    ''' TBAR_WordWrap in step. It needs a selected tab whose first control is a RichTextBox. Unlike
    ''' the indent handlers it has no Try, so a missing tab or another control type raises its
    ''' exception out of the handler.
    ''' </summary>
    Private Sub WordWrapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_WordWrap.Click
        If Not ITEM_WordWrap.Checked Then
            ITEM_WordWrap.Checked = True
            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).WordWrap = True
            TBAR_WordWrap.Checked = True
        Else
            ITEM_WordWrap.Checked = False
            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).WordWrap = False
            TBAR_WordWrap.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The font is applied only when the dialog returns OK, so Cancel leaves the box unchanged. It
    ''' sets the control's Font rather than SelectionFont, so it targets the whole box rather than
    ''' the selection.
    ''' </summary>
    Private Sub FontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Font.Click
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Font = FontDialog1.Font
        End If
    End Sub

    ''' <summary>
    ''' Toggles bullets on the current selection and mirrors the new state onto TBAR_BulletPoints,
    ''' using the same first-control cast as word wrap.
    ''' </summary>
    Private Sub BulletStyleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_BulletStyle.Click
        If Not ITEM_BulletStyle.Checked Then
            ITEM_BulletStyle.Checked = True
            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionBullet = True
            TBAR_BulletPoints.Checked = True
        Else
            ITEM_BulletStyle.Checked = False
            CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionBullet = False
            TBAR_BulletPoints.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Adds 5 pixels to SelectionIndent per click, so three clicks from 0 give 15. Any exception,
    ''' such as no selected tab, is swallowed and the click does nothing.
    ''' </summary>
    Private Sub IncreaseIndentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_IncreaseIndent.Click
        Try
            With CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox)
                .SelectionIndent += 5
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of the increase handler: each click takes 5 pixels off, so 15 becomes 10.
    ''' Exceptions are dropped the same way.
    ''' </summary>
    Private Sub DecreaseIndentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_DecreaseIndent.Click
        Try
            With CType(TabControl1.SelectedTab.Controls.Item(0), RichTextBox)
                .SelectionIndent -= 5
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles always-on-top, mirrors it onto TBAR_TopMost, and saves settings after the flip.
    ''' Leaving full screen also reads ITEM_TopMost.Checked to restore TopMost.
    ''' </summary>
    Private Sub AlwaysOnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_TopMost.Click
        If Not ITEM_TopMost.Checked Then
            ITEM_TopMost.Checked = True
            Me.TopMost = True
            TBAR_TopMost.Checked = True
        Else
            ITEM_TopMost.Checked = False
            Me.TopMost = False
            TBAR_TopMost.Checked = False
        End If
        UserSettings.SaveUserSettings()
    End Sub

    ''' <summary>
    ''' Switches between 80% opacity and fully opaque. Unlike most view toggles here, it has no
    ''' toolbar mirror and does not call SaveUserSettings.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_TransparentMode.Click
        If Not ITEM_TransparentMode.Checked Then
            ITEM_TransparentMode.Checked = True
            Me.Opacity = 0.8
        Else
            ITEM_TransparentMode.Checked = False
            Me.Opacity = 1
        End If
    End Sub

    ''' <summary>
    ''' Entering full screen removes the border, sizes the form to the primary monitor, pins it at
    ''' the top-left and forces TopMost on. Leaving restores a sizable border and puts TopMost back
    ''' to the always-on-top choice. It then resets the form to a fixed 551 by 365, not to the size
    ''' it had before.
    ''' </summary>
    Private Sub ToggleFullScreenModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_FullScreen.Click
        If Not ITEM_FullScreen.Checked Then
            ITEM_FullScreen.Checked = True
            TBAR_FullScreen.Checked = True
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.Size = Windows.Forms.SystemInformation.PrimaryMonitorSize
            Me.Location = New Point(0, 0)
            Me.TopMost = True
        Else
            ITEM_FullScreen.Checked = False
            TBAR_FullScreen.Checked = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.TopMost = ITEM_TopMost.Checked
            Me.Size = New Drawing.Size(551, 365)
            ' Centers within the working area. For a 1920-wide area, (1920 - 551) / 2 = 684.5, and
            ' CInt rounds half to even, giving 684.
            Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
            Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
            ' CenterToScreen positions the form once more, so the final location comes from this
            ' call rather than from the Left and Top just computed.
            CenterToScreen()
        End If
    End Sub

    ''' <summary>
    ''' Shows the settings form modally through its default instance, so the main window waits until
    ''' it closes.
    ''' </summary>
    Private Sub GeneralSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_GeneralSettings.Click
        FrmAppSetts.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CustomizeToolbar.Click
        ' Whatever CTS.ShowDialog returns is converted to text and stored in FrmFIN.TextBox3,
        ' which is how that result reaches FrmFIN.
        FrmFIN.TextBox3.Text = CTS.ShowDialog()
    End Sub

    ''' <summary>
    ''' The fixed-index tab handlers wrap the assignment in a Try that discards any exception the
    ''' tab control raises for the requested index.
    ''' </summary>
    Private Sub StTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_FirstTab.Click
        Try
            TabControl1.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Index 1 is the second tab. When fewer tabs exist, the result depends on how the tab control
    ''' treats the index, and any exception is dropped.
    ''' </summary>
    Private Sub NdTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SecondTab.Click
        Try
            TabControl1.SelectedIndex = 1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RdTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_ThirdTab.Click
        Try
            TabControl1.SelectedIndex = 2
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ThTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_FourthTab.Click
        Try
            TabControl1.SelectedIndex = 3
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Moves right only when a later tab exists. With 4 tabs and index 3 selected, 3 &lt; 3 fails
    ''' and the selection stays put, so there is no wrap to the first tab.
    ''' </summary>
    Private Sub NextPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_NextTab.Click
        If TabControl1.SelectedIndex < TabControl1.TabCount - 1 Then
            TabControl1.SelectedIndex = TabControl1.SelectedIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Stops at index 0 instead of wrapping to the last tab.
    ''' </summary>
    Private Sub PreviousPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_PerviousTab.Click
        If TabControl1.SelectedIndex > 0 Then
            TabControl1.SelectedIndex = TabControl1.SelectedIndex - 1
        End If
    End Sub

    ''' <summary>
    ''' The toolbar, format bar, status bar, ruler and ruler-value toggles share one pattern. Each
    ''' flips the menu check, sets the matching control's Visible to the same value, then saves user
    ''' settings.
    ''' </summary>
    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Toolbar.Click
        If Not ITEM_Toolbar.Checked Then
            ITEM_Toolbar.Checked = True
            ToolStrip1.Visible = True
        Else
            ITEM_Toolbar.Checked = False
            ToolStrip1.Visible = False
        End If
        UserSettings.SaveUserSettings()
    End Sub

    Private Sub FormatBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_FormatBar.Click
        If Not ITEM_FormatBar.Checked Then
            ITEM_FormatBar.Checked = True
            FormatBar.Visible = True
        Else
            ITEM_FormatBar.Checked = False
            FormatBar.Visible = False
        End If
        UserSettings.SaveUserSettings()
    End Sub

    Private Sub StatusbarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_StatusBar.Click
        If Not ITEM_StatusBar.Checked Then
            ITEM_StatusBar.Checked = True
            SS1.Visible = True
        Else
            ITEM_StatusBar.Checked = False
            SS1.Visible = False
        End If
        UserSettings.SaveUserSettings()
    End Sub

    Private Sub RulerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Ruler.Click
        If Not ITEM_Ruler.Checked Then
            ITEM_Ruler.Checked = True
            RulerControl1.Visible = True
        Else
            ITEM_Ruler.Checked = False
            RulerControl1.Visible = False
        End If
        UserSettings.SaveUserSettings()
    End Sub

    ''' <summary>
    ''' Only the check state flips and is saved; this handler changes nothing else on the form.
    ''' </summary>
    Private Sub MinimizeToTrayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_MinimizeToTray.Click
        If Not ITEM_MinimizeToTray.Checked Then
            ITEM_MinimizeToTray.Checked = True
        Else
            ITEM_MinimizeToTray.Checked = False
        End If
        UserSettings.SaveUserSettings()
    End Sub

    ''' <summary>
    ''' Shows or hides ToolStripStatusLabel3 together with the check.
    ''' </summary>
    Private Sub RulerValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_RulerValue.Click
        If Not ITEM_RulerValue.Checked Then
            ITEM_RulerValue.Checked = True
            ToolStripStatusLabel3.Visible = True
        Else
            ITEM_RulerValue.Checked = False
            ToolStripStatusLabel3.Visible = False
        End If
        UserSettings.SaveUserSettings()
    End Sub

    ''' <summary>
    ''' Starts the on-screen keyboard by program name alone, so the normal process-start search
    ''' locates it. Any failure shows the exception's own message.
    ''' </summary>
    Private Sub OnScreenKeyboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_OnScreenKeyboard.Click
        Try
            Process.Start("OSK.exe")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same launch-and-report pattern for the calculator.
    ''' </summary>
    Private Sub CalcToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Calc.Click
        Try
            Process.Start("calc.exe")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub WindowsExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_WindowsExplorer.Click
        Try
            Process.Start("explorer.exe")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the window list modelessly, so the main form stays usable while it is open.
    ''' </summary>
    Private Sub WindowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Windows.Click
        FrmWindowList.Show()
    End Sub

    Private Sub CloseAllDocumentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_CloseAllDocuments.Click
        ' Delegates to the close-all-tabs context item, so both commands run through that item's
        ' Click handler.
        CITEM_CloseAllTabs.PerformClick()
    End Sub

    Private Sub UseWriterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_SourceCodeEditor.Click
        Try
            ' Mini SC Edit.exe is expected in the same folder as this executable.
            Process.Start(IO.Path.Combine(Application.StartupPath, "Mini SC Edit.exe"))
        Catch ex As Exception
            ' The failure message follows the checked language item. If neither English nor Arabic
            ' is checked, the failure passes with no message.
            If EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox("Could not find the Source Code Editor!", MsgBoxStyle.Exclamation)
            ElseIf ArabicToolStripMenuItem.Checked = True Then
                MsgBox("تعذر الوصول إلى محرر أكواد المصدر!", MsgBoxStyle.Exclamation)
            End If
        End Try

    End Sub

#End Region 'Autoprocess

#Region "New Process Raised (Readme/ License ...etc)"

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Contents.Click
        Try
            ' String.Replace swaps every "bin" in the startup path, so C:\App\bin maps to
            ' C:\App\Help Docs(2003), and a path without "bin" is used unchanged. Readme.mht is
            ' opened by its associated program, and any failure, including a missing file, leads
            ' to the language-specific message.
            Dim ADir As String = Application.StartupPath.Replace("bin", "Help Docs(2003)")
            Process.Start(ADir & "\Readme.mht")
        Catch ex As Exception
            If EnglishdefaultToolStripMenuItem.Checked = True Then
                MsgBox("Could not find the Contents!", MsgBoxStyle.Exclamation, "স্থিতি")
            ElseIf ArabicToolStripMenuItem.Checked = True Then
                MsgBox("تعذر العثور على المحتويات!", MsgBoxStyle.Exclamation, "؟؟؟؟؟؟")
            End If
        End Try
    End Sub

    Private Sub ReadmeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Readme.Click
        Dim ADir As String = Application.StartupPath.Replace("bin", "Help Docs(2003)")
        ' When EnableRTF read from Settings.ini equals True, Readme.rtf is shown inside the
        ' editor; otherwise Readme.htm is handed to the shell. Each branch checks File.Exists
        ' first, so a missing file produces the language-specific message instead of an exception.
        If INIRead(Application.StartupPath & "\Settings.ini", "Settings", "EnableRTF", False) = True Then
            If File.Exists(ADir & "\Readme.rtf") Then
                ' ITEM_RichText is clicked before OpenTabRTF, so that item's handler has already
                ' run when the file is opened in a tab.
                ITEM_RichText.PerformClick()
                OpenTabRTF(ADir & "\Readme.rtf")
            Else
                If EnglishdefaultToolStripMenuItem.Checked = True Then
                    MsgBox("Could not find the Readme!", MsgBoxStyle.Exclamation, "Status")
                ElseIf ArabicToolStripMenuItem.Checked = True Then
                    MsgBox("تعذر العثور على قراءمي!", MsgBoxStyle.Exclamation, "التوازن")
                End If
            End If
        Else
            If File.Exists(ADir & "\Readme.htm") Then
                Process.Start(ADir & "\Readme.htm")
            Else
                If EnglishdefaultToolStripMenuItem.Checked = True Then
                    MsgBox("Could not find the Readme!", MsgBoxStyle.Exclamation, "Status")
                ElseIf ArabicToolStripMenuItem.Checked = True Then
                    MsgBox("تعذر العثور على قراءمي!", MsgBoxStyle.Exclamation, "التوازن")
                End If
            End If
        End If
    End Sub

    Private Sub LicenseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_License.Click
        Dim ADir As String = Application.StartupPath.Replace("bin", "Help Docs(2003)")
        ' Same flow as the Readme handler, using License.rtf in RTF mode and License.htm
        ' otherwise.
        If INIRead(Application.StartupPath & "\Settings.ini", "Settings", "EnableRTF", False) = True Then
            If File.Exists(ADir & "\License.rtf") Then
                ITEM_RichText.PerformClick()
                OpenTabRTF(ADir & "\License.rtf")
            Else
                If EnglishdefaultToolStripMenuItem.Checked = True Then
                    MsgBox("Could not find the License!", MsgBoxStyle.Exclamation, "Status")
                ElseIf ArabicToolStripMenuItem.Checked = True Then
                    MsgBox("تعذر العثور على الترخيص!", MsgBoxStyle.Exclamation, "التوازن")
                End If
            End If
        Else
            If File.Exists(ADir & "\License.htm") Then
                Process.Start(ADir & "\License.htm")
            Else
                If EnglishdefaultToolStripMenuItem.Checked = True Then
                    MsgBox("Could not find the License!", MsgBoxStyle.Exclamation, "Status")
                ElseIf ArabicToolStripMenuItem.Checked = True Then
                    MsgBox("تعذر العثور على الترخيص!", MsgBoxStyle.Exclamation, "التوازن")
                End If
            End If
        End If
    End Sub

    Private Sub ThanksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Thanks.Click
        ' Uses the thanks form's default instance, shown modally.
        FrmThanks.ShowDialog()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_About.Click
        ' Creates a fresh FrmAbout on each click, unlike the default instances used for the
        ' settings and thanks forms.
        Call New FrmAbout().ShowDialog()
    End Sub

    Private Sub ChangelogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITEM_Changelog.Click
        ' Uses the Help Docs folder rather than Help Docs(2003), and changes.txt in both modes.
        ' With EnableRTF True it clicks ITEM_PlainText and opens the file through OpenTabTXT.
        ' Otherwise Process.Start hands the file to the program associated with .txt files.
        Dim ADir As String = Application.StartupPath.Replace("bin", "Help Docs")
        If INIRead(Application.StartupPath & "\Settings.ini", "Settings", "EnableRTF", False) = True Then
            If File.Exists(ADir & "\changes.txt") Then
                ITEM_PlainText.PerformClick()
                OpenTabTXT(ADir & "\changes.txt")
            Else
                If EnglishdefaultToolStripMenuItem.Checked = True Then
                    MsgBox("Could not find the Changelog!", MsgBoxStyle.Exclamation, "Status")
                ElseIf ArabicToolStripMenuItem.Checked = True Then
                    MsgBox("تعذر العثور على سجل التغييرات!", MsgBoxStyle.Exclamation, "التوازن")
                End If
            End If
        Else
            If File.Exists(ADir & "\changes.txt") Then
                Process.Start(ADir & "\changes.txt")
            Else
                If EnglishdefaultToolStripMenuItem.Checked = True Then
                    MsgBox("Could not find the Changelog!", MsgBoxStyle.Exclamation, "Status")
                ElseIf ArabicToolStripMenuItem.Checked = True Then
                    MsgBox("تعذر العثور على سجل التغييرات!", MsgBoxStyle.Exclamation, "التوازن")
                End If
            End If
        End If
    End Sub

#End Region 'New Process Raised (Readme/ License ...etc)

End Class
