''' <summary>
''' Form for choosing a folder, then handing it to the search screen. Each activation disables Next
''' and reloads the text box from the shared strSelectedFolder. The folder button opens a folder
''' dialog and rejects drive roots and, depending on intOSVersion, a fixed list of system folder
''' names. Only a folder that passes these checks is shown and re-enables Next. Next stores the
''' folder, hides this form and the main utility form, and opens frmA1_4_TaySearchR modally. On
''' closing, intClose decides which form reappears and whether the shared folder is reset.
''' </summary>
Public Class frmA1_4_TayFolderSel
    ''' <summary>
    ''' Close mode: 0 from Cancel shows the main utility form, 1 from Back shows the list form, and
    ''' 2 from Next skips both the reopening and the reset.
    ''' </summary>
    Dim intClose As Integer = 0

    Private Sub frmA1_4_TayFolderSel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Next starts disabled each time the form regains focus; btnFolderSelect_Click is the only
        ' place that enables it again.
        btnNext.Enabled = False
        btnBack.Enabled = True

        ' Shows whatever strSelectedFolder holds, so a folder kept from earlier reappears here.
        txtFolderSelected.Text = strSelectedFolder
    End Sub

    Private Sub frmA1_4_TayFolderSel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs once, before the first Activated, which then overwrites this with
        ' strSelectedFolder.
        txtFolderSelected.Text = ""
    End Sub

    Private Sub frmA1_4_TayFolderSel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Select Case intClose
            Case 0
                frmA1_TaiyakuUtility.Show()

            Case 1
                frmA1_4List.Show()

            Case 2
                ' Leaves before the reset, so the chosen folder survives for the search form
                ' opened from btnNext_Click.
                Exit Sub
        End Select
        'フォームの値をリセット
        txtFolderSelected.Text = ""
        ' Clearing the shared value makes the next opening start with an empty box.
        strSelectedFolder = ""

    End Sub

    Private Sub btnCancel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel2.Click
        intClose = 0
        Me.Close()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        intClose = 1
        Me.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Next is normally disabled until a valid pick, so this check is a fallback for an empty
        ' box.
        If txtFolderSelected.Text = "" Then
            MsgBox("フォルダが選択されていません。")
            Exit Sub
        End If

        'フラグ
        intClose = 2

        'ダイアログにチェック項目を渡す
        strSelectedFolder = txtFolderSelected.Text

        'フォームを閉じる
        Me.Hide()
        ' Set before the search dialog opens, so the value is already in place while that form
        ' runs.
        strOptionSelected = "手動"
        ' ShowDialog below blocks until the search form closes, and both forms stay hidden
        ' meanwhile.
        frmA1_TaiyakuUtility.Hide()

        '-----------
        '辞書検索中画面を表示
        frmA1_4_TaySearchR.ShowDialog()
        '-----------
    End Sub

    '対訳君に追加したいユーザー対訳集が入っているフォルダを選択してください。（開始位置：デスクトップ）
    Private Sub btnFolderSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderSelect.Click
        ' Assigning Nothing to a Boolean gives False; once it is set to True, the method always
        ' exits.
        Dim blnSystemFlag As Boolean = Nothing

        Dim dlg As New System.Windows.Forms.FolderBrowserDialog
        '上の説明文
        dlg.Description = vbCr & "対訳君に追加したいユーザー対訳集が入っているフォルダを選択してください。"
        '起点　ココをセット
        dlg.RootFolder = System.Environment.SpecialFolder.Desktop
        'フォルダ安定　ここをセット
        dlg.SelectedPath = "C:\Program Files"
        '新しいフォルダボタンのKILL
        dlg.ShowNewFolderButton = False
        'フォルダ選択ダイアログの表示
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            ' Only echoes the path to the console; the real assignment follows after the If.
            Console.WriteLine(dlg.SelectedPath)
        Else
            ' Cancelling clears the shared folder but leaves the text box and Next as they were.
            strSelectedFolder = ""
            Exit Sub
        End If

        strSelectedFolder = dlg.SelectedPath

        '--ユーザー対訳集の検索を実施する対象のドライブ以外が選択されたかどうか検証する
        For intCountC As Integer = 0 To n0 - 1
            ' Whole-string comparison, so choosing a drive root that equals a DriveTable entry is
            ' refused. "A:\" is checked only inside this loop, so it passes when n0 is 0.
            If strSelectedFolder = DriveTable(intCountC) Or _
                strSelectedFolder = "A:\" Then
                MessageBox.Show("ドライブ = " & strSelectedFolder & " は選択できません。フォルダを選択してください。", "検索中断")
                txtFolderSelected.Text = ""
                Exit Sub
            End If
        Next
        '---------------------------------------------------------------

        'システムフォルダなど、対訳集データのインストールに適さないディレクトリが選択されていないかどうか検証する
        '適さないディレクトリが指定された場合には、検索を中断する
        For intCountC As Integer = 0 To n0 - 1
            ' Only versions 0, 1 and 2 are screened; any other value accepts every folder.
            Select Case intOSVersion
                Case 0 'WinXP User
                    ' Only a folder directly under a drive root matches; for example, an entry
                    ' "C:\" gives "C:\WINDOWS", while "C:\WINDOWS\Temp" passes.
                    If strSelectedFolder = DriveTable(intCountC) & "WINDOWS" _
                    Or strSelectedFolder = DriveTable(intCountC) & "WINNT" _
                    Or strSelectedFolder = DriveTable(intCountC) & "System Volume Information" _
                    Or strSelectedFolder = DriveTable(intCountC) & "MSOCache" _
                    Or strSelectedFolder = DriveTable(intCountC) & "Intel" _
                    Or strSelectedFolder = DriveTable(intCountC) & "RECYCLER" _
                    Or strSelectedFolder = DriveTable(intCountC) & "i386" _
                    Or strSelectedFolder = DriveTable(intCountC) & "DELL" _
                    Or strSelectedFolder = DriveTable(intCountC) & "Inetpub" _
                    Or strSelectedFolder = DriveTable(intCountC) & "Compaq" _
                    Or strSelectedFolder = DriveTable(intCountC) & "cpqapps" _
                    Or strSelectedFolder = DriveTable(intCountC) & "Trendmicro" _
                    Or strSelectedFolder = DriveTable(intCountC) & "ATI" _
                    Or strSelectedFolder = DriveTable(intCountC) & "Brother" Then
                        blnSystemFlag = True
                    End If

                    ' Checked on every pass, so the first drive that yields a match ends the
                    ' method.
                    If blnSystemFlag = True Then
                        MessageBox.Show("システムフォルダなど、対訳集のインストールに適さない" _
                        & vbCr & "ディレクトリ = " & strSelectedFolder & " が" _
                        & vbCr & "指定されたため、検索を中断します。" _
                        & vbCr & "対訳集のフォルダを、適切な場所に移動してください。", "検索中断")

                        Exit Sub
                    End If
                ' Both spellings of some names are listed because the = comparison here treats
                ' case differences as different strings.
                Case 1, 2 'Win7,8
                    If strSelectedFolder = DriveTable(intCountC) & "WINDOWS" _
                    Or strSelectedFolder = DriveTable(intCountC) & "Windows" _
                    Or strSelectedFolder = DriveTable(intCountC) & "System Volume Information" _
                    Or strSelectedFolder = DriveTable(intCountC) & "MSOCache" _
                    Or strSelectedFolder = DriveTable(intCountC) & "Intel" _
                    Or strSelectedFolder = DriveTable(intCountC) & "Documents and Settings" _
                    Or strSelectedFolder = DriveTable(intCountC) & "DELL" _
                    Or strSelectedFolder = DriveTable(intCountC) & "dell" _
                    Or strSelectedFolder = DriveTable(intCountC) & "Compaq" _
                    Or strSelectedFolder = DriveTable(intCountC) & "$Recycle.Bin" _
                    Or strSelectedFolder = DriveTable(intCountC) & "$RECYCLE.BIN" _
                    Or strSelectedFolder = DriveTable(intCountC) & "Config.Msi" _
                    Or strSelectedFolder = DriveTable(intCountC) & "PerfLogs" _
                    Or strSelectedFolder = DriveTable(intCountC) & "Boot" Then
                        blnSystemFlag = True
                    End If

                    If blnSystemFlag = True Then
                        MsgBox("システムフォルダなど、辞書のインストールに適さない" _
                                & vbCr & "ディレクトリ = " & strSelectedFolder & " が" _
                                & vbCr & "指定されたため、検索を中断します。" _
                                & vbCr & "辞書データを、適切な場所にインストールしなおしてください。")
                        Exit Sub
                    End If

            End Select
        Next
        'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー

        txtFolderSelected.Text = strSelectedFolder
        ' Reached only after OK with no rejection, so the path is normally non-empty here.
        If strSelectedFolder <> "" Then
            btnNext.Enabled = True
        End If
    End Sub
End Class
