'スタブ: メーカーのLAN上PC検索ライブラリ(netPCSearchClass)の代用品。
'frmA_Start が ServiceClass を生成し、frmA123_DicSearchR が netPCSearch をImportsするだけなので、中身はない。
Public Class ServiceClass
End Class

Public Class netPCSearch
End Class
