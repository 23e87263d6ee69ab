''' <summary>
''' Orders descending: -1 when x is larger, 1 when smaller, 0 when equal.
''' </summary>
Public Class ComparerClass
    Implements System.Collections.IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Return If(x > y, -1, If(x < y, 1, 0))
    End Function

End Class
