' Stand-in for FastColoredTextBoxNS.FastColoredTextBox, the source-code editor control, written from
' Mini SC Edit's callers: a RichTextBox inside a UserControl with a gutter, its own undo and redo,
' character styles, read-only text, folding (hidden lines), bookmarks and macros.
Imports System.ComponentModel

Namespace FastColoredTextBoxNS

    Public Class FastColoredTextBox
        Inherits UserControl
        Implements ISupportInitialize

        ''' <summary>The inner text box; keys that edit go through the owner.</summary>
        Friend Class EditBox
            Inherits RichTextBox
            Friend Owner As FastColoredTextBox

            ''' <summary>Mono's RichTextBox counts each line break in SelectionLength twice; the selected text's length is right.</summary>
            Public Shadows Property SelectionLength As Integer
                Get
                    Return SelectedText.Length
                End Get
                Set(value As Integer)
                    MyBase.SelectionLength = value
                End Set
            End Property

            ''' <summary>Mono's RichTextBox selects too little, or nothing, where a selection is already there: it is taken away first.</summary>
            Public Shadows Sub [Select](start As Integer, length As Integer)
                SelectionLength = 0
                MyBase.Select(start, length)
            End Sub

            Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
                If Owner.HandleKey(keyData) Then Return True
                Return MyBase.ProcessCmdKey(msg, keyData)
            End Function

            Protected Overrides Sub WndProc(ByRef m As Message)
                MyBase.WndProc(m)
                If m.Msg <> &HF OrElse Not IsHandleCreated Then Return
                Using g As Graphics = CreateGraphics()
                    Owner.PaintOverlay(g)
                End Using
            End Sub

            Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
                MyBase.OnKeyPress(e)
                If Not e.Handled AndAlso Not Char.IsControl(e.KeyChar) Then Owner.ProcessChar(e.KeyChar)
                e.Handled = True
            End Sub
        End Class

        Private Structure CharView
            Public Fore As Integer
            Public ForeOk, Hidden, FontOk As Boolean
        End Structure

        Private Class Snapshot
            Public Text As String
            Public Caret, Anchor As Integer
        End Class

        Friend ReadOnly Box As New EditBox()
        Private ReadOnly sidebar As New Gutter(Me)
        Private txt As String = ""
        Private ReadOnly lineStarts As New List(Of Integer) From {0}
        Private ReadOnly lines As New List(Of Line)()
        Private ReadOnly masks As New List(Of Integer)()
        Private ReadOnly ro As New List(Of Boolean)()
        Private ReadOnly rendered As New List(Of CharView)()
        Private caretIdx, anchorIdx As Integer
        Private virtualCol As Integer = -1
        Private suppress As Integer
        Private ReadOnly undoStack As New List(Of Snapshot)()
        Private ReadOnly redoStack As New List(Of Snapshot)()
        Private inUndo, lastTyping, autoUndoPushed As Boolean
        Private lastTypingEnd, autoUndoDepth As Integer
        Private ReadOnly textTimer As New Timer() With {.Interval = 100}
        Private ReadOnly selTimer As New Timer() With {.Interval = 100}
        Private baseFont As Font
        Private _zoom As Integer = 100
        Private _selection As Range
        Private _bookmarks As Bookmarks
        Private _macros As MacrosManager
        Private _readOnly, _wordWrap, _showLineNumbers As Boolean
        Private _showFolding As Boolean = True
        Private _leftPadding As Integer
        Private _currentLineColor As Color = Color.Transparent
        Private _bracketsList As Char() = {"("c, ")"c, "{"c, "}"c, "["c, "]"c, """"c, """"c, "'"c, "'"c}
        Friend ReadOnly KeywordStyle As New Style(Color.Blue)
        Friend ReadOnly CommentStyle As New Style(Color.Green)
        Friend ReadOnly StringStyle As New Style(Color.Brown)
        Friend ReadOnly NumberStyle As New Style(Color.Magenta)
        Friend ReadOnly TagStyle As New Style(Color.Maroon)
        Friend ReadOnly AttributeStyle As New Style(Color.Red)

        Public Shadows Event TextChanged As EventHandler(Of TextChangedEventArgs)
        Public Event TextChangedDelayed As EventHandler(Of TextChangedEventArgs)
        Public Event SelectionChanged As EventHandler
        Public Event SelectionChangedDelayed As EventHandler
        Public Event WordWrapNeeded As EventHandler(Of WordWrapNeededEventArgs)
        Public Event ZoomChanged As EventHandler

        ''' <summary>The style buffer; a character's style mask bit i means Styles(i).</summary>
        Public ReadOnly Styles(31) As Style

        Public Sub New()
            _selection = New Range(Me)
            _bookmarks = New Bookmarks(Me)
            _macros = New MacrosManager(Me)
            lines.Add(New Line(Me))
            Box.Owner = Me
            Box.Dock = DockStyle.Fill
            Box.BorderStyle = BorderStyle.None
            Box.WordWrap = False
            Box.HideSelection = False
            Box.AcceptsTab = True
            Box.DetectUrls = False
            Box.ScrollBars = RichTextBoxScrollBars.ForcedBoth
            sidebar.Dock = DockStyle.Left
            Controls.Add(Box)
            Controls.Add(sidebar)
            MyBase.BackColor = Color.White
            MyBase.ForeColor = Color.Black
            Font = New Font(FontFamily.GenericMonospace, 9.75F)
            AddHandler Box.TextChanged, AddressOf Box_TextChanged
            AddHandler Box.SelectionChanged, AddressOf Box_SelectionChanged
            AddHandler Box.VScroll, Sub() sidebar.Invalidate()
            AddHandler Box.Resize, Sub() sidebar.Invalidate()
            AddHandler Box.MouseWheel, AddressOf Box_MouseWheel
            AddHandler Box.DragEnter, Sub(s, e) OnDragEnter(e)
            AddHandler Box.DragOver, Sub(s, e) OnDragOver(e)
            AddHandler Box.DragDrop, Sub(s, e) OnDragDrop(e)
            AddHandler Box.MouseUp, AddressOf Box_MouseUp
            AddHandler textTimer.Tick, Sub()
                                           textTimer.Stop()
                                           sidebar.Invalidate()
                                           RaiseEvent TextChangedDelayed(Me, New TextChangedEventArgs(Range))
                                       End Sub
            AddHandler selTimer.Tick, Sub()
                                          selTimer.Stop()
                                          RaiseEvent SelectionChangedDelayed(Me, EventArgs.Empty)
                                      End Sub
            Render()
        End Sub

        ''' <summary>The document shown first counts as a change: the delayed event reports it.</summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            textTimer.Start()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout(True)
        End Sub

#Region "Positions"

        Friend ReadOnly Property RawText As String
            Get
                Return txt
            End Get
        End Property

        Friend Function LineText(i As Integer) As String
            Return txt.Substring(lineStarts(i), LineEnd(i) - lineStarts(i))
        End Function

        Private Function LineEnd(i As Integer) As Integer
            Return If(i + 1 < lineStarts.Count, lineStarts(i + 1) - 1, txt.Length)
        End Function

        Friend Function LineIndexOf(l As Line) As Integer
            Return lines.IndexOf(l)
        End Function

        Friend Function LineOfIndex(i As Integer) As Integer
            Dim k As Integer = lineStarts.BinarySearch(i)
            Return If(k >= 0, k, (Not k) - 1)
        End Function

        Friend Function IndexToPlace(i As Integer) As Place
            i = Math.Max(0, Math.Min(i, txt.Length))
            Dim k As Integer = LineOfIndex(i)
            Return New Place(i - lineStarts(k), k)
        End Function

        Friend Function PlaceToIndex(p As Place) As Integer
            Dim k As Integer = Math.Max(0, Math.Min(p.iLine, lineStarts.Count - 1))
            Return lineStarts(k) + Math.Max(0, Math.Min(p.iChar, LineEnd(k) - lineStarts(k)))
        End Function

        Friend ReadOnly Property CaretIndex As Integer
            Get
                SyncSelection()
                Return caretIdx
            End Get
        End Property

        Friend ReadOnly Property AnchorIndex As Integer
            Get
                SyncSelection()
                Return anchorIdx
            End Get
        End Property

        ''' <summary>The caret place, in virtual space past the line end when VirtualSpace is on.</summary>
        Friend Function CaretPlace() As Place
            Dim p As Place = IndexToPlace(CaretIndex)
            If virtualCol > p.iChar AndAlso caretIdx = anchorIdx Then p.iChar = virtualCol
            Return p
        End Function

        Private Sub SyncSelection()
            Dim s As Integer = Math.Min(Box.SelectionStart, txt.Length), e As Integer = Math.Min(s + Box.SelectionLength, txt.Length)
            If Math.Min(caretIdx, anchorIdx) = s AndAlso Math.Max(caretIdx, anchorIdx) = e Then Return
            If anchorIdx = e Then
                caretIdx = s
            ElseIf anchorIdx = s Then
                caretIdx = e
            Else
                anchorIdx = s
                caretIdx = e
            End If
        End Sub

        Friend Sub SetSelection(caret As Integer, anchor As Integer)
            caretIdx = Math.Max(0, Math.Min(caret, txt.Length))
            anchorIdx = Math.Max(0, Math.Min(anchor, txt.Length))
            suppress += 1
            Box.Select(Math.Min(caretIdx, anchorIdx), Math.Abs(caretIdx - anchorIdx))
            suppress -= 1
            virtualCol = -1
            OnSelectionMoved()
        End Sub

        Private Sub Box_SelectionChanged(sender As Object, e As EventArgs)
            If suppress > 0 Then Return
            SyncSelection()
            virtualCol = -1
            OnSelectionMoved()
        End Sub

        Private Sub OnSelectionMoved()
            Dim ln As Integer = LineOfIndex(caretIdx)
            If lines(ln).Hidden Then
                For k As Integer = ln - 1 To 0 Step -1
                    If lines(k).FoldEnd IsNot Nothing AndAlso Not lines(k).Hidden Then
                        ExpandFoldedBlock(k)
                        Exit For
                    End If
                Next
            End If
            Render()
            sidebar.Invalidate()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            selTimer.Stop()
            selTimer.Start()
        End Sub

        Friend Sub DoCaretVisible()
            Box.ScrollToCaret()
            sidebar.Invalidate()
        End Sub

#End Region

#Region "Editing"

        ''' <summary>Replaces the characters from a to b by s: the one way text changes.</summary>
        Friend Function ReplaceText(a As Integer, b As Integer, s As String, Optional typing As Boolean = False, Optional force As Boolean = False) As Boolean
            s = If(s, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            If Not force AndAlso (_readOnly OrElse IsReadOnlyRange(a, b)) Then Return False
            If Not inUndo Then
                If autoUndoDepth > 0 Then
                    If Not autoUndoPushed Then PushUndo()
                    autoUndoPushed = True
                ElseIf Not (typing AndAlso lastTyping AndAlso a = b AndAlso a = lastTypingEnd AndAlso Not Char.IsWhiteSpace(s(0))) Then
                    PushUndo()
                End If
                redoStack.Clear()
            End If
            Dim old As String = txt
            suppress += 1
            Dim wasRo As Boolean = Box.ReadOnly
            If wasRo Then Box.ReadOnly = False
            Box.Select(a, b - a)
            Box.SelectedText = s
            If wasRo Then Box.ReadOnly = True
            suppress -= 1
            Dim now As String = Box.Text
            If now.Length = old.Length - (b - a) + s.Length AndAlso String.CompareOrdinal(now, a, s, 0, s.Length) = 0 Then
                AfterEdit(a, old.Substring(a, b - a), s, now)
            Else
                ApplyDiff(old, now)
            End If
            lastTyping = typing
            lastTypingEnd = a + s.Length
            SetSelection(a + s.Length, a + s.Length)
            Return True
        End Function

        Private Sub Box_TextChanged(sender As Object, e As EventArgs)
            If suppress > 0 OrElse Box.Text.Replace(vbCr, "") = txt Then Return
            If Not inUndo Then
                undoStack.Add(New Snapshot With {.Text = txt, .Caret = caretIdx, .Anchor = anchorIdx})
                redoStack.Clear()
            End If
            ApplyDiff(txt, Box.Text)
        End Sub

        Private Sub ApplyDiff(old As String, now As String)
            now = now.Replace(vbCr, "")
            Dim p As Integer = 0
            While p < old.Length AndAlso p < now.Length AndAlso old(p) = now(p)
                p += 1
            End While
            Dim q As Integer = 0
            While q < old.Length - p AndAlso q < now.Length - p AndAlso old(old.Length - 1 - q) = now(now.Length - 1 - q)
                q += 1
            End While
            AfterEdit(p, old.Substring(p, old.Length - p - q), now.Substring(p, now.Length - p - q), now)
        End Sub

        ''' <summary>Keeps the per-character and per-line data in step with an edit and raises the events.</summary>
        Private Sub AfterEdit(a As Integer, removed As String, inserted As String, now As String)
            Dim ln As Integer = LineOfIndex(a)
            txt = now
            masks.RemoveRange(a, removed.Length)
            masks.InsertRange(a, New Integer(inserted.Length - 1) {})
            ro.RemoveRange(a, removed.Length)
            ro.InsertRange(a, New Boolean(inserted.Length - 1) {})
            rendered.RemoveRange(a, Math.Min(removed.Length, rendered.Count - a))
            rendered.InsertRange(Math.Min(a, rendered.Count), New CharView(inserted.Length - 1) {})
            Dim rn As Integer = removed.Count(Function(c) c = vbLf), inN As Integer = inserted.Count(Function(c) c = vbLf)
            If rn > inN Then lines.RemoveRange(ln + 1 + inN, rn - inN)
            For k As Integer = 1 To inN - rn
                lines.Insert(ln + 1 + rn, New Line(Me))
            Next
            _bookmarks.Shift(ln + Math.Min(rn, inN), inN - rn)
            lineStarts.Clear()
            lineStarts.Add(0)
            For i As Integer = 0 To txt.Length - 1
                If txt(i) = vbLf Then lineStarts.Add(i + 1)
            Next
            For k As Integer = ln To Math.Min(ln + inN, lines.Count - 1)
                lines(k).Changed = True
            Next
            IsChanged = True
            Dim args As New TextChangedEventArgs(New Range(Me, New Place(0, ln), New Place(LineText(ln + inN).Length, ln + inN)))
            If Language <> Language.Custom Then Syntax.Highlight(Me)
            If _wordWrap Then RaiseWordWrapNeeded(ln, ln + inN)
            Render()
            sidebar.Invalidate()
            RaiseEvent TextChanged(Me, args)
            textTimer.Stop()
            textTimer.Start()
        End Sub

        Private Sub PushUndo()
            undoStack.Add(New Snapshot With {.Text = txt, .Caret = caretIdx, .Anchor = anchorIdx})
            If undoStack.Count > 500 Then undoStack.RemoveAt(0)
        End Sub

        Private Sub Restore(s As Snapshot)
            inUndo = True
            Dim p As Integer = 0
            While p < txt.Length AndAlso p < s.Text.Length AndAlso txt(p) = s.Text(p)
                p += 1
            End While
            Dim q As Integer = 0
            While q < txt.Length - p AndAlso q < s.Text.Length - p AndAlso txt(txt.Length - 1 - q) = s.Text(s.Text.Length - 1 - q)
                q += 1
            End While
            ReplaceText(p, txt.Length - q, s.Text.Substring(p, s.Text.Length - p - q), force:=True)
            inUndo = False
            lastTyping = False
            SetSelection(s.Caret, s.Anchor)
            DoCaretVisible()
        End Sub

        Public Sub Undo()
            If undoStack.Count = 0 Then Return
            redoStack.Add(New Snapshot With {.Text = txt, .Caret = CaretIndex, .Anchor = anchorIdx})
            Dim s As Snapshot = undoStack(undoStack.Count - 1)
            undoStack.RemoveAt(undoStack.Count - 1)
            Restore(s)
        End Sub

        Public Sub Redo()
            If redoStack.Count = 0 Then Return
            undoStack.Add(New Snapshot With {.Text = txt, .Caret = CaretIndex, .Anchor = anchorIdx})
            Dim s As Snapshot = redoStack(redoStack.Count - 1)
            redoStack.RemoveAt(redoStack.Count - 1)
            Restore(s)
        End Sub

        Public ReadOnly Property UndoEnabled As Boolean
            Get
                Return undoStack.Count > 0
            End Get
        End Property

        Public ReadOnly Property RedoEnabled As Boolean
            Get
                Return redoStack.Count > 0
            End Get
        End Property

        Public Sub ClearUndo()
            undoStack.Clear()
            redoStack.Clear()
            lastTyping = False
        End Sub

        ''' <summary>Groups the edits up to EndAutoUndo into one undo step.</summary>
        Public Sub BeginAutoUndo()
            If autoUndoDepth = 0 Then autoUndoPushed = False
            autoUndoDepth += 1
        End Sub

        Public Sub EndAutoUndo()
            autoUndoDepth = Math.Max(0, autoUndoDepth - 1)
        End Sub

        Public Overrides Property Text As String
            Get
                Return txt.Replace(vbLf, Environment.NewLine)
            End Get
            Set(value As String)
                value = If(value, "")
                If value = Text AndAlso value <> "" Then Return
                ' Line marks, folds and bookmarks belong to the text they were set on and go with it.
                For k As Integer = 0 To lines.Count - 1
                    lines(k) = New Line(Me)
                Next
                _bookmarks.Clear()
                ReplaceText(0, txt.Length, value, force:=True)
                GoHome()
            End Set
        End Property

        Public Property SelectedText As String
            Get
                Return _selection.Text
            End Get
            Set(value As String)
                InsertText(value)
            End Set
        End Property

        ''' <summary>
        ''' This is read-only here and counts characters of the LF-only text; the library's
        ''' SelectionLength can also be set to change the selection.
        ''' </summary>
        Public ReadOnly Property SelectionLength As Integer
            Get
                Return Math.Abs(CaretIndex - anchorIdx)
            End Get
        End Property

        ''' <summary>Replaces the selection by text and leaves the caret after it.</summary>
        Public Sub InsertText(text As String)
            If text Is Nothing Then Return
            Dim a As Integer = Math.Min(CaretIndex, anchorIdx), b As Integer = Math.Max(caretIdx, anchorIdx)
            If virtualCol > 0 AndAlso a = b Then
                Dim p As Place = CaretPlace()
                text = New String(" "c, p.iChar - LineText(p.iLine).Length) & text
            End If
            ReplaceText(a, b, text)
        End Sub

        Public Sub SelectAll()
            SetSelection(txt.Length, 0)
        End Sub

        Public Sub Clear()
            Text = ""
            ClearUndo()
        End Sub

        Public Sub Copy()
            If SelectionLength > 0 Then Clipboard.SetText(SelectedText)
        End Sub

        Public Sub Cut()
            If SelectionLength = 0 OrElse _readOnly OrElse _selection.ReadOnly Then Return
            Copy()
            InsertText("")
        End Sub

        Public Sub Paste()
            If Clipboard.ContainsText() Then InsertText(Clipboard.GetText())
        End Sub

        Public Sub GoHome()
            SetSelection(0, 0)
            DoCaretVisible()
        End Sub

        Public Sub GoEnd()
            SetSelection(txt.Length, txt.Length)
            DoCaretVisible()
        End Sub

        ''' <summary>Removes the caret's line.</summary>
        Public Sub ClearCurrentLine()
            Dim ln As Integer = LineOfIndex(CaretIndex)
            If lineStarts.Count = 1 Then
                ReplaceText(0, txt.Length, "")
            ElseIf ln + 1 < lineStarts.Count Then
                ReplaceText(lineStarts(ln), lineStarts(ln + 1), "")
            Else
                ReplaceText(lineStarts(ln) - 1, txt.Length, "")
            End If
        End Sub

        Private Function SelectedLines(ByRef fromLine As Integer, ByRef toLine As Integer) As Integer
            fromLine = LineOfIndex(Math.Min(CaretIndex, anchorIdx))
            toLine = LineOfIndex(Math.Max(caretIdx, anchorIdx))
            Return toLine - fromLine + 1
        End Function

        ''' <summary>Replaces lines fromLine..toLine by newLines as one undo step and selects them.</summary>
        Private Sub ReplaceLines(fromLine As Integer, toLine As Integer, newLines As IEnumerable(Of String), Optional selFrom As Integer = -1, Optional selTo As Integer = -1)
            Dim a As Integer = lineStarts(fromLine), block As String = String.Join(vbLf, newLines), caretFirst As Boolean = CaretIndex <= anchorIdx
            If Not ReplaceText(a, LineEnd(toLine), block) Then Return
            If selFrom < 0 Then
                SetSelection(If(caretFirst, a, a + block.Length), If(caretFirst, a + block.Length, a))
            Else
                SetSelection(PlaceToIndex(New Place(Integer.MaxValue, selTo)), lineStarts(selFrom))
            End If
        End Sub

        Private Function GetLines(fromLine As Integer, toLine As Integer) As List(Of String)
            Return Enumerable.Range(fromLine, toLine - fromLine + 1).Select(Function(k) LineText(k)).ToList()
        End Function

        Private Shared Function Indent(s As String) As Integer
            Return s.Length - s.TrimStart(" "c, vbTab).Length
        End Function

        ''' <summary>Puts prefix before the text of each selected line, at their smallest indent.</summary>
        Public Sub InsertLinePrefix(prefix As String)
            Dim f, t As Integer
            SelectedLines(f, t)
            Dim ls As List(Of String) = GetLines(f, t)
            Dim nonEmpty = ls.Where(Function(s) s.Trim() <> "").ToList()
            Dim col As Integer = If(nonEmpty.Count = 0, 0, nonEmpty.Min(Function(s) Indent(s)))
            ReplaceLines(f, t, ls.Select(Function(s) If(s.Trim() = "" AndAlso ls.Count > 1, s, s.Insert(Math.Min(col, s.Length), prefix))))
        End Sub

        ''' <summary>Takes prefix away from each selected line whose text starts with it.</summary>
        Public Sub RemoveLinePrefix(prefix As String)
            Dim f, t As Integer
            SelectedLines(f, t)
            ReplaceLines(f, t, GetLines(f, t).Select(Function(s) If(s.TrimStart().StartsWith(prefix), s.Remove(Indent(s), prefix.Length), s)))
        End Sub

        Public Sub IncreaseIndent()
            Dim f, t As Integer
            SelectedLines(f, t)
            ReplaceLines(f, t, GetLines(f, t).Select(Function(s) "    " & s))
        End Sub

        Public Sub DecreaseIndent()
            Dim f, t As Integer
            SelectedLines(f, t)
            ReplaceLines(f, t, GetLines(f, t).Select(Function(s) If(s.StartsWith(vbTab), s.Substring(1), s.Substring(Math.Min(4, Indent(s.Replace(vbTab, "x")))))))
        End Sub

        ''' <summary>Indents the selected lines by the blocks that the lines before them open.</summary>
        Public Sub DoAutoIndent()
            Dim f, t As Integer
            SelectedLines(f, t)
            Dim ls As List(Of String) = GetLines(0, t)
            Dim opens As New Regex("^\s*(#Region|(Public |Private |Friend |Protected |Shared |Overrides )*(Sub|Function|Class|Module|Namespace|Structure|Enum|Property|Get|Set)\b|If\b.*\bThen\s*$|For\b|While\b|Do\b|Select\b|Try\b|With\b|Using\b)", RegexOptions.IgnoreCase)
            Dim closes As New Regex("^\s*(End\b|Next\b|Loop\b|Wend\b|#End Region)", RegexOptions.IgnoreCase)
            Dim middles As New Regex("^\s*(Else|ElseIf|Case|Catch|Finally)\b", RegexOptions.IgnoreCase)
            Dim vbLike As Boolean = Language = Language.VB
            For k As Integer = Math.Max(f, 1) To t
                Dim p As Integer = k - 1
                While p > 0 AndAlso ls(p).Trim() = ""
                    p -= 1
                End While
                Dim prev As String = ls(p), cur As String = ls(k).TrimStart(" "c, vbTab)
                If cur = "" Then Continue For
                Dim n As Integer = Indent(prev)
                If prev.Count(Function(c) c = "{"c) > prev.Count(Function(c) c = "}"c) OrElse prev.TrimEnd().EndsWith(":") AndAlso Language = Language.Python Then n += 4
                If vbLike AndAlso (opens.IsMatch(prev) OrElse middles.IsMatch(prev)) AndAlso Not prev.TrimStart().StartsWith("End ", StringComparison.OrdinalIgnoreCase) Then n += 4
                If cur.StartsWith("}") OrElse vbLike AndAlso (closes.IsMatch(cur) OrElse middles.IsMatch(cur)) Then n -= 4
                ls(k) = New String(" "c, Math.Max(0, n)) & cur
            Next
            ReplaceLines(f, t, ls.Skip(f))
        End Sub

        Public Sub MoveSelectedLinesUp()
            Dim f, t As Integer
            SelectedLines(f, t)
            If f = 0 Then Return
            Dim ls As List(Of String) = GetLines(f - 1, t)
            ls.Add(ls(0))
            ls.RemoveAt(0)
            ReplaceLines(f - 1, t, ls, f - 1, t - 1)
        End Sub

        Public Sub MoveSelectedLinesDown()
            Dim f, t As Integer
            SelectedLines(f, t)
            If t + 1 >= lineStarts.Count Then Return
            Dim ls As List(Of String) = GetLines(f, t + 1)
            ls.Insert(0, ls(ls.Count - 1))
            ls.RemoveAt(ls.Count - 1)
            ReplaceLines(f, t + 1, ls, f + 1, t + 1)
        End Sub

#End Region

#Region "Keys"

        Friend Function HandleKey(keyData As Keys) As Boolean
            Dim k As Keys = keyData And Keys.KeyCode
            If (keyData And (Keys.Control Or Keys.Alt Or Keys.Shift)) = Keys.None AndAlso
               {Keys.Back, Keys.Delete, Keys.Enter, Keys.Tab, Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Home, Keys.End}.Contains(k) Then
                _macros.AddKey(k)
            End If
            Select Case keyData
                Case Keys.Control Or Keys.Z
                    Undo()
                Case Keys.Control Or Keys.Y, Keys.Control Or Keys.Shift Or Keys.Z
                    Redo()
                Case Keys.Control Or Keys.C, Keys.Control Or Keys.Insert
                    Copy()
                Case Keys.Control Or Keys.X
                    Cut()
                Case Keys.Control Or Keys.V
                    Paste()
                Case Keys.Control Or Keys.A
                    SelectAll()
                Case Keys.Back, Keys.Delete, Keys.Enter, Keys.Tab
                    ProcessKey(keyData)
                Case Keys.Right
                    If Not (VirtualSpace AndAlso SelectionLength = 0 AndAlso (caretIdx = txt.Length OrElse txt(caretIdx) = vbLf)) Then Return False
                    Dim p As Place = CaretPlace()
                    virtualCol = p.iChar + 1
                    sidebar.Invalidate()
                    RaiseEvent SelectionChanged(Me, EventArgs.Empty)
                Case Else
                    Return False
            End Select
            Return True
        End Function

        ''' <summary>Does what a key that edits or moves the caret does (typed or replayed).</summary>
        Friend Sub ProcessKey(k As Keys)
            Dim c As Integer = CaretIndex, a As Integer = Math.Min(c, anchorIdx), b As Integer = Math.Max(c, anchorIdx)
            Dim p As Place = IndexToPlace(c)
            Select Case k
                Case Keys.Back
                    If a < b Then
                        ReplaceText(a, b, "")
                    ElseIf virtualCol > p.iChar Then
                        virtualCol -= 1
                    ElseIf c > 0 Then
                        ReplaceText(c - 1, c, "")
                    End If
                Case Keys.Delete
                    If a < b Then
                        ReplaceText(a, b, "")
                    ElseIf c < txt.Length Then
                        ReplaceText(c, c + 1, "")
                    End If
                Case Keys.Enter
                    InsertText(vbLf)
                Case Keys.Tab
                    InsertText(vbTab)
                Case Keys.Left
                    SetSelection(c - 1, c - 1)
                Case Keys.Right
                    SetSelection(c + 1, c + 1)
                Case Keys.Up, Keys.Down
                    Dim i As Integer = PlaceToIndex(New Place(p.iChar, p.iLine + If(k = Keys.Up, -1, 1)))
                    SetSelection(i, i)
                Case Keys.Home
                    SetSelection(lineStarts(p.iLine), lineStarts(p.iLine))
                Case Keys.End
                    SetSelection(LineEnd(p.iLine), LineEnd(p.iLine))
            End Select
            DoCaretVisible()
        End Sub

        ''' <summary>Types one character: replace mode, bracket completion and macro recording apply.</summary>
        Friend Sub ProcessChar(ch As Char)
            _macros.AddChar(ch)
            If _readOnly Then Return
            Dim c As Integer = CaretIndex
            If IsReplaceMode AndAlso SelectionLength = 0 AndAlso c < txt.Length AndAlso txt(c) <> vbLf Then SetSelection(c + 1, c)
            If AutoCompleteBrackets AndAlso _bracketsList IsNot Nothing Then
                For i As Integer = 0 To _bracketsList.Length - 2 Step 2
                    If ch = _bracketsList(i + 1) AndAlso SelectionLength = 0 AndAlso c < txt.Length AndAlso txt(c) = ch Then
                        SetSelection(c + 1, c + 1)
                        Return
                    End If
                    If ch = _bracketsList(i) Then
                        Dim sel As String = SelectedText
                        InsertText(ch & sel & _bracketsList(i + 1))
                        SetSelection(caretIdx - 1, caretIdx - 1 - sel.Length)
                        Return
                    End If
                Next
            End If
            Dim a As Integer = Math.Min(c, anchorIdx), b As Integer = Math.Max(caretIdx, anchorIdx)
            Dim s As String = ch
            If virtualCol > 0 AndAlso a = b Then
                Dim p As Place = CaretPlace()
                s = New String(" "c, p.iChar - LineText(p.iLine).Length) & s
            End If
            ReplaceText(a, b, s, typing:=True)
        End Sub

        Private Sub Box_MouseWheel(sender As Object, e As MouseEventArgs)
            If (ModifierKeys And Keys.Control) <> 0 Then Zoom += If(e.Delta > 0, 10, -10)
            sidebar.Invalidate()
        End Sub

        ''' <summary>With VirtualSpace on, a click past a line's end puts the caret there.</summary>
        Private Sub Box_MouseUp(sender As Object, e As MouseEventArgs)
            If Not VirtualSpace OrElse SelectionLength > 0 Then Return
            Dim c As Integer = CaretIndex
            If c < txt.Length AndAlso txt(c) <> vbLf Then Return
            Dim endX As Integer = Box.GetPositionFromCharIndex(c).X
            Dim cw As Integer = Math.Max(1, TextRenderer.MeasureText("MMMMMMMMMM", Box.Font).Width \ 10)
            If e.X > endX + cw Then
                virtualCol = IndexToPlace(c).iChar + (e.X - endX) \ cw
                RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            End If
        End Sub

#End Region

#Region "Styles, read-only and view"

        Public Function AddStyle(style As Style) As Integer
            Dim i As Integer = Array.IndexOf(Styles, style)
            If i >= 0 Then Return i
            i = Array.IndexOf(Styles, Nothing)
            If i < 0 Then Throw New Exception("Style buffer is full")
            Styles(i) = style
            Return i
        End Function

        Public Sub ClearStylesBuffer()
            Array.Clear(Styles, 0, Styles.Length)
        End Sub

        Friend Function GetStyleIndexMask(style As Style, add As Boolean) As Integer
            Dim i As Integer = Array.IndexOf(Styles, style)
            If i < 0 AndAlso add Then i = AddStyle(style)
            Return If(i < 0, 0, 1 << i)
        End Function

        Friend Sub SetStyleMask(a As Integer, b As Integer, mask As Integer, value As Boolean, Optional doRender As Boolean = True)
            For i As Integer = a To b - 1
                masks(i) = If(value, masks(i) Or mask, masks(i) And Not mask)
            Next
            If doRender Then Render()
        End Sub

        Friend Function IsReadOnlyRange(a As Integer, b As Integer) As Boolean
            If a = b Then Return a > 0 AndAlso a < ro.Count AndAlso ro(a - 1) AndAlso ro(a)
            For i As Integer = a To b - 1
                If ro(i) Then Return True
            Next
            Return False
        End Function

        Friend Sub SetReadOnlyRange(a As Integer, b As Integer, value As Boolean)
            For i As Integer = a To b - 1
                ro(i) = value
            Next
        End Sub

        ''' <summary>The colours the styles give character i (Empty where none).</summary>
        Friend Sub StyleColors(i As Integer, ByRef fore As Color, ByRef back As Color)
            fore = Color.Empty
            back = Color.Empty
            Dim m As Integer = masks(i)
            If m = 0 Then Return
            For j As Integer = 0 To 31
                If (m And (1 << j)) <> 0 AndAlso Styles(j) IsNot Nothing Then
                    If fore.IsEmpty Then fore = Styles(j).ForeColor
                    If back.IsEmpty Then back = Styles(j).BackColor
                End If
            Next
        End Sub

        Private Function BracketPositions() As List(Of Integer)
            Dim res As New List(Of Integer)()
            Dim c As Integer = caretIdx
            If SelectionLength > 0 Then Return res
            Const open As String = "([{", close As String = ")]}"
            Dim cands As Integer() = If(BracketsHighlightStrategy = BracketsHighlightStrategy.Strategy1, {c - 1, c}, {c, c - 1})
            For Each i As Integer In cands
                If i < 0 OrElse i >= txt.Length Then Continue For
                Dim o As Integer = open.IndexOf(txt(i)), cl As Integer = close.IndexOf(txt(i))
                If o < 0 AndAlso cl < 0 Then Continue For
                Dim inside As Boolean = (i = c - 1 AndAlso o >= 0) OrElse (i = c AndAlso cl >= 0)
                If inside <> (BracketsHighlightStrategy = BracketsHighlightStrategy.Strategy1) Then Continue For
                Dim depth As Integer = 0, stepDir As Integer = If(o >= 0, 1, -1), kind As Integer = Math.Max(o, cl)
                Dim j As Integer = i
                While j >= 0 AndAlso j < txt.Length
                    If txt(j) = open(kind) Then depth += stepDir
                    If txt(j) = close(kind) Then depth -= stepDir
                    If depth = 0 Then
                        res.Add(i)
                        res.Add(j)
                        Return res
                    End If
                    j += stepDir
                End While
            Next
            Return res
        End Function

        ''' <summary>Brings the inner box's character colours and hidden lines in line with the styles.</summary>
        Friend Sub Render()
            If suppress > 0 OrElse txt Is Nothing Then Return
            While rendered.Count < txt.Length
                rendered.Add(New CharView())
            End While
            Dim s0 As Integer = Box.SelectionStart, l0 As Integer = Box.SelectionLength
            Dim touched As Boolean = False
            suppress += 1
            ' Mono's RichTextBox: a selection across a line break formats a character too many and can fail
            ' to place its caret (the formatting is done by then). Fonts go line by line, colours never cross a break.
            For k As Integer = 0 To lineStarts.Count - 1
                Dim a As Integer = lineStarts(k), e As Integer = Math.Min(LineEnd(k) + 1, txt.Length)
                Dim hidden As Boolean = lines(k).Hidden, redo As Boolean = False
                For i As Integer = a To e - 1
                    If Not rendered(i).FontOk OrElse rendered(i).Hidden <> hidden Then redo = True
                Next
                If redo AndAlso e > a Then
                    touched = True
                    Box.Select(a, e - a)
                    Try
                        ' Folded lines stay in Box's text: they get a half-point font here and the
                        ' back colour below, so they shrink and blend in but still take a sliver
                        ' of height. A caret that lands in one expands its block through
                        ' OnSelectionMoved. The library does not lay out hidden lines at all.
                        Box.SelectionFont = If(hidden, New Font(Box.Font.FontFamily, 0.5F), Box.Font)
                    Catch ex As NullReferenceException
                    End Try
                    For i As Integer = a To e - 1
                        rendered(i) = New CharView With {.Fore = rendered(i).Fore, .ForeOk = rendered(i).ForeOk, .Hidden = hidden, .FontOk = True}
                    Next
                    If e < txt.Length AndAlso txt(e - 1) = vbLf AndAlso k + 1 < lines.Count AndAlso lines(k + 1).Hidden <> hidden Then rendered(e) = New CharView With {.Fore = rendered(e).Fore, .ForeOk = rendered(e).ForeOk}
                End If
                Dim n As Integer = a
                While n < LineEnd(k)
                    Dim f, b As Color
                    StyleColors(n, f, b)
                    If f.IsEmpty OrElse hidden Then f = If(hidden, BackColor, ForeColor)
                    Dim want As Integer = f.ToArgb(), m As Integer = n
                    While m < LineEnd(k)
                        If rendered(m).ForeOk AndAlso rendered(m).Fore = want Then Exit While
                        StyleColors(m, f, b)
                        If f.IsEmpty OrElse hidden Then f = If(hidden, BackColor, ForeColor)
                        If f.ToArgb() <> want Then Exit While
                        m += 1
                    End While
                    If m = n Then
                        n += 1
                        Continue While
                    End If
                    touched = True
                    Box.Select(n, m - n)
                    Try
                        Box.SelectionColor = Color.FromArgb(want)
                    Catch ex As NullReferenceException
                    End Try
                    For i As Integer = n To m - 1
                        rendered(i) = New CharView With {.Fore = want, .ForeOk = True, .Hidden = rendered(i).Hidden, .FontOk = rendered(i).FontOk}
                    Next
                    n = m
                End While
            Next
            If touched Then Box.Select(s0, l0)
            suppress -= 1
            Box.Invalidate()
        End Sub

        Private Function CharX(i As Integer) As Integer
            If i < txt.Length Then Return Box.GetPositionFromCharIndex(i).X
            Return If(i = 0, 0, Box.GetPositionFromCharIndex(i - 1).X + TextRenderer.MeasureText("M", Box.Font, Size.Empty, TextFormatFlags.NoPadding).Width)
        End Function

        ''' <summary>Backgrounds painted over the inner box (it paints none): line colours, the current line, style markers, brackets and the wide caret.</summary>
        Friend Sub PaintOverlay(g As Graphics)
            Dim first As Integer = LineOfIndex(Math.Max(0, Box.GetCharIndexFromPosition(New Point(0, 0))))
            Dim caretLine As Integer = LineOfIndex(caretIdx), h As Integer = Box.Font.Height
            Dim brackets As List(Of Integer) = BracketPositions()
            Dim fill = Sub(c As Color, alpha As Integer, x1 As Integer, y As Integer, x2 As Integer)
                           Using br As New SolidBrush(Color.FromArgb(Math.Min(CInt(c.A), alpha), c))
                               g.FillRectangle(br, x1, y, Math.Max(1, x2 - x1), h)
                           End Using
                       End Sub
            For k As Integer = first To lineStarts.Count - 1
                If lines(k).Hidden Then Continue For
                Dim y As Integer = If(lineStarts(k) < txt.Length, Box.GetPositionFromCharIndex(lineStarts(k)).Y, If(txt.Length = 0, 1, Box.GetPositionFromCharIndex(txt.Length - 1).Y + h))
                If y > Box.ClientSize.Height Then Exit For
                Dim sb As SolidBrush = TryCast(lines(k).BackgroundBrush, SolidBrush)
                If sb IsNot Nothing AndAlso sb.Color.A > 0 Then fill(sb.Color, 110, 0, y, Box.ClientSize.Width)
                If k = caretLine AndAlso _currentLineColor.A > 0 AndAlso caretIdx = anchorIdx Then fill(_currentLineColor, 50, 0, y, Box.ClientSize.Width)
                Dim i As Integer = lineStarts(k)
                While i < LineEnd(k)
                    Dim f, b As Color
                    StyleColors(i, f, b)
                    Dim j As Integer = i + 1
                    Dim f2, b2 As Color
                    While j < LineEnd(k)
                        StyleColors(j, f2, b2)
                        If b2 <> b Then Exit While
                        j += 1
                    End While
                    If Not b.IsEmpty Then fill(b, 255, CharX(i), y, CharX(j))
                    i = j
                End While
                For Each bi As Integer In brackets
                    If bi >= lineStarts(k) AndAlso bi < LineEnd(k) Then fill(Color.Lime, 80, CharX(bi), y, CharX(bi + 1))
                Next
                If WideCaret AndAlso k = caretLine AndAlso caretIdx = anchorIdx Then
                    Dim cx As Integer = CharX(caretIdx)
                    fill(CaretColor, 120, cx, y, If(caretIdx < LineEnd(k), CharX(caretIdx + 1), cx + TextRenderer.MeasureText("M", Box.Font, Size.Empty, TextFormatFlags.NoPadding).Width))
                End If
            Next
        End Sub

        Private Sub ForgetRendering()
            For i As Integer = 0 To rendered.Count - 1
                rendered(i) = New CharView()
            Next
        End Sub

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            Box.BackColor = BackColor
            Render()
            sidebar.Invalidate()
        End Sub

        Protected Overrides Sub OnForeColorChanged(e As EventArgs)
            MyBase.OnForeColorChanged(e)
            Box.ForeColor = ForeColor
            Render()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            baseFont = Font
            ApplyZoom()
        End Sub

        Private Sub ApplyZoom()
            If baseFont Is Nothing Then Return
            suppress += 1
            Box.Font = New Font(baseFont.FontFamily, Math.Max(1.0F, baseFont.Size * _zoom / 100.0F), baseFont.Style)
            suppress -= 1
            ForgetRendering()
            Render()
            sidebar.UpdateWidth()
        End Sub

        Public Property Zoom As Integer
            Get
                Return _zoom
            End Get
            Set(value As Integer)
                value = Math.Max(10, Math.Min(1000, value))
                If value = _zoom Then Return
                _zoom = value
                ApplyZoom()
                RaiseEvent ZoomChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Overrides Property ContextMenu As ContextMenu
            Get
                Return MyBase.ContextMenu
            End Get
            Set(value As ContextMenu)
                MyBase.ContextMenu = value
                Box.ContextMenu = value
            End Set
        End Property

        Public Overrides Property AllowDrop As Boolean
            Get
                Return MyBase.AllowDrop
            End Get
            Set(value As Boolean)
                MyBase.AllowDrop = value
                Box.AllowDrop = value
            End Set
        End Property

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Box.Focus()
        End Sub

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                Box.ReadOnly = value
                Box.BackColor = BackColor
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return _wordWrap
            End Get
            Set(value As Boolean)
                _wordWrap = value
                ' Box wraps at its own width. The cut positions gathered by RaiseWordWrapNeeded
                ' are stored on each line but do not decide where Box breaks, unlike the library,
                ' which wraps lines at them.
                Box.WordWrap = value
                Box.ScrollBars = If(value, RichTextBoxScrollBars.ForcedVertical, RichTextBoxScrollBars.ForcedBoth)
                If value Then RaiseWordWrapNeeded(0, lines.Count - 1)
                sidebar.Invalidate()
            End Set
        End Property

        ''' <summary>Asks the handlers where each line may be cut; the cuts are kept on the line.</summary>
        Private Sub RaiseWordWrapNeeded(fromLine As Integer, toLine As Integer)
            For k As Integer = fromLine To Math.Min(toLine, lines.Count - 1)
                Dim e As New WordWrapNeededEventArgs(lines(k))
                RaiseEvent WordWrapNeeded(Me, e)
                lines(k).CutOffs = e.CutOffPositions
            Next
        End Sub

        Public Property ShowLineNumbers As Boolean
            Get
                Return _showLineNumbers
            End Get
            Set(value As Boolean)
                _showLineNumbers = value
                sidebar.UpdateWidth()
            End Set
        End Property

        Public Property ShowFoldingLines As Boolean
            Get
                Return _showFolding
            End Get
            Set(value As Boolean)
                _showFolding = value
                sidebar.UpdateWidth()
            End Set
        End Property

        Public Property LeftPadding As Integer
            Get
                Return _leftPadding
            End Get
            Set(value As Integer)
                _leftPadding = value
                sidebar.UpdateWidth()
            End Set
        End Property

        Public Property CurrentLineColor As Color
            Get
                Return _currentLineColor
            End Get
            Set(value As Color)
                _currentLineColor = value
                Render()
            End Set
        End Property

        Public Property WideCaret As Boolean
            Get
                Return _wideCaret
            End Get
            Set(value As Boolean)
                _wideCaret = value
                Render()
            End Set
        End Property
        Private _wideCaret As Boolean

        Public Property BracketsHighlightStrategy As BracketsHighlightStrategy
            Get
                Return _brackets
            End Get
            Set(value As BracketsHighlightStrategy)
                _brackets = value
                Render()
            End Set
        End Property
        Private _brackets As BracketsHighlightStrategy

        Public Property IsChanged As Boolean
            Get
                Return _isChanged
            End Get
            Set(value As Boolean)
                _isChanged = value
                If Not value Then lines.ForEach(Sub(l) l.Changed = False)
                sidebar.Invalidate()
            End Set
        End Property
        Private _isChanged As Boolean

        Public Property DelayedTextChangedInterval As Integer
            Get
                Return textTimer.Interval
            End Get
            Set(value As Integer)
                textTimer.Interval = Math.Max(1, value)
            End Set
        End Property

        Public Property DelayedEventsInterval As Integer
            Get
                Return selTimer.Interval
            End Get
            Set(value As Integer)
                selTimer.Interval = Math.Max(1, value)
            End Set
        End Property

        Public Property AutoCompleteBracketsList As Char()
            Get
                Return _bracketsList
            End Get
            Set(value As Char())
                _bracketsList = value
            End Set
        End Property

        Public Property Language As Language
        Public Property CommentPrefix As String = "//"
        Public Property AutoCompleteBrackets As Boolean
        Public Property VirtualSpace As Boolean
        Public Property IsReplaceMode As Boolean
        Public Property HighlightingRangeType As HighlightingRangeType
        ''' <summary>
        ''' Nothing here paints with SelectionColor: Box draws the selection in its own colours,
        ''' whereas the library paints the selection with this colour.
        ''' </summary>
        Public Property SelectionColor As Color = Color.Blue
        Public Property CaretColor As Color = Color.Black
        Public Property LineNumberColor As Color = Color.Teal
        Public Property BookmarkColor As Color = Color.FromArgb(&HB4, &HB4, &HCA)
        Public Property ServiceLinesColor As Color = Color.Silver
        Public Property IndentBackColor As Color = Color.WhiteSmoke
        Public Property FoldingIndicatorColor As Color = Color.Green
        Public Property ChangedLineColor As Color = Color.Transparent
        Public Property DisabledColor As Color = Color.FromArgb(100, 180, 180, 180)
        Public Property BackBrush As Brush
        ''' <summary>
        ''' These fixed numbers change with neither Font nor Zoom here; in the library they are
        ''' measured from the current font.
        ''' </summary>
        Public Property CharHeight As Integer = 14
        Public Property CharWidth As Integer = 8
        Public Property Paddings As Padding
        Public Property ServiceColors As ServiceColors = New ServiceColors()

#End Region

#Region "Document"

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Me, New Place(0, 0), IndexToPlace(txt.Length))
            End Get
        End Property

        Public ReadOnly Property Selection As Range
            Get
                Return _selection
            End Get
        End Property

        ''' <summary>The whole lines shown in the box.</summary>
        Public ReadOnly Property VisibleRange As Range
            Get
                Try
                    Dim a As Integer = LineOfIndex(Box.GetCharIndexFromPosition(New Point(0, 0)))
                    Dim b As Integer = LineOfIndex(Box.GetCharIndexFromPosition(New Point(Math.Max(0, Box.ClientSize.Width - 1), Math.Max(0, Box.ClientSize.Height - 1))))
                    Return New Range(Me, New Place(0, a), New Place(LineText(b).Length, b))
                Catch ex As Exception
                    Return Range
                End Try
            End Get
        End Property

        Public ReadOnly Property LinesCount As Integer
            Get
                Return lines.Count
            End Get
        End Property

        Public ReadOnly Property LineInfos As List(Of Line)
            Get
                Return lines
            End Get
        End Property

        Default Public ReadOnly Property Item(iLine As Integer) As Line
            Get
                Return lines(iLine)
            End Get
        End Property

        Public ReadOnly Property Bookmarks As Bookmarks
            Get
                Return _bookmarks
            End Get
        End Property

        Public ReadOnly Property MacrosManager As MacrosManager
            Get
                Return _macros
            End Get
        End Property

        Public ReadOnly Property Rtf As String
            Get
                Return Export.BuildRtf(Me)
            End Get
        End Property

        ''' <summary>Highlights the syntax of the current Language (Custom: none).</summary>
        Public Sub OnSyntaxHighlight(args As TextChangedEventArgs)
            ' The args and HighlightingRangeType are ignored here and the whole document is
            ' highlighted. The library highlights only the range that these two choose.
            Syntax.Highlight(Me)
            sidebar.Invalidate()
        End Sub

#End Region

#Region "Folding"

        Public Sub CollapseFoldingBlock(iLine As Integer)
            Dim marker As String = lines(iLine).FoldingStartMarker
            If marker Is Nothing Then Return
            Dim depth As Integer = 0
            For k As Integer = iLine To lines.Count - 1
                If lines(k).FoldingStartMarker = marker Then depth += 1
                If lines(k).FoldingEndMarker IsNot Nothing AndAlso k > iLine Then depth -= 1
                If depth = 0 Then
                    CollapseBlock(iLine, k)
                    Return
                End If
            Next
        End Sub

        ''' <summary>Hides lines fromLine+1..toLine; fromLine stays and can expand them again.</summary>
        Public Sub CollapseBlock(fromLine As Integer, toLine As Integer)
            If toLine < fromLine Then
                Dim t As Integer = fromLine : fromLine = toLine : toLine = t
            End If
            If toLine = fromLine OrElse toLine >= lines.Count Then Return
            lines(fromLine).FoldEnd = lines(toLine)
            For k As Integer = fromLine + 1 To toLine
                lines(k).Hidden = True
            Next
            If LineOfIndex(CaretIndex) > fromLine AndAlso LineOfIndex(caretIdx) <= toLine Then
                SetSelection(lineStarts(fromLine), lineStarts(fromLine))
            Else
                Render()
            End If
            sidebar.Invalidate()
        End Sub

        Public Sub ExpandFoldedBlock(iLine As Integer)
            Dim last As Integer = lines.IndexOf(lines(iLine).FoldEnd)
            If last < 0 Then Return
            lines(iLine).FoldEnd = Nothing
            For k As Integer = iLine + 1 To last
                lines(k).Hidden = False
            Next
            Render()
            sidebar.Invalidate()
        End Sub

#End Region

#Region "Dialogs and printing"

        Public Sub ShowFindDialog()
            Dialogs.ShowFind(Me, False)
        End Sub

        Public Sub ShowReplaceDialog()
            Dialogs.ShowFind(Me, True)
        End Sub

        Public Sub ShowGoToDialog()
            Dialogs.ShowGoTo(Me)
        End Sub

        Public Sub Print(settings As PrintDialogSettings)
            Export.Print(Me, settings)
        End Sub

#End Region

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                textTimer.Dispose()
                selTimer.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>Line numbers, bookmarks, changed lines and folding marks beside the text.</summary>
        Private Class Gutter
            Inherits Panel
            Private ReadOnly tb As FastColoredTextBox

            Public Sub New(tb As FastColoredTextBox)
                Me.tb = tb
                DoubleBuffered = True
                Width = 8
            End Sub

            Public Sub UpdateWidth()
                Dim w As Integer = 8 + tb.LeftPadding
                If tb.ShowLineNumbers Then w += TextRenderer.MeasureText(New String("9"c, Math.Max(2, tb.LinesCount.ToString().Length)), tb.Box.Font).Width
                If tb.ShowFoldingLines Then w += 12
                Width = w
                Invalidate()
            End Sub

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                Dim g As Graphics = e.Graphics
                g.Clear(tb.BackColor)
                Using ib As New SolidBrush(tb.IndentBackColor)
                    g.FillRectangle(ib, Width - tb.LeftPadding - 2, 0, tb.LeftPadding, Height)
                End Using
                Dim numW As Integer = Width - tb.LeftPadding - 8 - If(tb.ShowFoldingLines, 12, 0)
                Dim first As Integer = 0
                Try
                    first = tb.LineOfIndex(tb.Box.GetCharIndexFromPosition(New Point(0, 0)))
                Catch ex As Exception
                End Try
                Dim caretLine As Integer = tb.LineOfIndex(tb.caretIdx)
                For k As Integer = first To tb.LinesCount - 1
                    If tb.lines(k).Hidden Then Continue For
                    Dim y As Integer = tb.Box.GetPositionFromCharIndex(tb.lineStarts(k)).Y
                    If y > Height Then Exit For
                    Dim h As Integer = tb.Box.Font.Height
                    If tb.lines(k).Changed AndAlso tb.ChangedLineColor.A > 0 Then
                        Using b As New SolidBrush(tb.ChangedLineColor)
                            g.FillRectangle(b, 0, y, 3, h)
                        End Using
                    End If
                    If tb.Bookmarks.Contains(k) Then
                        Using b As New SolidBrush(tb.BookmarkColor)
                            g.FillEllipse(b, 1, y + 1, h - 3, h - 3)
                        End Using
                    End If
                    If tb.ShowLineNumbers Then
                        TextRenderer.DrawText(g, (k + 1).ToString(), tb.Box.Font, New Rectangle(4, y, numW, h), tb.LineNumberColor, TextFormatFlags.Right Or TextFormatFlags.NoPadding)
                    End If
                    If tb.ShowFoldingLines AndAlso (tb.lines(k).FoldingStartMarker IsNot Nothing OrElse tb.lines(k).FoldEnd IsNot Nothing) Then
                        Dim collapsed As Boolean = tb.lines(k).FoldEnd IsNot Nothing
                        Dim sc As ServiceColors = If(tb.ServiceColors, New ServiceColors())
                        Dim r As New Rectangle(numW + 7, y + (h - 9) \ 2, 8, 8)
                        Using b As New SolidBrush(If(collapsed, sc.ExpandMarkerBackColor, sc.CollapseMarkerBackColor)), p As New Pen(If(collapsed, sc.ExpandMarkerBorderColor, sc.CollapseMarkerBorderColor)), f As New Pen(If(collapsed, sc.ExpandMarkerForeColor, tb.FoldingIndicatorColor))
                            g.FillRectangle(b, r)
                            g.DrawRectangle(p, r)
                            g.DrawLine(f, r.Left + 2, r.Top + 4, r.Right - 2, r.Top + 4)
                            If collapsed Then g.DrawLine(f, r.Left + 4, r.Top + 2, r.Left + 4, r.Bottom - 2)
                        End Using
                    End If
                Next
                Using p As New Pen(tb.ServiceLinesColor)
                    g.DrawLine(p, Width - tb.LeftPadding - 3, 0, Width - tb.LeftPadding - 3, Height)
                End Using
            End Sub
        End Class

    End Class

End Namespace
