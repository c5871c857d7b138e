''' <summary>
''' One entry of the destination iPod combo box: the iPod and the text shown for it.
''' </summary>
Public Class clsCBODestiPods
    Public Property iPod As PodLib.IPod
    Public Property Name As String

    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class
