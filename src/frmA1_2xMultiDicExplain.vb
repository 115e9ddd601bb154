''' <summary>
''' Shows an explanation page in an embedded browser: on load it reads the first line of
''' MultiDicExplain.txt in the IMAGE folder under strTayPath and navigates to it, and the button
''' closes the form.
''' </summary>
Public Class frmA1_2xMultiDicExplain

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmA1_2xMultiDicExplain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim srTema As New System.IO.StreamReader(strTayPath & "\IMAGE\MultiDicExplain.txt") '外部ファイル読み込み
        Dim strIN As String '読み込んだ内容を代入する変数

        ' Only the first line is used as the address, and any further lines are ignored.
        strIN = srTema.ReadLine '読み込む

        WebBrowser1.Navigate(strIN)
        srTema.Close() '読み込み終了
    End Sub
End Class
