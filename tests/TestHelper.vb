Imports System.Threading
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lays out the stand-in install and runs a test's forms on a thread of their own, answering the
''' message boxes that they show.
''' </summary>
Module TestHelper

    Public ReadOnly Root As String = FindRoot()
    ''' <summary>The texts of the message boxes answered (with OK), in order.</summary>
    Public Messages As New List(Of String)

    Private Function FindRoot() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(d, "CATStarterR.slnx"))
            d = Path.GetDirectoryName(d.TrimEnd("/"c))
        Loop
        Return d
    End Function

    ''' <summary>
    ''' Lays the stand-in install out anew with stubs/setup.sh, registering it, and returns its folder.
    ''' The folder stays the same: Mono keeps the registry keys that a process has read in memory.
    ''' </summary>
    Public Function Install() As String
        Dim dest As String = Path.Combine(Path.GetTempPath(), "cats-test")
        If Directory.Exists(dest) Then Directory.Delete(dest, True)
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", """" & Root & "/stubs/setup.sh"" """ & dest & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Assert.Equal(0, p.ExitCode)
        ' What the bar's start reads before any screen opens.
        Module1.intOSVersion = Module1.OsVersion()
        Module1.strCATSBarPath = Module1.InstallFolderReadCATSBar(Nothing)
        Module1.strCAPath = Module1.InstallFolderReadCA(Nothing)
        Module1.strTayPath = Module1.InstallFolderReadTay(Nothing)
        Module1.No0_Main()
        Messages.Clear()
        Return dest
    End Function

    ''' <summary>The lines of one of 対訳君's settings files, read as the program reads them.</summary>
    Public Function Lines(ByVal f As String) As String()
        Return File.ReadAllLines(Module1.strTayPath & f, Text.Encoding.Default)
    End Function

    ''' <summary>The rows of a list, column texts joined by "|".</summary>
    Public Function Rows(ByVal list As ListView) As List(Of String)
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text.TrimEnd()))).ToList()
    End Function

    ''' <summary>Runs body on a new STA thread, so that the forms' default instances are new.</summary>
    Public Sub OnUi(ByVal body As Action)
        Dim err As Exception = Nothing
        Dim onError As ThreadExceptionEventHandler = Sub(sender, e) If err Is Nothing Then err = e.Exception
        AddHandler Application.ThreadException, onError
        Dim t As New Thread(Sub()
                                Dim tm As New System.Windows.Forms.Timer With {.Interval = 100}
                                AddHandler tm.Tick, AddressOf AnswerBoxes
                                tm.Start()
                                Try
                                    body()
                                Catch ex As Exception
                                    err = ex
                                End Try
                                tm.Stop()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) Not o.InvokeRequired).ToList()
                                    f.Dispose()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not t.Join(TimeSpan.FromMinutes(3)) Then err = New TimeoutException("forms still open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text)))
        RemoveHandler Application.ThreadException, onError
        If err IsNot Nothing Then Throw New Exception(err.ToString(), err)
    End Sub

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso Not f.InvokeRequired AndAlso f.Visible Then
                Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(f.Text & ":" & CStr(fld.GetValue(f)))
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>Pumps messages until cond holds or the seconds run out.</summary>
    Public Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until cond()
            If Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>Runs act once from the message loop when cond holds: for what a modal dialog shows.</summary>
    Public Sub WhenReady(ByVal cond As Func(Of Boolean), ByVal act As Action)
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                If cond() Then
                                    tm.Stop()
                                    act()
                                End If
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>
    ''' This thread's visible form of type T, or Nothing: unlike a default instance, it makes none.
    ''' </summary>
    Public Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) Not f.InvokeRequired AndAlso f.Visible)
    End Function

    ''' <summary>
    ''' When the not-found screen (frmA1_3y) shows, adds its title and that of its help page to
    ''' titles, then presses 完了.
    ''' </summary>
    Public Sub AnswerNotFound(ByVal titles As List(Of String))
        WhenReady(Function() Shown(Of frmA1_3y)() IsNot Nothing,
                  Sub()
                      titles.Add(Forms.frmA1_3y.Text)
                      Forms.frmA1_3y.btnWith.PerformClick()
                      ' Its Load reads the address from DicExplainPath.txt or TaiExplainPath.txt; Mono has no engine to show it.
                      If Forms.frmA1_2xWithDictionary.Visible Then titles.Add(Forms.frmA1_2xWithDictionary.Text)
                      Forms.frmA1_2xWithDictionary.Close()
                      Forms.frmA1_3y.btnCompleted.PerformClick()
                  End Sub)
    End Sub

    ''' <summary>A utility screen's work ends back at the hub: every other screen closed, the hub usable.</summary>
    Public Sub AssertBackAtHub()
        Assert.Equal({"対訳君ユーティリティ"}, Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.InvokeRequired AndAlso f.Visible).Select(Function(f) f.Text))
        Assert.True(Forms.frmA1_TaiyakuUtility.Enabled, "the hub is back but disabled")
    End Sub

    ''' <summary>The forms' default instances, as the program's code reaches them.</summary>
    Public ReadOnly Property Forms As Global.CATStarterR.My.MyProject.MyForms
        Get
            Return Global.CATStarterR.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Shows the bar as OnCreateMainForm makes it.</summary>
    Public Function StartBar() As frmA_Start
        Dim bar As frmA_Start = Forms.frmA_Start
        bar.Show()
        WaitFor(Function() False, 1)
        Return bar
    End Function

    ''' <summary>Starts the bar on a thread of its own, runs body with it, then closes it.</summary>
    Public Sub WithBar(ByVal body As Action(Of frmA_Start))
        OnUi(Sub()
                 Dim bar As frmA_Start = StartBar()
                 Try
                     body(bar)
                 Finally
                     CloseBar(bar)
                 End Try
             End Sub)
    End Sub

    ''' <summary>Stops the bar's port 9000 listener, which lives as long as the process, and closes the bar.</summary>
    Public Sub CloseBar(ByVal bar As frmA_Start)
        Dim fld As FieldInfo = GetType(frmA_Start).GetField("server", BindingFlags.NonPublic Or BindingFlags.Instance)
        WaitFor(Function() fld.GetValue(bar) IsNot Nothing, 15)
        If fld.GetValue(bar) IsNot Nothing Then CType(fld.GetValue(bar), Net.Sockets.TcpListener).Stop()
        bar.NotifyIcon1.Visible = False
        bar.Dispose()
    End Sub

End Module
