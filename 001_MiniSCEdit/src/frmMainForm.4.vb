Imports FastColoredTextBoxNS
Partial Public Class FrmMainForm
    Inherits Form
#Region " H " 'Set highlighter..
    ''' <summary>
    ''' Each handler in this region does the same steps for one language: reset styles, set the
    ''' language and comment prefix, update the status bar, tick its own entry and untick every
    ''' other one, then recolor all the text. A new language entry needs its own handler like this
    ''' one. It also needs a Checked = False line in every other handler, or two entries can show
    ''' ticked at once.
    ''' </summary>
    Private Sub INI1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IniMenuItem.Click
        ' Both the cached styles and the styles already applied to the text are cleared. Otherwise
        ' colors from the previous language would stay on text that the new rules color
        ' differently or not at all.
        FastColoredTextBox1.ClearStylesBuffer()
        ' Range is the editor's whole-text range, the same span that is passed to
        ' OnSyntaxHighlight at the end of the handler, so the clear and the final recolor cover
        ' exactly the same text.
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        ' Called after the two clears, so whatever it sets up is not wiped out by them.
        InitStylesPriority()
        ' The chosen entry is ticked before the others are unticked. Every handler unticks all
        ' entries but its own, so the order inside a handler does not change the final state.
        IniMenuItem.Checked = True
        ' The comment prefix is set right after the language so both describe the same syntax. If
        ' they did not match, line comments would use another language's marker.
        FastColoredTextBox1.Language = Language.INI
        ' The prefix is assigned even when it matches the one already set, for example when
        ' switching from INI to Lisp. That way every switch runs the same fixed steps, and the
        ' result does not depend on which language was active before.
        FastColoredTextBox1.CommentPrefix = ";"
        ' The status bar is the only visible label of the active language. The XML handler below
        ' shows "XML" even though it uses the HTML rules.
        StatusBarPanel2.Text = "Syntax: INI"
        ' This list unticks every other language entry, so only the chosen one stays checked.
        ' Custom1 is in the list too, so picking a built-in language always leaves it unchecked.
        Custom1.Checked = False
        ' The order of these unticking lines differs from handler to handler. Only which entries
        ' appear matters, because each line just assigns False and none reads another entry's
        ' state.
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        HASKELL1.Checked = False
        ' XML1 is unticked here like any other entry. The HTML and XML handlers each untick the
        ' other, so the two entries that share Language.HTML are never ticked at the same time.
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        ' Every built-in language handler in this region disables both of these items.
        MenuItem55.Enabled = False
        ' Enabled is assigned, not toggled, so both items end up disabled however many times a
        ' language is picked or re-picked.
        MenuItem56.Enabled = False
        ' Highlighting normally follows text changes. Raising it here over the full Range recolors
        ' the text already in the editor at once, instead of waiting for the next edit.
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Runs the same steps, in the same order, as the INI handler. Here LISP1 is the ticked entry,
    ''' Language.Lisp is set, and the status bar reads LISP.
    ''' </summary>
    Private Sub LISP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LISP1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        ' Checked is assigned, not flipped. Picking LISP while it is already ticked keeps the
        ' tick, and the handler simply clears and recolors the text again.
        LISP1.Checked = True
        FastColoredTextBox1.Language = Language.Lisp
        ' Lisp uses the same ";" prefix as INI.
        FastColoredTextBox1.CommentPrefix = ";"
        StatusBarPanel2.Text = "Syntax: LISP"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        ' IniMenuItem is in this list, so switching from INI to Lisp moves the tick instead of
        ' adding a second one.
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        Batch1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        ' This recolor comes after the Language assignment earlier in the handler, so the text is
        ' colored by Lisp rules. If it were moved above that line, the text would be colored by
        ' the previous language's rules.
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' The Handles clause wires this method to LuaMenuItem.Click. If the menu field is renamed,
    ''' this clause must change with it, whatever the method is called.
    ''' </summary>
    Private Sub Lua1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LuaMenuItem.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        LuaMenuItem.Checked = True
        FastColoredTextBox1.Language = Language.Lua
        ' The "--" prefix is also set by the Eiffel, Haskell and SQL handlers in this region.
        FastColoredTextBox1.CommentPrefix = "--"
        StatusBarPanel2.Text = "Syntax: Lua"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        ' LISP1 is unticked here. Picking Lua straight after Lisp therefore leaves only the Lua
        ' entry checked.
        LISP1.Checked = False
        ObjectiveCMenuItem.Checked = False
        Batch1.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        ' The event args are built from the whole Range, not from an edited span. The highlighter
        ' is given all of the text at once, so nothing colored under the old language is left
        ' behind.
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' The shortened method name has no effect on wiring. ObjectiveCMenuItem.Click in the Handles
    ''' clause is what connects this handler.
    ''' </summary>
    Private Sub OBJC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjectiveCMenuItem.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        ObjectiveCMenuItem.Checked = True
        ' Language.Objective_C picks the rules. The status bar text set two lines below shortens
        ' the name to Obj-C.
        FastColoredTextBox1.Language = Language.Objective_C
        ' The "//" prefix is shared with the C++, Pascal, Scala, JS and PHP handlers.
        FastColoredTextBox1.CommentPrefix = "//"
        StatusBarPanel2.Text = "Syntax: Obj-C"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        Batch1.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Same fixed sequence as the other handlers. Only the ticked entry, Language.Batch, the word
    ''' prefix and the status text are specific to Batch.
    ''' </summary>
    Private Sub Batch1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Batch1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        Batch1.Checked = True
        FastColoredTextBox1.Language = Language.Batch
        ' For Batch the prefix is the word "REM" rather than a symbol.
        FastColoredTextBox1.CommentPrefix = "REM"
        ' Each handler replaces the whole panel text with "Syntax: " followed by a short language
        ' name, so none of the previous language's label remains.
        StatusBarPanel2.Text = "Syntax: Batch"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        ' Recoloring the whole text here also covers lines typed while another language was
        ' active, which the Batch rules now color.
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Wired to PYTHON1.Click through its Handles clause. Apart from the language value, prefix and
    ''' status text, its body matches the other handlers line for line.
    ''' </summary>
    Private Sub PYTHON1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PYTHON1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        PYTHON1.Checked = True
        FastColoredTextBox1.Language = Language.Python
        ' The "#" prefix is shared with the Perl and Shell handlers.
        FastColoredTextBox1.CommentPrefix = "#"
        StatusBarPanel2.Text = "Syntax: Python"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        ' Batch1 appears in this list, so switching straight from Batch to Python clears the Batch
        ' tick.
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' The method is named CPP1_Click, but the Handles clause connects it to CppMenuItem.Click.
    ''' </summary>
    Private Sub CPP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CppMenuItem.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        CppMenuItem.Checked = True
        ' Language.CPP selects the C++ rules. The status text written below shows the name as C++.
        FastColoredTextBox1.Language = Language.CPP
        FastColoredTextBox1.CommentPrefix = "//"
        StatusBarPanel2.Text = "Syntax: C++"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        ' In this list SCALA1 and SHELL1 come before PYTHON1, unlike the INI handler's list. The
        ' final state is the same because every line only assigns False.
        SCALA1.Checked = False
        SHELL1.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Same sequence as the other handlers, with CSS1 as the ticked entry and Language.CSS as the
    ''' rules.
    ''' </summary>
    Private Sub CSS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CSS1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        CSS1.Checked = True
        FastColoredTextBox1.Language = Language.CSS
        ' The CSS, HTML and XML handlers are the three that set this same literal as the prefix.
        FastColoredTextBox1.CommentPrefix = ""
        StatusBarPanel2.Text = "Syntax: CSS"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        ' CppMenuItem is unticked here, so a switch from C++ to CSS leaves only CSS ticked.
        CppMenuItem.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        ' The recolor runs after the prefix and status text are set, so by the time the text is
        ' redrawn, the menu, status bar and editor settings all describe CSS.
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Same steps as the other handlers, with EIFFEL1 ticked and Language.Eiffel set.
    ''' </summary>
    Private Sub EIFFEL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EIFFEL1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        EIFFEL1.Checked = True
        ' Language.Eiffel is paired with the "--" prefix on the next line, the same prefix the Lua
        ' handler uses.
        FastColoredTextBox1.Language = Language.Eiffel
        FastColoredTextBox1.CommentPrefix = "--"
        StatusBarPanel2.Text = "Syntax: Eiffel"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        ' In this list, CSS1 sits where the other handlers list EIFFEL1. The position is only
        ' ordering. What matters is that EIFFEL1 itself is left out.
        CSS1.Checked = False
        VisualBasicMenuItem.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Same steps as the other handlers, with PASCAL1 ticked and Language.Pascal set.
    ''' </summary>
    Private Sub PASCAL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PASCAL1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        PASCAL1.Checked = True
        FastColoredTextBox1.Language = Language.Pascal
        ' The "//" prefix here matches the one set by the C++ handler.
        FastColoredTextBox1.CommentPrefix = "//"
        StatusBarPanel2.Text = "Syntax: Pascal"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        ' PERL1 is listed earlier here than in most handlers. That does not change the outcome,
        ' since it is unticked either way.
        PERL1.Checked = False
        PYTHON1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Same steps as the other handlers, with PERL1 ticked and Language.Perl set.
    ''' </summary>
    Private Sub PERL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PERL1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        PERL1.Checked = True
        FastColoredTextBox1.Language = Language.Perl
        ' The "#" prefix here matches the Python and Shell handlers.
        FastColoredTextBox1.CommentPrefix = "#"
        StatusBarPanel2.Text = "Syntax: Perl"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        ' Recolors the full text with Perl rules right away, instead of waiting for the next edit.
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Same steps as the other handlers, with HASKELL1 ticked and Language.Haskell set.
    ''' </summary>
    Private Sub HASKELL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HASKELL1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        HASKELL1.Checked = True
        FastColoredTextBox1.Language = Language.Haskell
        ' The "--" prefix here matches the Lua, Eiffel and SQL handlers.
        FastColoredTextBox1.CommentPrefix = "--"
        StatusBarPanel2.Text = "Syntax: Haskell"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        ' HtmlMenuItem is unticked earlier in this list than in most handlers, which changes
        ' nothing in the result.
        HtmlMenuItem.Checked = False
        IniMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' The Handles clause, not the method name, decides which entry runs this code. This handler
    ''' belongs to HtmlMenuItem.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HtmlMenuItem.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        HtmlMenuItem.Checked = True
        ' Language.HTML is also what the XML handler sets. The clears above still run, so
        ' switching between these two entries recolors the text from scratch.
        FastColoredTextBox1.Language = Language.HTML
        FastColoredTextBox1.CommentPrefix = ""
        StatusBarPanel2.Text = "Syntax: HTML"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        HASKELL1.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        ' XML1 is unticked here, and the XML handler unticks HtmlMenuItem, so at most one of the
        ' two HTML-based entries is checked.
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        ' Even when coming from XML, which already uses Language.HTML, the styles are cleared and
        ' the text is recolored, because the handler never checks the previous language.
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Same steps as the other handlers, with SCALA1 ticked and Language.Scala set.
    ''' </summary>
    Private Sub SCALA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SCALA1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        SCALA1.Checked = True
        FastColoredTextBox1.Language = Language.Scala
        ' The "//" prefix here matches the C++, Pascal, Objective-C, JS and PHP handlers.
        FastColoredTextBox1.CommentPrefix = "//"
        StatusBarPanel2.Text = "Syntax: Scala"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        ' XML1 comes last in this list, after PhpMenuItem, while most handlers list it earlier.
        ' Only its presence matters.
        XML1.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Same steps as the other handlers, with SHELL1 ticked and Language.Shell set.
    ''' </summary>
    Private Sub SHELL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SHELL1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        SHELL1.Checked = True
        FastColoredTextBox1.Language = Language.Shell
        ' The "#" prefix here matches the Python and Perl handlers.
        FastColoredTextBox1.CommentPrefix = "#"
        StatusBarPanel2.Text = "Syntax: Shell"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        ' XML1 is placed after PhpMenuItem here, as in the Scala handler. Each entry other than
        ' SHELL1 is still unticked once.
        XML1.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Same steps as the other handlers, with XML1 ticked, but with Language.HTML as the rules.
    ''' </summary>
    Private Sub XML1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XML1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        XML1.Checked = True
        ' XML has no language value of its own here. It uses Language.HTML and differs from the
        ' HTML entry only in its menu tick and status bar text.
        FastColoredTextBox1.Language = Language.HTML
        ' The prefix here is the same literal the HTML handler sets, which fits the shared
        ' Language.HTML.
        FastColoredTextBox1.CommentPrefix = ""
        ' The status text is the only place where this entry shows XML rather than HTML.
        StatusBarPanel2.Text = "Syntax: XML"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        ' HtmlMenuItem is unticked here, so choosing XML after HTML moves the tick across even
        ' though the coloring rules stay the same.
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        JavaScriptMenuItem.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Despite its name, this method handles JavaScriptMenuItem through its Handles clause.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles JavaScriptMenuItem.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        JavaScriptMenuItem.Checked = True
        ' Language.JS selects the JavaScript rules. The status text written below shows the short
        ' name JS.
        FastColoredTextBox1.Language = Language.JS
        ' The "//" prefix here matches the C++, Objective-C, Pascal, Scala and PHP handlers.
        FastColoredTextBox1.CommentPrefix = "//"
        StatusBarPanel2.Text = "Syntax: JS"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        XML1.Checked = False
        SQL1.Checked = False
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        ' The recolor comes last, after every menu and status update, so the refreshed text
        ' matches the JS settings now shown.
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Despite its name, this method handles SQL1 through its Handles clause.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SQL1.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        SQL1.Checked = True
        ' Language.SQL is paired with "--" on the next line, the same prefix the Lua, Eiffel and
        ' Haskell handlers use.
        FastColoredTextBox1.Language = Language.SQL
        FastColoredTextBox1.CommentPrefix = "--"
        StatusBarPanel2.Text = "Syntax: SQL"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        ' PhpMenuItem closes this list because SQL1, which usually sits before it, is the entry
        ' this handler ticks.
        PhpMenuItem.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
    ''' <summary>
    ''' Despite its name, this method handles PhpMenuItem through its Handles clause.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PhpMenuItem.Click
        FastColoredTextBox1.ClearStylesBuffer()
        FastColoredTextBox1.Range.ClearStyle(StyleIndex.All)
        InitStylesPriority()
        PhpMenuItem.Checked = True
        ' Language.PHP selects the PHP rules, paired with the "//" prefix on the next line.
        FastColoredTextBox1.Language = Language.PHP
        FastColoredTextBox1.CommentPrefix = "//"
        StatusBarPanel2.Text = "Syntax: PHP"
        Custom1.Checked = False
        AdaSyntaxMenuItem.Checked = False
        AsmSyntaxMenuItem.Checked = False
        AUTOIT1.Checked = False
        VhdlSyntaxMenuItem.Checked = False
        Csharp1.Checked = False
        EIFFEL1.Checked = False
        VisualBasicMenuItem.Checked = False
        InfSyntaxMenuItem.Checked = False
        IniMenuItem.Checked = False
        Batch1.Checked = False
        LISP1.Checked = False
        LuaMenuItem.Checked = False
        ObjectiveCMenuItem.Checked = False
        PYTHON1.Checked = False
        PASCAL1.Checked = False
        SCALA1.Checked = False
        SHELL1.Checked = False
        CppMenuItem.Checked = False
        CSS1.Checked = False
        PERL1.Checked = False
        HtmlMenuItem.Checked = False
        HASKELL1.Checked = False
        XML1.Checked = False
        JavaScriptMenuItem.Checked = False
        ' SQL1 closes this list in place of PhpMenuItem, which this handler ticks instead of
        ' unticking.
        SQL1.Checked = False
        MenuItem55.Enabled = False
        MenuItem56.Enabled = False
        FastColoredTextBox1.OnSyntaxHighlight(New TextChangedEventArgs(FastColoredTextBox1.Range))
    End Sub
#End Region
#Region " Head settings "
    'The Head settings menu code
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ' The tick and TopMost change together, so the menu always shows the window's real state.
        If MenuItem14.Checked = False Then
            ' Checked is read before it is changed, so each click flips the state. An unchecked
            ' entry becomes checked and the window is kept above other windows.
            MenuItem14.Checked = True
            ' TopMost is set straight after the tick, so both always match when the settings line
            ' below runs.
            Me.TopMost = True
        Else
            ' This is the second branch, reached when the entry was already ticked. It turns the
            ' tick off.
            MenuItem14.Checked = False
            ' If fullscreen is on when this runs, the fullscreen window also loses its
            ' always-on-top state, because both entries share this single TopMost property.
            Me.TopMost = False
        End If
        ' The value is saved after the toggle, so the file holds the new state, and it is written
        ' on every click. CStr of a Boolean gives "True" or "False". It goes under section
        ' HeadBooleans, key TopMost.
        INIWrite(App_Path() & "/SCE_Settings.ini", "HeadBooleans", "TopMost", CStr(MenuItem14.Checked))
    End Sub
    'Fullscreen
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' Unlike the TopMost entry, the fullscreen state is not written to the settings file.
        If MenuItem15.Checked = False Then
            ' The tick is set first. The fullscreen branch is chosen again on the next click only
            ' if the tick is still False, so the tick is the sole record of the fullscreen state.
            MenuItem15.Checked = True
            ' With the border removed, the size set next is all client area, with no title bar or
            ' frame.
            Me.FormBorderStyle = FormBorderStyle.None
            ' PrimaryMonitorSize together with location (0, 0) always puts the window on the
            ' primary monitor, whichever monitor it was on before. It covers the full screen
            ' bounds, including the taskbar area.
            Me.Size = SystemInformation.PrimaryMonitorSize
            ' Location is set independently of Size, so the final bounds are the same whichever of
            ' these two lines runs first.
            Me.Location = New Point(0, 0)
            ' TopMost keeps the fullscreen window above the taskbar and other windows.
            Me.TopMost = True
        Else
            ' The tick is cleared first, so the next click takes the fullscreen branch again.
            MenuItem15.Checked = False
            ' With the sizable border back, the 394 x 275 size set next is the outer size
            ' including title bar and frame, so the client area is smaller than that.
            Me.FormBorderStyle = FormBorderStyle.Sizable
            ' Leaving fullscreen always returns to a fixed 394 x 275 size, not the size the window
            ' had before.
            Me.Size = New System.Drawing.Size(394, 275)
            ' The window is centered in the primary working area, which leaves out the taskbar.
            ' For example, a width of 1920 gives (1920 - 394) / 2 = 763. The / operator gives a
            ' Double, so CInt is needed. CInt rounds halves to even, so a working-area height of
            ' 1040 gives 382.5, which becomes 382.
            Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
            ' Me.Width and Me.Height are read back after the size line above, so the centering
            ' uses the restored 394 x 275 size. Moving the size line below these two would center
            ' the old fullscreen size instead.
            Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
            ' StartPosition only applies when the form is first shown and moves nothing on a
            ' visible form. The Left and Top lines above do the centering.
            Me.StartPosition = FormStartPosition.CenterScreen
            ' TopMost goes back to the always-on-top entry's state whenever fullscreen is turned off.
            Me.TopMost = MenuItem14.Checked
        End If
    End Sub
#End Region
End Class
