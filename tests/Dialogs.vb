''' <summary>
''' Answers the programs' modal dialogs as a user would, with the small helpers around them, for the tests of both parts (linked into each test project).
''' </summary>
Friend Module Dialogs
    ''' <summary>Answers the next modal dialog that shows a button with this text, once the button can be clicked.</summary>
    Sub Answer(ByVal buttonText As String)
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each form As Form In Application.OpenForms
                                   Dim button = FindButton(form, buttonText)
                                   If button IsNot Nothing AndAlso form.Modal AndAlso button.CanSelect Then
                                       t.Stop()
                                       button.PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Answers the next file dialogs in turn as a user would: types each file name into its name box and clicks Open or Save (Nothing: Cancel).</summary>
    Sub AnswerFile(ByVal ParamArray fileNames As String())
        Dim names As New Queue(Of String)(fileNames)
        Dim answered As New List(Of Form)
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each form As Form In Application.OpenForms
                                   Dim box = form.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                   Dim button = If(FindButton(form, "Open"), FindButton(form, "Save"))
                                   If box IsNot Nothing AndAlso button IsNot Nothing AndAlso form.Modal AndAlso Not answered.Contains(form) Then
                                       answered.Add(form)
                                       Dim name = names.Dequeue()
                                       If names.Count = 0 Then t.Stop()
                                       If name Is Nothing Then button = FindButton(form, "Cancel") Else box.Text = name
                                       button.PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Runs open and acts on the form of type T (the one that fits which, if given) once it shows, as a user would on a modal dialog; a failure inside closes the form and is thrown here.</summary>
    Sub WithDialog(Of T As Form)(ByVal open As Action, ByVal act As Action(Of T), Optional ByVal which As Func(Of T, Boolean) = Nothing)
        Dim failure As Exception = Nothing
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim form = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (which Is Nothing OrElse which(f)))
                                   If form Is Nothing Then Return
                                   timer.Stop()
                                   Shown.Add(form)
                                   Try
                                       act(form)
                                   Catch ex As Exception
                                       failure = ex
                                       form.Close()
                                   End Try
                               End Sub
        timer.Start()
        Try
            open()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>The forms WithDialog acted on: a modal form ends hidden, not disposed, so a test can dispose them.</summary>
    Friend ReadOnly Shown As New List(Of Form)

    ''' <summary>Runs the action, answering each message box it shows that has the button with it; returns their messages (added to into, if given, as they show).</summary>
    Function AnswerMessages(ByVal action As Action, Optional ByVal button As String = "OK", Optional ByVal into As List(Of String) = Nothing) As List(Of String)
        Dim said = If(into, New List(Of String))
        Dim answered As Form = Nothing
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.GetType().Name = "MessageBoxForm" AndAlso f IsNot answered AndAlso FindButton(f, button) IsNot Nothing)
                                   If box Is Nothing Then Return
                                   answered = box
                                   said.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                                   FindButton(box, button).PerformClick()
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return said
    End Function

    ''' <summary>All the controls inside the parent, at any depth.</summary>
    Function Descendants(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            found.Add(c)
            found.AddRange(Descendants(c))
        Next
        Return found
    End Function

    ''' <summary>The button with this text (without its access key's &amp;) anywhere inside the parent, or Nothing.</summary>
    Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        Return Descendants(parent).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = text)
    End Function

    ''' <summary>A mouse click on the control, as its own OnClick takes it (a link label's OnLinkClicked, on its first link).</summary>
    Sub Click(ByVal control As Control)
        If TypeOf control Is LinkLabel Then
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {New LinkLabelLinkClickedEventArgs(DirectCast(control, LinkLabel).Links(0))})
        Else
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>Opens the menu as a user does, so its Popup handler runs.</summary>
    Sub Popup(ByVal menu As Menu)
        menu.GetType().GetMethod("OnPopup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(menu, {EventArgs.Empty})
    End Sub

    ''' <summary>A new empty folder in the temporary folder; the test deletes it where it must.</summary>
    Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function
End Module
