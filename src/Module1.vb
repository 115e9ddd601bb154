Imports Microsoft.Win32

''' <summary>
''' 各フォームが共有する値と、レジストリ・OSを読むルーチン。
''' </summary>
Module Module1

    'インストールディレクトリ
    Public strTayPath As String
    ''' <summary>
    ''' Set from outside this module: InstallFolderReadCA returns a path but does not store it here.
    ''' </summary>
    Public strCAPath As String
    Public strCATSBarPath As String

    'OS (0:8.1以降 1:XP 2:Vista・7・8 3:それ以前)
    Public intOSVersion As Integer

    'ドライブ一覧と数
    Public DriveTable() As String
    ''' <summary>
    ''' No0_Main sets this to DriveTable.Length, so code that assigns DriveTable directly has to set
    ''' it as well, as the tests do.
    ''' </summary>
    Public n0 As Integer

    '辞書・対訳集の検索
    Public strSelectedFolder As String
    Public strOptionSelected As String
    Public intJisho As Integer
    Public intListWidth As Integer
    Public intJT As Integer
    Public blnDicSerchCancel As Boolean = False
    Public blnCompleted As Boolean = False
    Public blnRecoveryOK As Boolean = False

    'ライセンス判定
    Public blnTayViolate As Boolean = False
    Public blnCAViolate As Boolean = False
    Public strErrorMessage As String
    Public ErrorMessage_Tai As String
    Public ErrorMessage_CA As String
    Public ClientMessage As String
    Public jitdebugging As Boolean
    Public strMulti As String
    Public LANCheckTay As String
    Public LANCheckCA As String
    Public PWCheckTay As String
    Public PWCheckCA As String
    Public RegKEY3_Tay As String
    Public RegKEY3_CA As String

    'レジストリのキー (HKEY_LOCAL_MACHINE)
    Public Const RegPathTay As String = "SOFTWARE\Taiyaku"
    Public Const RegPathCA As String = "SOFTWARE\CheckAlign"
    Public Const RegPathCATSBar As String = "SOFTWARE\CATStarterR"

    ''' <summary>
    ''' Maps Environment.OSVersion onto the intOSVersion codes. On NT, 5.1 and 5.2 give 1, 6.0 to
    ''' 6.2 give 2, 6.3 and any later major version give 0, and anything below 5.1 gives 3.
    ''' PlatformID.Unix gives 0, and every other platform gives 3.
    ''' </summary>
    Public Function OsVersion() As Integer
        Dim os As OperatingSystem = Environment.OSVersion
        Select Case os.Platform
            Case PlatformID.Win32NT
                If os.Version.Major = 5 And os.Version.Minor >= 1 Then Return 1 'XP
                If os.Version.Major = 6 And os.Version.Minor <= 2 Then Return 2 'Vista・7・8
                If os.Version.Major > 6 Or (os.Version.Major = 6 And os.Version.Minor >= 3) Then Return 0 '8.1以降
                Return 3
            Case PlatformID.Unix
                Return 0
            Case Else
                Return 3
        End Select
    End Function

    ''' <summary>
    ''' Opens the key read-only under HKEY_LOCAL_MACHINE. It returns Nothing when either the key or
    ''' the value is missing, so callers test for Nothing to pick a default. Non-string values go
    ''' through CStr, so a DWORD 1 comes back as "1".
    ''' </summary>
    Private Function RegRead(ByVal strKey As String, ByVal strName As String) As String
        Dim rKey As RegistryKey = Registry.LocalMachine.OpenSubKey(strKey)
        If rKey Is Nothing Then Return Nothing
        Dim strValue As Object = rKey.GetValue(strName)
        rKey.Close()
        If strValue Is Nothing Then Return Nothing
        Return CStr(strValue)
    End Function

    ''' <summary>
    ''' The strPath argument is not used. The result is Nothing when InstallDir is missing, unlike
    ''' the CA and Tay readers below, which substitute a marker string.
    ''' </summary>
    Public Function InstallFolderReadCATSBar(ByVal strPath As String) As String
        Return RegRead(RegPathCATSBar, "InstallDir")
    End Function

    Public Function InstallFolderReadCA(ByVal strPath As String) As String
        strPath = RegRead(RegPathCA, "InstallDir")
        ' VB string equality treats Nothing and "" alike, so an empty InstallDir value also
        ' becomes "CALess". The ByVal parameter is only reused as a local.
        If strPath = Nothing Then strPath = "CALess"
        Return strPath
    End Function

    ''' <summary>
    ''' Same rule as InstallFolderReadCA: a missing or empty InstallDir under RegPathTay yields
    ''' "TaiyakuLess".
    ''' </summary>
    Public Function InstallFolderReadTay(ByVal strPath As String) As String
        strPath = RegRead(RegPathTay, "InstallDir")
        If strPath = Nothing Then strPath = "TaiyakuLess"
        Return strPath
    End Function

    ''' <summary>
    ''' A missing or empty ActivationKey under RegPathTay yields the fixed default below. Any value
    ''' passed in is discarded.
    ''' </summary>
    Public Function READ_RegKEY3Tay(ByVal strKey As String) As String
        strKey = RegRead(RegPathTay, "ActivationKey")
        If strKey = Nothing Then strKey = "0000000000000000000000"    '22文字
        Return strKey
    End Function

    Public Function READ_RegKEY3CA(ByVal strKey As String) As String
        strKey = RegRead(RegPathCA, "ActivationKey")
        If strKey = Nothing Then strKey = "00000000000000000000"      '20文字
        Return strKey
    End Function

    ''' <summary>
    ''' Only the Tay key is written, and CreateSubKey creates it if needed. Writing
    ''' HKEY_LOCAL_MACHINE throws without the rights for it. SetValue rejects a Nothing value, so
    ''' RegKEY3_Tay must have been filled first, for example by No0_Main.
    ''' </summary>
    Public Sub RegWriter()
        Dim rKey As RegistryKey = Registry.LocalMachine.CreateSubKey(RegPathTay)
        rKey.SetValue("ActivationKey", RegKEY3_Tay)
        rKey.Close()
    End Sub

    ''' <summary>
    ''' Fills the shared licence fields from both registry keys, then rebuilds the drive list; run
    ''' it before anything reads these fields. LANCheck, PWCheck and Multi stay Nothing when absent,
    ''' while the two keys fall back to their defaults.
    ''' </summary>
    Public Sub No0_Main()
        LANCheckTay = RegRead(RegPathTay, "LANCheck")
        PWCheckTay = RegRead(RegPathTay, "PWCheck")
        strMulti = RegRead(RegPathTay, "Multi")
        LANCheckCA = RegRead(RegPathCA, "LANCheck")
        PWCheckCA = RegRead(RegPathCA, "PWCheck")
        ' The current field goes in, but the reader overwrites its parameter, so the result
        ' depends on the registry alone.
        RegKEY3_Tay = READ_RegKEY3Tay(RegKEY3_Tay)
        RegKEY3_CA = READ_RegKEY3CA(RegKEY3_CA)

        '準備のできた固定ドライブ
        Dim lstDrive As New List(Of String)
        ' Keeps only fixed drives that report IsReady, so removable, network, optical and
        ' unmounted drives are skipped. Entries are root paths such as "C:\", or "/" on Unix.
        For Each drv As IO.DriveInfo In IO.DriveInfo.GetDrives()
            If drv.DriveType = IO.DriveType.Fixed AndAlso drv.IsReady Then lstDrive.Add(drv.RootDirectory.FullName)
        Next
        DriveTable = lstDrive.ToArray()
        n0 = DriveTable.Length
    End Sub

End Module
