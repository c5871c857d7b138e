''' <summary>
''' The copy window's fixed texts, looked up by constant.
''' </summary>
Friend Class Resources
    Public Enum enumStringConsts
        CL_CANCEL
        CL_COPYING_PLEASE_WAIT
        CL_DPW_TITLE
        CL_PLUGIN_TITLE
    End Enum

    Public Shared Function GetString(ByVal id As enumStringConsts) As String
        Select Case id
            Case enumStringConsts.CL_CANCEL : Return "Cancel"
            Case enumStringConsts.CL_COPYING_PLEASE_WAIT : Return "Copying, please wait..."
            Case enumStringConsts.CL_DPW_TITLE : Return "iDumpPro - Copy from iPod"
            ' CL_PLUGIN_TITLE has no case of its own, so it lands here, as does any integer cast
            ' to the enum that matches none of its four constants.
            Case Else : Return "iDumpPro - Copy files"
        End Select
    End Function
End Class
