Imports CATStarterR.Module1
Imports Microsoft.Win32
Imports System.Net.Sockets

''' <summary>The LAN licence check.</summary>
Public Class LicenceTests

    <Fact>
    Public Sub ServerAnswersAQuestionWithThisPcsKeys()
        Install()
        Dim tayKey As RegistryKey = Registry.LocalMachine.OpenSubKey(RegPathTay, True)
        Dim caKey As RegistryKey = Registry.LocalMachine.OpenSubKey(RegPathCA, True)
        ' 22 and 20 characters, the same lengths as the defaults in Module1. They are written
        ' before WithBar, so they are present whenever the bar reads them.
        tayKey.SetValue("ActivationKey", "T-TAIYAKU0123456789ABC")
        caKey.SetValue("ActivationKey", "CHECKALIGN0123456789")
        Dim answer As String = Nothing
        Try
            WithBar(Sub(bar)
                ' The client part finds no PC here and ends; the server part then
                ' listens on this machine's own address, the loopback address here.
                Dim client As TcpClient = Nothing
                WaitFor(Function()
                            Try
                                ' A refused connection throws SocketException, which counts as not
                                ' yet. Polling continues until the server part is listening on
                                ' port 9000.
                                client = New TcpClient("127.0.0.1", 9000)
                                Return True
                            Catch ex As SocketException
                                Return False
                            End Try
                        End Function, 15)
                ' ReadToEnd returns only when the server closes the connection, so the timeout
                ' keeps a silent server from hanging the test.
                client.ReceiveTimeout = 10000
                Dim stream As NetworkStream = client.GetStream()
                Dim question As Byte() = Text.Encoding.ASCII.GetBytes("OTHERPC")
                stream.Write(question, 0, question.Length)
                answer = New StreamReader(stream, Text.Encoding.ASCII).ReadToEnd()
                client.Close()
            End Sub)
        Finally
            ' Removed in Finally because HKEY_LOCAL_MACHINE persists beyond this test. DeleteValue
            ' without the flag throws if the value is already gone.
            tayKey.DeleteValue("ActivationKey")
            caKey.DeleteValue("ActivationKey")
        End Try
        ' The server answers with the Tay key minus its first two characters (20 left) followed by
        ' the whole CA key, 40 characters in all.
        Assert.Equal("TAIYAKU0123456789ABC" & "CHECKALIGN0123456789", answer)
    End Sub

    Private Shared Sub Tick(ByVal timer As Timer)
        ' Calls the protected OnTick directly, so a tick happens without waiting for the interval
        ' and without starting the timer.
        GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub CountdownsShowTheTimeLeftAndCloseAtThreeMinutes()
        ErrorMessage_Tai = "対訳君のライセンス数オーバー"
        ErrorMessage_CA = "CheckAlignのライセンス数オーバー"
        OnUi(Sub()
                Dim tay As New frmTay_Progress
                tay.Show()
                ' Value counts elapsed seconds out of 180: 130 leaves 50, shown as 0 min 50 s, and
                ' 75 leaves 105, shown as 1 min 45 s. At 180 the form is expected to close.
                tay.ProgressBarTay.Value = 130
                Tick(tay.TimerTay)
                Assert.Equal(ErrorMessage_Tai & vbCrLf & "あと、0 分 50 秒後に対訳君をシャットダウンします。", tay.Label1.Text)
                tay.ProgressBarTay.Value = 180
                Tick(tay.TimerTay)
                Assert.False(tay.Visible)

                Dim ca As New frmCA_Progress
                ca.Show()
                ca.ProgressBarCA.Value = 75
                Tick(ca.TimerCA)
                Assert.Equal(ErrorMessage_CA & vbCrLf & "あと、1 分 45 秒後にCheckAlignをシャットダウンします。", ca.Label1.Text)
                ca.ProgressBarCA.Value = 180
                Tick(ca.TimerCA)
                Assert.False(ca.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ViolationMessageShowsTheErrorMessage()
        strErrorMessage = "この対訳君は、同時使用可能なライセンス数を" & vbCrLf & "オーバーしています。"
        Dim label As String = Nothing
        OnUi(Sub()
                Forms.frmB_ViolateMessage.Show()
                ' What the window manager raises when the message comes to the front; Xvfb has none.
                GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Forms.frmB_ViolateMessage, {EventArgs.Empty})
                label = Forms.frmB_ViolateMessage.Label1.Text
            End Sub)
        Assert.Equal(strErrorMessage, label)
    End Sub

End Class
