' Stand-in for FastColoredTextBoxNS's built-in syntax highlighter, written from Mini SC Edit's callers:
' for each Language, its comments, strings, keywords and numbers get the editor's syntax styles, and
' #region blocks (C#, VB) get folding markers.
Namespace FastColoredTextBoxNS

    Friend Module Syntax

        Private Class Rules
            Public Comments As String
            Public Strings As String
            Public Keywords As String
            Public IgnoreCase As Boolean
            Public Extra As New List(Of KeyValuePair(Of String, Integer))()
            Public FoldStart, FoldEnd As String
        End Class

        Private Const CComments As String = "//.*$|/\*[\s\S]*?\*/"
        Private Const CStrings As String = """(?:\\.|[^""\\\n])*""|'(?:\\.|[^'\\\n])*'"
        Private Const CKeys As String = "break case char const continue default do double else enum extern float for goto if int long return short signed sizeof static struct switch typedef union unsigned void volatile while"
        Private ReadOnly table As New Dictionary(Of Language, Rules)()

        Private Sub Add(lang As Language, comments As String, strings As String, keywords As String, Optional ignoreCase As Boolean = False, Optional foldStart As String = Nothing, Optional foldEnd As String = Nothing)
            table(lang) = New Rules With {.Comments = comments, .Strings = strings, .Keywords = keywords, .IgnoreCase = ignoreCase, .FoldStart = foldStart, .FoldEnd = foldEnd}
        End Sub

        ''' <summary>Extra patterns: 0 keyword, 1 number, 2 tag, 3 attribute.</summary>
        Private Sub More(lang As Language, pattern As String, kind As Integer)
            table(lang).Extra.Add(New KeyValuePair(Of String, Integer)(pattern, kind))
        End Sub

        Sub New()
            Add(Language.Ada, "--.*$", """(?:[^""\n]|"""")*""", "abort abs accept access all and array at begin body case constant declare delay do else elsif end entry exception exit for function generic goto if in is loop mod new not null of or others out package pragma private procedure raise range record return select subtype task then type use when while with", True)
            Add(Language.Asm, ";.*$", CStrings, "mov movzx add sub mul imul div idiv inc dec push pop call ret jmp je jne jz jnz jg jl cmp test and or xor not shl shr lea int nop db dw dd section global eax ebx ecx edx esi edi esp ebp ax bx cx dx al ah bl bh", True)
            Add(Language.AutoIT, "^\s*#cs\b[\s\S]*?^\s*#ce\b.*$|;.*$", """[^""\n]*""|'[^'\n]*'", "Func EndFunc Return If Then Else ElseIf EndIf For To Step Next In While WEnd Do Until Select Switch Case EndSelect EndSwitch Dim Local Global Const ReDim Exit ExitLoop ContinueLoop And Or Not True False", True)
            More(Language.AutoIT, "\$\w+", 3)
            Add(Language.Batch, "^\s*(?:@?rem\b|::).*$", """[^""\n]*""", "echo set if else for in do goto call exit pause cls cd chdir copy del move ren mkdir rmdir not exist errorlevel defined shift start setlocal endlocal off on", True)
            More(Language.Batch, "%~?\w+%?|^\s*:\w+", 3)
            ' C# folds only #region blocks here, while the library's C# highlighter also sets
            ' folding markers for braces and block comments.
            Add(Language.CSharp, CComments, "@""(?:[^""]|"""")*""|" & CStrings, "abstract as base bool break byte case catch char class const continue decimal default delegate do double else enum event false finally float for foreach get if in int interface internal is lock long namespace new null object out override params private protected public readonly ref return sealed set short static string struct switch this throw true try typeof uint using var virtual void while", False, "#region\b", "#endregion\b")
            Add(Language.CPP, CComments, CStrings, CKeys & " auto bool catch class delete false friend inline namespace new operator private protected public template this throw true try typename using virtual")
            More(Language.CPP, "^\s*#\s*\w+", 0)
            Add(Language.CSS, "/\*[\s\S]*?\*/", CStrings, "")
            More(Language.CSS, "[\w-]+(?=\s*:[^;{}]*[;}])", 3)
            More(Language.CSS, "^[^{}\n]+(?=\{)", 2)
            More(Language.CSS, "#[0-9a-fA-F]{3,6}\b|-?\b\d+(?:\.\d+)?(?:px|em|rem|pt|%)?", 1)
            Add(Language.Eiffel, "--.*$", """(?:%.|[^""%\n])*""", "agent alias all and as check class create creation current deferred do else elseif end ensure expanded export external false feature from frozen if implies inherit inspect invariant is like local loop not obsolete old once or precursor redefine rename require rescue result retry select separate then true undefine until variant when xor", True)
            Add(Language.Haskell, "\{-[\s\S]*?-\}|--.*$", CStrings, "case class data default deriving do else if import in infix infixl infixr instance let module newtype of then type where qualified hiding as")
            Add(Language.HTML, "<!--[\s\S]*?-->", "(?<==)\s*(?:""[^""]*""|'[^']*')", "")
            More(Language.HTML, "</?[\w:-]+|/?>", 2)
            More(Language.HTML, "(?<=<[^>]*\s)[\w:-]+(?=\s*=)", 3)
            More(Language.HTML, "&\w+;", 1)
            Add(Language.INF, ";.*$", """[^""\n]*""", "", True)
            More(Language.INF, "^\s*\[[^\]\n]*\]", 0)
            More(Language.INF, "^\s*[^=;\[\n]+?(?=\s*=)", 3)
            Add(Language.INI, "^\s*[;#].*$", """[^""\n]*""", "", True)
            More(Language.INI, "^\s*\[[^\]\n]*\]", 0)
            More(Language.INI, "^\s*[^=;\[\n]+?(?=\s*=)", 3)
            Add(Language.JS, CComments, CStrings & "|`[^`]*`", "break case catch class const continue debugger default delete do else export extends false finally for function if import in instanceof let new null return super switch this throw true try typeof undefined var void while with yield")
            Add(Language.Lisp, ";.*$|#\|[\s\S]*?\|#", """(?:\\.|[^""\\])*""", "defun defvar defparameter defmacro defconstant let let\* lambda if cond when unless progn setq setf loop do dolist dotimes and or not car cdr cons list nil t quote funcall apply", True)
            Add(Language.Lua, "--\[\[[\s\S]*?\]\]|--.*$", CStrings & "|\[\[[\s\S]*?\]\]", "and break do else elseif end false for function goto if in local nil not or repeat return then true until while")
            Add(Language.Objective_C, CComments, "@?" & CStrings, CKeys & " id self super nil Nil YES NO BOOL SEL Class in out inout bycopy byref oneway")
            More(Language.Objective_C, "@\w+|^\s*#\s*\w+", 0)
            Add(Language.Pascal, "//.*$|\{[\s\S]*?\}|\(\*[\s\S]*?\*\)", "'(?:[^'\n]|'')*'", "and array as begin case class const constructor destructor div do downto else end except file finally for function goto if implementation in inherited interface is label mod nil not object of or packed procedure program property record repeat set shl shr string then to try type unit until uses var while with xor", True)
            Add(Language.Perl, "^=\w+[\s\S]*?^=cut\b.*$|#.*$", CStrings, "my our local sub if elsif else unless while until for foreach do last next redo return use require package print printf and or not eq ne lt gt le ge cmp defined undef")
            More(Language.Perl, "[$@%]\w+", 3)
            Add(Language.PHP, "//.*$|#.*$|/\*[\s\S]*?\*/", CStrings, "abstract and array as break case catch class clone const continue declare default do echo else elseif empty endfor endforeach endif endswitch endwhile extends final for foreach function global if implements include include_once interface isset list namespace new or print private protected public require require_once return static switch throw trait try unset use var while", True)
            More(Language.PHP, "\$\w+", 3)
            Add(Language.Python, "#.*$", """""""[\s\S]*?""""""|'''[\s\S]*?'''|" & CStrings, "and as assert break class continue def del elif else except False finally for from global if import in is lambda None nonlocal not or pass raise return True try while with yield")
            Add(Language.Scala, CComments, """""""[\s\S]*?""""""|" & CStrings, "abstract case catch class def do else extends false final finally for forSome if implicit import lazy match new null object override package private protected return sealed super this throw trait true try type val var while with yield")
            Add(Language.Shell, "(?<![\w$])#.*$", CStrings, "if then else elif fi case esac for while until do done in function return exit export local readonly echo read set unset shift source alias")
            More(Language.Shell, "\$\{?\w+\}?", 3)
            Add(Language.SQL, "--.*$|/\*[\s\S]*?\*/", "'(?:[^']|'')*'", "select from where insert into values update set delete create table drop alter index view join inner left right outer full on and or not null is in like between order by group having as distinct union all primary key foreign references default begin end exec top count sum", True)
            ' VB folds only #Region blocks here, while the library's VB highlighter also sets
            ' folding markers for other VB blocks.
            Add(Language.VB, "'.*$|\bREM\b.*$", """(?:[^""\n]|"""")*""", "AddHandler AddressOf AndAlso And As Boolean ByRef ByVal Call Case Catch Class Const Dim Do Double Each Else ElseIf End Enum Exit False Finally For Friend Function Get Handles If Implements Imports In Inherits Integer Is Loop Me Module MyBase Namespace New Next Not Nothing Object Of Or OrElse Overrides Private Property Protected Public RaiseEvent ReadOnly Return Select Set Shared String Structure Sub Then To True Try Using While With", True, "#Region\b", "#End\s+Region\b")
            Add(Language.VHDL, "--.*$", """[^""\n]*""|'.'", "abs access after alias all and architecture array assert attribute begin block body buffer bus case component configuration constant downto else elsif end entity exit file for function generate generic if in inout is library loop map mod nand nor not null of on open or others out package port process range record rem report return select signal subtype then to type until use variable wait when while with xor std_logic std_logic_vector integer", True)
        End Sub

        ''' <summary>Colours the whole text for tb.Language and sets the lines' folding markers.</summary>
        Friend Sub Highlight(tb As FastColoredTextBox)
            ' Each call clears and recolours the whole text, while the library, under its default
            ' HighlightingRangeType.ChangedRange, recolours only the changed lines.
            Dim syn As Style() = {tb.KeywordStyle, tb.NumberStyle, tb.TagStyle, tb.AttributeStyle, tb.CommentStyle, tb.StringStyle}
            Dim text As String = tb.RawText
            For Each s As Style In syn
                tb.SetStyleMask(0, text.Length, tb.GetStyleIndexMask(s, False), False, False)
            Next
            For Each l As Line In tb.LineInfos
                l.FoldingStartMarker = Nothing
                l.FoldingEndMarker = Nothing
            Next
            Dim r As Rules = Nothing
            If Not table.TryGetValue(tb.Language, r) Then
                tb.Render()
                Return
            End If
            Dim opt As RegexOptions = RegexOptions.Multiline Or If(r.IgnoreCase, RegexOptions.IgnoreCase, RegexOptions.None)
            Dim taken(text.Length) As Boolean
            For Each m As Match In Regex.Matches(text, "(?<c>" & r.Comments & ")|(?<s>" & r.Strings & ")", opt)
                Dim st As Style = If(m.Groups("c").Success, tb.CommentStyle, tb.StringStyle)
                tb.SetStyleMask(m.Index, m.Index + m.Length, tb.GetStyleIndexMask(st, True), True, False)
                For i As Integer = m.Index To m.Index + m.Length - 1
                    taken(i) = True
                Next
            Next
            Dim pats As New List(Of KeyValuePair(Of String, Integer))(r.Extra)
            If r.Keywords <> "" Then pats.Add(New KeyValuePair(Of String, Integer)("(?<![\w$@])(?:" & r.Keywords.Replace(" ", "|") & ")\b", 0))
            pats.Add(New KeyValuePair(Of String, Integer)("\b\d+(?:\.\d+)?\b|\b0x[0-9a-fA-F]+\b", 1))
            For Each p As KeyValuePair(Of String, Integer) In pats
                Dim mask As Integer = tb.GetStyleIndexMask(syn(p.Value), True)
                For Each m As Match In Regex.Matches(text, p.Key, opt)
                    For i As Integer = m.Index To m.Index + m.Length - 1
                        If taken(i) Then Continue For
                        tb.SetStyleMask(i, i + 1, mask, True, False)
                        taken(i) = True
                    Next
                Next
            Next
            If r.FoldStart IsNot Nothing Then
                For k As Integer = 0 To tb.LinesCount - 1
                    Dim lt As String = tb.LineText(k)
                    ' A marker is set only where the pattern starts the line after leading
                    ' whitespace, while the library's SetFoldingMarkers marks any line where the
                    ' pattern matches.
                    If Regex.IsMatch(lt, "^\s*" & r.FoldStart, opt) Then tb(k).FoldingStartMarker = r.FoldStart
                    If Regex.IsMatch(lt, "^\s*" & r.FoldEnd, opt) Then tb(k).FoldingEndMarker = r.FoldEnd
                Next
            End If
            tb.Render()
        End Sub

    End Module

End Namespace
