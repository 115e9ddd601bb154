'スタブ: インストール済みのCheckAlign (CheckAlign.exe) の代用品。タイトル "[CheckAlign]" の窓を閉じられるまで開いている。
Imports System.Windows.Forms

Module CheckAlign

    Sub Main()
        Application.Run(New Form With {.Text = "[CheckAlign]", .Width = 400, .Height = 200})
    End Sub

End Module
