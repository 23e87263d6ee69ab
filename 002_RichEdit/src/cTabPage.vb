' Defines a tab page holding one editable document: the RichTextBox RTB22, the document's name,
' path and change flags, and handlers that keep FrmMain's toolbar and menus in step with the
' caret. Text comes in through the LoadFile functions and goes out through the SaveFile functions,
' each returning False after reporting its error through WriteError. DocChanged is the shared
' state: the first edit sets it and refreshes both titles, MarkClean clears it, and Close reads it
' again after a save to decide whether the tab may be disposed. Settings come from RichEdit.ini
' beside the executable through FrmMain.INIRead, when the tab is built and again on each key press
' or selection change.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ControlChars

Public Class cTabPage
    Inherits TabPage

    ''' <summary>
    ''' Attaches FrmMain's context menu, so FrmMain must already exist when a tab is created; the
    ''' caller selects the tab once it is in FrmMain's tab strip.
    ''' </summary>
    Public Sub New()
        ' Ushbu protseduraa Dizaynerga  talab qilinadi.
        InitializeComponent()

        ' InitializeComponent() chaqiruvini boshlang'ich protsedurani qo'shing
        RTB22.ContextMenuStrip = FrmMain.ContextMenuStrip2
        ' The line-number setting is read only here, so switching it affects tabs created
        ' afterwards and leaves open tabs as they are.
        RTB22.Focus()

        ' The INI default "False" means a missing file or key gives a tab with no line-number
        ' control.
        If FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "Line Numbers", "False") Then

            'Creates new LineNumbers_For_RichTextBox object 
            Dim myLN As Global.RichEdit.LineNumbers_For_RichTextBox = New Global.RichEdit.LineNumbers_For_RichTextBox

            'Sets the corresponding RichTextBox control for the LineNr control
            myLN._SeeThroughMode_ = False
            myLN.AutoSizing = True
            ' ARGB (0, 0, 0, 0) has alpha 0, so the first gradient colour is fully transparent
            ' black, and the gradient runs from transparent to transparent.
            myLN.BackgroundGradient_AlphaColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte),Integer), CType(CType(0, Byte),Integer), CType(CType(0, Byte),Integer), CType(CType(0, Byte),Integer))
            myLN.BackgroundGradient_BetaColor = System.Drawing.Color.Transparent
            myLN.BackgroundGradient_Direction = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
            myLN.BorderLines_Color = System.Drawing.Color.Transparent
            myLN.BorderLines_Style = System.Drawing.Drawing2D.DashStyle.Dot
            myLN.BorderLines_Thickness = CType(1.0!,Single)
            myLN.Dock = System.Windows.Forms.DockStyle.Left
            myLN.ForeColor = System.Drawing.Color.DarkGray
            myLN.DockSide = Global.RichEdit.LineNumbers_For_RichTextBox.LineNumberDockSide.Left
            myLN.GridLines_Color = System.Drawing.Color.DarkGray
            myLN.GridLines_Style = System.Drawing.Drawing2D.DashStyle.Solid
            myLN.GridLines_Thickness = CType(1.0!,Single)
            myLN.LineNrs_Alignment = System.Drawing.ContentAlignment.TopRight
            ' Anti-aliasing, leading zeroes, grid lines and margin lines each come from their own
            ' INI key with default "False"; every other property here is fixed.
            myLN.LineNrs_AntiAlias = FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "LineNrs_AntiAlias", "False")
            myLN.LineNrs_AsHexadecimal = False
            myLN.LineNrs_ClippedByItemRectangle = True
            myLN.LineNrs_LeadingZeroes = FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "LineNrs_LeadingZeroes", "False")
            myLN.LineNrs_Offset = New System.Drawing.Size(0, 0)
            ' Dock Left is set above, and it decides the final placement and height, so this
            ' location and the size below only matter until docking takes effect.
            myLN.Location = New System.Drawing.Point(0, 74)
            myLN.Margin = New System.Windows.Forms.Padding(0)
            myLN.MarginLines_Color = System.Drawing.Color.DarkGray
            myLN.MarginLines_Side = Global.RichEdit.LineNumbers_For_RichTextBox.LineNumberDockSide.Right
            myLN.MarginLines_Style = System.Drawing.Drawing2D.DashStyle.Solid
            myLN.MarginLines_Thickness = CType(1.0!,Single)
            myLN.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
            myLN.Show_BackgroundGradient = True
            myLN.Show_BorderLines = True
            myLN.Show_GridLines = FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "GridLines", "False")
            myLN.Show_LineNrs = True
            myLN.Show_MarginLines = FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "MarginLines", "False")
            myLN.Size = New System.Drawing.Size(17, 176)
            myLN.TabIndex = 5
            myLN.Visible = True
            ' Assigned last, once every display property is set. No field keeps myLN, so this tab
            ' cannot change these settings after construction.
            myLN.ParentRichTextBox = RTB22
        End If
    End Sub

#Region "Variables"

#Region "Public Property Definitions"
    ''' <summary>
    ''' Setting the name also rebuilds the tab text through UpdateTitle, so the caption always
    ''' reflects the current change flag.
    ''' </summary>
    Public Property DocName() As String
        Get
            Return _DocName
        End Get
        Set(ByVal value As String)
            _DocName = value
            UpdateTitle()
        End Set
    End Property
    Private _DocName As String
    ''' <summary>
    ''' Close treats an empty path as "not yet saved to a file". In VB a Nothing string compares
    ''' equal to "", so an unset path counts as empty too.
    ''' </summary>
    Public Property DocPath() As String
        Get
            Return _DocPath
        End Get
        Set(ByVal value As String)
            _DocPath = value
        End Set
    End Property
    Private _DocPath As String
    Public Property DirectoryPath() As String
        Get
            Return _DirectoryPath
        End Get
        Set(ByVal value As String)
            _DirectoryPath = value
        End Set
    End Property
    Private _DirectoryPath As String
    Public Property DocIndex() As Integer
        Get
            Return _DocIndex
        End Get
        Set(ByVal value As Integer)
            _DocIndex = value
        End Set
    End Property
    Private _DocIndex As Integer
    ''' <summary>
    ''' Close reads this to choose between saving to the known path and a Save As flow.
    ''' </summary>
    Public Property DocSaved() As Boolean
        Get
            Return _DocSaved
        End Get
        Set(ByVal value As Boolean)
            _DocSaved = value
        End Set
    End Property
    Private _DocSaved As Boolean
    ''' <summary>
    ''' RTB_TextChanged sets this on the first edit. MarkClean clears it. Close reads it again after
    ''' calling a FrmMain save routine, so a successful save must leave it False or the tab is kept.
    ''' </summary>
    Public Property DocChanged() As Boolean
        Get
            Return _DocChanged
        End Get
        Set(ByVal value As Boolean)
            _DocChanged = value
        End Set
    End Property
    Private _DocChanged As Boolean
#End Region

#End Region

#Region "Subs/Functions"

#Region "Public Subs"

    ''' <summary>
    ''' Worked example: a 28-character name with DocChanged set becomes 31 characters with "  *",
    ''' which is over 30. Remove(25) keeps the first 25 characters and adds one ellipsis, giving 26,
    ''' so the asterisk is cut off on long names.
    ''' </summary>
    Public Sub UpdateTitle()
        If DocChanged Then
            Me.Text = DocName & "  *"
            If Text.Length > 30 Then
                Text = Text.Remove(25)
                Text = Text & ChrW(8230)
            End If
        Else
            Me.Text = DocName
            If Text.Length > 30 Then
                Text = Text.Remove(25)
                Text = Text & ChrW(8230)
            End If
        End If
    End Sub
    ''' <summary>
    ''' DocChanged is cleared first, so anything reading it during the main-window title refresh
    ''' sees the clean state. Any exception from that refresh is swallowed.
    ''' </summary>
    Public Sub MarkClean()
        Try
            DocChanged = False
            Me.Text = DocName
            FrmMain.UpdateTitle()
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Prompts to save unsaved changes, then disposes the tab unless the user cancels or the save
    ''' does not happen.
    ''' </summary>
    Public Sub Close()
        ' Stays False when nothing changed, so an unchanged tab is disposed with no prompt.
        Dim abort As Boolean = False
        If DocChanged Then
            Dim saveTitle As MsgBoxResult
            Dim saveMessage As String
            ' The text offers the stored path when one exists, and otherwise asks only whether to
            ' save.
            If Not DocPath = "" Then
                saveMessage = "The text in the" & " " & DocName & " " & "file has been changed." & vbCrLf & vbCrLf & _
                "Do You Want To Save the Contents to " & DocPath & "?" & vbCrLf & vbCrLf & " Choose No to dispose the File without saving"
            Else
                saveMessage = "The text in the" & " " & DocName & " " & "file has been changed." & vbCrLf & vbCrLf & _
                "Do You Want To Save the Contents?" & " Choose No to dispose the File without saving to file"
            End If
            saveTitle = MessageBox.Show(saveMessage, "RichEdit", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' MessageBox.Show returns a DialogResult, but Cancel (2) and Yes (6) have the same
            ' values in MsgBoxResult, so these comparisons match. No (7) falls through with abort
            ' still False.
            If saveTitle = MsgBoxResult.Cancel Then
                abort = True
            ElseIf saveTitle = MsgBoxResult.Yes Then
                ' The format comes from whichever FrmMain format menu item is checked, not from
                ' the file's extension. If none is checked, nothing is saved, DocChanged stays
                ' True, and the tab is kept.
                If FrmMain.ITEM_RichText.Checked Then
                    ' A document already saved once goes to the plain save routine, and an unsaved
                    ' one goes to the Save As routine, which may let the user give up.
                    If DocSaved Then
                        FrmMain.SaveTabRTF(Me)
                    Else
                        FrmMain.SaveTabAsRTF(Me)
                    End If
                ElseIf FrmMain.ITEM_PlainText.Checked Then
                    If DocSaved Then
                        FrmMain.SaveTabTXT(Me)
                    Else
                        FrmMain.SaveTabAsTXT(Me)
                    End If
                ElseIf FrmMain.ITEM_PlainTextUni.Checked Then
                    If DocSaved Then
                        FrmMain.SaveTabUNI(Me)
                    Else
                        FrmMain.SaveTabAsUNI(Me)
                    End If
                End If
                ' A save given up or failed leaves the text changed, and the tab stays.
                abort = DocChanged
            End If
        End If
        ' Cancel, or Yes without a save, keeps the tab. No, and Yes with a save, dispose it.
        If abort = False Then
            ' Disposing a control also removes it from its parent, so this takes the tab out of
            ' FrmMain's tab strip.
            Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Runs the same prompt and save steps as Close and acts on this tab itself.
    ''' </summary>
    Public Sub CloseFromWindowList(ByVal value As TabPage)
        Dim abort As Boolean = False
        If DocChanged Then
            Dim saveTitle As MsgBoxResult
            Dim saveMessage As String
            If Not DocPath = "" Then
                saveMessage = "The text in the" & " " & DocName & " " & "file has been changed." & vbCrLf & vbCrLf & _
                "Do You Want To Save the Contents to " & DocPath & "?" & vbCrLf & vbCrLf & " Choose No to dispose the File without saving"
            Else
                saveMessage = "The text in the" & " " & DocName & " " & "file has been changed." & vbCrLf & vbCrLf & _
                "Do You Want To Save the Contents?" & " Choose No to dispose the File without saving to file"
            End If
            saveTitle = MessageBox.Show(saveMessage, "RichEdit", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If saveTitle = MsgBoxResult.Cancel Then
                abort = True
            ElseIf saveTitle = MsgBoxResult.Yes Then
                If FrmMain.ITEM_RichText.Checked Then
                    If DocSaved Then
                        FrmMain.SaveTabRTF(Me)
                    Else
                        FrmMain.SaveTabAsRTF(Me)
                    End If
                ElseIf FrmMain.ITEM_PlainText.Checked Then
                    If DocSaved Then
                        FrmMain.SaveTabTXT(Me)
                    Else
                        FrmMain.SaveTabAsTXT(Me)
                    End If
                ElseIf FrmMain.ITEM_PlainTextUni.Checked Then
                    If DocSaved Then
                        FrmMain.SaveTabUNI(Me)
                    Else
                        FrmMain.SaveTabAsUNI(Me)
                    End If
                End If
                ' A save given up or failed leaves the text changed, and the tab stays.
                abort = DocChanged
            End If
        End If
        ' Same outcome as Close: Cancel, or Yes without a completed save, keeps the tab.
        If abort = False Then
            Dispose()
        End If
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Both INI keys are read on every key press, and VB's And evaluates both reads. AutoCopyCTRL
    ''' defaults to "True", so with CopyOnSelection on, copying waits for a Ctrl key press.
    ''' </summary>
    Private Sub RTB22_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RTB22.KeyDown
        If FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "CopyOnSelection", "False") = True And FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "AutoCopyCTRL", "True") = True Then
            If Me.RTB22.SelectionLength > 0 And e.KeyCode = Keys.ControlKey Then
                ' Copies from the first control of the selected tab rather than from RTB22
                ' directly; the cast throws if that control is not a RichTextBox.
                CType(FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Copy()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any failure, including Process.Start finding no handler for the link, is swallowed, so a bad
    ''' link does nothing visible.
    ''' </summary>
    Private Sub RTB22_LinkClicked(sender As Object, e As System.Windows.Forms.LinkClickedEventArgs) Handles RTB22.LinkClicked
        Try
            ' Links that fail the scheme check are ignored before any prompt is shown.
            If Not IsBrowsableLink(e.LinkText) Then
                Exit Sub
            End If
            ' Confirmation defaults to on. A No answer returns without opening anything.
            If FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "UserConfirmsHyperlinkNavigation", "True") = True Then
                Dim dRes As DialogResult = MessageBox.Show("Are you sure you want to browse to " + e.LinkText + "?", "Browse Link", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If dRes = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                ElseIf dRes = System.Windows.Forms.DialogResult.Yes Then
                    Process.Start(e.LinkText)
                End If
            Else
                Process.Start(e.LinkText)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    Private Shared Function IsBrowsableLink(ByVal linkText As String) As Boolean
        Dim target As System.Uri = Nothing
        If Not System.Uri.TryCreate(linkText, System.UriKind.Absolute, target) Then
            Return False
        End If
        Return target.Scheme = System.Uri.UriSchemeHttp OrElse target.Scheme = System.Uri.UriSchemeHttps OrElse _
            target.Scheme = System.Uri.UriSchemeFtp OrElse target.Scheme = System.Uri.UriSchemeMailto
    End Function

    ''' <summary>
    ''' Runs on every caret move, so each toolbar state here always reflects the current selection
    ''' of this tab.
    ''' </summary>
    Private Sub RTB22_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB22.SelectionChanged
        If RTB22.SelectionLength < 0 Then
            FrmMain.TBAR_SelFontColor.Enabled = False
            FrmMain.TBAR_SelFont.Enabled = False
            FrmMain.TBAR_SelBackColor.Enabled = False
            FrmMain.TBAR_Copy.Enabled = False
        ElseIf RTB22.SelectionLength > 0 Then
            FrmMain.TBAR_SelFontColor.Enabled = True
            FrmMain.TBAR_SelFont.Enabled = True
            FrmMain.TBAR_SelBackColor.Enabled = True
            FrmMain.TBAR_Copy.Enabled = True
        Else
            FrmMain.TBAR_SelFontColor.Enabled = False
            FrmMain.TBAR_SelFont.Enabled = False
            FrmMain.TBAR_SelBackColor.Enabled = False
            FrmMain.TBAR_Copy.Enabled = False
        End If

        'Handles ToolBar BTNs Appearences Status

        Try
            If RTB22.SelectionFont.Bold = True Then
                FrmMain.TBAR_Bold.Checked = True
            Else
                FrmMain.TBAR_Bold.Checked = False
            End If
            If RTB22.SelectionFont.Italic = True Then
                FrmMain.TBAR_Italic.Checked = True
            Else
                FrmMain.TBAR_Italic.Checked = False
            End If
            If RTB22.SelectionFont.Underline = True Then
                FrmMain.TBAR_Underline.Checked = True
            Else
                FrmMain.TBAR_Underline.Checked = False
            End If
            If RTB22.SelectionFont.Strikeout = True Then
                FrmMain.TBAR_Strikeout.Checked = True
            Else
                FrmMain.TBAR_Strikeout.Checked = False
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
        If RTB22.SelectionBullet = True Then
            FrmMain.TBAR_BulletPoints.Checked = True
        Else
            FrmMain.TBAR_BulletPoints.Checked = False
        End If
        ' Only an exact offset of 10 counts as superscript and -10 as subscript. Any other offset
        ' leaves both unchecked.
        If RTB22.SelectionCharOffset = 10 Then
            FrmMain.TBAR_Superscript.Checked = True
        Else
            FrmMain.TBAR_Superscript.Checked = False
        End If
        If RTB22.SelectionCharOffset = -10 Then
            FrmMain.TBAR_Subscript.Checked = True
        Else
            FrmMain.TBAR_Subscript.Checked = False
        End If
        ' A selection has a single alignment value, so at most one of the three align buttons ends
        ' up checked.
        If RTB22.SelectionAlignment = HorizontalAlignment.Left Then
            FrmMain.TBAR_AlignLeft.Checked = True
        Else
            FrmMain.TBAR_AlignLeft.Checked = False
        End If
        If RTB22.SelectionAlignment = HorizontalAlignment.Center Then
            FrmMain.TBAR_AlignCenter.Checked = True
        Else
            FrmMain.TBAR_AlignCenter.Checked = False
        End If
        If RTB22.SelectionAlignment = HorizontalAlignment.Right Then
            FrmMain.TBAR_AlignRight.Checked = True
        Else
            FrmMain.TBAR_AlignRight.Checked = False
        End If
        If RTB22.SelectionProtected = True Then
            FrmMain.ITEM_ProtectSelectedText.Checked = True
        Else
            FrmMain.ITEM_ProtectSelectedText.Checked = False
        End If
        Try
            ' Convert.ToInt32 rounds half to even, so sizes 10.5 and 11.5 show as 10 and 12. A
            ' mixed-font selection throws and blanks the box.
            FrmMain.cmbFontSize.Text = Convert.ToInt32(CType(FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionFont.Size).ToString
        Catch
            FrmMain.cmbFontSize.Text = ""
        End Try
        Try
            FrmMain.cmbFont.Text = CType(FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).SelectionFont.Name
        Catch ex As Exception
            FrmMain.cmbFont.Text = ""
        End Try

        ' The other half of the CopyOnSelection pair: with AutoCopyCTRL off, every non-empty
        ' selection is copied at once, without waiting for Ctrl.
        If FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "CopyOnSelection", "False") = True And FrmMain.INIRead(Application.StartupPath & "\RichEdit.ini", "RichEdit Settings", "AutoCopyCTRL", "True") = False Then
            If Me.RTB22.SelectionLength > 0 Then
                CType(FrmMain.TabControl1.SelectedTab.Controls.Item(0), RichTextBox).Copy()
            End If
        End If
    End Sub

    Private Sub RTB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB22.TextChanged
        ' Only the first change after a clean state refreshes the titles. Later keystrokes skip
        ' both title rebuilds.
        If DocChanged = False Then
            DocChanged = True
            UpdateTitle()
            FrmMain.UpdateTitle()
        End If
        If RTB22.CanUndo = True Then
            FrmMain.TBAR_Undo.Enabled = True
            FrmMain.ITEM_Undo.Enabled = True
            FrmMain.CITEM_Undo.Enabled = True
            ' UndoActionName names the pending action, so the context item reads, for example,
            ' "Undo Typing".
            FrmMain.CITEM_Undo.Text = "Undo" & " " & RTB22.UndoActionName & ""
        Else
            FrmMain.TBAR_Undo.Enabled = False
            FrmMain.ITEM_Undo.Enabled = False
            FrmMain.CITEM_Undo.Enabled = False
            FrmMain.CITEM_Undo.Text = "Undo"
        End If
        If RTB22.CanRedo = True Then
            FrmMain.TBAR_Redo.Enabled = True
            FrmMain.ITEM_Redo.Enabled = True
        Else
            FrmMain.TBAR_Redo.Enabled = False
            FrmMain.ITEM_Redo.Enabled = False
        End If

        ' In VB, comparing with Nothing is also true for an empty string, so an empty document
        ' disables print, find, save and the related items.
        If RTB22.Text = Nothing Then
            FrmMain.TBAR_Print.Enabled = False
            FrmMain.ITEM_Print.Enabled = False
            FrmMain.ITEM_Find.Enabled = False
            FrmMain.CITEM_Find.Enabled = False
            FrmMain.TBAR_Find.Enabled = False
            FrmMain.TBAR_Replace.Enabled = False
            FrmMain.ITEM_Replace.Enabled = False
            FrmMain.CITEM_Replace.Enabled = False
            FrmMain.ITEM_SelectAll.Enabled = False
            FrmMain.CITEM_SelectAll.Enabled = False
            FrmMain.ITEM_DeselectAll.Enabled = False
            FrmMain.ITEM_ReadText.Enabled = False
            FrmMain.ITEM_SpellCheck.Enabled = False
            FrmMain.ITEM_CurrentFile.Enabled = False
            FrmMain.ITEM_GoTo.Enabled = False
            FrmMain.TBAR_Save.Enabled = False
            FrmMain.ITEM_MoveLineUp.Enabled = False
            FrmMain.ITEM_MoveLineDown.Enabled = False
        Else
            FrmMain.TBAR_Print.Enabled = True
            FrmMain.ITEM_Print.Enabled = True
            FrmMain.ITEM_Find.Enabled = True
            FrmMain.TBAR_Find.Enabled = True
            FrmMain.TBAR_Replace.Enabled = True
            FrmMain.ITEM_Replace.Enabled = True
            FrmMain.ITEM_SelectAll.Enabled = True
            FrmMain.CITEM_SelectAll.Enabled = True
            FrmMain.ITEM_DeselectAll.Enabled = True
            FrmMain.ITEM_ReadText.Enabled = True
            FrmMain.ITEM_SpellCheck.Enabled = True
            FrmMain.ITEM_GoTo.Enabled = True
            FrmMain.ITEM_CurrentFile.Enabled = True
            FrmMain.TBAR_Save.Enabled = True
            FrmMain.ITEM_MoveLineUp.Enabled = True
            FrmMain.ITEM_MoveLineDown.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns False instead of throwing, so callers can tell a failed load from a loaded document.
    ''' </summary>
    Public Function LoadFileRTF(ByVal path As String) As Boolean
        Try
            With RTB22
                RTB22.LoadFile(path, RichTextBoxStreamType.RichText)
            End With
            Return True
        Catch ex As Exception
            WriteError(ex.Message, ErrorType.tError, Nothing, MessageBoxButtons.OK)
            Return False
        End Try
    End Function
    Public Function LoadFileTXT(ByVal path As String) As Boolean
        Try
            With RTB22
                RTB22.LoadFile(path, RichTextBoxStreamType.PlainText)
            End With
            Return True
        Catch ex As Exception
            WriteError(ex.Message, ErrorType.tError, Nothing, MessageBoxButtons.OK)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Encoding.Unicode is UTF-16 little-endian. ReadAllText still honours a byte-order mark if the
    ''' file has one.
    ''' </summary>
    Public Function LoadFileUNI(ByVal path As String) As Boolean
        Try
            With RTB22
                ' Read here rather than by LoadFile, which under Mono takes Unicode plain text a byte at a time.
                RTB22.Text = IO.File.ReadAllText(path, System.Text.Encoding.Unicode)
            End With
            Return True
        Catch ex As Exception
            WriteError(ex.Message, ErrorType.tError, Nothing, MessageBoxButtons.OK)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' RichText writes the formatting as RTF. The TXT and UNI saves keep only the text.
    ''' </summary>
    Public Function SaveFileRTF(ByVal path As String) As Boolean
        Try
            RTB22.SaveFile(path, RichTextBoxStreamType.RichText)
            Return True
        Catch ex As Exception
            WriteError(ex.Message, ErrorType.tError, Nothing, MessageBoxButtons.OK)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' WriteAllText without an encoding writes UTF-8 with no byte-order mark, and all formatting is
    ''' dropped.
    ''' </summary>
    Public Function SaveFileTXT(ByVal path As String) As Boolean
        Try
            ' Written as UTF-8, the encoding the menu names; Mono's SaveFile writes plain text as ASCII.
            IO.File.WriteAllText(path, RTB22.Text)
            Return True
        Catch ex As Exception
            WriteError(ex.Message, ErrorType.tError, Nothing, MessageBoxButtons.OK)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' UnicodePlainText stores the text as UTF-16, the same encoding LoadFileUNI reads back.
    ''' </summary>
    Public Function SaveFileUNI(ByVal path As String) As Boolean
        Try
            RTB22.SaveFile(path, RichTextBoxStreamType.UnicodePlainText)
            Return True
        Catch ex As Exception
            WriteError(ex.Message, ErrorType.tError, Nothing, MessageBoxButtons.OK)
            Return False
        End Try
    End Function

#End Region

#End Region


End Class
