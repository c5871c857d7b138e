Partial Module ModKeys
    Friend Class KeyEntry
        Public Value As String
        Public Function Matches(s As String) As Boolean
            ' VB string equality treats Nothing and an empty string as equal.
            Return s = Value
        End Function
    End Class
End Module
