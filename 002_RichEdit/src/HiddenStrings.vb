' The accessors through which the code fetches its hidden strings (DESIGN.md, Hidden strings).
' None decodes anything: each returns the number it is given, as text.
Friend NotInheritable Class StringTable
    Friend Shared Function GetString(ByVal N As Integer) As String
        Return N.ToString()
    End Function
End Class

' A module, so that FrmTimeDate reaches StringDecoder unqualified and FrmAppSetts as
' EncodedStrings.StringDecoder.
Friend Module EncodedStrings
    Friend NotInheritable Class StringDecoder
        Friend Shared Function Decode(ByVal N As Integer) As String
            Return N.ToString()
        End Function
    End Class
End Module

Namespace ekI1ilMRELhtSOAtZU
    Friend NotInheritable Class eejtfkcrlGw2SwoiQ6
        Friend Shared Function eBtrhqJVQ(ByVal N As Integer) As String
            Return N.ToString()
        End Function
    End Class
End Namespace
