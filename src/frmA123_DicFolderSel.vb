''' <summary>
''' A wizard step that lets the user pick a folder holding dictionaries, rejects drive roots and
''' known system folders, and then hands off to frmA123_DicSearchR. Its state is shared with other
''' forms through strSelectedFolder, which the folder dialog sets and which Activated copies into
''' the text box. The checks rely on DriveTable, n0 and intOSVersion, which are filled elsewhere.
''' btnNext starts disabled on each activation, and only a folder that passes every check in
''' btnFolderSelect_Click enables it. Closing the form by any route clears the selection and shows
''' frmA1_TaiyakuUtility again.
''' </summary>
Public Class frmA123_DicFolderSel
    'ディレクトリ検索が完了したかのフラグ
    Dim blnSearchCompleted As Boolean = False

    Private Sub frmA123_DicFolderSel_Activated(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Me.Activated

        ' Next is disabled each time the form is activated, so the user must choose a folder again
        ' through btnFolderSelect_Click before moving on.
        btnNext.Enabled = False
        btnBack.Enabled = True
        blnSearchCompleted = False
        ' The text box is filled from the shared strSelectedFolder, so a value left there by
        ' another path is shown again.
        Me.txtFolderSelected.Text = strSelectedFolder

    End Sub
    Private Sub frmA123_DicFolderSel_Load(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Me.Load
        Me.txtFolderSelected.Text = ""
    End Sub

    Private Sub frmA123_DicFolderSel_FormClosing(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'フォルダ選択をクリア
        strSelectedFolder = ""
        Me.txtFolderSelected.Text = ""
        ' This runs for Cancel, Back and the window's close box alike, so each exit returns to the
        ' main form with the selection cleared.
        frmA1_TaiyakuUtility.Show()
    End Sub

    Private Sub btnCancel2_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnCancel2.Click

        blnSearchCompleted = True
        Me.Close()

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnBack.Click

        blnSearchCompleted = True
        strSelectedFolder = ""
        Close()

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnNext.Click

        ' This guards against an empty path even though Next is normally enabled only after a
        ' folder has been validated.
        If Me.txtFolderSelected.Text = "" Then
            MsgBox("フォルダが選択されていません。")
            Exit Sub
        End If

        ' The form is hidden rather than closed, so FormClosing does not run and strSelectedFolder
        ' keeps the chosen path. ShowDialog blocks until the results form closes.
        Me.Hide()
        frmA123_DicSearchR.ShowDialog()

        '２回目以降有効
        blnSearchCompleted = True

    End Sub

    Private Sub btnFolderSelect_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnFolderSelect.Click

        ' This starts False and is set True only when a system folder matches, after which the
        ' method returns at once.
        Dim blnSystemFolder As Boolean
        '２回目以降有効
        blnSearchCompleted = False

        Dim fbd As New Windows.Forms.FolderBrowserDialog
        ' The leading vbCr pushes the prompt text down one line in the dialog.
        fbd.Description = vbCr + "対訳君に追加したい辞書が入っているフォルダを選択してください。"

        ' ルートフォルダ(オプション)
        fbd.RootFolder = Environment.SpecialFolder.Desktop

        ' 初期選択フォルダ
        fbd.SelectedPath = "C:\Program Files"
        ' '新しいフォルダ作成させない
        fbd.ShowNewFolderButton = False

        With fbd

            'ダイアログを表示
            If fbd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                'OK button IF
                Console.WriteLine(fbd.SelectedPath)

            Else
                'Cancel button Else
                strSelectedFolder = ""
                Exit Sub
            End If

        End With

        ' The path is stored before the checks below so that their messages can show it.
        strSelectedFolder = fbd.SelectedPath
        '"C:\\Program Files\\対訳君"というパスではMsgBoxが2行になるため
        '他のドライブとルートでないことを確認し、かつシステムフォルダはこの段階でSKIP

        Dim i As Integer
        ' The path is compared with each drive root. For example, if DriveTable(0) is "C:\" and
        ' the user picks C:\, the path is refused. "A:\" is tested inside the loop, so it is
        ' refused only when n0 is at least 1.
        For i = 0 To n0 - 1
            If strSelectedFolder = DriveTable(i) Or strSelectedFolder = "A:\" Then
                System.Windows.Forms.MessageBox.Show("ドライブ = " & strSelectedFolder & " は選択できません。フォルダを選択してください。", "検索中断")
                txtFolderSelected.Text = ""
                Exit Sub
            End If
        Next i

        For i = 0 To n0 - 1
            ' intOSVersion chooses which list of folder names applies. For any value other than 0,
            ' 1 or 2 no system-folder check is made, and the folder is accepted.
            Select Case intOSVersion
                Case 0  'WinXP
                    ' Each name is joined directly to the drive entry, so with "C:\" the first
                    ' test is against "C:\WINDOWS". Only that exact top-level path matches, not a
                    ' subfolder such as C:\WINDOWS\Fonts.
                    If (strSelectedFolder <> DriveTable(i) & "WINDOWS") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "WINNT") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "System Volume Information") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "MSOCache") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "Intel") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "RECYCLER") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "i386") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "DELL") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "Inetpub") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "Compaq") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "cpqapps") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "Trendmicro") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "ATI") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "Brother") Then
                    Else
                        blnSystemFolder = True
                    End If
                    ' The empty Then branch means that a match with any listed name sets the flag,
                    ' and the method stops with a warning.
                    If blnSystemFolder Then
                        System.Windows.Forms.MessageBox.Show("システムフォルダなど、辞書のインストールに適さない" & _
                                                                vbCr & "ディレクトリ = " & strSelectedFolder & " が" & _
                                                                vbCr & "指定されたため、検索を中断します。" & _
                                                                vbCr & "辞書データを、適切な場所にインストールしなおしてください。", _
                                                                "検索中断")
                        Exit Sub
                    End If
                ' The list has case variants such as "Windows" and "WINDOWS" so that both
                ' spellings of the same folder are caught.
                Case 1, 2   'Win7  64bit
                    If (strSelectedFolder <> DriveTable(i) & "WINDOWS") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "Windows") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "System Volume Information") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "MSOCache") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "Intel") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "Documents and Settings") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "DELL") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "dell") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "Compaq") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "$Recycle.Bin") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "$RECYCLE.BIN") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "Config.Msi") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "PerfLogs") AndAlso _
                    (strSelectedFolder <> DriveTable(i) & "Boot") Then
                    Else
                        blnSystemFolder = True
                    End If
                    If blnSystemFolder Then
                        System.Windows.Forms.MessageBox.Show("システムフォルダなど、辞書のインストールに適さない" & _
                                                                vbCr & "ディレクトリ = " & strSelectedFolder & " が" & _
                                                                vbCr & "指定されたため、検索を中断します。" & _
                                                                vbCr & "辞書データを、適切な場所にインストールしなおしてください。", _
                                                                "検索中断")
                        Exit Sub
                    End If
            End Select
        Next i

        '表示
        Me.txtFolderSelected.Text = strSelectedFolder

        'ボタンをEnabled=Trueにする
        If strSelectedFolder = "" Then
            '何もしない
        Else
            ' This is the only place Next is enabled, and it is reached only when the path passed
            ' every drive and system-folder check.
            btnNext.Enabled = True
        End If
        '----------------------------------------------

    End Sub
End Class
