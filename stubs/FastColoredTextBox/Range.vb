' Stand-in for FastColoredTextBoxNS's text positions: Place, Range, Line, the event argument classes
' and the enums Mini SC Edit names, written from its callers.
Namespace FastColoredTextBoxNS

    Public Enum Language
        Custom
        Ada
        Asm
        AutoIT
        Batch
        CSharp
        CPP
        CSS
        Eiffel
        Haskell
        HTML
        INF
        INI
        JS
        Lisp
        Lua
        Objective_C
        OBJC = Objective_C
        Pascal
        PAS = Pascal
        Perl
        PHP
        Python
        Scala
        Shell
        SQL
        VB
        VHDL
    End Enum

    <Flags>
    Public Enum StyleIndex
        None = 0
        ''' <summary>
        ''' All is -1 here, which sets every bit of an Integer, and only None and All are declared;
        ''' the library's StyleIndex is a ushort flag enum with Style0 to Style15 and All = 0xFFFF.
        ''' </summary>
        All = -1
    End Enum

    Public Enum HighlightingRangeType
        ChangedRange
    End Enum

    Public Enum BracketsHighlightStrategy
        Strategy1
        Strategy2
    End Enum

    Public Structure Place
        Public iChar As Integer
        Public iLine As Integer

        Public Sub New(iChar As Integer, iLine As Integer)
            Me.iChar = iChar
            Me.iLine = iLine
        End Sub

        Public Shared Operator <(p1 As Place, p2 As Place) As Boolean
            Return p1.iLine < p2.iLine OrElse (p1.iLine = p2.iLine AndAlso p1.iChar < p2.iChar)
        End Operator

        Public Shared Operator >(p1 As Place, p2 As Place) As Boolean
            Return p2 < p1
        End Operator

        Public Overrides Function ToString() As String
            Return "(" & iChar & "," & iLine & ")"
        End Function
    End Structure

    Public Class TextChangedEventArgs
        Inherits EventArgs
        Public Sub New(changedRange As Range)
            Me.ChangedRange = changedRange
        End Sub
        Public Property ChangedRange As Range
    End Class

    Public Class WordWrapNeededEventArgs
        Inherits EventArgs
        Public Sub New(line As Line)
            Me.Line = line
            CutOffPositions = New List(Of Integer)()
        End Sub
        Public Property CutOffPositions As List(Of Integer)
        Public ReadOnly Property Line As Line
    End Class

    ''' <summary>One line of the document and what is kept for it.</summary>
    Public Class Line
        Friend tb As FastColoredTextBox
        Friend FoldingEndMarker As String
        Friend FoldEnd As Line
        Friend Hidden As Boolean
        Friend Changed As Boolean
        Friend CutOffs As List(Of Integer)
        Private _brush As Brush

        Friend Sub New(tb As FastColoredTextBox)
            Me.tb = tb
        End Sub

        Public ReadOnly Property Text As String
            Get
                Return tb.LineText(tb.LineIndexOf(Me))
            End Get
        End Property

        Public Property FoldingStartMarker As String

        Public Property BackgroundBrush As Brush
            Get
                Return _brush
            End Get
            Set(value As Brush)
                _brush = value
                tb.Render()
            End Set
        End Property
    End Class

    ''' <summary>A stretch of text between two places; the editor's Selection is live.</summary>
    Public Class Range
        Private ReadOnly tb As FastColoredTextBox
        Private ReadOnly isSelection As Boolean
        Private _start, _end As Place

        Public Sub New(tb As FastColoredTextBox, start As Place, [end] As Place)
            Me.tb = tb
            _start = start
            _end = [end]
        End Sub

        Friend Sub New(tb As FastColoredTextBox)
            Me.tb = tb
            isSelection = True
        End Sub

        Public Property Start As Place
            Get
                If isSelection Then Return tb.CaretPlace()
                Return _start
            End Get
            Set(value As Place)
                If isSelection Then
                    Dim i As Integer = tb.PlaceToIndex(value)
                    tb.SetSelection(i, i)
                Else
                    _start = value
                    _end = value
                End If
            End Set
        End Property

        Public Property [End] As Place
            Get
                If isSelection Then Return tb.IndexToPlace(tb.AnchorIndex)
                Return _end
            End Get
            Set(value As Place)
                If isSelection Then
                    tb.SetSelection(tb.CaretIndex, tb.PlaceToIndex(value))
                Else
                    _end = value
                End If
            End Set
        End Property

        Private Sub SetBoth(s As Place, e As Place)
            If isSelection Then
                tb.SetSelection(tb.PlaceToIndex(s), tb.PlaceToIndex(e))
            Else
                _start = s
                _end = e
            End If
        End Sub

        Friend ReadOnly Property FromIndex As Integer
            Get
                Return Math.Min(tb.PlaceToIndex(Start), tb.PlaceToIndex([End]))
            End Get
        End Property

        Friend ReadOnly Property ToIndex As Integer
            Get
                Return Math.Max(tb.PlaceToIndex(Start), tb.PlaceToIndex([End]))
            End Get
        End Property

        Public ReadOnly Property Text As String
            Get
                Return tb.RawText.Substring(FromIndex, ToIndex - FromIndex).Replace(vbLf, Environment.NewLine)
            End Get
        End Property

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return FromIndex = ToIndex
            End Get
        End Property

        ''' <summary>Widens the range to whole lines.</summary>
        Public Sub Expand()
            Dim a As Place = tb.IndexToPlace(FromIndex), b As Place = tb.IndexToPlace(ToIndex)
            SetBoth(New Place(0, a.iLine), New Place(tb.LineText(b.iLine).Length, b.iLine))
        End Sub

        Public Sub Normalize()
            If Start > [End] Then Inverse()
        End Sub

        Public Sub Inverse()
            SetBoth([End], Start)
        End Sub

        Public Sub GoRight(shift As Boolean)
            Dim i As Integer = Math.Min(tb.RawText.Length, tb.PlaceToIndex(Start) + 1)
            SetBoth(tb.IndexToPlace(i), If(shift, [End], tb.IndexToPlace(i)))
        End Sub

        Public Sub GoLeft(shift As Boolean)
            Dim i As Integer = Math.Max(0, tb.PlaceToIndex(Start) - 1)
            SetBoth(tb.IndexToPlace(i), If(shift, [End], tb.IndexToPlace(i)))
        End Sub

        Public ReadOnly Property CharAfterStart As Char
            Get
                Dim i As Integer = tb.PlaceToIndex(Start)
                ' At the end of the text this gives NullChar, while the library's CharAfterStart
                ' gives a line feed whenever Start is at or past the end of its line, the last
                ' line included.
                Return If(i < tb.RawText.Length, tb.RawText(i), ControlChars.NullChar)
            End Get
        End Property

        Public ReadOnly Property CharBeforeStart As Char
            Get
                Dim i As Integer = tb.PlaceToIndex(Start)
                ' At the very start of the text this gives NullChar, while the library's
                ' CharBeforeStart gives a line feed whenever Start is at column 0.
                Return If(i > 0, tb.RawText(i - 1), ControlChars.NullChar)
            End Get
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return tb.IsReadOnlyRange(FromIndex, ToIndex)
            End Get
            Set(value As Boolean)
                tb.SetReadOnlyRange(FromIndex, ToIndex, value)
            End Set
        End Property

        Public Sub SetStyle(style As Style)
            tb.SetStyleMask(FromIndex, ToIndex, tb.GetStyleIndexMask(style, True), True)
        End Sub

        Public Sub ClearStyle(style As Style)
            tb.SetStyleMask(FromIndex, ToIndex, tb.GetStyleIndexMask(style, False), False)
        End Sub

        Public Sub ClearStyle(styleIndex As StyleIndex)
            tb.SetStyleMask(FromIndex, ToIndex, CInt(styleIndex), False)
        End Sub

        ''' <summary>The run of characters around Start that each match allowedCharPattern.</summary>
        Public Function GetFragment(allowedCharPattern As String) As Range
            Dim rx As New Regex(allowedCharPattern)
            Dim s As String = tb.RawText
            Dim a As Integer = tb.PlaceToIndex(Start), b As Integer = a
            While a > 0 AndAlso s(a - 1) <> vbLf AndAlso rx.IsMatch(s(a - 1).ToString())
                a -= 1
            End While
            While b < s.Length AndAlso s(b) <> vbLf AndAlso rx.IsMatch(s(b).ToString())
                b += 1
            End While
            Return New Range(tb, tb.IndexToPlace(a), tb.IndexToPlace(b))
        End Function

        ''' <summary>The ranges inside this range that match regexPattern.</summary>
        Public Iterator Function GetRanges(regexPattern As String) As IEnumerable(Of Range)
            Dim from As Integer = FromIndex
            ' Matching uses RegexOptions.Multiline, so ^ and $ also match at each line break; the
            ' library's one-argument GetRanges uses RegexOptions.None.
            For Each m As Match In Regex.Matches(tb.RawText.Substring(from, ToIndex - from), regexPattern, RegexOptions.Multiline)
                Yield New Range(tb, tb.IndexToPlace(from + m.Index), tb.IndexToPlace(from + m.Index + m.Length))
            Next
        End Function
    End Class

End Namespace
