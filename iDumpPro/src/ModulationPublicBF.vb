''' <summary>
''' Accessor for the strings that the designers keep hidden behind a number. It decodes nothing:
''' the number comes back as text.
''' </summary>
Public Class ModulationPublicBF
    Public Shared Function Decript(ByVal n As Integer) As String
        Return n.ToString
    End Function
End Class
