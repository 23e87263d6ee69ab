' Stands in for NetSpell.SpellChecker (Spelling, SpellingEventArgs, ReplaceWordEventArgs): an interactive
' spell check of Text, word by word, against the WordDictionary.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Namespace NetSpell.SpellChecker
    Public Class SpellingEventArgs
        Inherits EventArgs
        Public Property TextIndex As Integer
        Public Property Word As String
    End Class
    Public Class ReplaceWordEventArgs
        Inherits SpellingEventArgs
        Public Property ReplacementWord As String
    End Class
    Public Class Spelling
        Inherits Component
        ''' <summary>
        ''' No MisspelledWord event is declared, so each misspelling goes straight to the dialog in
        ''' Ask; NetSpell raises MisspelledWord and shows its own dialog only when its ShowDialog
        ''' property is set.
        ''' </summary>
        Public Event DeletedWord(sender As Object, e As SpellingEventArgs)
        Public Event DoubledWord(sender As Object, e As SpellingEventArgs)
        Public Event ReplacedWord(sender As Object, e As ReplaceWordEventArgs)
        Public Event EndOfText(sender As Object, e As EventArgs)
        Public Property Dictionary As Dictionary.WordDictionary
        Public Property Text As String = ""
        Public Property AlertComplete As Boolean = True
        Public Property IgnoreAllCapsWords As Boolean = True
        Public Property IgnoreHtml As Boolean = True
        Public Property IgnoreWordsWithDigits As Boolean
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        ' Walks Text; each misspelled or doubled word gets a dialog. Text is changed first, then the event is raised; Cancel stops the check.
        Public Sub SpellCheck()
            Dim words = Dictionary.Words()
            Dim pattern As New Regex(If(IgnoreHtml, "<[^>]*>|", "") & "[\p{L}\p{N}]+(?:'[\p{L}\p{N}]+)*")
            Dim pos As Integer = 0, prevWord As String = Nothing, prevEnd As Integer = 0
            Dim m As Match = pattern.Match(Text, pos)
            Do While m.Success
                Dim word As String = m.Value, index As Integer = m.Index
                pos = index + word.Length
                If word.StartsWith("<") OrElse (IgnoreWordsWithDigits AndAlso word.Any(AddressOf Char.IsDigit)) OrElse
                   (IgnoreAllCapsWords AndAlso word = word.ToUpper() AndAlso word <> word.ToLower()) Then
                    prevWord = Nothing
                ElseIf prevWord IsNot Nothing AndAlso String.Equals(prevWord, word, StringComparison.CurrentCultureIgnoreCase) AndAlso
                       Text.Substring(prevEnd, index - prevEnd).Trim() = "" Then
                    Dim answer As String = Ask("Doubled word: " & word, word, Nothing)
                    If answer Is Nothing Then Return
                    If answer = "" Then
                        Text = Text.Remove(prevEnd, pos - prevEnd)
                        pos = prevEnd
                        RaiseEvent DoubledWord(Me, New SpellingEventArgs With {.TextIndex = index, .Word = word})
                    End If
                ElseIf Not words.Check(word) Then
                    Dim answer As String = Ask("Not in dictionary: " & word, word, words.Suggest(word).ToArray())
                    If answer Is Nothing Then Return
                    If answer = "" Then
                        Text = Text.Remove(index, word.Length)
                        pos = index
                        RaiseEvent DeletedWord(Me, New SpellingEventArgs With {.TextIndex = index, .Word = word})
                    ElseIf answer <> word Then
                        Text = Text.Remove(index, word.Length).Insert(index, answer)
                        pos = index + answer.Length
                        RaiseEvent ReplacedWord(Me, New ReplaceWordEventArgs With {.TextIndex = index, .Word = word, .ReplacementWord = answer})
                    End If
                    prevWord = Nothing
                Else
                    prevWord = word
                    prevEnd = pos
                End If
                m = pattern.Match(Text, pos)
            Loop
            RaiseEvent EndOfText(Me, EventArgs.Empty)
            If AlertComplete Then MessageBox.Show("Spell check complete.", "Spell Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        ' Returns the word to put in (the same word to ignore), "" to delete, Nothing when the check is cancelled.
        Private Function Ask(caption As String, word As String, suggestions As String()) As String
            Using dlg As New Form With {.Text = "Spell Check", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                        .ClientSize = New Size(360, 220), .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
                Dim lbl As New Label With {.Text = caption, .Location = New Point(10, 10), .Size = New Size(340, 20)}
                Dim box As New TextBox With {.Text = word, .Location = New Point(10, 35), .Size = New Size(240, 20)}
                Dim list As New ListBox With {.Location = New Point(10, 65), .Size = New Size(240, 145)}
                If suggestions IsNot Nothing Then list.Items.AddRange(suggestions)
                AddHandler list.SelectedIndexChanged, Sub() If list.SelectedItem IsNot Nothing Then box.Text = list.SelectedItem.ToString()
                If list.Items.Count > 0 Then list.SelectedIndex = 0
                Dim answer As String = Nothing
                Dim top As Integer = 35
                ' Only Replace, Ignore and Delete are offered, plus Cancel, while NetSpell's own
                ' suggestion dialog also offers Ignore All and Replace All.
                For Each b In {New KeyValuePair(Of String, Func(Of String))("Replace", Function() box.Text),
                               New KeyValuePair(Of String, Func(Of String))("Ignore", Function() word),
                               New KeyValuePair(Of String, Func(Of String))("Delete", Function() "")}
                    If suggestions Is Nothing AndAlso b.Key = "Replace" Then Continue For
                    Dim btn As New Button With {.Text = b.Key, .Location = New Point(260, top), .Size = New Size(90, 25)}
                    Dim pick = b.Value
                    AddHandler btn.Click, Sub()
                                              answer = pick()
                                              dlg.DialogResult = DialogResult.OK
                                          End Sub
                    dlg.Controls.Add(btn)
                    top += 32
                Next
                Dim cancel As New Button With {.Text = "Cancel", .Location = New Point(260, 185), .Size = New Size(90, 25), .DialogResult = DialogResult.Cancel}
                dlg.CancelButton = cancel
                If suggestions Is Nothing Then list.Visible = False : box.ReadOnly = True
                dlg.Controls.AddRange({lbl, box, list, cancel})
                If dlg.ShowDialog() <> DialogResult.OK Then Return Nothing
                Return answer
            End Using
        End Function
    End Class
End Namespace
