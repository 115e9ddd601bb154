''' <summary>
''' Counts down three minutes and then closes itself, showing the time left after the
''' ErrorMessage_CA text. Load places the form and starts a one-second timer. Each Tick rewrites the
''' label, moves the bar up by one and closes the form once the bar reaches 180.
''' </summary>
Public Class frmCA_Progress

    Private Sub frmCA_Progress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo EHEND_Load
        'フォームの位置を設定
        StartPosition = FormStartPosition.Manual
        Me.Location = New Point(Location.X, Location.Y - 95)

        TimerCA.Interval = 1000
        TimerCA.Enabled = Not (TimerCA.Enabled)
        '進捗バーの初期値と最大値を設定する
        ProgressBarCA.Minimum = 0
        ' Set above the 180 at which Tick closes the form, so the increment that still runs after
        ' that check (to 181) stays in range.
        ProgressBarCA.Maximum = 183
        '進捗バーの現在値を初期化する
        ProgressBarCA.Value = 0

        '実行

        '実行
        TimerCA.Start()
        Me.Text = "ShutDownTimer"

        Exit Sub

EHEND_Load:
        Exit Sub

    End Sub

    Private Sub TimerCA_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCA.Tick
        On Error GoTo EHEND_Tick

        If ProgressBarCA.Value = 60 * 3 Then
            TimerCA.Stop()
            Me.Close()
        End If
        ' At Value 75 this shows the 105 seconds left as 1 分 45 秒.
        Label1.Text = ErrorMessage_CA & vbCrLf & "あと、" & (180 - ProgressBarCA.Value) \ 60 & " 分 " & (180 - ProgressBarCA.Value) Mod 60 & " 秒後にCheckAlignをシャットダウンします。"

        '進捗バーの現在値を1増やす
        ProgressBarCA.Value = ProgressBarCA.Value + 1

        Exit Sub

EHEND_Tick:
        Exit Sub

    End Sub
End Class
