''' <summary>
''' Shows one of two explanation pages in an embedded browser, chosen by the shared value intJT.
''' Value 1 reads the address from DicExplainPath.txt and value 2 from TaiExplainPath.txt, both in
''' the IMAGE folder under strCATSBarPath.
''' </summary>
Public Class frmA1_2xWithDictionary

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmA1_2xWithDictionary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any other intJT value leaves the designer title unchanged and the browser blank.
        Select Case intJT
            Case 1
                ' This title is the same text that frmA1_3y puts on its btnWith button for the
                ' same intJT.
                Me.Text = "辞書について"
                Dim srTema As New System.IO.StreamReader(strCATSBarPath & "\IMAGE\DicExplainPath.txt") '外部ファイル読み込み
                Dim strIN As String '読み込んだ内容を代入する変数

                strIN = srTema.ReadLine '読み込む

                WebBrowser1.Navigate(strIN)
                srTema.Close() '読み込み終了

            Case 2
                Me.Text = "対訳集について"
                Dim srTema As New System.IO.StreamReader(strCATSBarPath & "\IMAGE\TaiExplainPath.txt") '外部ファイル読み込み
                Dim strIN As String '読み込んだ内容を代入する変数

                strIN = srTema.ReadLine '読み込む

                WebBrowser1.Navigate(strIN)
                srTema.Close() '読み込み終了
        End Select


    End Sub
End Class
