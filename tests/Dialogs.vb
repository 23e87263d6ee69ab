''' <summary>
''' Answers the programs' modal dialogs as a user would, for the tests of both parts (linked into each test project).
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

    ''' <summary>Answers the next file dialog as a user would: types the file name into its name box and clicks Open or Save.</summary>
    Sub AnswerFile(ByVal fileName As String)
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each form As Form In Application.OpenForms
                                   Dim box = form.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                   Dim button = If(FindButton(form, "Open"), FindButton(form, "Save"))
                                   If box IsNot Nothing AndAlso button IsNot Nothing AndAlso form.Modal Then
                                       t.Stop()
                                       box.Text = fileName
                                       button.PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    Private Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then Return DirectCast(c, Button)
            Dim inner = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function
End Module
