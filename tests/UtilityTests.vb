Imports CATStarterR.Module1

''' <summary>The utility's hub, the glossary menu, saving and restoring the settings.</summary>
Public Class UtilityTests

    ''' <summary>
    ''' The dictionary and settings screens hide the hub while they are shown and show it again when
    ''' they close. The glossary menu is modal, so the hub stays visible while it is open.
    ''' </summary>
    <Fact>
    Public Sub HubButtonsOpenTheirScreensWhichShowTheHubAgain()
        Install()
        OnUi(Sub()
                 Dim hub As frmA1_TaiyakuUtility = Forms.frmA1_TaiyakuUtility
                 hub.Show()
                 hub.btn1_Dictionary.PerformClick()
                 ' WaitFor pumps messages until the dictionary screen is visible, or fails after
                 ' its default 10 seconds.
                 Assert.True(WaitFor(Function() Shown(Of frmA123_Dictionary)() IsNot Nothing))
                 Assert.False(hub.Visible)
                 Forms.frmA123_Dictionary.btnCancel2.PerformClick()
                 Assert.True(WaitFor(Function() hub.Visible))

                 Dim menuShown As Boolean = False
                 ' PerformClick on the glossary button returns only after the modal menu closes,
                 ' so the answer has to be queued on a timer before the click.
                 WhenReady(Function() Shown(Of frmA1_4List)() IsNot Nothing,
                           Sub()
                               menuShown = True
                               Forms.frmA1_4List.btnCancel2.PerformClick()
                           End Sub)
                 hub.btn2_Taiyakushu.PerformClick()
                 ' menuShown is already true when the click returns, which shows that the menu ran
                 ' inside the click.
                 Assert.True(menuShown)
                 Assert.True(hub.Visible)

                 hub.btn3_Succeed.PerformClick()
                 Assert.True(WaitFor(Function() Shown(Of frmB_Succeed)() IsNot Nothing))
                 Assert.False(hub.Visible)
                 Forms.frmB_Succeed.Close()
                 Assert.True(WaitFor(Function() hub.Visible))

                 ' Close hides the hub rather than leaving it shown.
                 hub.btn4_Close.PerformClick()
                 Assert.True(WaitFor(Function() Not hub.Visible))
             End Sub)
    End Sub

    ''' <summary>Where frmB_Succeed keeps its backups: the documents folder less "My Documents".</summary>
    Private Shared Function BackupFolder() As String
        ' The documents path must end in "My Documents", 12 characters, which Substring cuts off:
        ' "/home/u/My Documents" becomes "/home/u/Application Data/対訳君V2".
        Dim docs As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Assert.EndsWith("My Documents", docs)
        Return docs.Substring(0, docs.Length - 12) & "Application Data/対訳君V2"
    End Function

    ''' <summary>
    ''' Save goes through the hub and the settings screen. The complete screen must be visible right
    ''' after the click, and the failure text lists any boxes that were answered on the way.
    ''' </summary>
    Private Shared Sub Save()
        OnUi(Sub()
                 Forms.frmA1_TaiyakuUtility.Show()
                 Forms.frmA1_TaiyakuUtility.btn3_Succeed.PerformClick()
                 Forms.frmB_Succeed.btn1_Reserve.PerformClick()
                 Dim done As frmA1_3DicAddComplete = Shown(Of frmA1_3DicAddComplete)()
                 Assert.True(done IsNot Nothing AndAlso done.lblA1_3.Text = "対訳君の設定を保存しました。", String.Join(vbLf, Messages))
                 ' Closing the complete screen must leave only the hub open, and usable.
                 done.btn1_FormClose.PerformClick()
                 AssertBackAtHub()
             End Sub)
    End Sub

    ''' <summary>
    ''' Each save moves the previous backup to the _Old folders and writes a fresh BKUP. A restore
    ''' reads BKUP, so the files set to "lost" come back as "changed", not as the first save's copy.
    ''' </summary>
    <Fact>
    Public Sub SaveKeepsOneOlderCopyAndRestoreBringsTheSettingsBack()
        Dim tay As String = Install() & "/Taiyaku"
        Dim backup As String = BackupFolder()
        ' The backup folder is cleared so that the first save has no older copy to move to _Old.
        If Directory.Exists(backup) Then Directory.Delete(backup, True)
        Dim dicpath As String = File.ReadAllText(tay & "/初期設定/dicpath")
        Save()
        Assert.Equal(dicpath, File.ReadAllText(backup & "/初期設定BKUP/dicpath"))
        Assert.True(File.Exists(backup & "/IMAGE_BKUP/dicpathAlter"))
        File.WriteAllText(tay & "/初期設定/dicpath", "changed")
        File.WriteAllText(tay & "/IMAGE/dicpathAlter", "changed")
        Save()
        Assert.Equal(dicpath, File.ReadAllText(backup & "/初期設定BKUP_Old/dicpath"))
        Assert.Equal("changed", File.ReadAllText(backup & "/初期設定BKUP/dicpath"))
        Assert.True(Directory.Exists(backup & "/IMAGE_BKUP_Old"))
        File.WriteAllText(tay & "/初期設定/dicpath", "lost")
        File.WriteAllText(tay & "/IMAGE/dicpathAlter", "lost")
        ' The restore asks for confirmation, which OnUi's timer answers with OK, and then shows
        ' the complete screen, which WhenReady closes.
        OnUi(Sub()
                 WhenReady(Function() Shown(Of frmA1_3DicAddComplete)() IsNot Nothing, Sub() Forms.frmA1_3DicAddComplete.Close())
                 Forms.frmB_Succeed.Show()
                 Forms.frmB_Succeed.btn2_Recovery.PerformClick()
             End Sub)
        ' Single requires the confirmation to be the only box shown during the restore.
        Assert.StartsWith("設定復元の確認:", Messages.Single())
        Assert.Equal("changed", File.ReadAllText(tay & "/初期設定/dicpath"))
        Assert.Equal("changed", File.ReadAllText(tay & "/IMAGE/dicpathAlter"))

        ' A backup that lacks dicpathAlter: the restore says it failed, and shows no complete screen.
        File.Delete(backup & "/IMAGE_BKUP/dicpathAlter")
        ' This stays False unless the complete screen appears.
        Dim completed As Boolean = False
        OnUi(Sub()
                 WhenReady(Function() Shown(Of frmA1_3DicAddComplete)() IsNot Nothing,
                           Sub()
                               completed = True
                               Forms.frmA1_3DicAddComplete.Close()
                           End Sub)
                 Forms.frmB_Succeed.Show()
                 Forms.frmB_Succeed.btn2_Recovery.PerformClick()
             End Sub)
        Assert.False(completed)
        ' The failure box comes after the confirmation, so it is the last text recorded.
        Assert.Contains("対訳君の設定を復元できませんでした。", Messages.Last())
    End Sub

    <Fact>
    Public Sub RestoreWithNoBackupSaysSoAndChangesNothing()
        Dim tay As String = Install() & "/Taiyaku"
        Dim backup As String = BackupFolder()
        If Directory.Exists(backup) Then Directory.Delete(backup, True)
        ' Bytes are compared so that even a change in encoding would count as a change.
        Dim dicpath As Byte() = File.ReadAllBytes(tay & "/初期設定/dicpath")
        OnUi(Sub()
                 Forms.frmB_Succeed.Show()
                 Forms.frmB_Succeed.btn2_Recovery.PerformClick()
             End Sub)
        ' With no backup folder, the restore answers with a single box, and the settings file
        ' stays byte for byte the same.
        Assert.Contains("設定を保存したフォルダが見つかりません", Messages.Single())
        Assert.Equal(dicpath, File.ReadAllBytes(tay & "/初期設定/dicpath"))
    End Sub

End Class
