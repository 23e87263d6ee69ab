' Stand-in for FastColoredTextBoxNS's Bookmarks, Bookmark and MacrosManager, written from
' Mini SC Edit's callers.
Namespace FastColoredTextBoxNS

    ''' <summary>
    ''' Only a name and a line are kept here. The library's bookmark also carries a colour and
    ''' paints its own marker beside the line.
    ''' </summary>
    Public Class Bookmark
        Private ReadOnly tb As FastColoredTextBox

        Friend Sub New(tb As FastColoredTextBox, name As String, lineIndex As Integer)
            Me.tb = tb
            Me.Name = name
            Me.LineIndex = lineIndex
        End Sub

        Public Property Name As String
        Public Property LineIndex As Integer

        ''' <summary>Puts the caret on the bookmarked line and scrolls it into view.</summary>
        Public Sub DoVisible()
            tb.Selection.Start = New Place(0, Math.Min(LineIndex, tb.LinesCount - 1))
            tb.DoCaretVisible()
            tb.Focus()
        End Sub
    End Class

    Public Class Bookmarks
        Implements IEnumerable(Of Bookmark)

        Private ReadOnly tb As FastColoredTextBox
        Private ReadOnly items As New List(Of Bookmark)()
        Private counter As Integer

        Friend Sub New(tb As FastColoredTextBox)
            Me.tb = tb
        End Sub

        Public Sub Add(lineIndex As Integer)
            If items.Any(Function(b) b.LineIndex = lineIndex) Then Return
            counter += 1
            items.Add(New Bookmark(tb, "Bookmark " & counter, lineIndex))
            tb.Invalidate(True)
        End Sub

        Public Function Remove(lineIndex As Integer) As Boolean
            Dim n As Integer = items.RemoveAll(Function(b) b.LineIndex = lineIndex)
            tb.Invalidate(True)
            Return n > 0
        End Function

        Friend Function Contains(lineIndex As Integer) As Boolean
            Return items.Any(Function(b) b.LineIndex = lineIndex)
        End Function

        ''' <summary>Keeps bookmarks on their lines when lines are inserted (count &gt; 0) or removed.</summary>
        Friend Sub Shift(fromLine As Integer, count As Integer)
            items.RemoveAll(Function(b) count < 0 AndAlso b.LineIndex > fromLine AndAlso b.LineIndex <= fromLine - count)
            For Each b As Bookmark In items
                If b.LineIndex > fromLine Then b.LineIndex += count
            Next
        End Sub

        Friend Sub Clear()
            items.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Bookmark) Implements IEnumerable(Of Bookmark).GetEnumerator
            Return items.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Records the keys typed in the editor while IsRecording and plays them back.</summary>
    Public Class MacrosManager
        Private ReadOnly tb As FastColoredTextBox
        Private ReadOnly macro As New List(Of Object)()
        Private _recording As Boolean

        Friend Sub New(tb As FastColoredTextBox)
            Me.tb = tb
        End Sub

        Public Property IsRecording As Boolean
            Get
                Return _recording
            End Get
            Set(value As Boolean)
                If value AndAlso Not _recording Then macro.Clear()
                _recording = value
            End Set
        End Property

        Friend Sub AddKey(keyData As Keys)
            If _recording Then macro.Add(keyData)
        End Sub

        Friend Sub AddChar(c As Char)
            If _recording Then macro.Add(c)
        End Sub

        Public Sub ExecuteMacros()
            _recording = False
            tb.BeginAutoUndo()
            For Each item As Object In macro.ToList()
                If TypeOf item Is Char Then
                    tb.ProcessChar(CChar(item))
                Else
                    tb.ProcessKey(CType(item, Keys))
                End If
            Next
            tb.EndAutoUndo()
        End Sub

        Public Sub ClearMacros()
            macro.Clear()
        End Sub
    End Class

End Namespace
