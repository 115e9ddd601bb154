''' <summary>
''' 対訳君ユーティリティ: 各画面は自分でこの画面を隠し、閉じるときに再表示する。
''' </summary>
Public Class frmA1_TaiyakuUtility

    Private Sub btn1_Dictionary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1_Dictionary.Click
        ' Modeless, so this handler returns at once. btn2 below uses ShowDialog, which blocks here
        ' until the glossary menu closes.
        frmA123_Dictionary.Show()
    End Sub

    Private Sub btn2_Taiyakushu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2_Taiyakushu.Click
        frmA1_4List.ShowDialog()
    End Sub

    Private Sub btn3_Succeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3_Succeed.Click
        ' Hidden before frmB_Succeed shows. When this form is shown again, VisibleChanged below
        ' re-enables the other open forms.
        Me.Hide()
        frmB_Succeed.Show()
    End Sub

    ''' <summary>
    ''' Mono は、自分を隠して終わったダイアログが無効にした画面を、閉じたときにしか有効に戻さない。
    ''' この画面に戻ったら、スタートバーのほかの画面を有効に戻す。
    ''' </summary>
    Private Sub frmA1_TaiyakuUtility_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Only the change to visible matters. frmA_Start is skipped, so its Enabled state is left
        ' as it was.
        If Not Visible Then Exit Sub
        For Each f As Form In Application.OpenForms
            If Not TypeOf f Is frmA_Start Then f.Enabled = True
        Next
    End Sub

    Private Sub btn4_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4_Close.Click
        Me.Close()
    End Sub

End Class
