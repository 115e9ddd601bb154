''' <summary>
''' 対訳君ユーティリティ: 各画面は自分でこの画面を隠し、閉じるときに再表示する。
''' </summary>
Public Class frmA1_TaiyakuUtility

    Private Sub btn1_Dictionary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1_Dictionary.Click
        frmA123_Dictionary.Show()
    End Sub

    Private Sub btn2_Taiyakushu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2_Taiyakushu.Click
        frmA1_4List.ShowDialog()
    End Sub

    Private Sub btn3_Succeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3_Succeed.Click
        Me.Hide()
        frmB_Succeed.Show()
    End Sub

    Private Sub btn4_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4_Close.Click
        Me.Close()
    End Sub

End Class
