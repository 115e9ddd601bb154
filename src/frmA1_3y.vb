''' <summary>
''' Not-found notice after a search. On load it sets its title, labels and btnWith caption for
''' dictionaries (intJT 1) or parallel-text collections (intJT 2). btnWith opens
''' frmA1_2xWithDictionary, which reads the same intJT, while btnCompleted clears blnRecoveryOK and
''' closes.
''' </summary>
Public Class frmA1_3y

    Private Sub btnCompleted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompleted.Click
        blnRecoveryOK = False
        Me.Close()
    End Sub

    Private Sub btnWith_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWith.Click

        If Me.Text = "設定復元の確認" Then Exit Sub '検索途中のボタンは反応せず
        ' Both known values act alike; any other intJT leaves blnRecoveryOK unchanged and opens
        ' nothing.
        Select Case intJT
            Case 1
                blnRecoveryOK = True
                frmA1_2xWithDictionary.Show()

            Case 2
                blnRecoveryOK = True
                frmA1_2xWithDictionary.Show()

        End Select
    End Sub

    Private Sub frmA1_3y_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Toggles rather than sets, so the control box ends up opposite to its state before load.
        Me.ControlBox = Not Me.ControlBox

        ' If intJT is outside 1 and 2, the designer texts stay in place.
        Select Case intJT
            Case 1
                btnWith.Text = "辞書について"
                Me.Text = "辞書の検索"
                lbl_1.Text = "辞書を探しましたが、見つかりませんでした。"
                lbl_2.Text = "対訳君で検索できる辞書については、下の"
                lbl_3.Text = "「辞書について」をクリックしてください。"
            Case 2
                btnWith.Text = "対訳集について"
                Me.Text = "対訳集の検索"
                lbl_1.Text = "対訳集を探しましたが、見つかりませんでした。"
                lbl_2.Text = "対訳君で検索できる対訳集については、下の"
                lbl_3.Text = "「対訳集について」をクリックしてください。"
        End Select


    End Sub
End Class
