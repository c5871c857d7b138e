''' <summary>
''' Shows the running product version and a registration label set at load from AppIsRegistered: red
''' "UnRegistered" when false, white "Registered" otherwise; the close button just closes the form.
''' </summary>
Public Class frmAbout
    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        lblinfo2.Text = "Version " & Application.ProductVersion
        lblStatus.Visible = True
        If Not AppIsRegistered Then
            lblStatus.Text = "UnRegistered"
            lblStatus.ForeColor = Color.Red
        Else
            lblStatus.Text = "Registered"
            lblStatus.ForeColor = Color.White
        End If

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
