' Stand-in for FastColoredTextBoxNS's Find, Replace and Go To dialogs and its DocumentMap, written
' from Mini SC Edit's callers.
Namespace FastColoredTextBoxNS

    Friend Module Dialogs

        ''' <summary>The Find (or Find and Replace) window; it stays open beside the editor.</summary>
        Friend Sub ShowFind(tb As FastColoredTextBox, replace As Boolean)
            ' The library's Find and Replace windows also offer whole-word and regular-expression
            ' matching. Here the search is only an ordinal one, case-sensitive or not, over the
            ' raw text, and it wraps to the start when nothing matches after the caret.
            Dim f As New Form() With {.Text = If(replace, "Find and replace", "Find"), .FormBorderStyle = FormBorderStyle.FixedToolWindow, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(360, If(replace, 130, 100)), .Name = If(replace, "ReplaceForm", "FindForm")}
            Dim tbFind As New TextBox() With {.Name = "tbFind", .Left = 80, .Top = 10, .Width = 270, .Text = tb.SelectedText}
            Dim tbReplace As New TextBox() With {.Name = "tbReplace", .Left = 80, .Top = 38, .Width = 270, .Visible = replace}
            Dim cbCase As New CheckBox() With {.Name = "cbMatchCase", .Text = "Match case", .Left = 80, .Top = If(replace, 64, 38), .AutoSize = True}
            Dim y As Integer = If(replace, 96, 68)
            Dim btFind As New Button() With {.Name = "btFindNext", .Text = "Find next", .Left = 80, .Top = y, .Width = 80}
            Dim btReplace As New Button() With {.Name = "btReplace", .Text = "Replace", .Left = 165, .Top = y, .Width = 70, .Visible = replace}
            Dim btAll As New Button() With {.Name = "btReplaceAll", .Text = "Replace all", .Left = 240, .Top = y, .Width = 80, .Visible = replace}
            Dim btClose As New Button() With {.Name = "btClose", .Text = "Close", .Left = If(replace, 10, 165), .Top = y, .Width = 65}
            f.Controls.AddRange({New Label() With {.Text = "Find:", .Left = 10, .Top = 13, .AutoSize = True}, tbFind, tbReplace, cbCase, btFind, btReplace, btAll, btClose})
            If replace Then f.Controls.Add(New Label() With {.Text = "Replace:", .Left = 10, .Top = 41, .AutoSize = True})
            f.AcceptButton = btFind
            f.CancelButton = btClose
            Dim cmp As Func(Of StringComparison) = Function() If(cbCase.Checked, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim findNext As Func(Of Boolean, Boolean) =
                Function(quiet As Boolean)
                    Dim s As String = tbFind.Text.Replace(Environment.NewLine, vbLf)
                    If s = "" Then Return False
                    Dim from As Integer = Math.Max(tb.CaretIndex, tb.AnchorIndex)
                    Dim i As Integer = tb.RawText.IndexOf(s, Math.Min(from, tb.RawText.Length), cmp())
                    If i < 0 Then i = tb.RawText.IndexOf(s, 0, cmp())
                    If i < 0 Then
                        If Not quiet Then MessageBox.Show(f, "Not found: " & tbFind.Text, f.Text)
                        Return False
                    End If
                    tb.SetSelection(i + s.Length, i)
                    tb.DoCaretVisible()
                    Return True
                End Function
            AddHandler btFind.Click, Sub() findNext(False)
            AddHandler btReplace.Click, Sub()
                                            If String.Equals(tb.SelectedText, tbFind.Text, cmp()) AndAlso tbFind.Text <> "" Then tb.InsertText(tbReplace.Text)
                                            findNext(False)
                                        End Sub
            AddHandler btAll.Click, Sub()
                                        If tbFind.Text = "" Then Return
                                        tb.BeginAutoUndo()
                                        Dim n As Integer = 0, s As String = tbFind.Text.Replace(Environment.NewLine, vbLf), i As Integer = 0
                                        Do
                                            i = tb.RawText.IndexOf(s, i, cmp())
                                            If i < 0 Then Exit Do
                                            If Not tb.ReplaceText(i, i + s.Length, tbReplace.Text) Then
                                                i += s.Length
                                                Continue Do
                                            End If
                                            i += tbReplace.Text.Replace(Environment.NewLine, vbLf).Length
                                            n += 1
                                        Loop While i <= tb.RawText.Length
                                        tb.EndAutoUndo()
                                        MessageBox.Show(f, n & " occurrence(s) replaced", f.Text)
                                    End Sub
            AddHandler btClose.Click, Sub() f.Close()
            f.Show(tb.FindForm())
        End Sub

        ''' <summary>Asks for a line number and puts the caret at the start of that line.</summary>
        Friend Sub ShowGoTo(tb As FastColoredTextBox)
            Using f As New Form() With {.Text = "Go To Line", .Name = "GoToForm", .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(260, 80)}
                Dim tbLine As New TextBox() With {.Name = "tbLineNumber", .Left = 10, .Top = 25, .Width = 240, .Text = (tb.Selection.Start.iLine + 1).ToString()}
                Dim ok As New Button() With {.Name = "btOk", .Text = "OK", .Left = 95, .Top = 52, .Width = 75, .DialogResult = DialogResult.OK}
                Dim cancel As New Button() With {.Name = "btCancel", .Text = "Cancel", .Left = 175, .Top = 52, .Width = 75, .DialogResult = DialogResult.Cancel}
                f.Controls.AddRange({New Label() With {.Text = "Line number (1 - " & tb.LinesCount & "):", .Left = 10, .Top = 6, .AutoSize = True}, tbLine, ok, cancel})
                f.AcceptButton = ok
                f.CancelButton = cancel
                Dim n As Integer
                If f.ShowDialog(tb.FindForm()) = DialogResult.OK AndAlso Integer.TryParse(tbLine.Text, n) Then
                    n = Math.Max(1, Math.Min(n, tb.LinesCount))
                    tb.Selection.Start = New Place(0, n - 1)
                    tb.DoCaretVisible()
                End If
            End Using
        End Sub

    End Module

    ''' <summary>A small scaled view of its Target's text with the visible part marked; a click goes there.</summary>
    Public Class DocumentMap
        Inherits Control

        Private _target As FastColoredTextBox

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            ForeColor = Color.Maroon
        End Sub

        Public Property Target As FastColoredTextBox
            Get
                Return _target
            End Get
            Set(value As FastColoredTextBox)
                If _target IsNot Nothing Then
                    RemoveHandler _target.TextChanged, AddressOf Changed
                    RemoveHandler _target.SelectionChanged, AddressOf Changed
                End If
                _target = value
                If value IsNot Nothing Then
                    AddHandler value.TextChanged, AddressOf Changed
                    AddHandler value.SelectionChanged, AddressOf Changed
                End If
                Invalidate()
            End Set
        End Property

        Private Sub Changed(sender As Object, e As EventArgs)
            Invalidate()
        End Sub

        Private ReadOnly Property LineHeight As Single
            Get
                Return Math.Max(2.0F, _target.Font.Height * 0.3F)
            End Get
        End Property

        ''' <summary>
        ''' The library's map draws a scaled copy of the target's own rendering, styles included.
        ''' This one draws only the plain line text, in ForeColor at 0.3 of the font size. It always
        ''' starts from the first line, so lines below its height are not shown.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(BackColor)
            If _target Is Nothing Then Return
            Dim vr As Range = _target.VisibleRange
            Dim lh As Single = LineHeight
            Using f As New Font(_target.Font.FontFamily, Math.Max(1.0F, _target.Font.Size * 0.3F)), b As New SolidBrush(ForeColor), sel As New SolidBrush(Color.FromArgb(50, Color.Gray))
                e.Graphics.FillRectangle(sel, 0, vr.Start.iLine * lh, Width, (vr.End.iLine - vr.Start.iLine + 1) * lh)
                For k As Integer = 0 To Math.Min(_target.LinesCount - 1, CInt(Height / lh))
                    e.Graphics.DrawString(_target.LineText(k), f, b, 0, k * lh)
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If _target Is Nothing Then Return
            _target.Selection.Start = New Place(0, Math.Min(_target.LinesCount - 1, CInt(Math.Floor(e.Y / LineHeight))))
            _target.DoCaretVisible()
            _target.Focus()
            Invalidate()
        End Sub

    End Class

End Namespace
