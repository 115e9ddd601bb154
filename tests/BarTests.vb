Imports System.Reflection

''' <summary>The bar's own buttons and menu items.</summary>
Public Class BarTests

    ''' <summary>
    ''' Invokes a non-public On… handler by reflection, picking the overload whose one parameter has
    ''' e's runtime type; for example, MouseEventArgs selects OnMouseDown(MouseEventArgs). This
    ''' fires the control's events without real input. When no such method exists, GetMethod returns
    ''' Nothing and the Invoke call throws.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    <Fact>
    Public Sub TaiyakuRunsWithItsDataRecoveredAndProtectedAgainWhenItExits()
        Dim tay As String = Install() & "/Taiyaku"
        WithBar(Sub(bar)
            ' The launch goes through Process1. The asserts below check that the data files exist
            ' while it runs and that every way of starting a second copy is disabled.
            bar.btn1_2TaiyakuMain.PerformClick()
            Assert.False(WaitFor(Function() bar.Process1.HasExited, 5), "the stand-in Taiyaku.exe ended by itself")
            Assert.True(File.Exists(tay & "/jsd/GN/CATALOGS"))
            ' The JE catalog in use must equal lanvato/JE/SYSJE.dat byte for byte.
            Assert.Equal(File.ReadAllBytes(tay & "/lanvato/JE/SYSJE.dat"), File.ReadAllBytes(tay & "/jsd/JE/CATALOGS"))
            Assert.True(File.Exists(tay & "/jsd/GN/GENIUS/DATA/HONMON"))
            Assert.True(File.Exists(tay & "/jsd/JE/HAJIMENI/DATA/HONMON"))
            Assert.True(File.Exists(tay & "/jsd/JE/HANDBOOK/DATA/HONMON"))
            Assert.False(bar.btn1_2TaiyakuMain.Enabled)
            Assert.False(bar.btn2_TaiyakuUtility.Enabled)
            Assert.False(bar.対訳君を起動ToolStripMenuItem.Enabled)
            Assert.False(bar.Process1.HasExited)
            ' Kill ends the process without user input. The bar must notice the exit by itself, so
            ' the button is polled with WaitFor rather than asserted at once.
            bar.Process1.Kill()
            Assert.True(WaitFor(Function() bar.btn1_2TaiyakuMain.Enabled))
            ' After exit, both catalogs are gone and HONMON files exist only with an F appended,
            ' which is the protected state named in the test.
            Assert.False(File.Exists(tay & "/jsd/GN/CATALOGS"))
            Assert.False(File.Exists(tay & "/jsd/JE/CATALOGS"))
            Assert.True(File.Exists(tay & "/jsd/GN/GENIUS/DATA/HONMONF"))
            Assert.False(File.Exists(tay & "/jsd/JE/HANDBOOK/DATA/HONMON"))
            Assert.True(File.Exists(tay & "/jsd/JE/HANDBOOK/DATA/HONMONF"))
            Assert.True(bar.btn2_TaiyakuUtility.Enabled)
        End Sub)
    End Sub

    <Fact>
    Public Sub StartingTaiyakuDropsTheMenuAndCopyrightWindowsOfWindow0()
        Dim tay As String = Install() & "/Taiyaku"
        WithBar(Sub(bar)
            bar.対訳君を起動ToolStripMenuItem.PerformClick()
            bar.Process1.Kill()
            WaitFor(Function() bar.btn1_2TaiyakuMain.Enabled)
        End Sub)
        ' The expected lines are the whole of window0 after the run: the [WINDOW] block and two
        ' [DIC_NAME] blocks. The file is read in the system default encoding, as it is written.
        Assert.Equal({"[WINDOW]", "640", "480", "[DIC_NAME]", "ジーニアス英和辞典", "1", "辞書", "[DIC_NAME]", "新実用英語ハンドブック", "4", "辞書"},
                     File.ReadAllLines(tay & "/初期設定/jwin/window0", Text.Encoding.Default))
    End Sub

    <Fact>
    Public Sub CheckAlignRunsWithItsButtonsDisabledUntilItExits()
        Install()
        WithBar(Sub(bar)
            bar.btn1_1CheckAlign.PerformClick()
            Assert.False(bar.Process2.HasExited)
            ' The CheckAlign button and ToolStripMenuItem1 are both expected disabled while
            ' Process2 runs.
            Assert.False(bar.btn1_1CheckAlign.Enabled)
            Assert.False(bar.ToolStripMenuItem1.Enabled)
            bar.Process2.Kill()
            Assert.True(WaitFor(Function() bar.btn1_1CheckAlign.Enabled))
            Assert.True(bar.ToolStripMenuItem2.Enabled)
        End Sub)
    End Sub

    <Fact>
    Public Sub DraggingTheLeftButtonMovesTheBarAndTheCornerSnapsItBack()
        Install()
        WithBar(Sub(bar)
            Dim home As Point = bar.Location
            ' The press is at (5,5), so the first move is 200 right and 300 up of it, and the bar
            ' follows exactly. The second move is 195 left and 290 down of the press point, yet
            ' the bar is expected exactly at home, not near it.
            Raise(bar.btnTayLancher, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Raise(bar.btnTayLancher, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 205, 5 - 300, 0))
            Assert.Equal(New Point(home.X + 200, home.Y - 300), bar.Location)
            Raise(bar.btnTayLancher, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5 - 195, 5 + 290, 0))
            Assert.Equal(home, bar.Location)
        End Sub)
    End Sub

    <Fact>
    Public Sub TheBarShowsOnTopNormallyOrHiddenInTheTray()
        Install()
        WithBar(Sub(bar)
            bar.CTMSI_非表示.PerformClick()
            Assert.False(bar.Visible)
            Assert.True(bar.NotifyIcon1.Visible)
            ' NotifyIcon has no PerformClick, so the double-click is raised through Raise.
            Raise(bar.NotifyIcon1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            Assert.True(bar.Visible)
            Assert.True(bar.TopMost)
            Assert.False(bar.NotifyIcon1.Visible)
            bar.CTSMI_表示1.PerformClick()
            Assert.False(bar.TopMost)
            ' Each display mode is expected to swap context menus: CtMS5_1 on btnTayLancher after
            ' CTSMI_表示1, and CtMS5_2 on btn5_1 after CTMSI_常に表示.
            Assert.Same(bar.CtMS5_1, bar.btnTayLancher.ContextMenuStrip)
            bar.CTMSI_常に表示.PerformClick()
            Assert.True(bar.TopMost)
            Assert.Same(bar.CtMS5_2, bar.btn5_1.ContextMenuStrip)
        End Sub)
    End Sub

    <Fact>
    Public Sub HelpMenusOpenTheirPagesInTheBrowser()
        ' Mono runs the address itself as a program found on the PATH (see stubs/browser), so each
        ' page stands here as a script that logs the name it was run by.
        Dim dest As String = Install()
        Dim log As String = dest & "/browser.log"
        For Each page As String In {"CATSbar/main.html", "usersite/us_index.htm"}
            ' The script's path under bin is the page address, with "http:" as a folder. $0 is
            ' that path, so each log line shows which page was opened.
            Dim script As String = dest & "/bin/http:/www.vendor.example/" & page
            Directory.CreateDirectory(Path.GetDirectoryName(script))
            File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$0"" >> '" & log & "'" & vbLf)
            ' Without the execute bit the script could not be run.
            Process.Start("chmod", "+x " & script).WaitForExit()
        Next
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Prepended so these scripts are found first. PATH is process-wide, so it is restored in
        ' Finally even when an assert fails.
        Environment.SetEnvironmentVariable("PATH", dest & "/bin:" & oldPath)
        Try
            WithBar(Sub(bar)
                bar.ToolStripMenuItem3.PerformClick()
                Assert.True(WaitFor(Function() File.Exists(log)))
                bar.対訳君ユーザーズサイトToolStripMenuItem1.PerformClick()
                ' The first click is confirmed by the log existing and the second by a second
                ' line, which fixes the order checked below.
                Assert.True(WaitFor(Function() File.ReadAllLines(log).Length = 2))
            End Sub)
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        ' 19 is the length of the host prefix with its trailing slash, so Substring leaves each
        ' page path.
        Assert.Equal({"CATSbar/main.html", "usersite/us_index.htm"}, File.ReadAllLines(log).Select(Function(l) l.Substring(l.IndexOf("www.vendor.example/") + 19)))
    End Sub

    <Fact>
    Public Sub QuitClosesTheBar()
        Install()
        WithBar(Sub(bar)
            ' As an earlier look left it when it found a 対訳君 that has since ended.
            GetType(frmA_Start).GetField("taiyakuOpen", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(bar, "Taiyaku")
            bar.btn5_2.PerformClick()
            Assert.True(WaitFor(Function() Not bar.Visible))
            Assert.False(bar.NotifyIcon1.Visible)
        End Sub)
    End Sub

End Class
