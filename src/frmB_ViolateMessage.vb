''' <summary>
''' Shows strErrorMessage in Label1 whenever the form is activated, so the latest message appears;
''' Button1 closes it.
''' </summary>
Public Class frmB_ViolateMessage
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Close()
    End Sub

    Private Sub frmB_ViolateMessage_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Label1.Text = strErrorMessage

    End Sub
End Class
