Imports CATStarterR.Module1
Imports Microsoft.Win32

''' <summary>Starting the bar.</summary>
Public Class StartTests

    <Fact>
    Public Sub BarStartsAtBottomLeftOnTopWithBothProducts()
        Install()
        WithBar(Sub(bar)
            Assert.Empty(Messages)
            Assert.True(bar.Visible)
            Assert.Equal(New Point(0, Screen.PrimaryScreen.WorkingArea.Height - bar.Height), bar.Location)
            Assert.True(bar.TopMost)
            Assert.True(bar.btn1_1CheckAlign.Enabled)
            Assert.True(bar.btn1_2TaiyakuMain.Enabled)
            Assert.True(bar.btn2_TaiyakuUtility.Enabled)
            ' With both products installed, the tray icon's menu is CTMS5_1_2.
            Assert.Same(bar.CTMS5_1_2, bar.NotifyIcon1.ContextMenuStrip)
        End Sub)
    End Sub

    <Fact>
    Public Sub MissingDicpathEndsTheStartWithItsMessage()
        Dim dest As String = Install()
        ' The file is removed after Install, so the settings read before any screen opens are
        ' still those of a full install, and only the bar's own start meets the missing file.
        File.Delete(dest & "/Taiyaku/初期設定/dicpath")
        OnUi(Sub()
                 Dim bar As frmA_Start = StartBar()
                 ' OnUi's timer answers the box with OK and records its text, and the start then
                 ' leaves the bar hidden.
                 Assert.Contains(Messages, Function(m) m.Contains("dicpathが有りません"))
                 Assert.False(bar.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub ACheckAlignAlreadyRunningEndsTheStartWithItsMessage()
        Dim dest As String = Install()
        ' A CheckAlign process with no window, whose title Mono gives as "null".
        File.Copy("/bin/sleep", dest & "/CheckAlign/CheckAlign")
        ' The copied program runs for 60 seconds, so a process named CheckAlign is alive while the
        ' bar starts.
        Dim running As Process = Process.Start(dest & "/CheckAlign/CheckAlign", "60")
        Try
            OnUi(Sub()
                     Dim bar As frmA_Start = StartBar()
                     Assert.Contains(Messages, Function(m) m.Contains("が既に立ち上がっています"))
                     Assert.False(bar.Visible)
                 End Sub)
        Finally
            ' Killed in Finally so that the process does not outlive the test and meet the next
            ' test's start.
            running.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub OsVersionAndInstallFoldersComeFromTheSystemAndRegistry()
        Dim dest As String = Install()
        ' Under this test host OsVersion yields 0.
        Assert.Equal(0, OsVersion())
        Assert.Equal(dest & "/Taiyaku", InstallFolderReadTay(Nothing))
        Assert.Equal(dest & "/CheckAlign", InstallFolderReadCA(Nothing))
        ' Kept so that Finally can write the same value back.
        Dim barPath As String = InstallFolderReadCATSBar(Nothing)
        Try
            Registry.LocalMachine.OpenSubKey(RegPathCA, True).DeleteValue("InstallDir")
            Registry.LocalMachine.OpenSubKey(RegPathCATSBar, True).DeleteValue("InstallDir")
            ' Without InstallDir, the CheckAlign lookup falls back to "CALess" while the bar's
            ' lookup gives Nothing.
            Assert.Equal("CALess", InstallFolderReadCA(Nothing))
            Assert.Null(InstallFolderReadCATSBar(Nothing))
        Finally
            ' The values are written back because Install reuses one folder and Mono keeps
            ' registry keys that it has already read in memory, so later tests would otherwise see
            ' them missing.
            Registry.LocalMachine.OpenSubKey(RegPathCA, True).SetValue("InstallDir", dest & "/CheckAlign")
            Registry.LocalMachine.OpenSubKey(RegPathCATSBar, True).SetValue("InstallDir", barPath)
        End Try
    End Sub

End Class
