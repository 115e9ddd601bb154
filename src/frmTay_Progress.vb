''' <summary>
''' Runs the same three-minute countdown for the ErrorMessage_Tai text and then closes itself. Load
''' places the form and starts a one-second timer. Each Tick rewrites the label and moves the bar up
''' by one until the bar reaches 180.
''' </summary>
Public Class frmTay_Progress

    Private Sub frmTai_Progress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo EHEND_Load
        'フォームの位置を設定
        StartPosition = FormStartPosition.Manual
        ' Moves the form 95 pixels down, while frmCA_Progress moves its form up by the same
        ' amount.
        Me.Location = New Point(Location.X, Location.Y + 95)

        TimerTay.Interval = 1000
        TimerTay.Enabled = Not (TimerTay.Enabled)
        '進捗バーの初期値と最大値を設定する
        ProgressBarTay.Minimum = 0
        ProgressBarTay.Maximum = 183
        '進捗バーの現在値を初期化する
        ProgressBarTay.Value = 0

        '実行

        '実行
        TimerTay.Start()
        Me.Text = "ShutDownTimer"

        Exit Sub

EHEND_Load:
        Exit Sub
    End Sub

    Private Sub TimerTay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTay.Tick
        On Error GoTo EHEND_Tick
        ' True after 180 ticks of 1000 ms, about three minutes after Load.
        If ProgressBarTay.Value = 60 * 3 Then
            TimerTay.Stop()
            Me.Close()
        End If
        ' At Value 130 this shows the 50 seconds left as 0 分 50 秒.
        Label1.Text = ErrorMessage_Tai & vbCrLf & "あと、" & (180 - ProgressBarTay.Value) \ 60 & " 分 " & (180 - ProgressBarTay.Value) Mod 60 & " 秒後に対訳君をシャットダウンします。"

        '進捗バーの現在値を1増やす
        ProgressBarTay.Value = ProgressBarTay.Value + 1

        Exit Sub

EHEND_Tick:
        Exit Sub

    End Sub
End Class
