' Stores a key string and tests candidate strings against it.
Partial Module ModKeys
    Friend Class BuildData
        Public Key As String
        Public Function CompareCode(s As String) As Boolean
            ' VB string equality treats Nothing and an empty string as equal.
            Return s = Key
        End Function
    End Class
End Module
