' Stand-in for the maker's library NovoTools: StringDecoder.GetString decodes nothing and returns an empty string; no plain text stands in for what the code hides.
Namespace NovoTools

    Public NotInheritable Class StringDecoder
        Public Shared Function GetString(ByVal number As Integer) As String
            Return ""
        End Function
    End Class

End Namespace
