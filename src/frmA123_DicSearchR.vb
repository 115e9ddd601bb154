' Finds dictionaries of several kinds on disk, or lists those already registered, in ListView1
' under name, type and location columns, and rewrites the two registry files from the rows the
' user checks. Load starts procSearchDic, which searches all drives or one chosen folder, or
' procDeleteDic, which reads the registry; btnNext then passes the checked rows to ReWriteDicpath
' or AdjustDicpath. Both files, dicpath under 初期設定 and dicpathAlter under IMAGE, hold pairs of
' lines, a type keyword then a location, and in dicpathAlter the keyword line also carries
' ",name". The form title doubles as state for Cancel and Next, and blnDicSerchCancel carries a
' cancel request into the running search.
Imports System.Windows.Forms
Imports System.IO
Imports netPCSearchClass.netPCSearch

Public Class frmA123_DicSearchR
#Region "変数設定"
    ''' <summary>
    ''' Position in DriveTable during the automatic search: procSearchDic reads DriveTable(d0) for
    ''' the current drive, adds 1 after each drive and resets it to 0 when the drive loop ends. The
    ''' check-all and uncheck-all handlers declare their own local d0, which hides this field inside
    ''' them.
    ''' </summary>
    Private d0 As Integer = 0
    Private s1 As Integer = 0
    ''' <summary>
    ''' Top-level folder currently handed to the six searchers in the automatic search; it is set
    ''' just before the searchers run for each folder that is not on the skip list.
    ''' </summary>
    Private strSubfolder As String = ""
    ''' <summary>
    ''' Comparer attached to ListView1 once a list is built; ListView1_ColumnClick changes its
    ''' Column, which also flips the order when the same header is clicked again. A fresh instance
    ''' is made each time a list is built or AdjustDicpath runs, so the order starts Ascending
    ''' again.
    ''' </summary>
    Private listViewItemSorter As ListViewItemComparer
    ''' <summary>
    ''' Orders ListView rows by the text of one column. Column and direction live in the instance
    ''' and ListView1.Sort reads them through Compare; assigning the column that is already current
    ''' reverses the direction, so clicking one header twice toggles between ascending and
    ''' descending.
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer
        Private _column As Integer
        Private _order As System.Windows.Forms.SortOrder

        ''' <summary>
        ''' Only a string mode exists, and both branches of Compare perform the same comparison, so
        ''' the mode and the per-column modes do not change the result.
        ''' </summary>
        Enum ComparerMode
            [String]
        End Enum
        Private _mode As ComparerMode
        ''' <summary>
        ''' Optional per-column modes; when present and long enough for the current column, Compare
        ''' copies the entry for that column into _mode before comparing.
        ''' </summary>
        Private _columnModes As ComparerMode()

        Public Property Column() As Integer
            Get
                Return _column
            End Get
            Set(ByVal Value As Integer)
                ' Setting the column is also the toggle: with Column 2 and Ascending, assigning 2
                ' gives Descending and assigning 2 again gives Ascending, while assigning 0 keeps
                ' Descending and only moves to column 0. An order of None is left unchanged by
                ' this setter.
                If _column = Value Then
                    If _order = SortOrder.Ascending Then
                        _order = SortOrder.Descending
                    ElseIf _order = SortOrder.Descending Then
                        _order = SortOrder.Ascending
                    End If
                End If
                _column = Value
            End Set
        End Property

        Public Property Order() As System.Windows.Forms.SortOrder
            Get
                Return _order
            End Get
            Set(ByVal Value As System.Windows.Forms.SortOrder)
                _order = Value
            End Set
        End Property

        Public Property Mode() As ComparerMode
            Get
                Return _mode
            End Get
            Set(ByVal Value As ComparerMode)
                _mode = Value
            End Set
        End Property

        WriteOnly Property ColumnModes() As ComparerMode()
            Set(ByVal Value As ComparerMode())
                _columnModes = Value
            End Set
        End Property

        ''' <summary>
        ''' Column, order and mode come from the caller; the per-column modes stay unset until
        ''' ColumnModes is assigned.
        ''' </summary>
        Public Sub New(ByVal col As Integer, ByVal ord As System.Windows.Forms.SortOrder, ByVal cmod As ComparerMode)
            _column = col
            _order = ord
            _mode = cmod
        End Sub
        ''' <summary>
        ''' Defaults used by this form: first column, ascending, string comparison. The form then
        ''' assigns Column 2, which differs from 0, so the order stays Ascending and the rows come
        ''' out sorted by location.
        ''' </summary>
        Public Sub New()
            _column = 0
            _order = System.Windows.Forms.SortOrder.Ascending
            _mode = ComparerMode.String
        End Sub

        ''' <summary>
        ''' Called by ListView1.Sort for pairs of rows. Both arguments are cast to ListViewItem and
        ''' compared with String.Compare on the text of subitem _column, which is culture-aware; the
        ''' sign is then adjusted for the order. Example with Ascending: "A:\x" against "B:\y" gives
        ''' a negative value, so the first row sorts first; with Descending the value is negated and
        ''' it sorts second.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim result As Integer = 0
            Dim listviewX As System.Windows.Forms.ListViewItem
            Dim listviewY As System.Windows.Forms.ListViewItem

            listviewX = CType(x, System.Windows.Forms.ListViewItem)
            listviewY = CType(y, System.Windows.Forms.ListViewItem)

            If _columnModes IsNot Nothing And _columnModes.Length > _column Then
                _mode = _columnModes(_column)
            End If

            Select Case _mode
                Case ComparerMode.String
                    result = [String].Compare(listviewX.SubItems(_column).Text, listviewY.SubItems(_column).Text)
                    Exit Select
                Case Else
                    result = [String].Compare(listviewX.SubItems(_column).Text, listviewY.SubItems(_column).Text)
                    Exit Select
            End Select

            ' Descending reverses the sign of the comparison; None makes each pair compare equal,
            ' so this comparer imposes no order at all.
            If _order = SortOrder.Descending Then
                result = -result
            ElseIf _order = SortOrder.None Then
                result = 0
            End If


            Return result
        End Function
    End Class
    ''' <summary>
    ''' JIS to UTF-16 lookup table: column 0 holds a four-digit hex JIS code, column 1 the matching
    ''' four-digit hex UTF-16 code. CodetableRead fills rows from 0 and counts them in intCodeTable,
    ''' and CodeConvert searches only those rows. procSearchDic and FormClosing re-dimension it,
    ''' which empties every row; 3601 rows is the most it can hold.
    ''' </summary>
    Public CodeTable(3600, 1) As String
    ''' <summary>
    ''' Number of filled CodeTable rows; procSearchDic sets it to 0 before CodetableRead so the
    ''' table is refilled from the first row.
    ''' </summary>
    Private intCodeTable As Integer = 0
    ''' <summary>
    ''' AdjustDicpath and ReWriteDicpath declare local arrays named LineTable and LineTableNew,
    ''' which hide these fields inside those methods.
    ''' </summary>
    Private LineTable(0 To 300, 1) As String
    Dim LineTableNew(0 To 40) As String, blnCheckedPath(0 To 600) As Boolean, strCheckedPath(0 To 600) As String
    ''' <summary>
    ''' Tells FormClosing how the form is being closed: 1 after Cancel, 2 after Back, and 0
    ''' otherwise, including the close box and the end of AdjustDicpath.
    ''' </summary>
    Dim intBtnClick As Integer = 0
#End Region
#Region "Form Load・中途終了時の処理"
    ''' <summary>
    ''' Hides the main utility form and shows this one before any work starts, so the list can be
    ''' seen filling while the search runs; the search runs inside this handler on the UI thread and
    ''' the window reacts to input only through the Application.DoEvents calls in the searchers. A
    ''' strOptionSelected value other than the three listed leaves the form empty.
    ''' </summary>
    Private Sub frmA123_DicSearchR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo 0

        frmA1_TaiyakuUtility.Hide()
        Me.Show()

        blnCompleted = False

        Select Case strOptionSelected
            Case "削除" : Call procDeleteDic()          '登録済み辞書の整理と削除が、選択された場合
            Case "手動" : Call Me.procSearchDic()       '辞書を追加する（手動）が、選択された場合
            Case "自動" : Call Me.procSearchDic()       '辞書を追加する（自動）が、選択された場合
        End Select
    End Sub

    ''' <summary>
    ''' Returns to the screen the user came from. Only Back (2) goes to a previous screen:
    ''' frmA123_Dictionary for the automatic search and the deletion list, or the folder picker for
    ''' the manual search after clearing the chosen folder, and Exit Sub then skips the main form.
    ''' The close box, Cancel, and Back with any other option all fall through to showing
    ''' frmA1_TaiyakuUtility.
    ''' </summary>
    Private Sub frmA123_DicSearchR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'コード表の用意作業の有無を確認する為に"CodeTable"をここに
        ReDim CodeTable(0 To 3600, 1)

        Select Case intBtnClick
            Case 0     '×（閉じる）ボタンをクリックして閉じた時の処理

            Case 1     'キャンセルボタンをクリックして閉じた時の処理。

            Case 2     '< 戻る（&B）'ボタンをクリックして閉じた時の処理。
                Select Case strOptionSelected

                    Case "自動", "削除"
                        frmA123_Dictionary.Show()
                        Exit Sub
                    Case "手動"
                        strSelectedFolder = ""
                        frmA123_DicFolderSel.Show()
                        Exit Sub
                End Select
        End Select
        Call frmA1_TaiyakuUtility.Show()
    End Sub
#End Region


#Region "ボタンを操作した時の処理"
    ''' <summary>
    ''' During a search the title is "辞書を探す", so Cancel only raises the flag: the search code sees
    ''' it at its next check, stops calling further searchers and finishes normally, keeping the
    ''' rows found so far. On the other screens Cancel closes the form, and intBtnClick is set first
    ''' so FormClosing treats it as a cancel. The click is handled mid-search only because the
    ''' searchers call Application.DoEvents.
    ''' </summary>
    Private Sub btnCancel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel2.Click
        intBtnClick = 1

        Select Case Me.Text                             '画面タイトル分類によって変わる。【スタート】ボタンクリックの場合と【ファイル】メニュークリックの場合。
            Case "辞書を探す"                           '【スタート】ボタンクリックのブロック
                blnDicSerchCancel = True
            Case "辞書の追加"                                       '【ファイル】メニュークリックのブロック
                Me.Close()
            Case "登録済み辞書の整理と削除"                              'このブロックは上と同じ。【ファイル】メニュークリックブロック
                Me.Close()
            Case ""
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Clears the chosen folder and closes with intBtnClick 2, which FormClosing turns into a
    ''' return to the previous screen.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        intBtnClick = 2

        strSelectedFolder = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' The title tells which list is shown: procSearchDic sets "辞書の追加" once a search has found at
    ''' least one dictionary, and procDeleteDic sets "登録済み辞書の整理と削除". With any other title, such as
    ''' during a search, Next does nothing.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Select Case Me.Text
            Case "辞書の追加"                   '辞書の追加(手動・自動) の場合、辞書のチェック書き換えと並べ替えを行う
                Call ReWriteDicpath()           '辞書の追加時のdicpath書き換えメソッドをコール
            Case "登録済み辞書の整理と削除"      '登録辞書の整理と削除 を選択した場合、辞書のチェック書き換えと並べ替えを行う
                Call AdjustDicpath()            '登録辞書の整理と削除時のdicpath書き換えメソッドをコール
        End Select

    End Sub
#End Region


#Region "辞書リストに対する操作処理"
    ''' <summary>
    ''' Checks each row; the deletion and addition methods act on the Checked state of rows, not on
    ''' their selection.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim d0 As Integer
        For d0 = 0 To ListView1.Items.Count - 1
            ListView1.Items(d0).Checked = True
        Next d0
    End Sub

    ''' <summary>
    ''' Clears the check on each row.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim d0 As Integer
        For d0 = 0 To ListView1.Items.Count - 1
            ListView1.Items(d0).Checked = False
        Next d0
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Call frmA1_2xMultiDicExplain.Show()
    End Sub
#End Region


#Region "【削除】辞書の種類別整理"
    ''' <summary>
    ''' Builds the deletion list. dicpath pairs (keyword, location) are read into dicpath from index
    ''' 0 and dicpathAlter pairs (keyword with ",name", location) into dicpathAlter; a dicpathAlter
    ''' pair whose keyword and location match a dicpath pair is flagged and listed with its stored
    ''' name, and a dicpath pair with no such twin is listed under the name "不明". Rows are sorted by
    ''' location and only then get checkboxes, whose state AdjustDicpath reads.
    ''' </summary>
    Private Sub procDeleteDic()
        On Error GoTo 0
        Dim SR1 As StreamReader, Sr2 As StreamReader                                'SR1:dicpath読み込み用、Sr2:dicpathAlter読み込み用
        Dim SR1_EachLine As String                                                  'SR1_EachLine:dicpath読み込み用１行
        Dim Sr2_EachLine As String                                                  'Sr2_EachLine:dicpathAlter読み込み用１行
        Dim s0 As Integer, s1 As Integer, s2 As Integer, s3 As Integer, S4 As Integer
        Dim JishoName As String = ""
        Dim JishoType As String = ""
        Dim JishoFolder As String = ""
        Dim dicpath(0 To 1003) As String                                            'SR1の各データを配列へ格納する。
        Dim dicpathAlter(0 To 601, 1) As String                                     'Sr2の各データを格納する配列
        Dim dicPathString As String                                                 'dicpath配列から値を取り出す為の文字列変数
        Dim dicPathAlterString As String                                            'dicpathAlter配列から値を取り出す為の文字列変数

        Dim o3(0 To 2) As String                                                    '途中表示用ListView1登録内容変数宣言
        Dim a2 As Integer
        Dim n2() As String
        Dim blnFound As Boolean


        blnCompleted = False

        'Start<ListView表示関連----------------------------------------------
        Button1.Visible = True
        Button2.Visible = True
        btnBack.Enabled = True
        btnNext.Enabled = True
        blnCompleted = False                                            '辞書を探すが未完了であることを示す。
        intJisho = 0
        lblJisho.Text = ""
        Me.Text = "登録済み辞書の整理と削除"
        Label1.Visible = False
        Label3.Text = ""
        Label4.Text = ""
        Label5.Text = "対訳君から登録を削除したい辞書にチェックを入れてください。"
        Label6.Visible = True
        '<<辞書の場所の注意書き>>
        Dim a1 As Boolean = Label6.Font.Bold
        a1.Equals(False)
        Label6.ForeColor = Color.Black
        Label6.Text = "【！】複数の辞書で「辞書の場所」に同じパスが表示されている場合、" _
            & "それらの辞書は‘辞書パック’です。" & vbCr _
            & "　　　そのうちのひとつの辞書を削除すると、その辞書パック内の他の辞書も全て" _
            & "削除されます。"
        LinkLabel1.Visible = True
        Me.ListView1.Items.Clear()
        ListView1.FullRowSelect = True
        ListView1.GridLines = True
        ListView1.View = View.Details                                   'ListView1のView.Detailsを呼び出す。詳細表示。
        ' Checkboxes stay off while rows are added and are switched on at the end of this method,
        ' after sorting.
        ListView1.CheckBoxes = False                                    '初期状態は0:false（チェックの無い状態）

        ListView1.View = View.Details
        'End<ListView表示関連------------------------------------------------

#Region "対訳君の登録辞書を読み込んで、ListView1に表示する"
        s0 = 0
        s1 = 0
        s2 = 0
        s3 = 0

        JishoName = ""
        JishoType = ""
        blnFound = False

        'Start<dicpathファイルから登録辞書データを読み込む------------------------------------------------
        SR1 = New StreamReader(strTayPath & "\初期設定\dicpath", System.Text.Encoding.Default)

        ' 1004 entries for the keyword and location lines of dicpath; a longer file raises an
        ' index error here, and with On Error GoTo 0 it is not handled in this method.
        ReDim dicpath(0 To 1003)

        SR1_EachLine = SR1.ReadLine                                     'SR1から読み込まれるそれぞれの行情報をSR1_EachLineで受け取る
        dicPathString = ""
        ' Reading stops at the end of the file or at the first empty line, because a Nothing
        ' string compares equal to "" here. The [DRIVE], CDEFGHIJKLMNOPQRSTUVWXYZ and [END] lines
        ' are skipped, so dicpath holds keyword, location, keyword, location and so on from index
        ' 0.
        Do Until SR1_EachLine = Nothing Or SR1_EachLine = ""            'SR1_EachLineに読み込まれた内容が、Nullか空白の場合
            If SR1_EachLine = "[DRIVE]" Then

            ElseIf SR1_EachLine = "CDEFGHIJKLMNOPQRSTUVWXYZ" Then

            ElseIf SR1_EachLine = "[END]" Then

            Else                                                        'それ以外の場合（つまり、セクションキーワードでない場合）
                dicpath(s1) = SR1_EachLine
                s1 = s1 + 1
            End If
            SR1_EachLine = SR1.ReadLine                                 '読み込まれるそれぞれの行情報をSR1_EachLineで受け取る
        Loop
        SR1.Close()
#End Region
        ' With no data lines dicpath(0) stays Nothing: the columns get fixed widths, the user is
        ' told there is nothing registered, and the form closes with blnCompleted set before
        ' dicpathAlter is read.
        If dicpath(0) = Nothing Then
            ListView1.Columns.Item(0).Width = 200
            ListView1.Columns.Item(1).Width = 100
            ListView1.Columns.Item(2).Width = 400

            System.Windows.Forms.MessageBox.Show("登録辞書がありません。" & _
                    "処理を終了します。", _
                    "辞書の削除", System.Windows.Forms.MessageBoxButtons.OK)

            blnCompleted = True
            intJisho = 0
            Me.Close()
            Exit Sub
        End If
#Region "Dicpath(半角①)の各辞書と、DicpathAlter(半角②)の中の辞書パス情報とをマッチングして、ListView1に表示"
        s1 = 0
        s2 = 0
        'Start<DicpathAlterファイルから登録辞書データを読み込む------------------------------------------------------
        Sr2 = New StreamReader(strTayPath & "\IMAGE\dicpathAlter", System.Text.Encoding.GetEncoding("shift-jis"))
        ReDim dicpathAlter(0 To 1203, 1)

        Sr2_EachLine = Sr2.ReadLine                                     'Sr2から読み込まれるそれぞれの行情報をSr2_EachLineで受け取る
        dicPathAlterString = ""
        Do Until Sr2_EachLine = Nothing Or Sr2_EachLine = ""            'Sr2_EachLineに読み込まれた内容が、Nullか空白の場合
            If Sr2_EachLine = "[DRIVE]" Then

            ElseIf Sr2_EachLine = "CDEFGHIJKLMNOPQRSTUVWXYZ" Then

            ElseIf Sr2_EachLine = "[END]" Then

            Else                                                        'それ以外の場合（つまり、セクションキーワードでない場合）
                dicpathAlter(s2, 0) = Sr2_EachLine
                s2 = s2 + 1
            End If
            Sr2_EachLine = Sr2.ReadLine
        Loop
        Sr2.Close()

        s1 = 0
        s2 = 0

        'DicpathAlter(半角②)に記録された辞書を１：１対応でマッチング
        Do While dicpathAlter(s2, 0) <> Nothing
            ' Match pass: for each dicpathAlter keyword line the text before the last comma is the
            ' keyword, so "[EP],Foo" with location "D:\Dic" forms "[EP]D:\Dic", which is compared
            ' with each dicpath keyword joined to its following location. A match sets flag "1" on
            ' both lines of the dicpathAlter pair. The outer loop ends at the first empty
            ' dicpathAlter row; a keyword line with no comma makes Substring(0, -1) throw.
            s3 = dicpathAlter(s2, 0).LastIndexOf(",")
            dicPathAlterString = dicpathAlter(s2, 0).Substring(0, s3)

            Do While dicpath(s1) <> Nothing
                If dicPathAlterString & dicpathAlter(s2 + 1, 0) = dicpath(s1) & dicpath(s1 + 1) Then
                    dicpathAlter(s2, 1) = "1"
                    dicpathAlter(s2 + 1, 1) = "1"                                       '一致した場合、DicpathAlterのフラグを"1"にする。
                End If
                s1 = s1 + 2
            Loop
            s1 = 0
            s2 = s2 + 2
        Loop

        'DicpathAlter(半角②)とDicpath(半角①)の両方に記録されている辞書を表示する
        For a2 = 0 To s2 - 1 Step 2
            ' After the match pass s2 is one past the last pair read, so this walks each
            ' dicpathAlter pair; only flagged pairs, those also present in dicpath, become rows
            ' here.
            If dicpathAlter(a2, 1) = "1" Then                                                 '1：該当する辞書であった場合
                s3 = dicpathAlter(a2, 0).LastIndexOf(",")
                JishoType = dicpathAlter(a2, 0).Substring(0, s3)    'dicpathAlter(a2)の最初の方（辞書種類キーワードの箇所）まで読み込む

                ' The keyword before the comma selects the label shown in the type column, and
                ' AdjustDicpath later maps that label back to the keyword.
                If JishoType = "[SS-NEW]" Then
                    JishoName = "LogoVista"
                ElseIf JishoType = "[UserDic]" Then
                    JishoName = "ユーザー辞書"
                ElseIf JishoType = "[Roboword]" Then
                    JishoName = "Roboword"
                ElseIf JishoType = "[EP]" Then
                    JishoName = "EPWING"
                ElseIf JishoType = "[Promedica]" Then
                    JishoName = "Promedica"
                End If
                s3 = dicpathAlter(a2, 0).LastIndexOf(",")
                S4 = dicpathAlter(a2, 0).Length
                ' The stored name is everything after the last comma: for "[EP],Foo" s3 is 4, S4
                ' is 8, and Substring(5, 3) gives "Foo".
                dicPathAlterString = dicpathAlter(a2, 0).Substring((s3 + 1), (S4 - s3 - 1))

                dicPathString = dicpathAlter(a2 + 1, 0)
                s3 = dicPathString.LastIndexOf("]")                                          '"]"があれば、それより前の１文字から８文字を削除して代わりに" "を挿入する。
                ' Undoes the space encoding applied when the files are written, where each space
                ' became the eight characters ")]_SP_[(" and "]" is the second of them. Example:
                ' "C:\Program)]_SP_[(Files" has "]" at index 11, so Remove(10, 8) drops the token
                ' and Insert puts back one space, giving "C:\Program Files". Working from the last
                ' "]" repeats until none is left.
                Do Until s3 = -1
                    dicPathString = dicPathString.Remove(s3 - 1, 8)
                    dicPathString = dicPathString.Insert(s3 - 1, " ")
                    s3 = dicPathString.LastIndexOf("]")
                Loop
                blnFound = False

                ' Row layout shared by each list in this form: name, type label, location;
                ' AdjustDicpath reads the label from column 1, the name from column 0 and the
                ' location from column 2.
                o3(0) = dicPathAlterString
                o3(1) = JishoName
                o3(2) = dicPathString

                Dim listViewItems As ListViewItem

                n2 = o3                                                                         'ListViewへListViewItemsにて表示追加。
                listViewItems = New ListViewItem(n2)
                Call ListView1.Items.Add(listViewItems)

            End If
        Next a2
#End Region

        blnFound = False
        s1 = 0
        s2 = 0

        ' Second pass: each dicpath pair is compared with each dicpathAlter pair, s2 restarting at
        ' 0 for every dicpath pair; pairs with no twin are listed, so a dictionary registered in
        ' dicpath but absent from dicpathAlter still appears and can be deleted.
        Do While dicpath(s1) <> Nothing

            blnFound = False
            Do While dicpathAlter(s2, 0) <> Nothing
                s3 = dicpathAlter(s2, 0).LastIndexOf(",")
                dicPathAlterString = dicpathAlter(s2, 0).Substring(0, s3)

                If dicpath(s1) & dicpath(s1 + 1) = dicPathAlterString & dicpathAlter(s2 + 1, 0) Then
                    blnFound = True
                End If
                s2 = s2 + 2
            Loop

            If blnFound = False Then
                Select Case dicpath(s1)
                    Case "[SS-NEW]"
                        JishoName = "LogoVista"
                    Case "[UserDic]"
                        JishoName = "ユーザー辞書"
                    Case "[Roboword]"
                        JishoName = "Roboword"
                    Case "[EP]"
                        JishoName = "EPWING"
                    Case "[Promedica]"
                        JishoName = "Promedica"
                End Select

                dicPathString = dicpath(s1 + 1)

                s3 = dicPathString.LastIndexOf("]")                                          '辞書パス文字列の途中にある[keyword]を消す処理
                Do Until s3 = -1
                    dicPathString = dicPathString.Remove(s3 - 1, 8)
                    dicPathString = dicPathString.Insert(s3 - 1, " ")
                    s3 = dicPathString.LastIndexOf("]")
                Loop

                ' dicpath stores no names, so this fixed text fills the name column.
                o3(0) = "不明"
                o3(1) = JishoName
                o3(2) = dicPathString

                Dim listViewItems As ListViewItem

                n2 = o3
                listViewItems = New ListViewItem(n2)
                Call ListView1.Items.Add(listViewItems)
            End If
            s1 = s1 + 2
            s2 = 0
        Loop

        'End<ListView表示関連------------------------------------------------
        AddHandler Me.ListView1.ColumnClick, AddressOf Me.ListView1_ColumnClick
        Me.listViewItemSorter = New ListViewItemComparer()
        Me.listViewItemSorter.ColumnModes = New ListViewItemComparer.ComparerMode() _
            {ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.String}
        Me.ListView1.ListViewItemSorter = Me.listViewItemSorter
        ' Sorting by location with a fresh comparer (Column 2, Ascending) puts the rows of one
        ' dictionary pack, which share a location, next to each other, as the note in Label6
        ' describes.
        Me.listViewItemSorter.Column = 2
        Me.ListView1.Sort()               ' ListView1の内容を再度ソートする。

        Dim IwordColumn As Object = Nothing                         '列幅を自動調節する(-1)
        For Each IwordColumn In ListView1.Columns
            IwordColumn.Width = -1
        Next
        intListWidth = (ListView1.Columns(0).Width _
                + ListView1.Columns(1).Width _
                + ListView1.Columns(2).Width)
        ' If the auto-sized columns total less than 700, the shortfall goes to the location
        ' column: widths 120, 80 and 300 total 500, so column 2 becomes 700 - 500 + 300 = 500.
        If intListWidth < 700 Then
            ListView1.Columns(2).Width = 700 - intListWidth _
                                + ListView1.Columns(2).Width
        End If
        ListView1.CheckBoxes = True
    End Sub
#End Region


#Region "辞書の検索・追加・登録削除処理"
    ''' <summary>
    ''' Runs the search for dictionaries to add. It prepares the screen, loads the code table that
    ''' No5_EPWING needs, then either walks the top-level folders of each drive in DriveTable or
    ''' uses strSelectedFolder alone, calling the six searchers in a fixed order; each one appends
    ''' rows and raises intJisho. Afterwards the list is sorted and sized, and the form either
    ''' closes through frmA1_3y when nothing was found or becomes the "辞書の追加" screen whose Next
    ''' button calls ReWriteDicpath.
    ''' </summary>
    Private Sub procSearchDic()
        Dim driveString As String
        Dim IwordColumn As Object

        'Start<ListView表示関連----------------------------------------------
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Button1.Visible = False
        Button2.Visible = False
        btnBack.Enabled = False
        btnNext.Enabled = False
        blnCompleted = False                                            '辞書を探すが未完了であることを示す。
        intJisho = 0
        lblJisho.Text = intJisho
        Me.Text = "辞書を探す"
        Label1.Visible = True
        Label1.ForeColor = Color.Navy
        Dim a1 As Boolean = Label1.Font.Bold     'フォントが太字ならTrue、標準のままならFalseが返る
        a1.Equals(True)
        Label1.Text = "辞書を探しています。しばらくお待ちください。"
        Label3.Text = "現在"
        Label4.Text = "冊の辞書が見つかっています。"

        Label6.Visible = False
        LinkLabel1.Visible = False
        Me.ListView1.Items.Clear()
        ListView1.FullRowSelect = True
        ListView1.GridLines = True
        ListView1.View = View.Details                                   'ListView1のView.Detailsを呼び出す。詳細表示。
        ListView1.CheckBoxes = False                                    '初期状態は0:false（チェックの無い状態）

        ListView1.View = View.Details
        'End<ListView表示関連------------------------------------------------

        blnDicSerchCancel = False

        'Start<ProgressBar表示関連------------------------------------------------
        ProgressBar1.Visible = True                      'ProgressBarを表示する
        ProgressBar1.Maximum = 100 '一周する際の最大カウント数を設定する
        ProgressBar1.Value = 0 ' スタート時のカウント数をセットする
        ' ControlBox is flipped here and flipped back after the search, so the title-bar buttons
        ' are hidden only while searching; the two flips must stay paired.
        Me.ControlBox = Not Me.ControlBox               ' ControlBoxの表示を切り替える
        Me.Refresh()

        ' Gives the Cancel button focus while the search runs.
        btnCancel2.Select()

        ' Re-dimensioning empties the table and intCodeTable restarts at 0, so CodetableRead loads
        ' a full fresh copy for each search.
        ReDim CodeTable(0 To 3600, 1)
        intCodeTable = 0
        Call CodetableRead()                        'JIS→UTF16変換用コードテーブルを読み込む

        ' The searchers run with On Error GoTo 0, so an exception inside one is passed up to this
        ' handler and execution resumes with the statement after that call: the rest of that
        ' searcher's work is dropped, but the following searchers and folders still run.
        On Error Resume Next                    'ファイルやフォルダ検索に於いて、読み込む情報が見つからない場合の例外を無視するために必要である。
        Select Case strOptionSelected
            Case "自動"             '全ドライブのフォルダを検索する
                ' Each pass handles one drive; inside the pass the drive is read as
                ' DriveTable(d0), and d0 is advanced at the end of the pass.
                For Each driveString In DriveTable                  'ドライブごとに繰り返す

                    ProgressBarExe()                                'ドライブ一つ毎に"ProgressBarExe()"メソッドを呼んで、ProgressBarにて現在の作業を表示
                    Dim strDirectories() As String = Nothing
                    ' Only folders directly under the drive root are listed; each is handed whole
                    ' to the searchers, which search their own subtrees, so files lying in the
                    ' root itself are not examined.
                    strDirectories = Directory.GetDirectories(DriveTable(d0), _
                        "*", SearchOption.TopDirectoryOnly)             'ドライブroot直下のすべてのフォルダを配列に代入。

                    Dim drivename = ""
                    For Each d1 In strDirectories
                        ProgressBarExe()
                        ' The skip lists compare exact strings built from the drive path and the
                        ' folder name, so the match is case-sensitive, which is why both "WINDOWS"
                        ' and "Windows" are listed for versions 1 and 2. With an intOSVersion
                        ' other than 0, 1 or 2 no folder reaches the searchers.
                        Select Case intOSVersion
                            Case 0
                                If d1 = DriveTable(d0) + "WINDOWS" Then

                                ElseIf d1 = DriveTable(d0) + "WINNT" Then

                                ElseIf d1 = DriveTable(d0) + "System Volume Information" Then

                                ElseIf d1 = DriveTable(d0) + "MSOCache" Then

                                ElseIf d1 = DriveTable(d0) + "Intel" Then

                                ElseIf d1 = DriveTable(d0) + "RECYCLER" Then

                                ElseIf d1 = DriveTable(d0) + "i386" Then

                                ElseIf d1 = DriveTable(d0) + "DELL" Then

                                ElseIf d1 = DriveTable(d0) + "Inetpub" Then

                                ElseIf d1 = DriveTable(d0) + "Compaq" Then

                                ElseIf d1 = DriveTable(d0) + "cpqapps" Then

                                ElseIf d1 = DriveTable(d0) + "Trendmicro" Then

                                ElseIf d1 = DriveTable(d0) + "ATI" Then

                                ElseIf d1 = DriveTable(d0) + "Brother" Then

                                Else
                                    ' The six searchers run in this order for each folder; the
                                    ' flag check before each one means a cancel stops the
                                    ' remaining searchers here and in all later folders, while the
                                    ' loops still run through the remaining folders calling only
                                    ' ProgressBarExe.
                                    strSubfolder = d1
                                    'Promedica(半角②:辞書No1)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No1_PROMEDICA(strSubfolder)
                                    End If
                                    'Stedman辞書(半角②:辞書No2)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No2_STEDMAN(strSubfolder)
                                    End If
                                    'ユーザー辞書(半角②:辞書No3)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No3_USERDic(strSubfolder)
                                    End If
                                    'LogoVista(半角②:辞書No4)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No4_LogoVista(strSubfolder)
                                    End If
                                    'EPWING(半角②:辞書No5)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No5_EPWING(strSubfolder)
                                    End If
                                    'ジーニアス/新実用英語ハンドブック(半角②:辞書No6)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No6_GNJE(strSubfolder)
                                    End If
                                End If
                            Case 1, 2
                                If d1 = DriveTable(d0) + "WINDOWS" Then

                                ElseIf d1 = DriveTable(d0) + "Windows" Then

                                ElseIf d1 = DriveTable(d0) + "System Volume Information" Then

                                ElseIf d1 = DriveTable(d0) + "MSOCache" Then

                                ElseIf d1 = DriveTable(d0) + "Intel" Then

                                ElseIf d1 = DriveTable(d0) + "Documents and Settings" Then

                                ElseIf d1 = DriveTable(d0) + "DELL" Then

                                ElseIf d1 = DriveTable(d0) + "dell" Then

                                ElseIf d1 = DriveTable(d0) + "Compaq" Then

                                ElseIf d1 = DriveTable(d0) + "$Recycle.Bin" Then

                                ElseIf d1 = DriveTable(d0) + "$RECYCLE.BIN" Then

                                ElseIf d1 = DriveTable(d0) + "Config.Msi" Then

                                ElseIf d1 = DriveTable(d0) + "PerfLogs" Then

                                ElseIf d1 = DriveTable(d0) + "Boot" Then

                                Else
                                    strSubfolder = d1
                                    'Promedica(半角②:辞書No1)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No1_PROMEDICA(strSubfolder)
                                    End If
                                    'Stedman辞書(半角②:辞書No2)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No2_STEDMAN(strSubfolder)
                                    End If
                                    'ユーザー辞書(半角②:辞書No3)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No3_USERDic(strSubfolder)
                                    End If
                                    'LogoVista(半角②:辞書No4)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No4_LogoVista(strSubfolder)
                                    End If
                                    'EPWING(半角②:辞書No5)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No5_EPWING(strSubfolder)
                                    End If
                                    'ジーニアス/新実用英語ハンドブック(半角②:辞書No6)の探索・記録
                                    If blnDicSerchCancel = True Then
                                    Else
                                        Call No6_GNJE(strSubfolder)
                                    End If
                                End If
                        End Select
                    Next d1

                    d0 = d0 + 1                             'ドライブ記録用配列記録カウントをインクリメント
                Next driveString

                d0 = 0

            ' The manual search hands the one chosen folder to each searcher, with the same order
            ' and cancel checks as the automatic search and a progress step before and after each.
            Case "手動"     '選択されたフォルダ(strSelectedFolder)の中で辞書を探索する

                If blnDicSerchCancel = True Then
                Else
                    ProgressBarExe()
                    Call No1_PROMEDICA(strSelectedFolder)
                    ProgressBarExe()
                End If
                If blnDicSerchCancel = True Then
                Else
                    ProgressBarExe()
                    Call No2_STEDMAN(strSelectedFolder)
                    ProgressBarExe()
                End If
                If blnDicSerchCancel = True Then
                Else
                    ProgressBarExe()
                    Call No3_USERDic(strSelectedFolder)
                    ProgressBarExe()
                End If

                If blnDicSerchCancel = True Then
                Else
                    ProgressBarExe()
                    Call No4_LogoVista(strSelectedFolder)
                    ProgressBarExe()
                End If
                If blnDicSerchCancel = True Then
                Else
                    ProgressBarExe()
                    Call No5_EPWING(strSelectedFolder)
                    ProgressBarExe()
                End If

                If blnDicSerchCancel = True Then
                Else
                    ProgressBarExe()
                    Call No6_GNJE(strSelectedFolder)
                    ProgressBarExe()
                End If

            ' Load sends the deletion option to procDeleteDic, so this method searches nothing for
            ' it.
            Case "削除"

        End Select

        'End<ProgressBar表示関連本体（完全終了時）---------------------------------------------------
        ProgressBar1.Value = 100
        'End<ProgressBar表示関連終了----------------------------------------------

        AddHandler Me.ListView1.ColumnClick, AddressOf Me.ListView1_ColumnClick
        ' A new comparer sorts by location as in procDeleteDic; checkboxes are switched on only
        ' after the sort, so the user checks rows in their final order.
        Me.listViewItemSorter = New ListViewItemComparer()
        Me.listViewItemSorter.ColumnModes = New ListViewItemComparer.ComparerMode() _
            {ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.String}
        Me.ListView1.ListViewItemSorter = Me.listViewItemSorter
        Me.listViewItemSorter.Column = 2
        Me.ListView1.Sort()               ' ListView1の内容を再度ソートする。

        ListView1.CheckBoxes = True                                   '検索終了後の辞書チェックリストを呼び出す。
        For Each IwordColumn In ListView1.Columns                      '列幅を自動調節する(-1)
            IwordColumn.Width = -1
        Next
        intListWidth = (ListView1.Columns(0).Width _
                + ListView1.Columns(1).Width _
                + ListView1.Columns(2).Width)
        If intListWidth < 700 Then
            ListView1.Columns(2).Width = 700 - intListWidth _
                                + ListView1.Columns(2).Width
        End If

        Me.ControlBox = Not Me.ControlBox                           ' ControlBoxの表示を元に戻す
        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' Rows found before the cancel stay in the list and can still be added; EndUpdate here
        ' balances the BeginUpdate of a searcher that returned early on the flag.
        If blnDicSerchCancel = True Then
            System.Windows.Forms.MessageBox.Show("キャンセルボタンがクリックされました！", _
                    "辞書の追加", System.Windows.Forms.MessageBoxButtons.OK)
            Label3.Text = "辞書の検索を中断し、"
            Me.ListView1.EndUpdate()
        End If
        ' Nothing found: fixed widths, then blnCompleted and intJT are set before the modal
        ' frmA1_3y is shown, and the form closes once that dialog returns; FormClosing then shows
        ' the main form.
        If intJisho = 0 Then
            ListView1.Columns.Item(0).Width = 200
            ListView1.Columns.Item(1).Width = 100
            ListView1.Columns.Item(2).Width = 400
            blnCompleted = True
            intJT = 1
            Call frmA1_3y.ShowDialog()
            Call Me.Close()
        Else
            ' Dictionaries found: the title change below is what makes Next call ReWriteDicpath,
            ' and the check-all and uncheck-all buttons become visible.
            System.Windows.Forms.MessageBox.Show("辞書の検索を終わりました！", _
                    "辞書の追加")
            Label3.Text = "辞書の検索を終わり、"
            Label1.Text = "対訳君に追加したい辞書にチェックを入れてください。"
            Label4.Text = "冊の辞書が見つかりました。"
            Me.Text = "辞書の追加"
            btnNext.Enabled = True
            Button1.Visible = True
            Button2.Visible = True
            Call frmA1_TaiyakuUtility.Hide()
        End If
        Label3.Update()
        Label4.Update()
        ' The flag is cleared so the next search starts without a pending cancel.
        blnDicSerchCancel = False
        ProgressBar1.Visible = False
        Label1.ForeColor = Color.Red
        Label1.Update()
        Button1.Enabled = True
        Button2.Enabled = True
        btnBack.Enabled = True
    End Sub

    ''' <summary>
    ''' When the given folder is exactly "C:\Program Files\Promedica" it only checks for a DATA
    ''' subfolder there; otherwise it finds each folder named "Promedica" below the given folder and
    ''' keeps those holding DATA. Each hit is one row with "Promedica" as name and type and the
    ''' folder as location. In the automatic search the given folder is a top-level folder such as
    ''' C:\Program Files, so the deep search is the branch that runs.
    ''' </summary>
    Private Sub No1_PROMEDICA(ByVal strSelectedFolder)
#Region "変数設定"
        Dim DirectoriesName() As String
        Dim n2(0 To 2) As String
        Dim o3(0 To 2) As String        '途中表示用ListView1登録内容変数宣言
        Dim strealPathString As String
#End Region

        On Error GoTo 0

        Application.DoEvents()
        ProgressBarExe()                                                    'ドライブ一つ毎に"ProgressBarExe()"メソッドを呼んで、ProgressBarにて現在の作業を表示

        If strSelectedFolder = "C:\Program Files\Promedica" Then        'C:\Program Files\Promedicaが指定された場合
            strealPathString = CStr(strSelectedFolder)
            If Directory.Exists(strealPathString & "\DATA") Then
                intJisho = intJisho + 1                                         'JishoCount(検索辞書ファイルカウンタ)を１増やす
                lblJisho.Text = intJisho
                lblJisho.Update()
                o3(0) = "Promedica"
                o3(1) = "Promedica"
                o3(2) = strealPathString
                Dim listViewItems As ListViewItem

                n2 = o3                                         'ListViewへListViewItemsにて表示追加。
                listViewItems = New ListViewItem(n2)
                Call ListView1.Items.Add(listViewItems)
            End If
            ProgressBarExe2()
        Else                                                            '半角②（辞書No1)の探索・記録+ListView表示
            'PromedicaフォルダがC:\Program Files以外にあるかどうか調べる
            DirectoriesName = GetDirectoriesMostDeep(CStr(strSelectedFolder), "Promedica")
            ' On cancel the helper returns a one-space entry instead of paths, so the flag is
            ' checked before the loop reads the result.
            If blnDicSerchCancel = True Then
                Exit Sub
            End If

            Dim d2 As String, d3 As String

            d2 = ""
            For Each d3 In DirectoriesName
                ' Empty entries are passed over.
                If d3 = "" Then                                 '半角①にはカウントしない
                Else
                    d2 = ""
                    ' The appended line break is removed again by the next two lines, so d2 ends
                    ' up equal to d3.
                    d2 = d2 & d3 & Environment.NewLine
                    d2 = d2.Replace(vbCr, "")
                    d2 = d2.Replace(vbLf, "")
                    d2.TrimEnd()
                    If Directory.Exists(d2 + "\DATA") Then      'DATAフォルダがあれば、ListViewに表示する。
                        intJisho = intJisho + 1                  '見つかったら１辞書扱いにする。
                        lblJisho.Text = intJisho                 '見つかった辞書数を辞書数表示ラベルに表示する。
                        lblJisho.Update()

                        o3(0) = "Promedica"
                        o3(1) = "Promedica"
                        o3(2) = d2

                        Dim listViewItems As ListViewItem

                        n2 = o3         'ListViewへListViewItemsにて表示追加。
                        listViewItems = New ListViewItem(n2)
                        Call ListView1.Items.Add(listViewItems)
                    End If
                End If
                If blnDicSerchCancel = True Then
                    Exit Sub
                End If
                ProgressBarExe2()

            Next d3
        End If
        Me.ListView1.EndUpdate()        'ListView1の更新完了

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Searches below the given folder for the files stedman.dic and StedmanR.dic by exact name and
    ''' lists each hit as a row typed "Roboword" under one of two fixed names. AdjustDicpath and
    ''' ReWriteDicpath recognise "Roboword" rows only by these exact names, so changing a name here
    ''' drops such rows from the registry files. The location column holds the full file path with a
    ''' line break appended, which those methods strip with their CR and LF replacements before
    ''' comparing and writing.
    ''' </summary>
    Private Sub No2_STEDMAN(ByVal strSelectedFolder)
#Region "変数設定"
        '半角③のスカラ設定
        Dim FilesName() As String, FilesName_2() As String
        Dim FileName_2 As String

        Dim n2(0 To 2) As String
        Dim o4(0 To 2) As String, o5(0 To 2) As String        '途中表示用ListView1登録内容変数宣言

#End Region

        On Error GoTo 0

        Application.DoEvents()
        ProgressBarExe()                                                    'ドライブ一つ毎に"ProgressBarExe()"メソッドを呼んで、ProgressBarにて現在の作業を表示
        ' BeginUpdate holds back redrawing while rows are added; the early returns on cancel leave
        ' it open, and procSearchDic calls EndUpdate when it sees the flag.
        ListView1.BeginUpdate()

#Region "半角④「stedman.dic」（辞書No2）の探索・記録+ListView表示"
        FilesName = GetFilesMostDeep(CStr(strSelectedFolder), "stedman.dic")

        If blnDicSerchCancel = True Then
            Exit Sub
        End If

        Dim e1 As String, e2 As String

        e1 = ""
        For Each e2 In FilesName
            If e2 = "" Then
            Else
                e1 = ""
                e1 = e1 & e2 & Environment.NewLine
                ' Each file found counts as one dictionary.
                intJisho = intJisho + 1
                lblJisho.Text = intJisho
                o4(0) = "ｽﾃｯﾄﾞﾏﾝ医学大辞典第5版"
                o4(1) = "Roboword"
                o4(2) = e1

                Dim listViewItems As ListViewItem

                n2 = o4                                                     'ListViewへListViewItemsにて表示追加。
                listViewItems = New ListViewItem(n2)
                Call ListView1.Items.Add(listViewItems)
                Me.Refresh()
            End If
            If blnDicSerchCancel = True Then
                Exit Sub
            End If
            ProgressBarExe2()
        Next
#End Region

#Region "半角⑤「StedmanR.dic」（辞書No2）の探索・記録+ListView表示"
        FilesName_2 = GetFilesMostDeep(CStr(strSelectedFolder), "StedmanR.dic")

        If blnDicSerchCancel = True Then
            Exit Sub
        End If

        Dim e3_2 As String

        e3_2 = String.Empty
        For Each FileName_2 In FilesName_2
            If FileName_2 = String.Empty Then
            Else
                e3_2 = ""
                e3_2 = e3_2 & FileName_2 & Environment.NewLine
                intJisho = intJisho + 1
                lblJisho.Text = intJisho
                lblJisho.Update()
                o5(0) = "ｽﾃｯﾄﾞﾏﾝ医学略語辞典"
                o5(1) = "Roboword"
                o5(2) = e3_2

                Dim listViewItems As ListViewItem

                n2 = o5                                                     'ListViewへListViewItemsにて表示追加。
                listViewItems = New ListViewItem(n2)
                Call ListView1.Items.Add(listViewItems)
            End If
            If blnDicSerchCancel = True Then
                Exit Sub
            End If
            ProgressBarExe2()
        Next
#End Region
        Me.ListView1.EndUpdate()        'ListView1の更新完了

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Looks at every folder named DATA. A folder is listed when its sibling INDEX(WIN) holds all
    ''' six index files or, with no INDEX(WIN), when one of its .txt files has "■" among its first
    ''' eleven characters. The row name is the folder that holds DATA, and so is the location.
    ''' </summary>
    Private Sub No3_USERDic(ByVal strSelectedFolder)
#Region "変数設定"

        Dim SubFolder() As String
        Dim keywords() As String
        Dim n2(0 To 2) As String
        Dim o4(0 To 2) As String        '途中表示用ListView1登録内容変数宣言
        Dim errProblem As Boolean, blnIswordText As Boolean

        Dim ff1 As String, dd1 As String
#End Region
        On Error GoTo 0

        Application.DoEvents()
        ProgressBarExe()                                                    'ドライブ一つ毎に"ProgressBarExe()"メソッドを呼んで、ProgressBarにて現在の作業を表示

        ' Each name starts with a backslash because it is appended to the INDEX(WIN) folder path,
        ' which has no trailing separator; all six must exist for the folder to qualify.
        keywords = {"\backward", "\backward.tbl", "\forward", "\forward.tbl", "\keyword", "\keyword.tbl"}
        SubFolder = GetDirectoriesMostDeep(CStr(strSelectedFolder), "DATA")

        If blnDicSerchCancel = True Then
            Exit Sub
        End If

        Dim k1 As String, k2 As String, k3 As String, k4 As String
        Dim s20 As Integer
        Dim s30 As Integer
        Dim S40 As Integer
        Dim SRead As StreamReader

        k1 = String.Empty
        errProblem = False
        blnIswordText = False
        Me.ListView1.BeginUpdate()
        For Each k2 In SubFolder
            If k2 = String.Empty Then
            Else
                k1 = String.Empty
                k1 = k1 & k2
                errProblem = False
                blnIswordText = False


                ' A DATA folder that holds a HONMON or HONMONF subfolder gets no row from this
                ' method.
                If Directory.Exists(k1 & "\HONMON") Then

                ElseIf Directory.Exists(k1 & "\HONMONF") Then

                Else
                    ' Cutting four characters removes the folder name "DATA", leaving the trailing
                    ' backslash. Example: "D:\Dic\Foo\DATA" gives "D:\Dic\Foo\INDEX(WIN)".
                    ff1 = k1.Substring(0, k1.Length - 4)
                    ff1 = ff1 & "INDEX(WIN)"
                    If Directory.Exists(ff1) Then
                        ' S40 walks the six names; on the first missing file errProblem is set and
                        ' S40 stays below 6, so the test after this block fails.
                        S40 = 0
                        Do
                            If File.Exists(ff1 & keywords(S40)) Then

                            Else
                                errProblem = True
                                Exit Do
                            End If
                            S40 = S40 + 1
                        Loop Until S40 > 5
                    Else
                        '.txt(テキスト)ファイルチェック
                        On Error Resume Next
                        ' Errors while opening or reading a text file are ignored until On Error
                        ' GoTo 0 below, so one unreadable file does not end the search.
                        For Each dd1 In Directory.GetFiles(k1, "*.txt")
                            SRead = New StreamReader(dd1, System.Text.Encoding.Default)
                            SRead.BaseStream.Seek(0, SeekOrigin.Begin)      '先頭をシークする。
                            s40 = 0
                            s40 = 0
                            Do
                                ' Characters are read one at a time, at most eleven of them (s40
                                ' from 0 to 10); at the end of a short file Read returns -1, whose
                                ' ChrW result is not "■".
                                If ChrW(SRead.Read()) = "■" Then
                                    blnIswordText = True
                                    errProblem = True
                                    Exit Do
                                End If
                                s40 = s40 + 1
                            Loop Until s40 > 10
                            SRead.Close()
                            ' The first text file holding the mark decides the folder, so no
                            ' further files are opened.
                            If errProblem = True Then
                                Exit For
                            End If
                        Next
                        On Error GoTo 0
                    End If

                    ' s40 and S40 are one variable, because Visual Basic names ignore case. The
                    ' INDEX(WIN) check leaves it at exactly 6 only after all six files were found.
                    ' The text-file loop sets blnIswordText when it finds "■".
                    If S40 = 6 Or blnIswordText = True Then
                        S40 = 0
                        intJisho = intJisho + 1                 '見つかったら１辞書扱いにする
                        lblJisho.Text = intJisho
                        lblJisho.Update()

                        ' Worked example: for k2 "D:\Dic\Foo\DATA", s30 points at the last
                        ' backslash, k3 is "D:\Dic\Foo", s20 is one past the backslash before
                        ' "Foo", and k4 is "Foo", which goes into the name column while k3's text
                        ' is the location.
                        s30 = k2.LastIndexOf(IO.Path.DirectorySeparatorChar)
                        k3 = k2.Substring(0, s30)
                        s20 = k3.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1
                        k4 = k3.Substring(s20)
                        o4(0) = k4
                        o4(1) = "ユーザー辞書"
                        o4(2) = k2.Substring(0, s30)
                        Dim listViewItems As ListViewItem

                        n2 = o4                                                     'ListViewへListViewItemsにて表示追加。
                        listViewItems = New ListViewItem(n2)
                        Call ListView1.Items.Add(listViewItems)
                        Me.Refresh()
                    End If
                End If
                If blnDicSerchCancel = True Then
                    Exit Sub
                End If
            End If
            ProgressBarExe2()
        Next
        Me.ListView1.EndUpdate()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Reads each .IDX file below the given folder whose folder also holds EXINFO.INI, whole, as
    ''' text; it becomes a row typed "LogoVista" only when its first eight characters are
    ''' "SSEDINFO". The name is the 35 characters starting at character 13 and the location column
    ''' holds the full path of the .IDX file. A file shorter than eight characters, or one marked
    ''' "SSEDINFO" but shorter than 89, makes Substring throw; with On Error GoTo 0 that ends this
    ''' searcher and procSearchDic resumes after the call.
    ''' </summary>
    Private Sub No4_LogoVista(ByVal strSelectedFolder)
#Region "変数設定"

        Dim IdxFile() As String
        Dim n2(0 To 2) As String
        Dim o4(0 To 2) As String        '途中表示用ListView1登録内容変数宣言
#End Region
        On Error GoTo 0

        Application.DoEvents()
        ProgressBarExe()                                                    'ドライブ一つ毎に"ProgressBarExe()"メソッドを呼んで、ProgressBarにて現在の作業を表示

        Dim k1 As String, k2 As String, k3 As String
        Dim S1 As String, s3 As String, s4 As String, s40 As String

        Dim errProblem = False
        Dim blnIswordText As Boolean = False
        IdxFile = GetFilesMostDeep(CStr(strSelectedFolder), "*.IDX")
        If blnDicSerchCancel = True Then
            Exit Sub
        End If
        k1 = String.Empty
        errProblem = False
        blnIswordText = False
        Dim i As Integer
        ListView1.BeginUpdate()
        For Each k2 In IdxFile
            If k2 = String.Empty Then
            Else
                ' k3 is the folder of the .IDX file, where EXINFO.INI must sit beside it.
                i = k2.LastIndexOf(IO.Path.DirectorySeparatorChar)
                k3 = k2.Substring(0, i)
                If File.Exists(k3 + "\EXINFO.INI") Then
                    s4 = k2
                    Dim FileLib As System.IO.StreamReader = _
                        New StreamReader(s4, System.Text.Encoding.Default)
                    S1 = FileLib.ReadToEnd
                    FileLib.Close()

                    '文字化け対策
                    Dim JISO As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift-jis")

                    s40 = ""
                    s40 = S1.Substring(0, 8)
                    If s40 = "SSEDINFO" Then
                        s3 = ""
                        s3 = S1.Substring(13, 76)
                        s3 = s3.Substring(0, 35)
                        s3.Trim()
                        If s3 = "" Then
                        End If
                        intJisho = intJisho + 1
                        lblJisho.Text = intJisho
                        lblJisho.Update()

                        o4(0) = s3
                        o4(1) = "LogoVista"
                        o4(2) = k2

                        Dim listViewItems As ListViewItem

                        n2 = o4                                                     'ListViewへListViewItemsにて表示追加。
                        listViewItems = New ListViewItem(n2)
                        Call ListView1.Items.Add(listViewItems)
                    End If
                End If
                If blnDicSerchCancel = True Then
                    Exit Sub
                End If
            End If
            ProgressBarExe2()
        Next
        Me.ListView1.EndUpdate()        'ListView1の更新完了

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' For each file named CATALOGS, its folder qualifies when at least one of its subfolders holds
    ''' a DATA\HONMON or DATA\HONMON2 file; the CATALOGS text is then read entry by entry, each
    ''' entry's name converted through the code table, and each name becomes a row typed "EPWING"
    ''' whose location is the CATALOGS folder. CodeConvert needs CodeTable already filled, which
    ''' procSearchDic does before any searcher runs.
    ''' </summary>
    Private Sub No5_EPWING(ByVal strSelectedFolder)
#Region "変数設定"
        Application.DoEvents()

        Dim errProblem As Boolean, blnIswordText As Boolean
        Dim s40 As Integer = 0
        Dim s0 As Integer
        Dim cc As Integer = 0
        Dim CatFiles() As String    'Catalogsファイルの在処を読み込むファイル名の宣言
        Dim k1 As String = String.Empty
#End Region

        errProblem = False
        blnIswordText = False
        s0 = 0

        CatFiles = GetFilesMostDeep(CStr(strSelectedFolder), "CATALOGS")
        If blnDicSerchCancel = True Then
            Exit Sub
        End If
        ListView1.BeginUpdate()

        Dim CAT_Filename As String
        Dim dic As Boolean
        Dim newarray(,) As String
        Dim biblist As System.Collections.Specialized.StringCollection
        Dim biblist1_E As System.Collections.Specialized.StringCollection
        Dim bCount As Integer, pl As Integer
        Dim Path1 As String, sL As String, sbb As String, bL As String
        Dim sr1_2_byte As Byte()
        Dim JIS_ As String, utf16 As String, ccB As String, cc1 As String, ccc As String
        Dim SR1_2 As StreamReader
        Dim cI2 As Integer, intOffset As Integer
        Dim utf16Court As System.Text.Encoding, JIS_court As System.Text.Encoding
        Dim CATAtext2 As String, utf16B As String, str1_2 As String, Catalogs_File2 As String
        Dim JIS_Ba As String, Dic_NMB As String
        Dim s20 As Integer
        Dim n6() As String

        ' Each CATALOGS file is handled on its own, with fresh collections and a fresh 81 by 3
        ' array for names and locations.
        For Each CAT_Filename In CatFiles                              'catalogsファイルに基づきループ
            ProgressBarExe()
            If CAT_Filename = Nothing Then

            Else
                ReDim newarray(0 To 80, 0 To 2)                             '辞書名とパスを保持する配列
                biblist = New System.Collections.Specialized.StringCollection()
                ProgressBarExe()
                biblist1_E = New System.Collections.Specialized.StringCollection()
                pl = CAT_Filename.LastIndexOf(IO.Path.DirectorySeparatorChar)
                ' Path1 is the folder holding CATALOGS, and it becomes the location of each row
                ' made from this file.
                Path1 = CAT_Filename.Substring(0, pl)                       'CATALOGSファイルを含むフォルダ

                ' The immediate subfolders of the CATALOGS folder are collected first and then
                ' filtered; trailing spaces are trimmed before the DATA test.
                For Each sL In Directory.GetDirectories(Path1)
                    biblist1_E.Add(sL)
                Next
                'CATALOGSファイルと同じフォルダ内で、DATA\HONMONまたはDATA\HONMON2を持つフォルダのリスト"biblist"を作成
                Dim sb As System.Collections.Specialized.StringEnumerator = biblist1_E.GetEnumerator()
                While sb.MoveNext()
                    sbb = sb.Current
                    sbb = sbb.TrimEnd()
                    If File.Exists(sbb & "\DATA\HONMON") _
                        Or File.Exists(sbb & "\DATA\HONMON2") Then
                        biblist.Add(sbb)
                    End If
                End While

                dic = False
                bCount = 0
                ' Only the first collected folder is looked at, so dic is True exactly when
                ' biblist holds at least one entry; an empty biblist leaves it False and the
                ' CATALOGS file is not read.
                For Each bL In biblist
                    If bCount = 0 Then
                        If bL = "" Then
                            dic = False
                            Exit For
                        Else
                            dic = True
                            Exit For
                        End If
                    End If
                Next
                If dic = True Then
                    ' An exception while reading or converting ends the entry loop; the Catch
                    ' closes the reader, and the entries stored before the failure are still
                    ' listed below because s0 keeps its count.
                    Try
                        Catalogs_File2 = Path1 & "\CATALOGS"
                        SR1_2 = New StreamReader(Catalogs_File2, System.Text.Encoding.Default)
                        CATAtext2 = SR1_2.ReadToEnd

                        JIS_court = System.Text.Encoding.GetEncoding("iso-2022-jp")
                        utf16Court = System.Text.Encoding.Default

                        JIS_ = ""
                        utf16 = ""
                        utf16B = ""
                        ccB = ""
                        cc1 = ""
                        ccc = ""
                        cI2 = 0
                        s0 = 0
                        ' Entries are read 164 characters apart starting at character 18: entry 0
                        ' at 18, entry 1 at 182, entry 2 at 346, for at most 12 entries (s0 from 0
                        ' to 11).
                        intOffset = s0 * 164 + 18
                        Do While s0 < 12
                            ' A CATALOGS text too short for the next 79-character slice makes
                            ' Substring throw, which lands in the Catch.
                            utf16B = CATAtext2.Substring(intOffset, 79)     '辞書名の部分
                            utf16B.Trim()
                            If utf16B = "" Then
                                Exit Do
                            End If

                            ' The name text is turned back into bytes with iso-2022-jp and written
                            ' as one hex string without dashes, two hex digits per byte. With each
                            ' "0" removed the string is empty only when all bytes are zero, which
                            ' ends the entry loop.
                            sr1_2_byte = JIS_court.GetBytes(utf16B)
                            str1_2 = BitConverter.ToString(sr1_2_byte)
                            JIS_Ba = str1_2.Replace("-", "")
                            Dic_NMB = JIS_Ba.Replace("0", "")
                            Dic_NMB.Trim()
                            If Dic_NMB = "" Then
                                Exit Do
                            End If

                            ' The hex string is read four digits, two bytes, at a time for 39
                            ' codes, the first 78 bytes. "0000" becomes a space; any other code
                            ' goes through CodeConvert, and a code with no table entry ("FF1F")
                            ' replaces the whole name with that single character, ChrW of FF1F
                            ' being "？", and stops the conversion.
                            ccB = ""
                            cI2 = 0
                            Do
                                JIS_ = JIS_Ba.Substring(cI2 * 4, 4)
                                If JIS_ = "0000" Then
                                    ccB = ccB & " "
                                Else
                                    utf16 = CodeConvert(JIS_)
                                    If utf16 = "FF1F" Then
                                        ccB = ChrW(CInt("&H" & utf16))
                                        Exit Do
                                    End If
                                    ccB = ccB & ChrW(CInt("&H" & utf16))
                                End If
                                cI2 = cI2 + 1
                            Loop Until cI2 > 38        '辞書名の変換

                            ' A blank name, the single "？" left by an unknown code, or the one
                            ' other fixed text listed ends the entry loop without storing that
                            ' entry.
                            ccB = ccB.TrimEnd()
                            Select Case ccB
                                Case ""
                                    Exit Do
                                Case "？"
                                    Exit Do
                                Case " 範陵藁"
                                    Exit Do
                            End Select

                            ' Column 0 of newarray holds the converted name and column 2 the
                            ' CATALOGS folder, found by cutting at the last backslash.
                            newarray(s0, 0) = ccB                                                               '辞書名をListview表示カラムにセッティング
                            pl = Catalogs_File2.LastIndexOf("\")
                            newarray(s0, 2) = Catalogs_File2.Substring(0, pl)                                   'パスをListview表示カラムにセッティング
                            s0 = s0 + 1
                            intOffset = s0 * 164 + 18
                        Loop

                        SR1_2.Close()

                    Catch ex As Exception
                        If SR1_2 IsNot Nothing Then SR1_2.Close()
                    End Try

                    ' Each entry stored above carries Path1 as its folder, so each of the s0
                    ' entries becomes a row named by its converted text, typed "EPWING" and
                    ' located at the CATALOGS folder, with intJisho raised once per row.
                    If CatFiles.Length <> 0 Then
                        s20 = 0
                        pl = Path1.LastIndexOf(IO.Path.DirectorySeparatorChar)
                        For s20 = 0 To s0 - 1
                            If newarray(s20, 2) = Path1 Then
                                n6 = {newarray(s20, 0), "EPWING", Path1}

                                Dim listViewItems As ListViewItem

                                listViewItems = New ListViewItem(n6)                    'ListViewへListViewItemsにて表示追加。

                                Call ListView1.Items.Add(listViewItems)

                                intJisho += 1
                                Me.lblJisho.Text = intJisho
                                lblJisho.Update()
                            End If
                        Next
                    End If
                    If blnDicSerchCancel = True Then
                        Exit Sub
                    End If
                End If
            End If
        Next
        Me.ListView1.EndUpdate()        'ListView1の更新完了

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Loads JIS_UTF16_CodeTable.txt from the IMAGE folder under strCATSBarPath. Characters 0 to 3
    ''' of each line go to column 0 and characters 5 to 8 to column 1. Reading stops at the end of
    ''' the file or at a line "FFFF"; a line shorter than nine characters makes Substring throw, and
    ''' more than 3601 lines overflow CodeTable.
    ''' </summary>
    Public Sub CodetableRead()
        Dim cf As System.IO.StreamReader = _
            New StreamReader(strCATSBarPath & "\IMAGE\JIS_UTF16_CodeTable.txt", System.Text.Encoding.Default)
        Dim strLogFileLine As String = cf.ReadLine()                        'コードテーブルファイルをstrLogFileLineへ読み込む。
        Do Until strLogFileLine Is Nothing Or strLogFileLine = "FFFF"

            If strLogFileLine IsNot Nothing And strLogFileLine <> "FFFF" Then
                Dim i As Integer, i2 As Integer, i3 As Integer
                i = strLogFileLine.IndexOf(",")             'strLogFileLineのカンマ,の位置をiとする
                i2 = strLogFileLine.LastIndexOf(",")        'strLogFileLineの最後のカンマ,の位置をi2とする
                i3 = strLogFileLine.Length                  'strLogFileLineの長さをi3とする
                CodeTable(intCodeTable, 0) = strLogFileLine.Substring(0, 4)                                                       'JISコードを記録
                CodeTable(intCodeTable, 1) = strLogFileLine.Substring(5, 4)                                                       'UTF16コードを記録
                intCodeTable = intCodeTable + 1
            End If
            strLogFileLine = cf.ReadLine()
        Loop
        cf.Close()
    End Sub

    ''' <summary>
    ''' Returns the UTF-16 hex code for a four-digit JIS hex code by a linear search of the filled
    ''' CodeTable rows. The match is an exact string match, so letter case counts:
    ''' BitConverter.ToString produces uppercase hex, so the table needs uppercase letters for a
    ''' code to be found. A code with no entry returns "FF1F", and a table result of "2212" is
    ''' returned as "30FC".
    ''' </summary>
    Public Function CodeConvert(ByVal HexCode As String) As String
        Dim NCode As String = ""
        Dim n As Integer

        For n = 0 To intCodeTable - 1
            If HexCode = CodeTable(n, 0) Then
                NCode = CodeTable(n, 1)
                Exit For
            End If
        Next
        Select Case NCode
            Case ""
                NCode = "FF1F"
            Case "2212"
                NCode = "30FC"
        End Select
        Return NCode
    End Function

    ''' <summary>
    ''' Compares each file named HONMONF below the given folder, as an exact string, with the two
    ''' expected paths jsd\GN\GENIUS\DATA\HONMONF and jsd\JE\HANDBOOK\DATA\HONMONF under strTayPath;
    ''' a match adds one row with that book's fixed name, type "EPWING" and the location jsd\GN or
    ''' jsd\JE under strTayPath. HONMONF files anywhere else add nothing.
    ''' </summary>
    Public Sub No6_GNJE(ByVal strSelectedFolder)
#Region "変数設定"
        Dim HonmonFolders() As String
#End Region

        On Error GoTo 0

        Application.DoEvents()
        ProgressBarExe()                                                    'ドライブ一つ毎に"ProgressBarExe()"メソッドを呼んで、ProgressBarにて現在の作業を表示

#Region "HONMONFを含む辞書フォルダを検索する"

        Dim errProblem As Boolean, blnIswordText As Boolean
        Dim s4 As Integer
        Dim k5_E As String = String.Empty
        Dim n2_E() As String
        Dim o5_E(0 To 2) As String        '途中表示用ListView1登録内容変数宣言

        errProblem = False
        blnIswordText = False
        s4 = 0

        HonmonFolders = GetFilesMostDeep(CStr(strSelectedFolder), _
            "HONMONF")
        If blnDicSerchCancel = True Then
            Exit Sub
        End If

        Dim HonmonfBook As String
        ListView1.BeginUpdate()
        For Each HonmonfBook In HonmonFolders
            ProgressBarExe()
            If HonmonfBook = Nothing Then

            Else
                Dim biblist_E As System.Collections.Specialized.StringCollection
                Dim biblist1_Happening As System.Collections.Specialized.StringCollection
                biblist1_Happening = New System.Collections.Specialized.StringCollection()
                biblist_E = New System.Collections.Specialized.StringCollection()


                ' Replace swaps each backslash for the platform's separator so the expected path
                ' is spelled the same way as the paths the search returns.
                k5_E = (strTayPath & "\jsd\GN\GENIUS\DATA\HONMONF").Replace("\"c, IO.Path.DirectorySeparatorChar)
                If HonmonfBook = k5_E Then
                    biblist1_Happening.Add(strTayPath & "\jsd\GN")
                    biblist_E.Add("ジーニアス英和〈第４版〉・和英〈第２版〉辞典")
                End If

                k5_E = (strTayPath & "\jsd\JE\HANDBOOK\DATA\HONMONF").Replace("\"c, IO.Path.DirectorySeparatorChar)
                If HonmonfBook = k5_E Then
                    biblist1_Happening.Add(strTayPath & "\jsd\JE")
                    biblist_E.Add("CD-ROM版　新実用英語ハンドブック")
                End If

                ' Sized from the collection counts; with no match (0 To -1) gives empty arrays,
                ' the loops below do nothing, and no row is added.
                Dim Ent(0 To biblist_E.Count - 1) As String ' biblist_Eの要素を保持する配列
                Dim Ent1(0 To biblist1_Happening.Count - 1) As String ' biblist1_Happeningの要素を保持する配列

                biblist_E.CopyTo(Ent, 0)                    'biblist_E(辞書名のリスト)を、Entの配列にコピー
                biblist1_Happening.CopyTo(Ent1, 0)

                Dim x1 As Integer = 0
                ' Names go to column 0 and locations to column 1 by position, so the n-th name
                ' pairs with the n-th location because both were added together above.
                Dim biblist2(0 To 30, 1) As String
                Dim i2 As String = "", i3 As String = ""
                Dim ii1 = 0
                For Each i2 In Ent                          '辞書名を収納したEnt配列に基づきループ
                    biblist2(x1, 0) = i2
                    x1 = x1 + 1
                Next

                x1 = 0
                For Each i3 In Ent1                          '辞書の場所を収納したEnt1配列に基づきループ
                    biblist2(x1, 1) = i3
                    x1 = x1 + 1
                    ProgressBarExe2()
                Next

                ii1 = 0

                ' One row per matched expected path, with intJisho raised for each.
                For ii1 = 0 To biblist1_Happening.Count - 1
                    intJisho = intJisho + 1
                    lblJisho.Update()
                    lblJisho.Text = intJisho
                    o5_E(0) = biblist2(ii1, 0)
                    o5_E(1) = "EPWING"
                    o5_E(2) = biblist2(ii1, 1)

                    Dim listViewItems As ListViewItem

                    n2_E = o5_E                                                     'ListViewへListViewItemsにて表示追加。
                    listViewItems = New ListViewItem(n2_E)
                    Call ListView1.Items.Add(listViewItems)
                Next

            End If
            If blnDicSerchCancel = True Then
                Exit Sub
            End If
        Next

        Me.ListView1.EndUpdate()        'ListView1の更新完了

        Me.Refresh()

#End Region
    End Sub
#End Region

#Region "ProgressBar関連モジュール"
    ''' <summary>
    ''' Moves the bar one step and wraps to 0 on reaching Maximum, so with Maximum 100 the bar keeps
    ''' cycling as a sign of activity rather than showing how much is done: a value of 99 becomes 0
    ''' on the next call.
    ''' </summary>
    Public Sub ProgressBarExe()
        Dim iTmp As Integer
        iTmp = ProgressBar1.Value
        iTmp = iTmp + 1

        If iTmp >= ProgressBar1.Maximum Then
            iTmp = 0
            ProgressBar1.Value = iTmp
        Else
            ProgressBar1.Value = iTmp
        End If
    End Sub

    ''' <summary>
    ''' Moves the bar a tenth of a step per call: intTenths is Static, so it keeps its count between
    ''' calls, and each tenth call carries one whole step. Example: at Value 40 with intTenths 9 the
    ''' call raises it to 10, adds 10 \ 10 = 1 to reach 41, and leaves intTenths at 0. Wrapping at
    ''' Maximum works as in ProgressBarExe.
    ''' </summary>
    Public Sub ProgressBarExe2()
        Dim iTmp As Integer
        Static intTenths As Integer '0.1ずつ進めるため、端数を呼び出し10回分まで持ち越す
        iTmp = ProgressBar1.Value
        intTenths = intTenths + 1
        iTmp = iTmp + intTenths \ 10
        intTenths = intTenths Mod 10

        If iTmp >= ProgressBar1.Maximum Then
            iTmp = 0
            ProgressBar1.Value = iTmp
        Else
            ProgressBar1.Value = iTmp
        End If
    End Sub
    ''' <summary>
    ''' Returns every file matching strPattern in strSelectedFolder and in all its subfolders. A
    ''' folder with the System attribute is skipped, together with everything under it. A hidden
    ''' folder is set to Normal while it is searched and gets its attributes back afterwards. When
    ''' nothing matches, the result has no elements. When the search is cancelled, the result holds
    ''' one string made of a single space, and callers check blnDicSerchCancel right after the call.
    ''' The function is Shared and checks the cancel flag on entry at every level, so a cancel makes
    ''' each pending recursive call return at once.
    ''' </summary>
    Public Shared Function GetFilesMostDeep(ByVal strSelectedFolder As String, ByVal strPattern As String) As String()
        ' Errors such as an unreadable folder do not stop the walk; execution carries on with the
        ' following statement.
        On Error Resume Next
        Dim cll As System.Collections.Specialized.StringCollection
        Dim strRealPath As String

        Dim dirs() As String
        Dim strArray2() As String
        Dim result As String
        Dim Folder As String
        Dim result2() As String
        Dim fa As FileAttributes


        ' The one-space array is the result returned on cancel.
        strArray2 = {" "}
        result2 = strArray2

        If blnDicSerchCancel = True Then
            GetFilesMostDeep = result2
            Exit Function
        End If

        strRealPath = ""
        cll = New System.Collections.Specialized.StringCollection()
        ' Files matching the pattern directly in this folder are collected first, then those from
        ' each subfolder in the order GetDirectories returns them.
        For Each result In Directory.GetFiles(strSelectedFolder, strPattern)
            cll.Add(result)
        Next
        For Each Folder In Directory.GetDirectories(strSelectedFolder)
            If Folder = "" Then
            Else
                fa = File.GetAttributes(Folder)

                ' Reparse points such as junctions are skipped together with system folders, so
                ' the walk does not follow a link into another part of the tree.
                If (fa And (FileAttributes.System Or FileAttributes.ReparsePoint)) <> 0 Then
                    'システムフォルダは検索しない
                    GoTo step1

                ElseIf (fa And FileAttributes.Hidden) <> 0 Then
                    '隠しフォルダは一時的に属性を解除する
                    File.SetAttributes(Folder, FileAttributes.Normal)
                    ' Marks that the attributes were changed, so they are put back from fa after
                    ' the nested call.
                    strRealPath = "H"
                End If

                ' A cancel during the nested call returns the one-space array, which is added
                ' among the real paths; callers rely on the flag, not on the contents, to notice
                ' this.
                dirs = GetFilesMostDeep(Folder, strPattern)
                If Not dirs Is Nothing Then
                    cll.AddRange(dirs)
                End If

                If strRealPath = "H" Then
                    File.SetAttributes(Folder, fa)
                    strRealPath = ""
                End If
            End If
step1:
        Next
        ' With no matches the array is (0 To -1), an empty array, which the callers' For Each
        ' loops pass over.
        strArray2 = New String(cll.Count - 1) {}
        cll.CopyTo(strArray2, 0)

        GetFilesMostDeep = strArray2
    End Function

    ''' <summary>
    ''' Same walk as GetFilesMostDeep, but collects folders whose names match strPattern. Matching
    ''' folders are also entered by the second loop, so a match nested inside another match is found
    ''' too. System folders and reparse points are skipped with their subtrees, hidden folders are
    ''' set to Normal while searched and then restored, and a cancel gives the one-space array.
    ''' </summary>
    Public Shared Function GetDirectoriesMostDeep(ByVal strSelectedFolder As String, ByVal strPattern As String) As String()
        On Error Resume Next
        Dim cll As System.Collections.Specialized.StringCollection
        Dim strRealPath As String

        Dim dirs() As String
        Dim strArray2() As String
        Dim result As String
        Dim Folder As String
        Dim result2() As String
        Dim fa As FileAttributes

        strArray2 = {" "}
        result2 = strArray2

        If blnDicSerchCancel = True Then
            GetDirectoriesMostDeep = result2
            Exit Function
        End If
        strRealPath = ""
        cll = New System.Collections.Specialized.StringCollection()
        ' Matching folders directly in this folder come first, then matches from deeper levels.
        For Each result In Directory.GetDirectories(strSelectedFolder, strPattern)
            cll.Add(result)
        Next
        For Each Folder In Directory.GetDirectories(strSelectedFolder)
            If Folder = "" Then
            Else
                fa = File.GetAttributes(Folder)
                If (fa And (FileAttributes.System Or FileAttributes.ReparsePoint)) <> 0 Then
                    'システムフォルダは検索しない
                    GoTo step2

                ElseIf (fa And FileAttributes.Hidden) <> 0 Then
                    '隠しフォルダは一時的に属性を解除する
                    File.SetAttributes(Folder, FileAttributes.Normal)
                    strRealPath = "H"
                End If

                dirs = GetDirectoriesMostDeep(Folder, strPattern)
                If Not dirs Is Nothing Then
                    cll.AddRange(dirs)
                End If
                If strRealPath = "H" Then
                    File.SetAttributes(Folder, fa)
                    strRealPath = ""
                End If
            End If
step2:
        Next

        strArray2 = New String(cll.Count - 1) {}
        cll.CopyTo(strArray2, 0)

        GetDirectoriesMostDeep = strArray2
    End Function
#End Region

#Region "登録済み辞書の整理と削除 or 辞書の追加　処理"
    ''' <summary>
    ''' Unchecked rows become keyword and location pairs in LineTable (for dicpath) and
    ''' keyword-with-name pairs in LineTableNew (for dicpathAlter), while checked rows go to the
    ''' local dicpathAlter array. A kept pair equal to a checked pair is flagged "1" and dropped
    ''' too, which is how deleting one row of a dictionary pack, same type and location, removes the
    ''' whole pack. Later duplicates are dropped, dicpath is rewritten from the rows still flagged
    ''' "0", and dicpathAlter keeps only pairs still present in the new dicpath.
    ''' </summary>
    Private Sub AdjustDicpath()
#Region "変数設定"
        Dim checkedFlg As Boolean = False
        Dim n2 As Integer = 0


        Dim i As Integer, j As Integer, q As Integer, Ccount As Integer
        Dim LineTable(,) As String                  'チェックされていない辞書(dicpath用)
        Dim LineTableNew() As String                'チェックされていない辞書(dicpathAlter用)
        Dim dicpathAlter() As String                'チェックされた辞書

        Dim newDicpath As System.IO.StreamWriter
        Dim newDicpathAlter As System.IO.StreamWriter

        Dim Di_1 As String, i_2 As String
        Dim dicpathAlter_1 As String
        Dim sname As Integer
        Dim JishoName As String
#End Region

        ' Stops at the first checked row; only whether any row is checked matters here.
        For n2 = 0 To ListView1.Items.Count - 1
            If ListView1.Items(n2).Checked = True Then
                checkedFlg = True
                Exit For
            End If
        Next

        ' With nothing checked the user may close without changes (Yes) or stay on the list (No);
        ' neither file is touched.
        If checkedFlg = False Then
            Select Case System.Windows.Forms.MessageBox.Show( _
            "整理・削除対象の辞書が1つもチェックされていません。" & vbCr & "本当に、" _
            & "このまま画面を閉じてもいいですか？", _
            "辞書の削除", System.Windows.Forms.MessageBoxButtons.YesNo)
                Case System.Windows.Forms.DialogResult.Yes
                    intJisho = 0
                    blnCompleted = True        'レポート作成をスキップしてスタート画面に戻る処理をする為のコード
                    Me.Close()
                    Exit Sub
                Case System.Windows.Forms.DialogResult.No
                    Exit Sub
            End Select
        End If

        ' Sorting by location first fixes the order in which rows are written to the files.
        Try
            'ソート処理
            AddHandler ListView1.ColumnClick, AddressOf Me.ListView1_ColumnClick
            Me.listViewItemSorter = New ListViewItemComparer()
            Me.listViewItemSorter.ColumnModes = New ListViewItemComparer.ComparerMode() _
                {ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.String}
            Me.ListView1.ListViewItemSorter = Me.listViewItemSorter
            Me.listViewItemSorter.Column = 2
            Me.ListView1.Sort()               ' ListView1の内容を再度ソートする。

            Di_1 = ""
            i_2 = ""
            JishoName = ""

            Ccount = 0
            j = 2

            ReDim LineTable(0 To 1003, 1)           'ListView1の値を記録する配列LineTable(0 To 1003, 0 To 1)を宣言
            ReDim LineTableNew(0 To 1203)
            ReDim dicpathAlter(0 To 1203)

            ' Rows 0 and 1 are the header lines, flagged "0" so they are written; data pairs start
            ' at row 2, so each keyword sits at an even index with its location right after it.
            LineTable(0, 0) = "[DRIVE]"
            LineTable(0, 1) = "0"
            LineTable(1, 0) = "CDEFGHIJKLMNOPQRSTUVWXYZ"
            LineTable(1, 1) = "0"

            LineTableNew(0) = "[DRIVE]"
            LineTableNew(1) = "CDEFGHIJKLMNOPQRSTUVWXYZ"

            For i = 0 To Me.ListView1.Items.Count - 1
                ' Spaces in the location are stored as the eight characters ")]_SP_[(", the form
                ' procDeleteDic turns back into spaces; all comparisons below use the encoded
                ' text.
                Di_1 = ListView1.Items(i).SubItems(2).Text.Replace(" ", ")]_SP_[(")
                JishoName = ListView1.Items(i).SubItems(0).Text
                If ListView1.Items(i).Checked = False Then
                    'チェックされていない辞書は残す
                    Select Case ListView1.Items(i).SubItems(1).Text
                        ' The type label from column 1 picks the keyword. Rows typed "Roboword"
                        ' are kept only under the two fixed names the file search gives them, and
                        ' a row with any other label adds nothing, so j grows by 2 only for
                        ' recognised rows.
                        Case "LogoVista"
                            LineTable(j, 0) = "[SS-NEW]"
                            LineTableNew(j) = "[SS-NEW]," & JishoName
                            j = j + 1
                            LineTable(j, 0) = Di_1
                            LineTableNew(j) = Di_1
                            j = j + 1
                        Case "ユーザー辞書"
                            LineTable(j, 0) = "[UserDic]"
                            LineTableNew(j) = "[UserDic]," & JishoName
                            j = j + 1
                            LineTable(j, 0) = Di_1
                            LineTableNew(j) = Di_1
                            j = j + 1
                        Case "Roboword"
                            Select Case ListView1.Items(i).SubItems(0).Text
                                Case "ｽﾃｯﾄﾞﾏﾝ医学大辞典第5版"
                                    LineTable(j, 0) = "[Roboword]"
                                    LineTableNew(j) = "[Roboword]," & JishoName
                                    j = j + 1
                                    LineTable(j, 0) = Di_1
                                    LineTableNew(j) = Di_1
                                    j = j + 1
                                Case "ｽﾃｯﾄﾞﾏﾝ医学略語辞典"
                                    LineTable(j, 0) = "[Roboword]"
                                    LineTableNew(j) = "[Roboword]," & JishoName
                                    j = j + 1
                                    LineTable(j, 0) = Di_1
                                    LineTableNew(j) = Di_1
                                    j = j + 1
                            End Select
                        Case "EPWING"
                            LineTable(j, 0) = "[EP]"
                            LineTableNew(j) = "[EP]," & JishoName
                            j = j + 1
                            LineTable(j, 0) = Di_1
                            LineTableNew(j) = Di_1
                            j = j + 1
                        Case "Promedica"
                            LineTable(j, 0) = "[Promedica]"
                            LineTableNew(j) = "[Promedica]," & JishoName
                            j = j + 1
                            LineTable(j, 0) = Di_1
                            LineTableNew(j) = Di_1
                            j = j + 1
                    End Select
                Else
                    'チェックされた辞書は削除対象として記録する
                    Select Case Me.ListView1.Items(i).SubItems(1).Text
                        ' Checked rows are collected as keyword and location pairs from index 0,
                        ' Ccount growing by 2 for each.
                        Case "LogoVista"
                            dicpathAlter(Ccount) = "[SS-NEW]"
                            Ccount = Ccount + 1
                            dicpathAlter(Ccount) = Di_1
                            Ccount = Ccount + 1
                        Case "ユーザー辞書"
                            dicpathAlter(Ccount) = "[UserDic]"
                            Ccount = Ccount + 1
                            dicpathAlter(Ccount) = Di_1
                            Ccount = Ccount + 1
                        Case "Roboword"
                            Select Case ListView1.Items(i).SubItems(0).Text
                                Case "ｽﾃｯﾄﾞﾏﾝ医学大辞典第5版"
                                    dicpathAlter(Ccount) = "[Roboword]"
                                    Ccount = Ccount + 1
                                    dicpathAlter(Ccount) = Di_1
                                    Ccount = Ccount + 1
                                Case "ｽﾃｯﾄﾞﾏﾝ医学略語辞典"
                                    dicpathAlter(Ccount) = "[Roboword]"
                                    Ccount = Ccount + 1
                                    dicpathAlter(Ccount) = Di_1
                                    Ccount = Ccount + 1
                            End Select
                        Case "EPWING"
                            dicpathAlter(Ccount) = "[EP]"
                            Ccount = Ccount + 1
                            dicpathAlter(Ccount) = Di_1
                            Ccount = Ccount + 1
                        Case "Promedica"
                            dicpathAlter(Ccount) = "[Promedica]"
                            Ccount = Ccount + 1
                            dicpathAlter(Ccount) = Di_1
                            Ccount = Ccount + 1
                    End Select
                End If
            Next

            ' [END] closes the table at the even index j; the row after it stays Nothing, which
            ' ends the loops below.
            LineTable(j, 0) = "[END]"
            LineTable(j, 1) = "0"

            LineTableNew(j) = "[END]"

#Region "削除対象の辞書とLineTable(0 To 1003, 0 To 1)値の突き合わせ"
            ' Each kept pair (i from 2, step 2) is compared with each checked pair; an equal
            ' keyword plus location flags both lines "1" so they are not written.
            For i = 2 To j - 2 Step 2
                For q = 0 To Ccount - 2 Step 2
                    If LineTable(i, 0) & LineTable(i + 1, 0) = dicpathAlter(q) & dicpathAlter(q + 1) Then    '削除対象の辞書と一致する場合
                        LineTable(i, 1) = "1"
                        LineTable(i + 1, 1) = "1"
                    End If
                Next q
            Next i
#End Region

#Region "LineTable配列値の比較突き合わせ"
            '全てのLineTable値に対して、同じ値を持つ後の行を探し、
            '見つかればその行のフラグを"1"（書き出さない）にする。
            i = 0
            q = 0
            ' Duplicate pass over pairs. When i meets its own pair, a flag still Nothing becomes
            ' "0" (kept); a later pair with the same keyword and location and no "0" flag becomes
            ' "1". Example: equal unflagged pairs at 2 and 4: at i = 2, q = 2 sets "0" and q = 4
            ' sets "1"; at i = 4 the own-pair branch finds "1" and leaves it, so only the first
            ' copy is written. Pairs flagged "1" by the deletion pass stay dropped.
            Do While LineTable(i, 0) IsNot Nothing
                Do While LineTable(q, 0) IsNot Nothing
                    If i <> q Then
                        If LineTable(i, 0) & LineTable(i + 1, 0) = LineTable(q, 0) & LineTable(q + 1, 0) Then
                            If LineTable(q, 1) <> "0" Then
                                LineTable(q, 1) = "1"
                                LineTable(q + 1, 1) = "1"
                            End If
                        End If
                    ElseIf LineTable(q, 1) = Nothing Then
                        LineTable(q, 1) = "0"
                        LineTable(q + 1, 1) = "0"
                    End If
                    q = q + 2
                Loop
                q = 0
                i = i + 2
            Loop
#End Region

            ' dicpath is overwritten from the start; only rows flagged "0" are written, with any
            ' CR or LF removed, the header and [END] included.
            newDicpath = New System.IO.StreamWriter(strTayPath & "\初期設定\dicpath", False, System.Text.Encoding.Default)

            i = 0
            Do While LineTable(i, 0) IsNot Nothing                  'dicpathの中身の更新用にLineTable変数の内容を書き出す。
                LineTable(i, 0) = LineTable(i, 0).Replace(vbCr, "")
                LineTable(i, 0) = LineTable(i, 0).Replace(vbLf, "")
                If LineTable(i, 1) = "0" Then
                    newDicpath.WriteLine(LineTable(i, 0))
                End If
                i = i + 1
            Loop
            newDicpath.Close()      'dicpathファイルを固定する。

            'Start<dicpathAlterの整理----------------------------------------------------


            File.SetAttributes(strTayPath & "\IMAGE\dicpathAlter", FileAttributes.Normal)
            ' The hidden attribute is cleared just before this, because creating over a hidden
            ' file with a StreamWriter is refused; the attribute is set back to Hidden after the
            ' writer is closed.
            newDicpathAlter = New System.IO.StreamWriter(strTayPath & "\IMAGE\dicpathAlter", False, System.Text.Encoding.Default)

            ' Each LineTableNew pair from row 2 is written to dicpathAlter only if its keyword,
            ' the text before the last comma, joined to its location equals a dicpath pair still
            ' flagged "0". Only data pairs go to this file, no header or [END] lines;
            ' procDeleteDic and ReWriteDicpath skip those marker lines when reading.
            i = 2
            Do While LineTableNew(i) IsNot "[END]"
                sname = LineTableNew(i).LastIndexOf(",")
                dicpathAlter_1 = LineTableNew(i).Substring(0, sname)
                For q = 0 To j - 2 Step 2
                    If dicpathAlter_1 & LineTableNew(i + 1) = LineTable(q, 0) & LineTable(q + 1, 0) _
                        And LineTable(q, 1) = "0" And LineTable(q + 1, 1) = "0" Then

                        LineTableNew(i) = LineTableNew(i).Replace(vbCr, "")
                        LineTableNew(i) = LineTableNew(i).Replace(vbLf, "")
                        LineTableNew(i + 1) = LineTableNew(i + 1).Replace(vbCr, "")
                        LineTableNew(i + 1) = LineTableNew(i + 1).Replace(vbLf, "")
                        newDicpathAlter.WriteLine(LineTableNew(i))
                        newDicpathAlter.WriteLine(LineTableNew(i + 1))
                    End If
                Next

                i = i + 2

            Loop
            blnCompleted = True                 'レポート作成をスキップしてスタート画面に戻る処理をする為のコード
            newDicpathAlter.Close()             'ファイルを開放する
            File.SetAttributes(strTayPath & "\IMAGE\dicpathAlter", FileAttributes.Hidden)

            System.Windows.Forms.MessageBox.Show("辞書の登録を削除しました。", "辞書の削除")
            blnCompleted = True
            intJisho = 0
            intBtnClick = 0
            Me.Close()
        Catch          '初期設定フォルダが無いか、データが壊れている場合。
            ' An exception inside the Try, such as a missing folder or an unreadable file, ends
            ' here with a message and the form stays open; a file already written and closed
            ' before the failure keeps its new content.
            MsgBox("初期設定フォルダが無いか、またはその内部が壊れている為に、" & vbCr & _
                   "設定を記録する(dicpath or Alter)ファイルが正常に読み取れません。" & vbCr _
            & "スタート画面を一度閉じてから、もう一度実行してください。")
        End Try
    End Sub

    ''' <summary>
    ''' The current dicpath pairs are read into LineTable, checked rows are turned into keyword and
    ''' location pairs, and each pair not already present is appended; duplicates are dropped and
    ''' dicpath is rewritten with header and [END]. dicpathAlter is then rebuilt from the old file
    ''' plus the list rows whose pair is now in dicpath, checked or not, with the name kept after
    ''' the keyword.
    ''' </summary>
    Private Sub ReWriteDicpath()
#Region "変数設定"
        Dim checkedFlg As Boolean = False
        Dim n2 As Integer = 0
        Dim blnFound As Boolean

        Dim SR1_4 As StreamReader
        Dim SR2_4 As StreamReader
        Dim i As Integer, a1 As Integer, a2 As Integer, a3 As Integer, a4 As Integer, a5 As Integer, Cnt As Integer
        Dim LineTable(,) As String                                  'dicpathの行
        Dim dicpathAlter(,) As String                               'dicpathAlterの行
        Dim LineTableNew(,) As String                               'チェックされた辞書、その後は書き出すdicpathの行
        Dim dicpathAlterNew(,) As String                            'ListView1の辞書、その後は書き出すdicpathAlterの行

        Dim newDicpath_4 As StreamWriter
        Dim newDicpathAlter_4 As StreamWriter

        Dim di_L4_1 As String                                       'di_L4_1・・・読み込んだファイルの一行
        Dim JishoName_L4_2 As String                                'JishoName_L4_2・・・辞書名
        Dim DriveName_L4_3 As String                                'DriveName_L4_3・・・辞書の場所
        Dim dicpathString_L4_1 As String
        Dim dicPathAlterString_L8_2 As String                       '"0"：チェックあり、"1"：チェックなし
        Dim sname As Integer
        Dim JishoType2 As String
#End Region

        ' The buttons are disabled while the files are rewritten and enabled again at the end, or
        ' when the user chooses to stay on the list.
        Button1.Visible = False
        Button2.Visible = False
        btnBack.Enabled = False
        btnNext.Enabled = False
        blnCompleted = False

        For n2 = 0 To ListView1.Items.Count - 1
            If ListView1.Items(n2).Checked = True Then
                checkedFlg = True
                Exit For
            End If
        Next

        ' With nothing checked, Yes closes without writing; No re-enables the buttons and stays on
        ' the list.
        If checkedFlg = False Then
            Select Case System.Windows.Forms.MessageBox.Show( _
            "登録する辞書が1つもチェックされていません。" & vbCr & "本当に、" _
            & "このまま画面を閉じてもいいですか？", _
            "辞書の追加", System.Windows.Forms.MessageBoxButtons.YesNo)
                Case System.Windows.Forms.DialogResult.Yes
                    intJisho = 0
                    blnCompleted = True        'レポート作成をスキップしてスタート画面に戻る処理をする為のコード
                    Me.Close()
                    Exit Sub
                Case System.Windows.Forms.DialogResult.No
                    Button1.Visible = True
                    Button2.Visible = True
                    btnBack.Enabled = True
                    btnNext.Enabled = True
                    blnCompleted = True                               'レポート作成をスキップしてスタート画面に戻る処理をする為のコード
                    Exit Sub
            End Select
        End If

        Try
            ReDim LineTable(0 To 1203, 1)
            ReDim dicpathAlter(0 To 1203, 1)

            a2 = 0

            'Start<dicpath読み込みの項>-----------------------------------------------------
            SR1_4 = New StreamReader(strTayPath & _
                "\初期設定\dicpath", System.Text.Encoding.Default)  'dicpath読み込む
            di_L4_1 = SR1_4.ReadLine
            ' Same reading rule as procDeleteDic: stops at the end or at the first empty line,
            ' skips the three marker lines, and leaves pairs from row 0 with a2 counting the lines
            ' read.
            Do Until di_L4_1 Is Nothing Or di_L4_1 = ""
                If di_L4_1 <> "[END]" And di_L4_1 <> "[DRIVE]" And di_L4_1 <> "CDEFGHIJKLMNOPQRSTUVWXYZ" Then
                    LineTable(a2, 0) = di_L4_1
                    a2 = a2 + 1
                End If
                di_L4_1 = SR1_4.ReadLine
            Loop
            SR1_4.Close()

#Region "<チェックされた辞書をdicpath書き換え用に編集保持する>"
            DriveName_L4_3 = ""
            a1 = 0
            ReDim LineTableNew(0 To 1203, 1)

            For i = 0 To ListView1.Items.Count - 1
                DriveName_L4_3 = ListView1.Items(i).SubItems(2).Text.Replace(" ", ")]_SP_[(")  '辞書の場所の空白を")]_SP_[("に置き換える

                If ListView1.Items(i).Checked = True Then
                    Select Case ListView1.Items(i).SubItems(1).Text
                        Case "LogoVista"
                            LineTableNew(a1, 0) = "[SS-NEW]"
                            a1 = a1 + 1
                            LineTableNew(a1, 0) = DriveName_L4_3
                            a1 = a1 + 1
                        Case "ユーザー辞書"
                            LineTableNew(a1, 0) = "[UserDic]"
                            a1 = a1 + 1
                            LineTableNew(a1, 0) = DriveName_L4_3
                            a1 = a1 + 1
                        Case "Roboword"
                            Select Case ListView1.Items(i).SubItems(0).Text
                                Case "ｽﾃｯﾄﾞﾏﾝ医学大辞典第5版"
                                    LineTableNew(a1, 0) = "[Roboword]"
                                    a1 = a1 + 1
                                    LineTableNew(a1, 0) = DriveName_L4_3
                                    a1 = a1 + 1
                                Case "ｽﾃｯﾄﾞﾏﾝ医学略語辞典"
                                    LineTableNew(a1, 0) = "[Roboword]"
                                    a1 = a1 + 1
                                    LineTableNew(a1, 0) = DriveName_L4_3
                                    a1 = a1 + 1
                            End Select
                        Case "EPWING"
                            LineTableNew(a1, 0) = "[EP]"
                            a1 = a1 + 1
                            LineTableNew(a1, 0) = DriveName_L4_3
                            a1 = a1 + 1
                        Case "Promedica"
                            LineTableNew(a1, 0) = "[Promedica]"
                            a1 = a1 + 1
                            LineTableNew(a1, 0) = DriveName_L4_3
                            a1 = a1 + 1
                    End Select
                End If
            Next
#End Region

            'dicpathに無い辞書をdicpathの末尾に追加する
            a3 = 0
            a4 = 0
            blnFound = False
            ' For each checked pair (step 2 up to a1), each existing pair is compared after
            ' removing CR and LF, which also strips the line break the stedman.dic search appends
            ' to its locations. A pair found nowhere is appended after the a2 lines read, a4
            ' counting the added lines, so the existing order is kept and new dictionaries go at
            ' the end.
            For i = 0 To a1 - 2 Step 2
                LineTableNew(i, 0) = LineTableNew(i, 0).Replace(vbCr, "")
                LineTableNew(i, 0) = LineTableNew(i, 0).Replace(vbLf, "")
                LineTableNew(i + 1, 0) = LineTableNew(i + 1, 0).Replace(vbCr, "")
                LineTableNew(i + 1, 0) = LineTableNew(i + 1, 0).Replace(vbLf, "")
                For a3 = 0 To a2 - 2 Step 2
                    If LineTable(a3, 0) = Nothing Then
                        Exit For
                    End If
                    LineTable(a3, 0) = LineTable(a3, 0).Replace(vbCr, "")
                    LineTable(a3, 0) = LineTable(a3, 0).Replace(vbLf, "")
                    LineTable(a3 + 1, 0) = LineTable(a3 + 1, 0).Replace(vbCr, "")
                    LineTable(a3 + 1, 0) = LineTable(a3 + 1, 0).Replace(vbLf, "")
                    If LineTableNew(i, 0) & LineTableNew(i + 1, 0) = LineTable(a3, 0) & LineTable(a3 + 1, 0) Then
                        blnFound = True
                    End If
                Next
                If blnFound = False Then
                    LineTable(a2 + a4, 0) = LineTableNew(i, 0)
                    LineTable(a2 + a4 + 1, 0) = LineTableNew(i + 1, 0)
                    a4 = a4 + 2
                Else
                    blnFound = False
                End If
            Next

#Region "LineTable配列値の比較突き合わせ"
            '全てのLineTable値に対して、同じ値を持つ後の行を探し、
            '見つかればその行のフラグを"1"（書き出さない）にする。
            i = 0
            a3 = 0
            ' Duplicate pass as in AdjustDicpath: the first copy of each keyword and location pair
            ' is flagged "0" and later copies "1". When it ends, i is the even index of the first
            ' empty row, which equals the number of lines in the table.
            Do While LineTable(i, 0) IsNot Nothing
                Do While LineTable(a3, 0) IsNot Nothing
                    LineTable(a3, 0) = LineTable(a3, 0).Replace(vbCr, "")
                    LineTable(a3, 0) = LineTable(a3, 0).Replace(vbLf, "")
                    LineTable(a3 + 1, 0) = LineTable(a3 + 1, 0).Replace(vbCr, "")
                    LineTable(a3 + 1, 0) = LineTable(a3 + 1, 0).Replace(vbLf, "")
                    If i <> a3 Then
                        If LineTable(i, 0) & LineTable(i + 1, 0) = LineTable(a3, 0) & LineTable(a3 + 1, 0) Then
                            If LineTable(a3, 1) <> "0" Then
                                LineTable(a3, 1) = "1"
                                LineTable(a3 + 1, 1) = "1"
                            End If
                        End If
                    ElseIf LineTable(a3, 1) = Nothing Then
                        LineTable(a3, 1) = "0"
                        LineTable(a3 + 1, 1) = "0"
                    End If
                    a3 = a3 + 2
                Loop
                a3 = 0
                i = i + 2
            Loop
#End Region

            ' The output table gets the two header rows, then each row flagged "0" in order, then
            ' [END]; i + 4 rows cover the case where all i rows are kept. Cnt records the index of
            ' [END].
            ReDim LineTableNew(0 To i + 3, 1)
            LineTableNew(0, 0) = "[DRIVE]"
            LineTableNew(0, 1) = "0"
            LineTableNew(1, 0) = "CDEFGHIJKLMNOPQRSTUVWXYZ"
            LineTableNew(1, 1) = "0"
            a4 = 2
            For a3 = 0 To i
                If LineTable(a3, 1) = "0" Then
                    LineTableNew(a4, 0) = LineTable(a3, 0)
                    LineTableNew(a4, 1) = "0"
                    a4 = a4 + 1
                End If
            Next
            LineTableNew(a4, 0) = "[END]"
            LineTableNew(a4, 1) = "0"
            Cnt = a4

            newDicpath_4 = New System.IO.StreamWriter(strTayPath & "\初期設定\dicpath", False, System.Text.Encoding.Default)

            i = 0
            Do While LineTableNew(i, 0) IsNot Nothing                  'dicpathの中身を書き出す。
                LineTableNew(i, 0) = LineTableNew(i, 0).Replace(vbCr, "")
                LineTableNew(i, 0) = LineTableNew(i, 0).Replace(vbLf, "")
                ' Rows spelled "[EPWING]" or "LogoVista" are rewritten to the keywords used
                ' elsewhere in this form before being written.
                If LineTableNew(i, 0) = "[EPWING]" Then
                    LineTableNew(i, 0) = "[EP]"
                End If
                If LineTableNew(i, 0) = "LogoVista" Then
                    LineTableNew(i, 0) = "[SS-NEW]"
                End If
                newDicpath_4.WriteLine(LineTableNew(i, 0))
                i = i + 1
            Loop

            ' blnCompleted is set once dicpath is written, before dicpathAlter is touched.
            blnCompleted = True
            intJisho = 0
            newDicpath_4.Close()      'newDicpathファイルを固定する。

#Region "<DicpathAlterの作成/更新>"
            a5 = 0
            SR2_4 = New StreamReader(strTayPath & _
                    "\IMAGE\dicpathAlter", System.Text.Encoding.Default)  'dicpathAlter読み込む
            ' The old dicpathAlter pairs are read under the same rule as dicpath, a5 counting the
            ' lines kept.
            di_L4_1 = SR2_4.ReadLine
            Do Until di_L4_1 Is Nothing Or di_L4_1 = ""
                If di_L4_1 <> "[END]" And di_L4_1 <> "[DRIVE]" And di_L4_1 <> "CDEFGHIJKLMNOPQRSTUVWXYZ" Then
                    dicpathAlter(a5, 0) = di_L4_1
                    a5 = a5 + 1
                End If
                di_L4_1 = SR2_4.ReadLine
            Loop
            SR2_4.Close()

            dicpathString_L4_1 = ""
            JishoName_L4_2 = ""
            ReDim dicpathAlterNew(0 To 1203, 1)
            dicPathAlterString_L8_2 = "0"
            a1 = 0

            ' Each list row, checked or not, becomes a pair with the name after the keyword; the
            ' flag is "0" for checked rows and "1" for unchecked ones.
            For i = 0 To ListView1.Items.Count - 1
                DriveName_L4_3 = ListView1.Items(i).SubItems(2).Text.Replace(" ", ")]_SP_[(")
                JishoName_L4_2 = ListView1.Items(i).SubItems(0).Text
                If ListView1.Items(i).Checked = True Then
                    dicPathAlterString_L8_2 = "0"
                Else
                    dicPathAlterString_L8_2 = "1"
                End If
                Select Case ListView1.Items(i).SubItems(1).Text
                    Case "LogoVista"
                        dicpathAlterNew(a1, 0) = "[SS-NEW]," & JishoName_L4_2
                        dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                        a1 = a1 + 1
                        dicpathAlterNew(a1, 0) = DriveName_L4_3
                        dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                        a1 = a1 + 1
                    Case "ユーザー辞書"
                        dicpathAlterNew(a1, 0) = "[UserDic]," & JishoName_L4_2
                        dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                        a1 = a1 + 1
                        dicpathAlterNew(a1, 0) = DriveName_L4_3
                        dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                        a1 = a1 + 1
                    Case "Roboword"
                        Select Case ListView1.Items(i).SubItems(0).Text
                            Case "ｽﾃｯﾄﾞﾏﾝ医学大辞典第5版"
                                dicpathAlterNew(a1, 0) = "[Roboword]," & JishoName_L4_2
                                dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                                a1 = a1 + 1
                                dicpathAlterNew(a1, 0) = DriveName_L4_3
                                dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                                a1 = a1 + 1
                            Case "ｽﾃｯﾄﾞﾏﾝ医学略語辞典"
                                dicpathAlterNew(a1, 0) = "[Roboword]," & JishoName_L4_2
                                dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                                a1 = a1 + 1
                                dicpathAlterNew(a1, 0) = DriveName_L4_3
                                dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                                a1 = a1 + 1
                        End Select
                    Case "EPWING"
                        dicpathAlterNew(a1, 0) = "[EP]," & JishoName_L4_2
                        dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                        a1 = a1 + 1
                        dicpathAlterNew(a1, 0) = DriveName_L4_3
                        dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                        a1 = a1 + 1
                    Case "Promedica"
                        dicpathAlterNew(a1, 0) = "[Promedica]," & JishoName_L4_2
                        dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                        a1 = a1 + 1
                        dicpathAlterNew(a1, 0) = DriveName_L4_3
                        dicpathAlterNew(a1, 1) = dicPathAlterString_L8_2
                        a1 = a1 + 1
                End Select
            Next

            '書き出したdicpathに含まれる辞書は、チェックの有無にかかわらずdicpathAlterの対象にする
            a3 = 2
            ' An unchecked row whose keyword and location appear as neighbouring lines in the new
            ' dicpath is flagged "0" as well, so a dictionary already registered in dicpath can
            ' get a dicpathAlter entry.
            For i = 0 To a1 - 2 Step 2
                sname = dicpathAlterNew(i, 0).LastIndexOf(",")
                JishoType2 = dicpathAlterNew(i, 0).Substring(0, sname)
                For a3 = 2 To Cnt - 1
                    If JishoType2 & dicpathAlterNew(i + 1, 0) = LineTableNew(a3, 0) & LineTableNew(a3 + 1, 0) Then
                        dicpathAlterNew(i, 1) = "0"
                        dicpathAlterNew(i + 1, 1) = "0"
                    End If
                Next
            Next

            'dicpathAlterに無い辞書をdicpathAlterの末尾に追加する
            blnFound = False
            a4 = 0
            ' Rows flagged "0" that are not already in the old dicpathAlter are appended after its
            ' a5 lines; rows already present are represented by the existing lines.
            For i = 0 To a1 - 2 Step 2
                dicpathAlterNew(i, 0) = dicpathAlterNew(i, 0).Replace(vbCr, "")
                dicpathAlterNew(i, 0) = dicpathAlterNew(i, 0).Replace(vbLf, "")
                dicpathAlterNew(i + 1, 0) = dicpathAlterNew(i + 1, 0).Replace(vbCr, "")
                dicpathAlterNew(i + 1, 0) = dicpathAlterNew(i + 1, 0).Replace(vbLf, "")
                For a3 = 0 To a5 - 2 Step 2
                    If dicpathAlter(a3, 0) = Nothing Then
                        Exit For
                    End If
                    dicpathAlter(a3, 0) = dicpathAlter(a3, 0).Replace(vbCr, "")
                    dicpathAlter(a3, 0) = dicpathAlter(a3, 0).Replace(vbLf, "")
                    dicpathAlter(a3 + 1, 0) = dicpathAlter(a3 + 1, 0).Replace(vbCr, "")
                    dicpathAlter(a3 + 1, 0) = dicpathAlter(a3 + 1, 0).Replace(vbLf, "")
                    If dicpathAlterNew(i, 0) & dicpathAlterNew(i + 1, 0) = dicpathAlter(a3, 0) & dicpathAlter(a3 + 1, 0) Then
                        blnFound = True
                    End If
                Next
                If blnFound = False Then
                    If dicpathAlterNew(i, 1) = "0" Then
                        dicpathAlter(a5 + a4, 0) = dicpathAlterNew(i, 0)
                        dicpathAlter(a5 + a4 + 1, 0) = dicpathAlterNew(i + 1, 0)
                        a4 = a4 + 2
                    End If
                Else
                    blnFound = False
                End If
            Next

            'dicpathAlter配列値の比較突き合わせ
            i = 0
            a3 = 0
            Do While dicpathAlter(i, 0) IsNot Nothing
                Do While dicpathAlter(a3, 0) IsNot Nothing
                    dicpathAlter(a3, 0) = dicpathAlter(a3, 0).Replace(vbCr, "")
                    dicpathAlter(a3, 0) = dicpathAlter(a3, 0).Replace(vbLf, "")
                    dicpathAlter(a3 + 1, 0) = dicpathAlter(a3 + 1, 0).Replace(vbCr, "")
                    dicpathAlter(a3 + 1, 0) = dicpathAlter(a3 + 1, 0).Replace(vbLf, "")
                    If i <> a3 Then
                        If dicpathAlter(i, 0) & dicpathAlter(i + 1, 0) = dicpathAlter(a3, 0) & dicpathAlter(a3 + 1, 0) Then
                            dicpathAlter(a3, 1) = "1"
                            dicpathAlter(a3 + 1, 1) = "1"
                        End If
                    ElseIf dicpathAlter(a3, 1) = Nothing Then
                        dicpathAlter(a3, 1) = "0"
                        dicpathAlter(a3 + 1, 1) = "0"
                    End If
                    a3 = a3 + 2
                Loop
                a3 = 0
                i = i + 2
            Loop

            ' The output gets the two header rows, each row flagged "0", and [END]; rows not
            ' flagged "0" are left out.
            ReDim dicpathAlterNew(0 To i + 3, 1)
            dicpathAlterNew(0, 0) = "[DRIVE]"
            dicpathAlterNew(1, 0) = "CDEFGHIJKLMNOPQRSTUVWXYZ"
            a4 = 2
            For a3 = 0 To i
                If dicpathAlter(a3, 1) = "0" Then
                    dicpathAlterNew(a4, 0) = dicpathAlter(a3, 0)
                    a4 = a4 + 1
                End If
            Next
            dicpathAlterNew(a4, 0) = "[END]"

            'dicpathAlter・・・即ち辞書の基準ファイルであるdicpathAlterに新しい辞書群を記録
            File.SetAttributes(strTayPath & "\IMAGE\dicpathAlter", FileAttributes.Normal)
            ' As in AdjustDicpath, the file is made Normal before it is overwritten and Hidden
            ' again after the writer is closed.
            newDicpathAlter_4 = New System.IO.StreamWriter(strTayPath & _
                "\IMAGE\dicpathAlter", False, System.Text.Encoding.Default)

            i = 0
            Do While dicpathAlterNew(i, 0) IsNot Nothing
                dicpathAlterNew(i, 0) = dicpathAlterNew(i, 0).Replace(vbCr, "")
                dicpathAlterNew(i, 0) = dicpathAlterNew(i, 0).Replace(vbLf, "")
                newDicpathAlter_4.WriteLine(dicpathAlterNew(i, 0))
                i = i + 1
            Loop
            blnCompleted = True
            intJisho = 0
            newDicpathAlter_4.Close()             'ファイルを開放する
            File.SetAttributes(strTayPath & "\IMAGE\dicpathAlter", FileAttributes.Hidden)
#End Region

            ' The completion form is shown without waiting, and this form stays open with its
            ' buttons enabled, so Back or Cancel leaves it afterwards.
            frmA1_3DicAddComplete.Text = "辞書の追加"
            frmA1_3DicAddComplete.lblA1_3.Text = " 辞書を追加しました。"
            Call frmA1_3DicAddComplete.Show()
            Button1.Visible = True
            Button2.Visible = True
            btnBack.Enabled = True
            btnNext.Enabled = True
        Catch          '初期設定フォルダが無いか、データが壊れている場合。
            ' As in AdjustDicpath, a failure shows one message; dicpath stays rewritten if the
            ' failure came while handling dicpathAlter.
            MsgBox("初期設定フォルダが無いか、またはその内容が壊れている為に、" & vbCr & _
                   "設定を記録する(dicpath or Alter)ファイルが正常に読み取れません。" & vbCr _
            & "スタート画面を一度閉じてから、もう一度実行してください。")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Attached with AddHandler when a list is built. Assigning the clicked column flips the order
    ''' when it is already the current column, and Sort then reorders the rows.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        ' クリックされたカラムを設定する
        listViewItemSorter.Column = e.Column

        ' 新しい並べ替えの設定でソートする
        Me.ListView1.Sort()
    End Sub

End Class
