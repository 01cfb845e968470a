' Stand-in for the maker's library NovoTools: Utilities.TextData.GetArabicString decodes nothing and returns an empty string; no plain text stands in for what the code hides.
Namespace NovoTools.Utilities

    Public NotInheritable Class TextData
        Public Shared Function GetArabicString(ByVal text As String) As String
            Return ""
        End Function
    End Class

End Namespace
