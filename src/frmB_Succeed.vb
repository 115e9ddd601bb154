' Backs up and restores the application's settings folder (初期設定) and IMAGE folder, both under
' strTayPath, using a per-user data folder built from the My Documents path and intOSVersion.
' Saving keeps one older generation by moving the current backup to an "_Old" sibling before
' copying fresh data. Restoring asks for confirmation showing the backup's creation date, replaces
' the whole settings folder, and then copies only the dicpathAlter file from the IMAGE backup. The
' handlers share the path fields, and closing the form brings back frmA1_TaiyakuUtility.
Imports CATStarterR.Module1

Imports System.Runtime.InteropServices
Imports System.Runtime.Remoting
Imports System.IO

Imports System.Collections.Specialized
Imports System.reflection.Assembly

Public Class frmB_Succeed
    Dim RootPath As String
    Dim SourcePath As String
    Dim DestinPath As String
    Dim DestinPathOld As String
    ''' <summary>
    ''' Length of the My Documents path; the case-0 branches use it to cut a fixed number of
    ''' characters off the end.
    ''' </summary>
    Dim intRootLength As Integer



    ''' <summary>
    ''' Saves the settings folder first and IMAGE second, so a missing IMAGE folder stops the method
    ''' after the settings backup has already been replaced.
    ''' </summary>
    Private Sub btn1_Reserve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn1_Reserve.Click

        Cursor = Cursors.WaitCursor
        '以下にフォルダのコピーを行う
        Dim strDestinInitial As String     '初期設定コピー
        Dim strDestinImage As String       'IMAGE コピー
        Dim strDestinInitialOld As String  '初期設定の旧バックアップ
        Dim strDestinImageOld As String    'IMAGE の旧バックアップ
        Dim strSourcePath As String



        strSourcePath = strTayPath & "\初期設定"
        '***更新対象のフォルダが末あると更新は出来ない
        If Not Directory.Exists(strSourcePath) Then
            MsgBox("対訳君の設定が保存された「初期設定フォルダ」が見つかりません。設定保存作業は出来ないので、終了します。")
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' Values other than 0, 1 and 2 abort before any folder is created or copied.
        Select Case intOSVersion
            Case 0
                '*** Windows98
                RootPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                intRootLength = RootPath.Length
                ' Drops the last 12 characters of the My Documents path and appends the
                ' application data subfolder.
                DestinPath = RootPath.Substring(0, intRootLength - 12) & "\Application Data\対訳君V2"


            Case 1, 2
                '*** Windows2000とXP・Vista
                RootPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                Dim intLast As Integer = RootPath.LastIndexOf("\")
                intRootLength = RootPath.Length
                DestinPath = RootPath.Substring(0, intLast) & "\AppData\Roaming\対訳君V2"

            Case Else
                MsgBox("OS不適合です。処理を継続できません。")
                Cursor = Cursors.Default
                Exit Sub
        End Select

        ' CreateDirectory also creates any missing parent folders.
        If Not Directory.Exists(DestinPath) Then
            Directory.CreateDirectory(DestinPath)
        End If

        strDestinInitial = DestinPath & "\初期設定BKUP"
        strDestinInitialOld = strDestinInitial & "_Old"

        ' On the first save, nothing exists to rotate, so a plain copy is enough.
        If Not Directory.Exists(strDestinInitial) Then
            My.Computer.FileSystem.CopyDirectory(strSourcePath, strDestinInitial)

        Else
            '初回以降の更新へのコピー
            If Directory.Exists(strDestinInitialOld) Then
                Directory.Delete(strDestinInitialOld, True)
            End If
            My.Computer.FileSystem.CopyDirectory(strDestinInitial, strDestinInitialOld, True)
            Directory.Delete(strDestinInitial, True)
            My.Computer.FileSystem.CopyDirectory(strSourcePath, strDestinInitial, True)

        End If
        strSourcePath = strTayPath & "\IMAGE"
        If Not Directory.Exists(strSourcePath) Then
            MsgBox("対訳君の設定が保存された「IMAGEフォルダ」が見つかりません。" + vbCr + "設定保存作業は出来ないので、終了します。")
            Cursor = Cursors.Default
            Exit Sub
        End If
        strDestinImage = DestinPath & "\IMAGE_BKUP"
        strDestinImageOld = strDestinImage & "_Old"

        ' Same one-generation rotation as for the settings backup.
        If Not Directory.Exists(strDestinImage) Then
            My.Computer.FileSystem.CopyDirectory(strSourcePath, strDestinImage)

        Else
            '初回以降の更新へのコピー
            If Directory.Exists(strDestinImageOld) Then
                Directory.Delete(strDestinImageOld, True)
            End If
            My.Computer.FileSystem.CopyDirectory(strDestinImage, strDestinImageOld, True)
            Directory.Delete(strDestinImage, True)
            My.Computer.FileSystem.CopyDirectory(strSourcePath, strDestinImage, True)

        End If

        ' Reuses the shared completion form by setting its caption and label before showing it.
        frmA1_3DicAddComplete.Text = "設定の保存"
        frmA1_3DicAddComplete.lblA1_3.Text = "対訳君の設定を保存しました。"
        ' Shown modeless: its FormClosing closes this form, which a modal dialog would have disabled.
        frmA1_3DicAddComplete.Show()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Restores from the backup folder that the save handler writes to.
    ''' </summary>
    Private Sub btn2_Recovery_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn2_Recovery.Click
        ' A failing delete or copy ends the restore with a message instead of the complete screen.
        On Error GoTo ErrRecovery


        Select Case intOSVersion
            Case 0
                '*** Windows98
                SourcePath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                intRootLength = SourcePath.Length
                ' Removes the last 13 characters of the My Documents path before appending the
                ' application data subfolder.
                SourcePath = SourcePath.Substring(0, intRootLength - 13) & "\Application Data\対訳君V2"

            Case 1, 2
                '*** Windows2000とXP・Vista
                SourcePath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                Dim intLast As Integer = SourcePath.LastIndexOf("\")
                intRootLength = SourcePath.Length
                SourcePath = SourcePath.Substring(0, intLast) & "\AppData\Roaming\対訳君V2"

            Case Else
                MsgBox("OS不適合です。処理を継続できません。")

                Exit Sub
        End Select


        '以下にフォルダのコピーを行う
        Dim strSourceInitial As String     '初期設定コピー
        Dim strDestinInitial As String     '初期設定コピー
        Dim dtBackupTime As String      'バックアップ時間取得
        Dim FinalPath1 As String        '初期バックアップ末尾
        FinalPath1 = SourcePath & "\初期設定BKUP"

        '初期設定コピー
        strDestinInitial = strTayPath & "\初期設定" '復元先
        strSourceInitial = FinalPath1       '復元元

        '設定が消えた時の対策
        If Not Directory.Exists(FinalPath1) Then

            ' Stops before anything is deleted when no settings backup exists.
            MsgBox("対訳君の設定を保存したフォルダが見つかりません。" + vbCr + "設定復元作業は継続できません。終了します。")
            Exit Sub


        End If

        ' Overwrites the field that the save handler also sets; the save handler recomputes it on
        ' each run.
        DestinPath = strTayPath

        strSourceInitial = SourcePath & "\初期設定BKUP"
        strDestinInitial = DestinPath & "\初期設定"

        ' The save handler recreates this folder on each save, so its creation time marks the
        ' latest backup. The Date is stored as a String and then reformatted as a short date in
        ' the current culture.
        dtBackupTime = Directory.GetCreationTime(SourcePath & "\初期設定BKUP")
        dtBackupTime = FormatDateTime(dtBackupTime, DateFormat.ShortDate)

        ' OK jumps to the restore steps. Cancel, which closing the box also returns, leaves every
        ' folder unchanged.
        Select Case MessageBox.Show(dtBackupTime & "時点の対訳君の設定を復元します。" + vbCr + "よろしいですか？", _
        "設定復元の確認", MessageBoxButtons.OKCancel)

            '分岐による処理　ＯＫボタン
            Case DialogResult.OK
                GoTo Recovery
            Case DialogResult.Cancel
                MessageBox.Show("データの復元を中止します！", "復元中止")
                Exit Sub
        End Select

Recovery:
        ' Subfolders are collected first and then deleted, and the emptied folder is removed
        ' recursively. The copy below therefore starts from an empty target.
        If Directory.Exists(strDestinInitial) Then
            '初期設定フォルダを一度削除する処理
            Dim strContentInitial As StringCollection
            strContentInitial = New StringCollection
            Dim strFolderInitial As StringCollection
            strFolderInitial = New StringCollection
            Dim strPartInitial As String
            Dim strPath As String
            For Each strPartInitial In Directory.GetDirectories(strDestinInitial)

                strFolderInitial.Add(strPartInitial)

            Next
            For Each strPath In strFolderInitial
                Directory.Delete(strPath, True)
            Next

            Directory.Delete(strDestinInitial, True)

        End If

        My.Computer.FileSystem.CopyDirectory(strSourceInitial, strDestinInitial, True)

        '辞書位置情報関連

        Dim strDestinDic As String
        Dim strSourceDic As String

        ' Only the dicpathAlter file is restored, not the whole IMAGE folder. The restore needs
        ' both the backup and the live IMAGE folder. If either is missing, the settings are
        ' already restored but the completion screen is skipped.
        If Directory.Exists(SourcePath & "\IMAGE_BKUP") Then
            If Directory.Exists(strTayPath & "\IMAGE") Then
                strSourceDic = SourcePath & "\IMAGE_BKUP\dicpathAlter"
                strDestinDic = strTayPath & "\IMAGE\dicpathAlter"
                My.Computer.FileSystem.CopyFile(strSourceDic, strDestinDic, True)

            Else
                MsgBox(strTayPath & "\IMAGE ﾌｫﾙﾀﾞが無いために、dicpathAlterﾌｧｲﾙを復元できません。終了します。")
                Exit Sub
            End If


        Else
            MsgBox(SourcePath & "\IMAGE_BKUP ﾌｫﾙﾀﾞが無いために、dicpathAlterﾌｧｲﾙを復元できません。終了します。")
            Exit Sub
        End If
        '以上、辞書関連


        frmA1_3DicAddComplete.Text = "設定の復元"
        frmA1_3DicAddComplete.lblA1_3.Text = "対訳君の設定を復元しました。"
        ' Shown modally, so this form closes only after the user dismisses the message.
        frmA1_3DicAddComplete.ShowDialog()

        ' Closing raises FormClosing, which shows the utility form.
        Me.Close()
        Exit Sub

ErrRecovery:
        MsgBox("対訳君の設定を復元できませんでした。" + vbCr + Err.Description)
    End Sub

    ''' <summary>
    ''' Runs on every close, whether after a restore, an early exit or the user closing the form.
    ''' </summary>
    Private Sub frmB_Succeed_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        frmA1_TaiyakuUtility.Show()

    End Sub

End Class
