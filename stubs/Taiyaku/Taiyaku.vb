'スタブ: インストール済みの対訳君 (Taiyaku.exe) の代用品。
'タイトル "Taiyaku" の窓に、自分のフォルダで対訳君が見つけるもの (GENIUS・実用英語のCATALOGSとHONMON、
'初期設定\dicpath と taipath の組) を表示し、閉じられるまで開いている。
'自分のフォルダは、インストーラーが書きスタートバーが読むレジストリの InstallDir から取る
'(スタートバーは strTayPath & "\Taiyaku.exe" で起動するので、Mono では BaseDirectory がその一つ上になる)。
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Lists which data files exist, then the lines of both settings files, which must exist or the
''' read throws.
''' </summary>
Module Taiyaku

    Sub Main()
        Dim strTayPath As String = CStr(Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Taiyaku").GetValue("InstallDir"))
        Dim lines As New List(Of String)
        For Each f As String In {"jsd/GN/CATALOGS", "jsd/GN/GENIUS/DATA/HONMON", "jsd/JE/CATALOGS", "jsd/JE/HAJIMENI/DATA/HONMON", "jsd/JE/HANDBOOK/DATA/HONMON"}
            lines.Add(If(File.Exists(Path.Combine(strTayPath, f)), "あり: ", "なし: ") & f)
        Next
        For Each f As String In {"初期設定/dicpath", "初期設定/taipath"}
            lines.Add("[" & f & "]")
            lines.AddRange(File.ReadAllLines(Path.Combine(strTayPath, f), System.Text.Encoding.Default))
        Next
        Dim frm As New Form With {.Text = "Taiyaku", .Width = 640, .Height = 480}
        frm.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                           .Dock = DockStyle.Fill, .Text = String.Join(vbCrLf, lines)})
        Application.Run(frm)
    End Sub

End Module
