''' <summary>
''' Offers three radio-button options and, when Next is pressed, stores the choice as a text value
''' in strOptionSelected, hides itself and frmA1_TaiyakuUtility, and opens the matching form
''' modally. Every activation clears the options and disables Next, and any option change enables
''' Next again.
''' </summary>
Public Class frmA1_4List
    Public blnCancelB As Boolean = False

    Private Sub frmA1_4List_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        blnCancelB = False
        With Me

            Call Me.ClearAll()
            ' ClearAll disables Next before unchecking the options, and unchecking a previously
            ' checked option raises CheckedChanged, which enables Next again. This line restores
            ' the disabled state afterwards.
            btnNext.Enabled = False
            Me.Text = "ユーザー対訳集の一覧表示"

        End With
    End Sub
    Sub ClearAll()

        btnBack.Enabled = False
        btnNext.Enabled = False

        rbn1AllAuto.Checked = False
        rbn2FolderSelect.Checked = False
        rbn3DeleteDic.Checked = False

        ' Stays empty until btnNext_Click assigns a value for the chosen option.
        strOptionSelected = ""
    End Sub

    Private Sub btnCancel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel2.Click
        Me.Close()

    End Sub

    Private Sub frmA1_4List_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub rbn1AllAuto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        btnNext.Enabled = True
    End Sub

    Private Sub rbn2FolderSelect_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        btnNext.Enabled = True
    End Sub

    Private Sub rbn1AllAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbn1AllAuto.CheckedChanged
        btnNext.Enabled = True
    End Sub

    Private Sub rbn2FolderSelect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbn2FolderSelect.CheckedChanged
        btnNext.Enabled = True
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when an option is unchecked, so any change to an option enables
    ''' Next.
    ''' </summary>
    Private Sub rbn3DeleteDic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbn3DeleteDic.CheckedChanged
        btnNext.Enabled = True
    End Sub


    ''' <summary>
    ''' ClearAll disables this button on every activation, and nothing in this class enables it
    ''' again.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click


        ' The radio buttons share one container, so at most one branch runs. ShowDialog blocks
        ' until the listing form closes.
        If rbn1AllAuto.Checked Then
            strOptionSelected = "自動"
            Me.Hide()
            frmA1_TaiyakuUtility.Hide()
            frmA1_4_TaySearchR.ShowDialog()
        End If

        If rbn2FolderSelect.Checked Then
            strOptionSelected = "手動"
            Me.Hide()
            frmA1_TaiyakuUtility.Hide()
            frmA1_4_TayFolderSel.ShowDialog()
        End If

        If rbn3DeleteDic.Checked Then
            ' This option opens the same form as the first option, and only the value "削除" in
            ' strOptionSelected tells the two apart.
            strOptionSelected = "削除"
            Me.Hide()
            frmA1_TaiyakuUtility.Hide()
            frmA1_4_TaySearchR.ShowDialog()
        End If

    End Sub

    Private Sub frmA1_4List_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
