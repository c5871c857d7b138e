''' <summary>
''' Prompt that offers to rename a file and copy it, or to skip it, either for this file or for all
''' files. Load fills in the title, the instructions and the button captions. Each of the four
''' buttons stores one fixed answer string in _Action and then closes the form, so the answer is in
''' place before the form goes away. Every handler traps errors, logs the message together with Erl,
''' and resumes at the next statement.
''' </summary>
Public Class FrmCopyError
    Inherits System.Windows.Forms.Form

    ' The answers that the copy forms read back from _Action.
    Private Const ActionOverwriteFile As String = "Overwrite File"
    Private Const ActionOverwriteAll As String = "Overwrite All"
    Private Const ActionDontOverwriteFile As String = "Don't Overwrite File"
    Private Const ActionDontOverwriteAll As String = "Don't Overwrite All"

    ''' <summary>
    ''' Switching the timer off in its own tick makes it fire at most once per enabling; no other
    ''' work is done here.
    ''' </summary>
    Private Sub tmrStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStart.Tick
        tmrStart.Enabled = False
    End Sub
    Private Sub XPYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPYes.Click
        ' On failure the handler logs the error and Resume Next runs the following statement, so
        ' Me.Close still runs even if storing the answer fails.
        On Error GoTo ErrorHandler
100:    _Action = ActionOverwriteFile 'Rename and copy
102:    Me.Close()
        Exit Sub
ErrorHandler:
        ' Erl gives the numeric label of the last labelled line reached, for example 102 when
        ' Close raised the error.
        Call DebugLog(Err.Description & "." & vbNewLine & "Line #:" & Erl())
        Resume Next
    End Sub
    Private Sub XPYesAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPYesAll.Click
        On Error GoTo ErrorHandler
100:    _Action = ActionOverwriteAll 'Rename and copy all
102:    Me.Close()
        Exit Sub
ErrorHandler:
        Call DebugLog(Err.Description & "." & vbNewLine & "Line #:" & Erl())
        Resume Next
    End Sub
    Private Sub XPNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPNo.Click
        On Error GoTo ErrorHandler
100:    _Action = ActionDontOverwriteFile 'Skip this song/file
102:    Me.Close()
        Exit Sub
ErrorHandler:
        Call DebugLog(Err.Description & "." & vbNewLine & "Line #:" & Erl())
        Resume Next
    End Sub
    Private Sub XPNoAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPNoAll.Click
        On Error GoTo ErrorHandler
100:    _Action = ActionDontOverwriteAll 'Skip everything
102:    Me.Close()
        Exit Sub
ErrorHandler:
        Call DebugLog(Err.Description & "." & vbNewLine & "Line #:" & Erl())
        Resume Next
    End Sub
    Private Sub FrmCopyError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrorHandler
102:    Me.Text = "Add to iPod"
104:    lblCopying.Text = "If you wish to rename the file and copy it to the iPod without adding it to the t" & _
    "arget Playlist, edit the filename below. Otherwise you can skip the file or skip" & _
    " all files."
106:    XPYes.Text = "&Rename && Copy"
108:    XPYesAll.Text = "Rena&me && Copy All"
110:    XPNo.Text = "&Skip"
112:    XPNoAll.Text = "Skip &All"
        Exit Sub
ErrorHandler:
        Call DebugLog(Err.Description & "." & vbNewLine & "Line #:" & Erl())
        Resume Next
    End Sub
End Class
