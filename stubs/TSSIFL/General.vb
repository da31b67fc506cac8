' Replacement for TSSIFL.General of the maker's TSSIFL library (not available).
Public NotInheritable Class General
    Public Shared Function InStrings(ByVal value As String, ByVal strings As String()) As Boolean
        Return Array.IndexOf(strings, value) >= 0
    End Function
End Class
