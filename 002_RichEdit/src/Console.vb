''' <summary>
''' RichEdit's own Console: the default print header and footer texts, and WriteLine handed on to
''' System.Console. Footer is a format whose {0} is the date and {1} the time.
''' </summary>
Friend NotInheritable Class Console
    Public Shared ReadOnly Header As String = Application.ProductName
    Public Shared ReadOnly Footer As String = "{0} {1}"

    Public Shared Sub WriteLine(ByVal value As String)
        System.Console.WriteLine(value)
    End Sub
End Class
