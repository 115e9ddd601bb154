''' <summary>
''' Dialog for choosing how to add or remove dictionaries. Checking one of three radio buttons
''' enables Next, which records the mode in strOptionSelected, hides this form and
''' frmA1_TaiyakuUtility, and opens a modal follow-up form. frmA1_TaiyakuUtility is hidden on load
''' and shown again when this form closes, unless blnCancelB was set. Each activation resets the
''' selection.
''' </summary>
Public Class frmA123_Dictionary
    ''' <summary>
    ''' When True, FormClosing skips showing frmA1_TaiyakuUtility again; it is set only after the
    ''' automatic dialog returns and is reset on every activation.
    ''' </summary>
    Public blnCancelB As Boolean = False
    Private Sub frmA123_Dictionary_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        blnCancelB = False
        With Me
            ClearAll()
            ' This must come after ClearAll because unchecking a checked radio button raises its
            ' CheckedChanged handler, which enables Next again, so this line restores the disabled
            ' state until the user picks an option.
            btnNext.Enabled = False
            .Text = "辞書の追加と削除"

        End With
    End Sub

    ''' <summary>
    ''' 全てのコントロールを未選択にする
    ''' </summary>
    Public Sub ClearAll()
        btnBack.Enabled = False
        btnNext.Enabled = False
        rbn1AllAuto.Checked = False
        rbn2FolderSelect.Checked = False
        rbn3DeleteDic.Checked = False
        ' An empty string means no mode is chosen; btnNext_Click sets it to one of three values.
        strOptionSelected = ""
    End Sub

    Private Sub frmA123_Dictionary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmA1_TaiyakuUtility.Hide()
    End Sub


    Private Sub frmA123_Dictionary_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If blnCancelB = True Then
            Exit Sub
        End If
        frmA1_TaiyakuUtility.Show()
    End Sub


    Private Sub rbn1AllAuto_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        btnNext.Enabled = True
    End Sub

    Private Sub rbn2FolderSelect_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        btnNext.Enabled = True
    End Sub

    Private Sub rbn3DeleteDic_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        btnNext.Enabled = True
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If rbn1AllAuto.Checked = True Then

            strOptionSelected = "自動"
            Hide()
            frmA1_TaiyakuUtility.Hide()
            frmA123_DicSearchR.ShowDialog()
            ' This runs after the modal dialog closes, so only the automatic path stops this
            ' form's closing from showing frmA1_TaiyakuUtility again.
            blnCancelB = True
        ElseIf rbn2FolderSelect.Checked = True Then
            strOptionSelected = "手動"
            Hide()
            frmA1_TaiyakuUtility.Hide()
            frmA123_DicFolderSel.ShowDialog()
        ElseIf rbn3DeleteDic.Checked = True Then
            strOptionSelected = "削除"
            Hide()
            frmA1_TaiyakuUtility.Hide()
            ' This opens the same form as the automatic path, so only strOptionSelected tells the
            ' two apart here.
            frmA123_DicSearchR.ShowDialog()
        End If

    End Sub

    Private Sub btnCancel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel2.Click
        Me.Close()
    End Sub


    Private Sub rbn1AllAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbn1AllAuto.CheckedChanged
        ' Any change in checked state enables Next, including the unchecks done by ClearAll.
        btnNext.Enabled = True
    End Sub

    Private Sub rbn2FolderSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbn2FolderSelect.CheckedChanged
        btnNext.Enabled = True
    End Sub

    Private Sub rbn3DeleteDic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbn3DeleteDic.CheckedChanged
        btnNext.Enabled = True
    End Sub

End Class
