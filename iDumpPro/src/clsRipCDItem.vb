''' <summary>
''' One track of the audio CD in the Rip CD list, with the album details it is ripped under.
''' </summary>
Public Class clsRipCDItem
    Public Property Index As String
    Public Property Title As String
    Public Property Duration As String
    Public Property Artist As String
    Public Property Album As String
    Public Property Genre As String
    Public Property Year As String
    Public Property GetXTN As String
    Public Property Checked As Boolean
End Class
