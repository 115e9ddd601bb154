''' <summary>
''' Confirmation dialog for restoring settings: Load sets its title and captions, the yes button
''' sets blnRecoveryOK and opens frmA1_2xWithDictionary, and the cancel button closes
''' frmA123_DicSearchR, clears blnRecoveryOK and returns to frmA1_TaiyakuUtility.
''' </summary>
Public Class frmA1_2x


    Private Sub btnCompleted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompleted.Click
        frmA123_DicSearchR.Close()
        blnRecoveryOK = False
        frmA1_TaiyakuUtility.Show()
        Me.Close()
    End Sub

    Private Sub btnWithDic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWithDic.Click
        ' The click acts only while the title matches the one set in Load; otherwise it does
        ' nothing.
        If Me.Text <> "設定復元の確認" Then
        Else
            blnRecoveryOK = True
            frmA1_2xWithDictionary.Show()
        End If
    End Sub


    Private Sub frmA1_2x_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


    End Sub

    Private Sub frmA1_2x_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "設定復元の確認"
        lbl_1.Text = ""
        lbl_3.Text = "復元します。よろしいですか。"
        btnWithDic.Text = "は　　い"
        btnCompleted.Text = "キャンセル"
    End Sub
End Class
