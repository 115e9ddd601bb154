Imports CATStarterR.Module1

''' <summary>Finding, adding and removing dictionaries.</summary>
Public Class DictionaryTests

    ''' <summary>
    ''' Opens the dictionary menu as the hub does, picks a choice and presses Next; the folder
    ''' picker, when it shows, takes strSelectedFolder. When frmA123_DicSearchR lists, the rows that
    ''' check picks are checked and Next is pressed. Returns the rows listed, or the titles of the
    ''' not-found screen and of its help page.
    ''' </summary>
    Private Shared Function ThroughDictionaryMenu(ByVal choose As Func(Of frmA123_Dictionary, RadioButton), ByVal check As Func(Of String, Boolean)) As List(Of String)
        Dim listed As New List(Of String)
        ' Every handler is registered before the clicks that open its screen, so it is in place
        ' whenever that screen appears.
        OnUi(Sub()
                 ' Set up first so that, when a search finds nothing, listed receives the titles
                 ' of the not-found screen instead of rows.
                 AnswerNotFound(listed)
                 WhenReady(Function() Shown(Of frmA123_DicFolderSel)() IsNot Nothing,
                           Sub()
                               ' As btnFolderSelect_Click leaves it once a folder passes its checks.
                               Forms.frmA123_DicFolderSel.txtFolderSelected.Text = strSelectedFolder
                               Forms.frmA123_DicFolderSel.btnNext.Enabled = True
                               Forms.frmA123_DicFolderSel.btnNext.PerformClick()
                           End Sub)
                 WhenReady(Function()
                               Dim f As frmA123_DicSearchR = Shown(Of frmA123_DicSearchR)()
                               ' Next enabled with checkboxes on is taken as the sign that the
                               ' search has finished and its rows are final.
                               Return f IsNot Nothing AndAlso f.btnNext.Enabled AndAlso f.ListView1.CheckBoxes
                           End Function,
                           Sub()
                               Dim screen As frmA123_DicSearchR = Forms.frmA123_DicSearchR
                               ' Registered before Next is pressed, so the completion dialog that
                               ' follows is closed through its own button.
                               WhenReady(Function() Shown(Of frmA1_3DicAddComplete)() IsNot Nothing, Sub() Forms.frmA1_3DicAddComplete.btn1_FormClose.PerformClick())
                               listed.AddRange(Rows(screen.ListView1))
                               For Each item As ListViewItem In screen.ListView1.Items
                                   ' Items match listed by index only because listed was just
                                   ' filled from this ListView in order and held nothing before.
                                   item.Checked = check(listed(item.Index))
                               Next
                               screen.btnNext.PerformClick()
                           End Sub)
                 Forms.frmA1_TaiyakuUtility.Show()
                 Forms.frmA1_TaiyakuUtility.btn1_Dictionary.PerformClick()
                 ' btn1_Dictionary opens the menu with Show, which returns at once, so the test
                 ' waits for it to be visible before setting a choice.
                 WaitFor(Function() Forms.frmA123_Dictionary.Visible)
                 choose(Forms.frmA123_Dictionary).Checked = True
                 Forms.frmA123_Dictionary.btnNext.PerformClick()
                 AssertBackAtHub()
             End Sub)
        Return listed
    End Function

    Private Shared Function AddFromSamples(ByVal dest As String) As List(Of String)
        ' strSelectedFolder is the shared field the picker handler copies into the text box. The
        ' check passes every row, so everything found is added.
        strSelectedFolder = dest & "/Samples"
        Return ThroughDictionaryMenu(Function(m) m.rbn2FolderSelect, Function(r) True)
    End Function

    <Fact>
    Public Sub FolderSearchListsEachKindAndAddsThemToBothFiles()
        Dim dest As String = Install()
        Dim s As String = dest & "/Samples"
        ' A DATA folder whose INDEX(WIN) lacks five of the six index files, searched first: it is
        ' left out, and the search goes on.
        Directory.CreateDirectory(s & "/DATA")
        Directory.CreateDirectory(s & "/INDEX(WIN)")
        File.WriteAllText(s & "/INDEX(WIN)/backward", "")
        Dim listed As List(Of String) = AddFromSamples(dest)
        ' Rows are name|kind|location. The two EPWING titles share one folder, and the expected
        ' order is the listing order.
        Assert.Equal({"見本英和辞典|EPWING|" & s & "/EPWING",
                      "見本和英辞典|EPWING|" & s & "/EPWING",
                      "LogoVista Sample Dictionary|LogoVista|" & s & "/LogoVista/SAMPLE/SAMPLE.IDX",
                      "Promedica|Promedica|" & s & "/Medical/Promedica",
                      "ｽﾃｯﾄﾞﾏﾝ医学大辞典第5版|Roboword|" & s & "/Medical/Stedman/stedman.dic",
                      "ｽﾃｯﾄﾞﾏﾝ医学略語辞典|Roboword|" & s & "/Medical/Stedman/StedmanR.dic",
                      "MyDic|ユーザー辞書|" & s & "/My Dictionaries/MyDic"}, listed)
        ' Paths for the installed data use backslashes after dest, so the expected lines do too.
        Dim t As String = dest & "/Taiyaku\jsd\"
        ' dicpath is a tag line followed by a path line. [DRIVE] carries the letters, the two
        ' EPWING titles in one folder get a single [EP] entry, and [END] closes the file. A space
        ' is written as )]_SP_[(, as in My Dictionaries.
        Assert.Equal({"[DRIVE]", "CDEFGHIJKLMNOPQRSTUVWXYZ", "[EP]", t & "GN", "[EP]", t & "JE",
                      "[EP]", s & "/EPWING", "[SS-NEW]", s & "/LogoVista/SAMPLE/SAMPLE.IDX",
                      "[Promedica]", s & "/Medical/Promedica",
                      "[Roboword]", s & "/Medical/Stedman/stedman.dic", "[Roboword]", s & "/Medical/Stedman/StedmanR.dic",
                      "[UserDic]", s & "/My)]_SP_[(Dictionaries/MyDic", "[END]"}, Lines("/初期設定/dicpath"))
        Dim alter As String() = Lines("/IMAGE/dicpathAlter")
        ' 21 lines: 6 before the new entries, 7 sample dictionaries at 2 lines each (one per
        ' title, even for the shared folder), and [END].
        Assert.Equal(21, alter.Length)
        Assert.Equal({"[EP],見本英和辞典", s & "/EPWING", "[EP],見本和英辞典", s & "/EPWING"}, alter.Skip(6).Take(4))
        Assert.Equal({"[UserDic],MyDic", s & "/My)]_SP_[(Dictionaries/MyDic", "[END]"}, alter.Skip(18))
    End Sub

    <Fact>
    Public Sub AutomaticSearchFindsTheGeniusDataAndWritesNoRegisteredPairTwice()
        Dim dest As String = Install()
        ' The one "drive" searched is the stand-in folder: 対訳君's own data and the samples.
        DriveTable = {dest & "/"}
        n0 = 1
        ' Both files are captured before the run so the test can show they are unchanged. Only the
        ' installed EPWING rows are checked, and they are already registered.
        Dim dicpath As String() = Lines("/初期設定/dicpath")
        Dim alter As String() = Lines("/IMAGE/dicpathAlter")
        Dim listed As List(Of String) = ThroughDictionaryMenu(Function(m) m.rbn1AllAuto, Function(r) r.Contains("|EPWING|" & dest & "/Taiyaku\jsd"))
        Assert.Contains("ジーニアス英和〈第４版〉・和英〈第２版〉辞典|EPWING|" & dest & "/Taiyaku\jsd\GN", listed)
        Assert.Contains("CD-ROM版　新実用英語ハンドブック|EPWING|" & dest & "/Taiyaku\jsd\JE", listed)
        Assert.Contains("MyDic|ユーザー辞書|" & dest & "/Samples/My Dictionaries/MyDic", listed)
        ' Consistent with the seven sample rows of the folder test plus the two installed EPWING
        ' folders.
        Assert.Equal(9, listed.Count)
        Assert.Equal(dicpath, Lines("/初期設定/dicpath"))
        Assert.Equal(alter, Lines("/IMAGE/dicpathAlter"))
    End Sub

    <Fact>
    Public Sub DeleteListsTheRegisteredDictionariesAndRemovesAPackWhole()
        Dim dest As String = Install()
        AddFromSamples(dest)
        ' Checks the first of the two titles in one EPWING folder, plus MyDic. The asserts below
        ' expect the second title gone as well.
        Dim listed As List(Of String) = ThroughDictionaryMenu(Function(m) m.rbn3DeleteDic, Function(r) r.StartsWith("見本英和辞典|") Or r.StartsWith("MyDic|"))
        ' Delete lists every registered entry: the 7 added from the samples plus the 2 installed
        ' folders.
        Assert.Equal(9, listed.Count)
        ' Listed back with the space that dicpath keeps as ")]_SP_[(".
        Assert.Contains("MyDic|ユーザー辞書|" & dest & "/Samples/My Dictionaries/MyDic", listed)
        Dim dicpath As String() = Lines("/初期設定/dicpath")
        ' 15 lines: the 19 written by the folder search, less 2 for the shared EPWING folder and 2
        ' for MyDic.
        Assert.Equal(15, dicpath.Length)
        Assert.DoesNotContain(dest & "/Samples/EPWING", dicpath)
        Assert.DoesNotContain("[UserDic]", dicpath)
        Dim alter As String() = Lines("/IMAGE/dicpathAlter")
        Assert.DoesNotContain("[EP],見本和英辞典", alter)
        Assert.Contains("[Promedica],Promedica", alter)
    End Sub

    <Fact>
    Public Sub NothingFoundShowsTheNotFoundScreenWithItsHelpPage()
        Dim dest As String = Install()
        Directory.CreateDirectory(dest & "/empty")
        strSelectedFolder = dest & "/empty"
        ' An empty folder yields no rows, so only the not-found screen's titles come back.
        Assert.Equal({"辞書の検索", "辞書について"}, ThroughDictionaryMenu(Function(m) m.rbn2FolderSelect, Function(r) True))
    End Sub

    <Fact>
    Public Sub FolderPickerRefusesADriveRoot()
        Install()
        OnUi(Sub()
                 ' Mono's folder dialog: Desktop > My Computer > the drive whose path is "/".
                 WhenReady(Function() Application.OpenForms.OfType(Of Form).Any(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible),
                           Sub()
                               Dim dialog As Form = Application.OpenForms.OfType(Of Form).First(Function(f) f.GetType().Name = "DialogForm")
                               Dim tree As TreeView = dialog.Controls.OfType(Of TreeView).Single()
                               Dim computer As TreeNode = tree.Nodes(0).Nodes(1)
                               computer.Expand()
                               ' RealPath is read late-bound through CObj because the node is the
                               ' dialog's own type. The chosen node is the one whose path equals
                               ' DriveTable(0), "/" on Unix.
                               tree.SelectedNode = computer.Nodes.Cast(Of TreeNode).First(Function(n) CStr(CObj(n).RealPath) = DriveTable(0))
                               dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                           End Sub)
                 Forms.frmA123_DicFolderSel.Show()
                 Forms.frmA123_DicFolderSel.btnFolderSelect.PerformClick()
                 ' Choosing a root must leave the text box empty and Next disabled. The refusal is
                 ' reported only through the message checked below.
                 Assert.Equal("", Forms.frmA123_DicFolderSel.txtFolderSelected.Text)
                 Assert.False(Forms.frmA123_DicFolderSel.btnNext.Enabled)
             End Sub)
        ' Each entry in Messages reads caption:text, as the expected strings here and in
        ' GlossaryTests show.
        Assert.Equal({"検索中断:ドライブ = / は選択できません。フォルダを選択してください。"}, Messages)
    End Sub

End Class
