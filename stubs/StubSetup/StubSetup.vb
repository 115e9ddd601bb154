'スタブ: 対訳君・CheckAlign・スタートバーのインストーラーの代用品。
'インストーラーが書き込むレジストリ値 (HKEY_LOCAL_MACHINE\SOFTWARE\…) を書き込む。アクティベーションキーは書かない。
'使い方: StubSetup <対訳君フォルダ> <CheckAlignフォルダ> <スタートバーのフォルダ>
Imports Microsoft.Win32

''' <summary>
''' Arguments map in order to the three keys, and removing an absent ActivationKey raises nothing.
''' </summary>
Module StubSetup

    Sub Main(ByVal args() As String)
        Dim rKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Taiyaku")
        rKey.SetValue("InstallDir", args(0))
        rKey.SetValue("LANCheck", "00010001")
        rKey.SetValue("PWCheck", "00110011")
        rKey.SetValue("Multi", "0")
        rKey.DeleteValue("ActivationKey", False)
        rKey.Close()
        rKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\CheckAlign")
        rKey.SetValue("InstallDir", args(1))
        rKey.SetValue("LANCheck", "00010001")
        rKey.SetValue("PWCheck", "00110011")
        rKey.DeleteValue("ActivationKey", False)
        rKey.Close()
        rKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\CATStarterR")
        rKey.SetValue("InstallDir", args(2))
        rKey.Close()
    End Sub

End Module
