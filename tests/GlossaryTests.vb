Imports CATStarterR.Module1

''' <summary>Finding, adding and removing user glossaries (taipath).</summary>
Public Class GlossaryTests

    ''' <summary>
    ''' Opens the glossary menu from the hub, picks a choice and presses Next; the folder picker,
    ''' when it shows, takes strSelectedFolder. When frmA1_4_TaySearchR lists, the rows that check
    ''' picks are checked and Next is pressed. Returns the rows listed, less their dates, or the titles
    ''' of the not-found screen and of its help page.
    ''' </summary>
    Private Shared Function ThroughGlossaryMenu(ByVal choose As Func(Of frmA1_4List, RadioButton), ByVal check As Func(Of String, Boolean)) As List(Of String)
        Dim listed As New List(Of String)
        OnUi(Sub()
                 AnswerNotFound(listed)
                 ' btn2_Taiyakushu opens this menu with ShowDialog, which blocks, so the choice
                 ' and Next have to come from a handler rather than after the click.
                 WhenReady(Function() Shown(Of frmA1_4List)() IsNot Nothing,
                           Sub()
                               choose(Forms.frmA1_4List).Checked = True
                               Forms.frmA1_4List.btnNext.PerformClick()
                           End Sub)
                 WhenReady(Function() Shown(Of frmA1_4_TayFolderSel)() IsNot Nothing,
                           Sub()
                               Forms.frmA1_4_TayFolderSel.txtFolderSelected.Text = strSelectedFolder
                               Forms.frmA1_4_TayFolderSel.btnNext.Enabled = True
                               Forms.frmA1_4_TayFolderSel.btnNext.PerformClick()
                           End Sub)
                 ' Closes the completion dialog whenever it appears, whichever path led to it.
                 WhenReady(Function() Shown(Of frmA1_3DicAddComplete)() IsNot Nothing, Sub() Forms.frmA1_3DicAddComplete.btn1_FormClose.PerformClick())
                 WhenReady(Function()
                               Dim f As frmA1_4_TaySearchR = Shown(Of frmA1_4_TaySearchR)()
                               Return f IsNot Nothing AndAlso f.btnNext.Enabled AndAlso f.ListView1.CheckBoxes
                           End Function,
                           Sub()
                               Dim screen As frmA1_4_TaySearchR = Forms.frmA1_4_TaySearchR
                               For Each row As String In Rows(screen.ListView1)
                                   ' Drops the last |-field, so a row of four fields becomes
                                   ' name|kind|folder.
                                   listed.Add(row.Substring(0, row.LastIndexOf("|")))
                               Next
                               For Each item As ListViewItem In screen.ListView1.Items
                                   ' Index alignment holds only because listed gained nothing
                                   ' before these rows.
                                   item.Checked = check(listed(item.Index))
                               Next
                               screen.btnNext.PerformClick()
                           End Sub)
                 Forms.frmA1_TaiyakuUtility.Show()
                 Forms.frmA1_TaiyakuUtility.btn2_Taiyakushu.PerformClick()
                 ' And evaluates both Shown calls on every poll. The test waits until both screens
                 ' have closed before checking the hub.
                 WaitFor(Function() Shown(Of frmA1_4_TaySearchR)() Is Nothing And Shown(Of frmA1_3DicAddComplete)() Is Nothing)
                 AssertBackAtHub()
             End Sub)
        Return listed
    End Function

    Private Shared Function AddFromSamples(ByVal dest As String) As List(Of String)
        strSelectedFolder = dest & "/Samples"
        Return ThroughGlossaryMenu(Function(m) m.rbn2FolderSelect, Function(r) True)
    End Function

    <Fact>
    Public Sub FolderSearchListsTheGlossariesAndAddsThemToTaipath()
        Dim dest As String = Install()
        Dim s As String = dest & "/Samples/User Glossaries"
        ' Both glossaries sit in one folder, so both rows carry that folder as location.
        Assert.Equal({"Glossary1|ユーザー対訳集|" & s, "Glossary2|ユーザー対訳集|" & s}, AddFromSamples(dest))
        ' The space is kept as ")]_SP_[(", and name and location are joined with "".
        Dim stored As String = dest & "/Samples/User)]_SP_[(Glossaries\"
        ' Each entry is [UserTaiyaku] followed by the stored path, and EndOfPref closes the file.
        Assert.Equal({"[UserTaiyaku]", stored & "Glossary1", "[UserTaiyaku]", stored & "Glossary2", "EndOfPref"},
                     Lines("/初期設定/taipath"))
    End Sub

    <Fact>
    Public Sub AutomaticSearchListsTheGlossariesOnEachDriveAndAddsTheCheckedOne()
        Dim dest As String = Install()
        ' Only dest is searched, and n0 is kept at 1 to match.
        DriveTable = {dest & "/"}
        n0 = 1
        Dim s As String = dest & "/Samples/User Glossaries"
        Assert.Equal({"Glossary1|ユーザー対訳集|" & s, "Glossary2|ユーザー対訳集|" & s},
                     ThroughGlossaryMenu(Function(m) m.rbn1AllAuto, Function(r) r.StartsWith("Glossary2|")))
        Assert.Equal({"[UserTaiyaku]", dest & "/Samples/User)]_SP_[(Glossaries\Glossary2", "EndOfPref"},
                     Lines("/初期設定/taipath"))
    End Sub

    <Fact>
    Public Sub DeleteListsTheRegisteredGlossariesWithTheirSpacesAndRemovesTheCheckedOne()
        Dim dest As String = Install()
        AddFromSamples(dest)
        Dim s As String = dest & "/Samples/User Glossaries"
        Assert.Equal({"Glossary1|ユーザー対訳集|" & s, "Glossary2|ユーザー対訳集|" & s},
                     ThroughGlossaryMenu(Function(m) m.rbn3DeleteDic, Function(r) r.StartsWith("Glossary1|")))
        Assert.Contains("ユーザー対訳集の削除:ユーザー対訳集の登録を削除しました。", Messages)
        Assert.Equal({"[UserTaiyaku]", dest & "/Samples/User)]_SP_[(Glossaries\Glossary2", "EndOfPref"},
                     Lines("/初期設定/taipath"))
    End Sub

    <Fact>
    Public Sub WithNothingFoundOrRegisteredTheGlossaryScreenSaysSo()
        Dim dest As String = Install()
        Directory.CreateDirectory(dest & "/empty")
        ' Searching an empty folder finds nothing. With taipath then holding no entries, the
        ' delete choice lists no rows and only shows its message.
        DriveTable = {dest & "/empty/"}
        Assert.Equal({"対訳集の検索", "対訳集について"}, ThroughGlossaryMenu(Function(m) m.rbn1AllAuto, Function(r) True))
        Assert.Empty(ThroughGlossaryMenu(Function(m) m.rbn3DeleteDic, Function(r) True))
        Assert.Equal({"ユーザー対訳集の削除:ユーザー対訳集がありません。処理を終了します。"}, Messages)
    End Sub

End Class
