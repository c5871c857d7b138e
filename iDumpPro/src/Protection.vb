Namespace Global.Protection
    ''' <summary>
    ''' Accessor for the strings that the code keeps hidden behind a number. It decodes nothing:
    ''' the number comes back as text.
    ''' </summary>
    Public Class StringStore
        Public Shared Function Lookup(ByVal n As Integer) As String
            Return n.ToString
        End Function
    End Class
End Namespace
