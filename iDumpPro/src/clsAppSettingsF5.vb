''' <summary>
''' Holds the language pack whose items the designers read by number. It decodes nothing: an item
''' is its number as text.
''' </summary>
Public Class clsAppSettingsF5
    Public Shared ReadOnly LanguagePack As New clsLanguagePack

    Public Class clsLanguagePack
        Default Public ReadOnly Property Item(ByVal n As Integer) As String
            Get
                Return n.ToString
            End Get
        End Property
    End Class
End Class
