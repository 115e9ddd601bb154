' Lets the user pick user parallel-text collections (folders holding utmap, utdata, table, index
' and data files), either to register them or to remove registrations, and keeps that list in the
' taipath file under strTayPath\初期設定. Load chooses the path from the shared strOptionSelected: 削除
' fills ListView1 from taipath, while 手動 and 自動 walk folders through Get_utmap and
' GetFilesMostDeep. Each path sets a window title, and btnCancel2 and btnNext later act on that
' title, so those strings must match exactly. Module-level flags such as blnDicSerchCancel,
' intJisho and blnCompleted are shared with other code, and intBack tells FormClosed which form to
' open next.
Imports System.Collections.Specialized
Imports System.Text
Imports System.IO

Public Class frmA1_4_TaySearchR
    ''' <summary>
    ''' Index of the drive being walked in the 自動 search. It advances once per DriveTable entry, so
    ''' DriveTable(d0) names the same drive as the For Each variable. It is reset to 0 afterwards so
    ''' the next search starts at the first drive.
    ''' </summary>
    Dim d0 As Integer = 0
    Dim s1 As Integer = 0
    ''' <summary>
    ''' Top-level folder handed to Get_utmap during the 自動 search.
    ''' </summary>
    Dim strSubfolder As String = ""
    ''' <summary>
    ''' Comparer shared by the sort steps and ListView1_ColumnClick. Each listing builds a new one,
    ''' so sorting restarts ascending on column 0 before the path column is chosen.
    ''' </summary>
    Private listViewItemSorter As ListViewItemComparer

    Public LineTable(3600, 1) As String
    Private LineTableNew(40) As String
    Private intCodeTable As Integer = 0

    Private blnCheckedPath(600) As Boolean
    Private strCheckedPath(600) As String

    '「preフラグ」が'1'の時、戻るボタンが押されてmodule1（スタート）に戻る
    Dim intBack As Integer = 0

    ''' <summary>
    ''' intBack picks the follow-up form. 0 (cancel, the close box or a finished run) reopens
    ''' frmA1_TaiyakuUtility. 1 (btnBack) reopens the screen that led here for the current option. 2
    ''' opens nothing.
    ''' </summary>
    Private Sub frmA1_4_TaySearchR_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) _
                                                             Handles Me.FormClosed
        '「preフラグ」が'1'の時、戻るボタンが押されて前の画面に戻る
        Select Case intBack
            Case 0  'Form1で「×」を押しての終了と、
                    ' 「対訳集の一覧表示」の中止と最後の完了（2008/3/19）

                frmA1_TaiyakuUtility.Show()
            Case 1  '戻るボタン
                '対訳集整理モードでBackされた時

                Select Case strOptionSelected
                    Case "削除"
                        frmA1_4List.Show()
                    Case "手動"
                        ' For 手動 the chosen folder is cleared so the folder picker starts empty.
                        strSelectedFolder = ""
                        frmA1_4_TayFolderSel.Show()
                    Case "自動"
                        frmA1_4List.Show()
                End Select
            Case 2
        End Select

    End Sub

    ''' <summary>
    ''' The same button acts by window title. While the search title is showing, it only raises
    ''' blnDicSerchCancel, which Get_utmap, GetFilesMostDeep and procSearchTay poll in order to
    ''' stop. On the listing titles it closes the form, and intBack = 0 sends FormClosed back to the
    ''' utility form.
    ''' </summary>
    Private Sub btnCancel2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel2.Click
        intBack = 0

        Select Case Me.Text

            Case "ユーザー対訳集を探す"
                blnDicSerchCancel = True     '<= Get_utmap で見る

            Case "ユーザー対訳集の一覧表示"
                Me.Close()

            Case "登録済みユーザー対訳集の整理と削除"
                Me.Close()
            Case ""
                Me.Close()
        End Select
    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Marks the close as a Back so FormClosed reopens the previous screen.
        intBack = 1
        Me.Close()
    End Sub

    Private Sub frmA1_4_TaySearchR_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error GoTo 0

        ' Showing the form before the work begins keeps it visible while the search, which runs
        ' inside this Load handler, fills the list.
        Me.Show()

        blnCompleted = False

        '２回目以降の設定
        intBack = 0
        ' intBack was reset just above so that a Back from an earlier run is not carried into this
        ' one; the shared option then selects listing or searching.
        Select Case strOptionSelected
            Case "削除"
                procDeleteTay()
            Case "手動"
                procSearchTay()   '手動 又は 自動
            Case "自動"
                procSearchTay()

        End Select

    End Sub

    ''' <summary>
    ''' Fills ListView1 with the collections already registered in taipath so the user can tick the
    ''' ones to unregister; AdjustDicpath later writes back the unticked ones. taipath holds pairs
    ''' of lines, a [UserTaiyaku] marker and then a path whose spaces are stored as )]_SP_[(, and
    ''' EndOfPref closes the list.
    ''' </summary>
    Private Sub procDeleteTay()

        ' Errors jump to Err72, where the numbered label 200 below is used to recognise failures
        ' that happen from the reading of taipath onward.
        On Error GoTo Err72

        blnCompleted = False    'btnBack & Nextクリック後Module1で完了OK「True」

        '画面上の表示
        Button1.Visible = True  '画面上の表示
        Button2.Visible = True  '画面上の表示

        btnBack.Enabled = True
        btnNext.Enabled = True
        blnCompleted = False

        '画面上部分の表示と設定
        intJisho = 0
        lblJisho.Text = ""    '画面上の表示
        Me.Text = "登録済みユーザー対訳集の整理と削除"   '２回目以降は、このコードが作用する

        Label1.Visible = False  '画面上の表示
        Label3.Text = ""        '画面上の表示
        Label4.Text = ""        '画面上の表示
        Label5.Text = "対訳君から登録を削除したいユーザー対訳集にチェックを入れてください。"     '画面上の表示
        Label6.Visible = True

        If Label6.Font.Bold = True Then
            Label6.Font.Bold.Equals(False)
        End If
        Label6.ForeColor = Color.Black

        ListView1.Items.Clear()

        ListView1.FullRowSelect = True  'カラムヘッダもハイライトする
        ListView1.GridLines = True      'セルの枠線を表示する
        ' Checkboxes stay off while rows are added and are switched on only after the list is
        ' filled and sorted.
        ListView1.CheckBoxes = False
        ListView1.View = View.Details   '統計（文字と詳細）

        Dim i, j, k, intStartRecNo, intStopRecNo As Integer
        Dim strUserDics, strLine As String
        Dim strDicsName, strDicsGaiyou, strDicsPath, strCreated As String

        Dim blnStarted As Boolean = False
        i = 0
        j = 0
        k = 0

        intStartRecNo = 0
        intStopRecNo = 0

        strCreated = ""
        strUserDics = ""
        strDicsName = ""
        strDicsGaiyou = ""
        blnStarted = False

200:

        ' Encoding.Default matches the encoding the writers in this form use for taipath; a
        ' missing file raises the error handled at Err72.
        Dim sReader As New StreamReader(strTayPath & "\初期設定\taipath", System.Text.Encoding.Default)
        ' Receives only path lines, because marker and EndOfPref lines are skipped, so sIndex ends
        ' as the number of registered collections.
        Dim TaiPathData(1003) As String

        Dim sIndex As Integer = 0

        strLine = sReader.ReadLine()    '読み込む

        '※終端「" "」は、StreamReaderの検出と異なる
        Do Until strLine Is Nothing Or strLine = ""
            ' Reading also stops at the first empty line, so anything after a blank line is
            ' ignored.
            If strLine = "[UserTaiyaku]" Or strLine = "EndOfPref" Then
            Else
                TaiPathData(sIndex) = strLine   '書き込む
                sIndex += 1
            End If
            strLine = sReader.ReadLine() '読み込み上書き
        Loop


        sReader.Close()

        ' With no path lines the first slot stays unset. The list gets fixed column widths, the
        ' run is marked complete, and the form closes with intBack 0.
        If TaiPathData(0) = Nothing Then
            MessageBox.Show("ユーザー対訳集がありません。処理を終了します。", "ユーザー対訳集の削除", MessageBoxButtons.OK)

            ListView1.Columns(0).Width = 110
            ListView1.Columns(1).Width = 90
            ListView1.Columns(2).Width = 380
            ListView1.Columns(3).Width = 120

            blnCompleted = True
            intJisho = 0

            Me.Close()      'blnCompleted = True;  intJisho = 0

            Exit Sub
        End If

        '登録済みのユーザー対訳集をListView1に加える
        For i = 0 To sIndex - 1
            Dim TaiPath As String = TaiPathData(i)
            ' Turns each stored )]_SP_[( token back into a space, always working on the last one.
            ' The 8-character token has its ] one position after its start, so Remove(x - 1, 8)
            ' cuts the whole token. Example: C:\My)]_SP_[(Dics\abc has ] at 6, so cutting from 5
            ' gives C:\My Dics\abc, and the loop ends once no ] is left.
            Dim x As Integer = TaiPath.LastIndexOf("]")
            While (x) <> -1

                TaiPath = TaiPath.Remove(x - 1, 8)
                TaiPath = TaiPath.Insert(x - 1, " ")
                x = TaiPath.LastIndexOf("]")
            End While

            ' 2014/05/11TaiPathデータからユーザー対訳集TaiPathだけ分けるコード

            Dim strFolderSubStringPoint As Integer = TaiPath.LastIndexOf("\")

            ' The text after the last backslash is the collection's folder name (column 0), and
            ' the text before it is the parent folder (column 2).
            strDicsName = TaiPath.Substring(strFolderSubStringPoint + 1)    '<= Case 0

            strDicsGaiyou = "ユーザー対訳集"

            ' The creation time is read for the collection path and shown as text in column 3.
            strCreated = CStr(System.IO.File.GetCreationTime(TaiPath))

            TaiPath = TaiPath.Substring(0, strFolderSubStringPoint) '＝親フォルダ

            strDicsPath = TaiPath   '<= Case 2

            Dim strListViewNew(3) As String
            strListViewNew(0) = strDicsName
            strListViewNew(1) = strDicsGaiyou
            strListViewNew(2) = strDicsPath
            strListViewNew(3) = strCreated

            Dim LineTableNew As String() = strListViewNew

            ListView1.Items.Add(New ListViewItem(LineTableNew))

        Next i

        AddHandler ListView1.ColumnClick, AddressOf ListView1_ColumnClick
        ' A fresh comparer starts at column 0 ascending, so setting Column to 2 below sorts by
        ' path ascending without flipping the direction.
        listViewItemSorter = New ListViewItemComparer()
        'カラムの種類（テキスト形式）を指定
        listViewItemSorter.ColumnModes = New ListViewItemComparer.ComparerMode() _
                { _
                ListViewItemComparer.ComparerMode.String, _
                ListViewItemComparer.ComparerMode.String, _
                ListViewItemComparer.ComparerMode.String _
                }
        Me.ListView1.ListViewItemSorter = listViewItemSorter

        'パスでソート（「位置」では数字列になる）
        listViewItemSorter.Column = 2
        Me.ListView1.Sort()

        For Each column As ColumnHeader In Me.ListView1.Columns
            ' A width of -1 sizes each column to its longest entry.
            column.Width = -1
        Next

        intListWidth = ListView1.Columns(0).Width + ListView1.Columns(1).Width + _
            ListView1.Columns(2).Width + ListView1.Columns(3).Width

        ' If the auto-sized columns total less than 700 pixels, the path column takes the rest.
        ' For example, 100+80+300+120 = 600 widens the path column to 300 + 100 = 400, so the
        ' total becomes 700.
        If intListWidth < 700 Then
            ListView1.Columns(2).Width = 700 - intListWidth + ListView1.Columns(2).Width
        End If

        ' Checkboxes are enabled last so ticks are only made in the finished, sorted list.
        ListView1.CheckBoxes = True

        Exit Sub

Err72:

        ' Erl reports the last numbered label passed, 200, for any error raised while reading
        ' taipath or building the list. That case shows the missing-file message and closes the
        ' form.
        Select Case Err.Erl
            Case 200

                MessageBox.Show(Err.Description & vbCr & "　" & strTayPath & _
            "\初期設定\taipathがありません。" & vbCr & "処理を終了します。", "ユーザー対訳集の削除", MessageBoxButtons.OK)
                Me.Close()
                Exit Sub

        End Select

        Resume Next

    End Sub

    ''' <summary>
    ''' Searches for collections in 自動 mode (the top-level folders of every drive in DriveTable,
    ''' minus listed system folders) or in 手動 mode (strSelectedFolder only), then sorts, sizes and
    ''' labels the result. Back, Next and the tick buttons stay hidden or disabled until the search
    ''' ends, leaving btnCancel2 as the way to stop.
    ''' </summary>
    Private Sub procSearchTay()

        Me.Cursor = Cursors.WaitCursor

        '画面上の表示
        Button1.Visible = False  '画面上の表示
        Button2.Visible = False  '画面上の表示

        btnBack.Enabled = False
        btnNext.Enabled = False

        blnCompleted = False    'btnBack & Nextクリック後Module1で完了OK「True」

        '画面上部分の表示と設定
        intJisho = 0
        ' intJisho counts the collections found; Get_utmap increments it and shows it in lblJisho.
        lblJisho.Text = CStr(intJisho)    '画面上の表示
        Me.Text = "ユーザー対訳集を探す"   '２回目以降は、このコードが作用する

        Label1.Visible = True  '画面上の表示
        Label1.ForeColor = Color.Navy   '画面上の表示
        If Label1.Font.Bold = True Then
            Label1.Font.Bold.Equals(True)
        End If
        Label1.Text = "ユーザー対訳集を探しています。しばらくお待ちください。"     '画面上の表示

        Label3.Text = "現在"
        Label4.Text = "冊のユーザー対訳集が見つかっています。"
        Label6.Visible = False

        ListView1.Items.Clear()

        ListView1.FullRowSelect = True  'カラムヘッダもハイライトする
        ListView1.GridLines = True      'セルの枠線を表示する
        ListView1.CheckBoxes = False
        ListView1.View = View.Details   '統計（文字と詳細）

        'ユーザー対訳集検索キャンセルの解除
        blnDicSerchCancel = False
        '画面上の表示
        ProgressBar1.Visible = True
        ' The bar is a busy indicator rather than a percentage: ProgressBarExe and ProgressBarExe2
        ' step it and wrap it to 0 at Maximum.
        ProgressBar1.Maximum = 100      '初期値
        ProgressBar1.Value = 0          '初期値

        ' Flips the control box; the matching flip after the search restores whatever state it had
        ' before.
        Me.ControlBox = Not Me.ControlBox   '＜＝すぐに、キャンセルが出来る用にしている？？

        ' Refresh paints the new labels and bar before the long search occupies the UI thread.
        Me.Refresh()
        ' Focus goes to the cancel button so it can be pressed at once.
        btnCancel2.Select() '順序のtab = 1

        ' From here on, errors are passed over, so a drive or folder that cannot be read skips
        ' that step and the search continues.
        On Error Resume Next   'エラーが有ってもスルゥーする

        Select Case strOptionSelected
            'ドライブ次第ではレコードが伸び続けることがあるので(HDD ,USB,DVD,　フロッピー）
            'オプション次第で決められたドライブだけ検索する

            Case "自動"

                ' The loop value itself is not used; d0 indexes the same entry in DriveTable.
                For Each strDrive As String In DriveTable

                    ProgressBarExe()

                    'ドライブ直下のディレクトリ名をそれぞれに収納
                    Dim SubDirectories As String() = Directory.GetDirectories(DriveTable(d0), "*", SearchOption.TopDirectoryOnly)
                    Dim SubFolder As String = ""

                    For Each SubFolder In SubDirectories
                        ProgressBarExe()

                        ' Each folder is compared as a whole string with the drive root plus a
                        ' name, so the exclusions only match when a DriveTable entry ends with a
                        ' separator, as in C:\ + WINDOWS. An intOSVersion other than 0, 1 or 2
                        ' searches no folder at all.
                        Select Case intOSVersion
                            Case 0  'XP
                                If SubFolder <> DriveTable(d0) & "WINDOWS" And _
                                    SubFolder <> DriveTable(d0) & "WINNT" And _
                                    SubFolder <> DriveTable(d0) & "System Volume Information" And _
                                    SubFolder <> DriveTable(d0) & "MSOCache" And _
                                    SubFolder <> DriveTable(d0) & "Intel" And _
                                    SubFolder <> DriveTable(d0) & "RECYCLER" And _
                                    SubFolder <> DriveTable(d0) & "i386" And _
                                    SubFolder <> DriveTable(d0) & "DELL" And _
                                    SubFolder <> DriveTable(d0) & "Inetpub" And _
                                    SubFolder <> DriveTable(d0) & "Compaq" And _
                                    SubFolder <> DriveTable(d0) & "cpqapps" And _
                                    SubFolder <> DriveTable(d0) & "Trendmicro" And _
                                    SubFolder <> DriveTable(d0) & "ATI" And _
                                    SubFolder <> DriveTable(d0) & "Brother" Then
                                    strSubfolder = SubFolder

                                    ' The folder is searched only while no cancel is pending, but
                                    ' the drive loop still runs to its end.
                                    If blnDicSerchCancel = False Then
                                        Get_utmap(strSubfolder)
                                    End If

                                End If
                            Case 1, 2   'Win7,8
                                If SubFolder <> DriveTable(d0) & "WINDOWS" And _
                                    SubFolder <> DriveTable(d0) & "Windows" And _
                                    SubFolder <> DriveTable(d0) & "System Volume Information" And _
                                    SubFolder <> DriveTable(d0) & "MSOCache" And _
                                    SubFolder <> DriveTable(d0) & "Intel" And _
                                    SubFolder <> DriveTable(d0) & "Documents and Settings" And _
                                    SubFolder <> DriveTable(d0) & "DELL" And _
                                    SubFolder <> DriveTable(d0) & "dell" And _
                                    SubFolder <> DriveTable(d0) & "Compaq" And _
                                    SubFolder <> DriveTable(d0) & "$Recycle.Bin" And _
                                    SubFolder <> DriveTable(d0) & "$RECYCLE.BIN" And _
                                    SubFolder <> DriveTable(d0) & "Config.Msi" And _
                                    SubFolder <> DriveTable(d0) & "PerfLogs" And _
                                    SubFolder <> DriveTable(d0) & "Boot" Then

                                    strSubfolder = SubFolder
                                    If blnDicSerchCancel = False Then
                                        Get_utmap(strSubfolder)
                                    End If

                                End If

                        End Select
                    Next

                    d0 += 1
                Next

                d0 = 0

            Case "手動"
                ' 手動 searches only the folder picked earlier, stepping the bar once before and
                ' once after.
                If blnDicSerchCancel = False Then
                    ProgressBarExe()
                    Get_utmap(strSelectedFolder)

                    ProgressBarExe()

                End If

            Case "削除"

        End Select


        ' Leaves the bar full, whatever wrap position the stepping reached.
        ProgressBar1.Value = 100    'プログレスバーを完全に終了させる

        AddHandler ListView1.ColumnClick, AddressOf ListView1_ColumnClick

        listViewItemSorter = New ListViewItemComparer()

        'カラムの種類（テキスト形式）を指定
        listViewItemSorter.ColumnModes = New ListViewItemComparer.ComparerMode() _
                { _
                ListViewItemComparer.ComparerMode.String, _
                ListViewItemComparer.ComparerMode.String, _
                ListViewItemComparer.ComparerMode.String _
                }
        Me.ListView1.ListViewItemSorter = listViewItemSorter

        'パスでソート（「位置」では数字列になる）
        listViewItemSorter.Column = 2
        Me.ListView1.Sort()

        ListView1.CheckBoxes = True


        For Each column As ColumnHeader In Me.ListView1.Columns
            column.Width = -1
        Next

        intListWidth = ListView1.Columns(0).Width + ListView1.Columns(1).Width + _
            ListView1.Columns(2).Width + ListView1.Columns(3).Width

        If intListWidth < 700 Then
            ListView1.Columns(2).Width = 700 - intListWidth + ListView1.Columns(2).Width
        End If

        Me.ControlBox = Not Me.ControlBox
        Me.Cursor = Cursors.Default   '子画面のカーソルを副画面と同じにする

        '検索中止ボタンが押された場合
        If blnDicSerchCancel = True Then
            ' Rows found before the cancel stay in the list. EndUpdate pairs with the BeginUpdate
            ' that Get_utmap leaves open when it stops inside its loop.
            MessageBox.Show("キャンセルボタンがクリックされました！", "ユーザー対訳集の削除", MessageBoxButtons.OK)
            Label3.Text = "ユーザー対訳集の検索を中断し、"

            ListView1.EndUpdate()

        End If

        'ユーザー対訳集が1冊もなかった場合
        If intJisho = 0 Then

            ' When nothing was found, fixed widths are restored, the run is marked complete,
            ' frmA1_3y is shown modally with intJT set to 2, and the form closes after it is
            ' dismissed.
            ListView1.Columns(0).Width = 110
            ListView1.Columns(1).Width = 90
            ListView1.Columns(2).Width = 380
            ListView1.Columns(3).Width = 120

            blnCompleted = True
            intJT = 2
            frmA1_3y.ShowDialog()

            Me.Close()
        Else

            ' When results exist, the title changes to the listing title that btnNext and
            ' btnCancel2 check, and Next and the tick buttons become usable.
            MessageBox.Show("ユーザー対訳集の検索を終わりました！", "ユーザー対訳集の追加")
            Label3.Text = "ユーザー対訳集の検索を終わり、"
            Label1.Text = "対訳君に追加したいユーザー対訳集にチェックを入れてください。"
            Label4.Text = "冊のユーザー対訳集が見つかりました。"
            Me.Text = "ユーザー対訳集の一覧表示"

            btnNext.Enabled = True

            '画面上の表示
            Button1.Visible = True  '画面上の表示
            Button2.Visible = True  '画面上の表示

        End If

        Label3.Update()
        Label4.Update()

        ' Clears the cancel flag so the next search, and the shared recursion, are not stopped by
        ' this cancel.
        blnDicSerchCancel = False


        ProgressBar1.Visible = False
        Label1.ForeColor = Color.Red   '画面上の表示

        Label1.Update()

        Button1.Enabled = True
        Button2.Enabled = True

        btnBack.Enabled = True


    End Sub

    'まず、親フォルダー下の「utmap」ファイルへのパスを収納（GetFilesMostDeep）して
    '複数「utmap」への場所（フォルダー）を得る
    'そのフォルダーがユーザー対訳集であれば、一覧表として表示
    Private Sub Get_utmap(ByVal strSelectedFolder)
        ' DoEvents lets pending clicks such as btnCancel2 run before this folder is walked. The
        ' untyped parameter hides the shared strSelectedFolder inside this method.
        Application.DoEvents()

        Dim strLine1, strLine2, strLine3, _
            strDicsName, _
            strDicsPath, strCreated As String

        Dim i As Integer = 0
        Dim k As Integer = 0
        Dim Locate As Integer = 0

        Dim blnStarted As Boolean = False
        Dim blnStarted2 As Boolean = False

        'ファイルの総数を表す
        Dim intMaxRecord As Integer = 0

        '親フォルダー下の「utmap」ファイルを探して
        '「utmap」への「位置データ（場所の複数）」を得る

        Dim utmap As String() = GetFilesMostDeep(strSelectedFolder, "utmap")

        ' On a cancel, GetFilesMostDeep returns a placeholder instead of results, so the result is
        ' dropped before any row is added.
        If blnDicSerchCancel = True Then

            Exit Sub

        End If

        '更新を止める処理
        ListView1.BeginUpdate()

        ' Each hit is the full path of a file named utmap, and the folder that contains it is the
        ' candidate collection.
        For Each dicpath As String In utmap

            ProgressBarExe()

            If dicpath <> Nothing Then

                dicpath = dicpath.TrimEnd() 'フォルダーの最後部のスペースはTrimEndで除く

                Locate = dicpath.LastIndexOf(IO.Path.DirectorySeparatorChar)
                ' dicpath now names the folder holding utmap, and the four companion files checked
                ' next must all exist in that folder.
                dicpath = dicpath.Substring(0, Locate) 'フォルダーのパスに置換えた

                'ユーザー対訳集のファイルが揃っているフォルダーの
                '　ディレクトリー　と　ファイル　の情報を抽出、一覧表として表示（日付も）
                If System.IO.File.Exists(dicpath & "\utdata") And _
                   System.IO.File.Exists(dicpath & "\table") And _
                   System.IO.File.Exists(dicpath & "\index") And _
                   System.IO.File.Exists(dicpath & "\data") Then

                    ' Creation time of the collection folder, shown in column 3.
                    strCreated = CStr(System.IO.File.GetCreationTime(dicpath))

                    ' Split the same way as in procDeleteTay: folder name for column 0 and parent
                    ' path for column 2, while column 1 is always the fixed label.
                    Locate = dicpath.LastIndexOf(IO.Path.DirectorySeparatorChar)
                    strDicsName = dicpath.Substring(Locate + 1)    '<= Case 0
                    'Case 1 => 常に"ユーザー対訳集"
                    strDicsPath = dicpath.Substring(0, Locate)    '<= Case 2

                    'ファイルを開く処理
                    Dim utdataReader As New StreamReader(dicpath & "\data", System.Text.Encoding.Default)
                    ' Only the first line of data, index and table is read, and each file is
                    ' opened and closed in turn.
                    strLine1 = utdataReader.ReadLine()
                    utdataReader.Close()
                    Dim utindexReader As New StreamReader(dicpath & "\index", System.Text.Encoding.Default)
                    strLine2 = utindexReader.ReadLine()
                    utindexReader.Close()
                    Dim utmapReader As New StreamReader(dicpath & "\table", System.Text.Encoding.Default)
                    strLine3 = utmapReader.ReadLine()
                    utmapReader.Close()

                    '登録辞書種別確認"DWJ"
                    strLine1 = Mid(strLine1, 1, 6)
                    strLine2 = Mid(strLine2, 1, 6)
                    strLine3 = Mid(strLine3, 1, 6)

                    ' Mid keeps the first six characters, and all three must equal dwj1.0. A
                    ' folder that fails any check is skipped without a message.
                    If strLine1 = "dwj1.0" And strLine2 = "dwj1.0" And strLine3 = "dwj1.0" Then

                        intJisho = intJisho + 1 'ユーザー対訳集を探す
                        ' Update repaints the counter at once, because the search is still holding
                        ' the UI thread.
                        lblJisho.Text = CStr(intJisho) 'ユーザー対訳集を探す
                        lblJisho.Update()

                        Dim LineTableNew As String()
                        LineTableNew = New String() {strDicsName, "ユーザー対訳集", strDicsPath, strCreated}

                        ListView1.Items.Add(New ListViewItem(LineTableNew))

                    End If

                End If

                ' A cancel is noticed after each candidate. Leaving here skips the EndUpdate
                ' below, which procSearchTay then calls.
                If blnDicSerchCancel = True Then

                    Exit Sub

                End If

                ' Adds a tenth of a step for each candidate on top of the full step made by
                ' ProgressBarExe.
                ProgressBarExe2()

            End If

        Next

        ListView1.EndUpdate()

        'フォーム全体を更新
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Advances the bar one unit per call and wraps it to 0 on reaching Maximum. With Maximum 100
    ''' the value runs 98, 99, 0, which only signals that work is going on.
    ''' </summary>
    Public Sub ProgressBarExe()

        Dim intProgressBar As Integer = ProgressBar1.Value

        intProgressBar = intProgressBar + 1

        If intProgressBar >= ProgressBar1.Maximum Then
            intProgressBar = 0
            ProgressBar1.Value = intProgressBar
        Else
            ProgressBar1.Value = intProgressBar
        End If

    End Sub


    ''' <summary>
    ''' Advances the bar one unit on every tenth call. The Static counter survives between calls:
    ''' calls 1 to 9 add nothing, and call 10 adds 1 and resets the counter to 0. Wrapping works as
    ''' in ProgressBarExe.
    ''' </summary>
    Public Sub ProgressBarExe2()

        Dim intProgressBar As Integer = ProgressBar1.Value

        Static intTenths As Integer '0.1ずつ進めるため、端数を呼び出し10回分まで持ち越す
        intTenths = intTenths + 1
        intProgressBar = intProgressBar + intTenths \ 10
        intTenths = intTenths Mod 10

        If intProgressBar >= ProgressBar1.Maximum Then
            intProgressBar = 0
            ProgressBar1.Value = intProgressBar
        Else
            ProgressBar1.Value = intProgressBar
        End If

    End Sub

    ''' <summary>
    ''' Recursively collects every file matching strPattern under strSelectedFolder: first the
    ''' folder's own files, then each subfolder's results in the order GetDirectories returns them.
    ''' Subfolders marked System or ReparsePoint are skipped with their whole subtree, so links such
    ''' as junctions are not followed. Being Shared, it reads the shared cancel flag rather than any
    ''' form state.
    ''' </summary>
    Public Shared Function GetFilesMostDeep(ByVal strSelectedFolder As String, ByVal strPattern As String) As String()

        ' Any failure, such as a folder that cannot be read, is passed over so the rest of the
        ' tree is still walked.
        On Error Resume Next

        ' On a cancel, a one-element array holding a single space is returned; Get_utmap checks
        ' the flag itself and discards it.
        Dim isFlagEmpty As String() = New String() {" "}
        If blnDicSerchCancel = True Then
            Return isFlagEmpty
        End If

        Dim attribs As FileAttributes
        Dim isHidden As String = ""

        Dim folderStringCollection As New StringCollection()

        ' 1) Add all files at the current directory level.
        For Each strFile As String In System.IO.Directory.GetFiles(strSelectedFolder, strPattern)
            folderStringCollection.Add(strFile)

        Next

        ' 2) Add all files at the next directory level down (recalculated).
        For Each dir As String In System.IO.Directory.GetDirectories(strSelectedFolder)

            ' 下層のフォルダーに対訳集があるかを判定する
            If dir <> "" Then


                attribs = System.IO.File.GetAttributes(dir)

                ''2014/06/24
                'ファイル属性が"SYSTEM"であるかどうか
                If (attribs And (FileAttributes.System Or FileAttributes.ReparsePoint)) <> 0 Then
                    Continue For
                End If

                'ファイル属性が"Hidden"であるかどうか

                If (attribs And FileAttributes.Hidden) <> 0 Then
                    'ファイル属性が"Hidden"なら、とりあえず自己と同じ属性を与えて書き込めるようにする

                    System.IO.File.SetAttributes(dir, _
                       FileAttributes.Normal)

                    ' Hidden folders are set to Normal while the folders below them are searched,
                    ' then their attributes are put back. isHidden is cleared so the next sibling
                    ' starts unmarked.
                    isHidden = "H"

                End If

                ' （strSelectedFolder = "C:\Temp\"、strPattern = "file*.xml"、 dir = "C:\Temp\folder2\"）で
                'C:\Temp\folder2\file1.xml
                'と
                'C:\Temp\folder2\file2.xml
                'を含むfolderStringCollectionが返ってくる
                Dim sfdResults As String() = GetFilesMostDeep(dir, strPattern)

                If sfdResults IsNot Nothing Then
                    ' A recursive call that matched nothing returns an empty array, so AddRange
                    ' simply adds nothing.
                    folderStringCollection.AddRange(sfdResults)
                End If

                ' The attributes read before clearing are written back once the subtree has been
                ' searched.
                If isHidden = "H" Then
                    'フォルダーにファイル属性"隠し"を戻す

                    System.IO.File.SetAttributes(dir, attribs)
                    isHidden = ""

                End If

            End If

        Next

        ' With no matches, Count - 1 is -1, which declares an empty array rather than Nothing.
        Dim fileStringArray(folderStringCollection.Count - 1) As String
        folderStringCollection.CopyTo(fileStringArray, 0)

        Return fileStringArray

    End Function

    ''' <summary>
    ''' Walks the tree exactly like GetFilesMostDeep but collects the folders whose names match
    ''' strPattern at every level. It uses the same skipping of System and ReparsePoint folders, the
    ''' same temporary clearing of Hidden, and the same cancel placeholder.
    ''' </summary>
    Public Shared Function GetDirectoriesMostDeep(ByVal strSelectedFolder As String, ByVal strPattern As String) As String()

        On Error Resume Next

        Dim isFlagEmpty As String() = New String() {" "}
        If blnDicSerchCancel = True Then
            Return isFlagEmpty
        End If

        Dim attribs As FileAttributes
        Dim isHidden As String = ""

        Dim folderStringCollection As New StringCollection()

        ' 1) Add all directories at the current directory level.
        For Each strFile As String In System.IO.Directory.GetDirectories(strSelectedFolder, strPattern)
            folderStringCollection.Add(strFile)

        Next

        ' 2) Add all directories at the next directory level down (recalculated).
        For Each dir As String In System.IO.Directory.GetDirectories(strSelectedFolder)

            ' 下層のフォルダーに対訳集があるかを判定する
            If dir <> "" Then

                attribs = System.IO.File.GetAttributes(dir)

                ''2014/06/24
                'ファイル属性が"SYSTEM"であるかどうか

                If (attribs And (FileAttributes.System Or FileAttributes.ReparsePoint)) <> 0 Then
                    Continue For
                End If


                'ファイル属性が"Hidden"であるかどうか

                If (attribs And FileAttributes.Hidden) <> 0 Then
                    'ファイル属性が"Hidden"なら、とりあえず自己と同じ属性を与えて書き込めるようにする

                    System.IO.File.SetAttributes(dir, _
                       FileAttributes.Normal)

                    isHidden = "H"

                End If

                Dim sfdResults As String() = GetDirectoriesMostDeep(dir, strPattern)

                If sfdResults IsNot Nothing Then
                    folderStringCollection.AddRange(sfdResults)
                End If

                If isHidden = "H" Then
                    'フォルダーにファイル属性"隠し"を戻す

                    System.IO.File.SetAttributes(dir, attribs)
                    isHidden = ""

                End If

            End If

        Next

        Dim fileStringArray(folderStringCollection.Count - 1) As String
        folderStringCollection.CopyTo(fileStringArray, 0)

        Return fileStringArray

    End Function

    ''' <summary>
    ''' Saving depends on the window title. The search listing registers the ticked collections, and
    ''' the delete listing keeps only the unticked ones. On any other title, such as during a
    ''' search, the button does nothing.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Select Case Me.Text
            Case "ユーザー対訳集の一覧表示"
                ReWriteDicpath()

            Case "登録済みユーザー対訳集の整理と削除"
                AdjustDicpath()
        End Select
    End Sub

    ''' <summary>
    ''' Rewrites taipath from the rows of the delete listing. Each unticked row is written back as a
    ''' marker/path pair, ticked rows are left out, and EndOfPref closes the file; duplicate kept
    ''' pairs are written once.
    ''' </summary>
    Private Sub AdjustDicpath()

        '最初に１つにチェックが入っているか確認（無ければ、中問う）
        Dim blnChecked As Boolean = False
        Dim cnt As Integer = 0

        '対象チェックボックスが入っているかどうか判定
        For cnt = 0 To ListView1.Items.Count - 1
            If ListView1.Items(cnt).Checked = True Then
                blnChecked = True
                Exit For
            End If
        Next

        'すべてのチェックが外されています場合
        If blnChecked = False Then
            ' With no row ticked, No returns to the list, and Yes closes the form as a completed
            ' run without touching taipath.
            Select Case MessageBox.Show("整理・削除対象のユーザー対訳集が1つもチェックされていません。" & vbCr & "本当に、このまま画面を閉じてもいいですか？", "ユーザー対訳集の削除", MessageBoxButtons.YesNo)
                Case Windows.Forms.DialogResult.No
                    Exit Sub
                Case Windows.Forms.DialogResult.Yes
                    intJisho = 0
                    blnCompleted = True
                    intBack = 0
                    Me.Close()
                    Exit Sub
            End Select
        End If

        Try

            ' ListView1をソートする
            AddHandler ListView1.ColumnClick, AddressOf ListView1_ColumnClick

            listViewItemSorter = New ListViewItemComparer()

            'カラムの種類（テキスト形式）を指定
            listViewItemSorter.ColumnModes = New ListViewItemComparer.ComparerMode() _
                { _
                ListViewItemComparer.ComparerMode.String, _
                ListViewItemComparer.ComparerMode.String, _
                ListViewItemComparer.ComparerMode.String _
                }
            Me.ListView1.ListViewItemSorter = listViewItemSorter

            'パスでソート（「位置」では数字列になる）
            listViewItemSorter.Column = 2
            ' Rows are sorted by path first, so the kept pairs are written in path order.
            Me.ListView1.Sort()

            Dim anotherDicpath As String = ""
            Dim yetDicname As String = ""

            Dim s2 As Integer = 0
            Dim e1 As Integer = 0
            ' This local s1 hides the class field of the same name.
            Dim s1 As Integer

            '残す対訳集（チェックなし）
            Dim lineTable(1003, 1) As String
            Dim lineTableNew(1203) As String
            '削除する対訳集（チェックあり）
            Dim taipath(1203) As String

            Dim sOrigin1 As String
            Dim sFStream As System.IO.StreamWriter

            For cnt = 0 To ListView1.Items.Count - 1

                ' Column 2 becomes the full path (parent\name), and spaces are then encoded the
                ' way procDeleteTay decodes them. For example, C:\My Dics plus abc becomes
                ' C:\My)]_SP_[(Dics\abc.
                sOrigin1 = ListView1.Items(cnt).SubItems(2).Text & "\" & ListView1.Items(cnt).SubItems(0).Text  '一覧に新に
                ListView1.Items(cnt).SubItems(2).Text = sOrigin1

                anotherDicpath = ListView1.Items(cnt).SubItems(2).Text.Replace(" ", ")]_SP_[(")

                yetDicname = ListView1.Items(cnt).SubItems(0).Text

                'チェックのボックスが入っているものを除く
                If Not ListView1.Items(cnt).Checked Then

                    ' Kept rows go into lineTable as consecutive pairs, with the marker at an even
                    ' index and the path at the odd index after it; ticked rows fill taipath the
                    ' same way. e1 and s2 count lines, so each row adds two.
                    lineTable(e1, 0) = "[UserTaiyaku]"
                    lineTableNew(e1) = "[UserTaiyaku]," & yetDicname

                    e1 += 1

                    lineTable(e1, 0) = anotherDicpath
                    lineTableNew(e1) = anotherDicpath

                    e1 += 1

                Else
                    taipath(s2) = "[UserTaiyaku]"
                    s2 += 1

                    taipath(s2) = anotherDicpath
                    s2 += 1

                End If
            Next cnt

            ' EndOfPref sits after the last pair with flag 0, so the writer emits it as the final
            ' line.
            lineTable(e1, 0) = "EndOfPref"
            lineTable(e1, 1) = "0"
            lineTableNew(e1) = "EndOfPref"

            '２つずつ比較して、削除するものと同じものに"1"を付ける
            For cnt = 0 To e1 - 2 Step 2

                ' Any kept pair whose marker plus path equals a ticked pair is flagged 1, so a
                ' collection listed twice and ticked once is removed in both places.
                For s1 = 0 To s2 - 2 Step 2

                    If (lineTable(cnt, 0) & lineTable(cnt + 1, 0) = taipath(s1) & taipath(s1 + 1)) Then
                        lineTable(cnt, 1) = "1"
                        lineTable(cnt + 1, 1) = "1"
                    End If

                Next s1

            Next cnt

            '重複したデータに"1"を、残すデータに"0"を付ける
            cnt = 0
            s1 = 0
            ' Keeps only the first copy of each pair. When the inner index reaches the outer one,
            ' an unflagged pair gets 0 (keep), and later equal pairs not already at 0 get 1.
            ' Example: pairs A, B, A at 0, 2, 4 end flagged 0, 0, 1, so only the first A is
            ' written.
            Do Until lineTable(cnt, 0) Is Nothing

                Do Until lineTable(s1, 0) Is Nothing

                    If cnt <> s1 Then
                        If (lineTable(cnt, 0) & lineTable(cnt + 1, 0) = lineTable(s1, 0) & lineTable(s1 + 1, 0)) Then
                            If (lineTable(s1, 1) <> "0") Then   '０で書き込みを停止
                                lineTable(s1, 1) = "1"
                                lineTable(s1 + 1, 1) = "1"
                            End If
                        End If
                    ElseIf lineTable(s1, 1) = Nothing Then
                        lineTable(s1, 1) = "0"
                        lineTable(s1 + 1, 1) = "0"
                    End If

                    s1 += 2
                Loop

                s1 = 0
                cnt += 2
            Loop

            'taipathに書き込み
            sFStream = New StreamWriter(strTayPath & "\初期設定\taipath", False, System.Text.Encoding.Default)

            ' The StreamWriter opened with append False has already emptied taipath. Only lines
            ' flagged 0 are written, with CR and LF stripped so each entry stays on one line.
            cnt = 0

            Do Until lineTable(cnt, 0) Is Nothing

                lineTable(cnt, 0) = lineTable(cnt, 0).Replace(vbCr, "")
                lineTable(cnt, 0) = lineTable(cnt, 0).Replace(vbLf, "")

                If lineTable(cnt, 1) = "0" Then
                    sFStream.WriteLine(lineTable(cnt, 0))
                End If

                cnt += 1

            Loop

            sFStream.Close()

            MessageBox.Show("ユーザー対訳集の登録を削除しました。", "ユーザー対訳集の削除")
            blnCompleted = True
            intJisho = 0

            Me.Close()

        Catch

            ' Any failure, including a missing 初期設定 folder, ends with this message and leaves the
            ' form open.
            MsgBox("初期設定フォルダが無いか、またはその内部が壊れている為に、" & vbCr & "設定を記録する（taipath）" & _
                "ファイルが正常に読み取れません。" & vbCr & "スタート画面を一度閉じてから、もう一度実行してください。")
        End Try

    End Sub

    ''' <summary>
    ''' Registers the ticked rows of the search listing. Existing taipath lines are read, ticked
    ''' pairs not already present are appended, duplicates are dropped, and the file is rewritten
    ''' with EndOfPref last. On success frmA1_3DicAddComplete is shown while this form stays open.
    ''' </summary>
    Private Sub ReWriteDicpath()

        '対象チェックボックスが入っているかどうか判定
        Dim blnChecked As Boolean = False
        Dim cnt As Integer = 0

        blnCompleted = False
        '最初に１つにチェックが入っているか確認（無ければ、中問う）

        For cnt = 0 To ListView1.Items.Count - 1
            If ListView1.Items(cnt).Checked = True Then
                blnChecked = True
                Exit For
            End If
        Next

        'すべてのチェックが外されています場合
        If blnChecked = False Then
            Select Case MessageBox.Show("登録するユーザー対訳集が1つもチェックされていません。" & vbCr & "本当に、このまま画面を閉じてもいいですか？", "ユーザー対訳集の追加", MessageBoxButtons.YesNo)
                Case Windows.Forms.DialogResult.No
                    Exit Sub
                Case Windows.Forms.DialogResult.Yes
                    intJisho = 0
                    blnCompleted = True
                    intBack = 0
                    Me.Close()
                    Exit Sub
            End Select
        End If

        Try
            '登録済みの対訳集
            Dim lineTable(1203, 1) As String

            Dim lineLengthEndFigure As Integer = 0

            Dim sMyRead As System.IO.StreamReader

            'taipathを読み取るコード
            sMyRead = New StreamReader(strTayPath & "\初期設定\taipath", System.Text.Encoding.Default)

            Dim sLine As String

            sLine = sMyRead.ReadLine()

            Do Until sLine Is Nothing Or sLine = ""
                ' Every line except EndOfPref is kept in file order, markers included. Reading
                ' stops at the first empty line, so lineLengthEndFigure counts lines, two per
                ' registered collection.
                If sLine <> "EndOfPref" Then
                    lineTable(lineLengthEndFigure, 0) = sLine
                    lineLengthEndFigure = lineLengthEndFigure + 1
                End If
                sLine = sMyRead.ReadLine()

            Loop

            sMyRead.Close()

            Dim UserPath As String
            Dim OriginalDicName As String = ""
            Dim endFigure As Integer = 0

            '追加する対訳集（チェックあり）
            Dim lineTableNew(1203, 1) As String

            For cnt = 0 To ListView1.Items.Count - 1

                ' As in AdjustDicpath, the path cell becomes the full path, and spaces are encoded
                ' before the comparison with stored entries.
                UserPath = ListView1.Items(cnt).SubItems(2).Text & "\" & ListView1.Items(cnt).SubItems(0).Text

                ListView1.Items(cnt).SubItems(2).Text = UserPath

                OriginalDicName = ListView1.Items(cnt).SubItems(2).Text.Replace(" ", ")]_SP_[(")

                'チェックを読み取る
                If ListView1.Items(cnt).Checked Then
                    ' Only ticked rows are collected, as marker/path pairs, and endFigure counts
                    ' lines.
                    lineTableNew(endFigure, 0) = "[UserTaiyaku]"
                    endFigure = endFigure + 1

                    lineTableNew(endFigure, 0) = OriginalDicName
                    endFigure = endFigure + 1
                End If
            Next cnt

            Dim t1 As Integer = 0
            Dim adder As Integer = 0
            Dim isSame As Boolean = False

            '登録済みでない対訳集を末尾に加える
            For cnt = 0 To endFigure - 2 Step 2

                ' CR and LF are stripped on both sides before comparing so that stray line-end
                ' characters cannot hide a match.
                lineTableNew(cnt, 0) = lineTableNew(cnt, 0).Replace(vbCr, "")
                lineTableNew(cnt, 0) = lineTableNew(cnt, 0).Replace(vbLf, "")
                lineTableNew(cnt + 1, 0) = lineTableNew(cnt + 1, 0).Replace(vbCr, "")
                lineTableNew(cnt + 1, 0) = lineTableNew(cnt + 1, 0).Replace(vbLf, "")

                ' The scan of stored pairs stops at the first empty slot. isSame records whether
                ' the ticked pair is already registered.
                For t1 = 0 To lineLengthEndFigure - 2 Step 2

                    If lineTable(t1, 0) = Nothing Then
                        Exit For
                    End If

                    lineTable(t1, 0) = lineTable(t1, 0).Replace(vbCr, "")
                    lineTable(t1, 0) = lineTable(t1, 0).Replace(vbLf, "")
                    lineTable(t1 + 1, 0) = lineTable(t1 + 1, 0).Replace(vbCr, "")
                    lineTable(t1 + 1, 0) = lineTable(t1 + 1, 0).Replace(vbLf, "")

                    '重複した項目があればisSameをTrueにする
                    If lineTableNew(cnt, 0) & lineTableNew(cnt + 1, 0) = lineTable(t1, 0) & lineTable(t1 + 1, 0) Then
                        isSame = True
                    End If

                Next t1

                ' New pairs go after the stored lines, with adder growing by two each time. With 4
                ' stored lines and two new collections, they land at 4–5 and 6–7.
                If Not isSame Then
                    lineTable(lineLengthEndFigure + adder, 0) = lineTableNew(cnt, 0)
                    lineTable(lineLengthEndFigure + adder + 1, 0) = lineTableNew(cnt + 1, 0)
                    adder = adder + 2
                Else
                    isSame = False
                End If

            Next cnt

            '重複したデータに"1"を、残すデータに"0"を付ける
            cnt = 0
            t1 = 0
            ' Same first-copy pass as in AdjustDicpath, flagging the pairs to keep with 0.
            Do Until lineTable(cnt, 0) Is Nothing

                Do Until lineTable(t1, 0) Is Nothing

                    lineTable(t1, 0) = lineTable(t1, 0).Replace(vbCr, "")
                    lineTable(t1, 0) = lineTable(t1, 0).Replace(vbLf, "")
                    lineTable(t1 + 1, 0) = lineTable(t1 + 1, 0).Replace(vbCr, "")
                    lineTable(t1 + 1, 0) = lineTable(t1 + 1, 0).Replace(vbLf, "")

                    If cnt <> t1 Then
                        If lineTable(cnt, 0) & lineTable(cnt + 1, 0) = lineTable(t1, 0) & lineTable(t1 + 1, 0) Then
                            If lineTable(t1, 1) <> "0" Then   '０で書き込みを停止
                                lineTable(t1, 1) = "1"
                                lineTable(t1 + 1, 1) = "1"
                            End If
                        End If
                    ElseIf lineTable(t1, 1) = Nothing Then
                        lineTable(t1, 1) = "0"
                        lineTable(t1 + 1, 1) = "0"
                    End If

                    t1 += 2
                Loop

                t1 = 0
                cnt += 2
            Loop

            '"0"の付いたデータだけを書き込み用にコピーする
            ReDim lineTableNew(cnt + 3, 1)
            ' The ReDim above has no Preserve, so it gives a cleared array sized from cnt, the
            ' index just past the last pair. That leaves room for EndOfPref and for an unset slot
            ' that ends the write loop.
            adder = 0

            ' The loop runs through cnt inclusive; that slot is unset and never flagged, so it is
            ' not copied.
            For t1 = 0 To cnt
                If lineTable(t1, 1) = "0" Then
                    lineTableNew(adder, 0) = lineTable(t1, 0)
                    lineTableNew(adder, 1) = "0"
                    adder = adder + 1
                End If
            Next t1

            'データの最後にEndOfPrefを入れて、データ群の終わりを指す
            lineTableNew(adder, 0) = "EndOfPref"
            lineTableNew(adder, 1) = "0"

            Dim PositionNo As Integer = adder

            'taipathに書き込み
            Dim sMyWriter As System.IO.StreamWriter
            sMyWriter = New StreamWriter(strTayPath & "\初期設定\taipath", False, System.Text.Encoding.Default)

            cnt = 0
            ' Writes every copied line up to the first unset slot, with EndOfPref last.
            Do Until lineTableNew(cnt, 0) Is Nothing
                lineTableNew(cnt, 0) = lineTableNew(cnt, 0).Replace(vbCr, "")
                lineTableNew(cnt, 0) = lineTableNew(cnt, 0).Replace(vbLf, "")
                sMyWriter.WriteLine(lineTableNew(cnt, 0))
                cnt += 1
            Loop

            blnCompleted = True
            intJisho = 0
            sMyWriter.Close()

            ' Completion is reported through a separate form whose title and label are set before
            ' it is shown.
            frmA1_3DicAddComplete.Text = "ユーザー対訳集の追加"
            frmA1_3DicAddComplete.lblA1_3.Text = " ユーザー対訳集を追加しました。"
            frmA1_3DicAddComplete.Show()

        Catch ex As Exception

            MsgBox(ex.Message + "_" + "初期設定フォルダが無いか、またはその内容が壊れている為に、" & vbCr & "設定を記録する（taipath）" & _
                "ファイルが正常に読み取れません。" & vbCr & "スタート画面を一度閉じてから、もう一度実行してください。")
        End Try

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Ticks every row in the list.
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = True
        Next i
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Removes the tick from every row.
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = False
        Next i
    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs)

        ' Sets the comparer's column; clicking the same header again flips the direction inside
        ' Column, and the list is then re-sorted.
        listViewItemSorter.Column = e.Column
        Me.ListView1.Sort()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
         Handles LinkLabel1.LinkClicked
        ' Opens the explanation form without blocking this one.
        frmA1_2xMultiDicExplain.Show()
    End Sub

    ' ListView に掛けているソートをする用のクラス
    Public Class ListViewItemComparer
        Implements IComparer
        '並び替える列番号
        Private _column As Integer
        '昇順か降順か
        Private _order As SortOrder
        '文字列として比較するか、数値に変換するか
        Private _mode As ComparerMode
        '各列ごとの比較の方法を保持する
        Private _columnModes() As ComparerMode

        '文字列として比較するか、数値に変換するか
        Public Enum ComparerMode
            ''' <summary>
            ''' This is the only mode, so every column, including the creation-time column, is
            ''' compared as text.
            ''' </summary>
            [String]

        End Enum

        Public Property Column() As Integer
            Set(ByVal Value As Integer)
                ' Assigning the current column again swaps Ascending and Descending, while None
                ' stays None. Choosing a different column keeps the current direction.
                If _column = Value Then
                    '同じ列が選択された時は、昇順降順を反転する
                    If _order = SortOrder.Ascending Then
                        _order = SortOrder.Descending
                    ElseIf _order = SortOrder.Descending Then
                        _order = SortOrder.Ascending
                    End If
                End If

                _column = Value
            End Set
            Get
                Return _column
            End Get
        End Property

        Public Property Order() As SortOrder
            Set(ByVal Value As SortOrder)
                _order = Value
            End Set
            Get
                Return _order
            End Get
        End Property

        Public Property Mode() As ComparerMode
            Set(ByVal Value As ComparerMode)
                _mode = Value
            End Set
            Get
                Return _mode
            End Get
        End Property

        '各列ごとの比較対象をプロパティで設定
        Public WriteOnly Property ColumnModes() As ComparerMode()
            Set(ByVal Value As ComparerMode())
                _columnModes = Value
            End Set
        End Property

        '初期値の設定
        Public Sub New(ByVal col As Integer, ByVal ord As SortOrder, ByVal cmod As ComparerMode)
            _column = col
            _order = ord
            _mode = cmod
        End Sub

        '初期値の設定（標準）
        Public Sub New()
            _column = 0
            ' Ascending by default, so the first sort on a column runs A to Z.
            _order = SortOrder.Ascending
            _mode = ComparerMode.String
        End Sub

        '「x」が「y」より小さいときは負の数
        '「x」と「y」が等しいときは0
        '「x」が「y」より大きいときは正の数
        '比較方法などの指示がない場合は規定値を用いる
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
            Implements IComparer.Compare

            Dim result As Integer = 0
            Dim itemx As ListViewItem = DirectCast(x, ListViewItem)
            Dim itemy As ListViewItem = DirectCast(y, ListViewItem)

            'カラムごとの比較対象の指定があればそれを顧みる
            If (_columnModes IsNot Nothing) And (_columnModes.Length > _column) Then
                ' When the per-column array has an entry for _column, it overwrites _mode. Every
                ' ColumnModes array built in this form has three entries, so column 3 keeps the
                ' last mode used.
                _mode = _columnModes(_column)
            End If

            '比較して、resultに負の数・0・正の数のどれかを返す
            Select Case _mode
                Case ComparerMode.String
                    ' String.Compare with two strings uses the current culture's ordering.
                    result = String.Compare(itemx.SubItems(_column).Text, itemy.SubItems(_column).Text)

                Case Else
                    result = String.Compare(itemx.SubItems(_column).Text, itemy.SubItems(_column).Text)
            End Select

            If _order = SortOrder.Descending Then
                '降順の時は、結果に-1をかける
                result *= -1        '＝ result = result * (-1) 
            ElseIf _order = SortOrder.None Then
                '昇順や降順の指定がない場合は0にする
                result = 0
            End If

            Return result
        End Function

    End Class
End Class
