''' <summary>
''' Completion notice that, when closed, shuts the forms of the finished task and returns to
''' frmA1_TaiyakuUtility. Which forms it closes is chosen by matching the form's title text.
''' </summary>
Public Class frmA1_3DicAddComplete

    Private Sub btn1_FormClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1_FormClose.Click
        Me.Close()
    End Sub

    Private Sub frmA1_3DicAddComplete_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors are skipped, so a failing Close does not stop the later Closes or the Show.
        On Error Resume Next
        ' A title that matches none of the three cases closes no other form and shows nothing.
        Select Case Me.Text
            Case "辞書の追加"
                frmA123_DicSearchR.Close()
                frmA123_DicFolderSel.Close()
                frmA123_Dictionary.Close()
                frmA1_TaiyakuUtility.Show()
            Case "設定の保存"
                frmB_Succeed.Close()
                frmA1_TaiyakuUtility.Show()
            Case "ユーザー対訳集の追加"
                frmA1_4_TaySearchR.Close()
                frmA1_4_TayFolderSel.Close()
                frmA1_4List.Close()
                frmA1_TaiyakuUtility.Show()
        End Select
    End Sub
End Class
