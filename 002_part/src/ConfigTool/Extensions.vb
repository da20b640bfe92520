' Returns True when the string contains any given value, and False when none are passed.
Namespace ConfigTool
Module Extensions

    Public Function CheckContainsAny(ByVal strToCheck As String, ByVal ParamArray values() As String) As Boolean
        Return values.Any(Function(s) strToCheck.Contains(s))
    End Function

End Module
End Namespace
