Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.Threading
Imports CATStarterR.Module1
Imports System.Net.Sockets
Imports System.Text
Imports System.Net
Imports System.IO
Imports System.DirectoryServices
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Http
Imports netPCSearchClass

''' <summary>
''' Runs a small borderless launcher bar that starts Taiyaku.exe and CheckAlign.exe, tracks whether
''' each is running, and enables or disables its buttons and tray menus to match. Load checks the
''' OS, single-instance state and install folders, and refuses to start while either target is
''' already open. When a LAN-check value matches, it starts a background worker that queries every
''' computer in the WinNT directory on TCP port 9000, compares the returned keys with local registry
''' keys, and then listens on port 9000 itself to answer the same query. A match sets blnTayViolate
''' or blnCAViolate, which the Exited handlers and LicenseAndActivateCheck read before enabling
''' buttons again. Launching Taiyaku restores its dictionary files, and Process1_Exited reverses
''' that.
''' </summary>
Public Class frmA_Start

  ''' <summary>
  ''' Height of the screen bounds holding the bar, set in Load and used by the drag handler as the
  ''' threshold for snapping back to the bottom-left corner.
  ''' </summary>
  Dim intH As Integer
  ''' <summary>
  ''' Left-button press point inside btnTayLancher, subtracted in MouseMove so the bar keeps the
  ''' same grab offset while dragged.
  ''' </summary>
  Dim mousePoint As Point

  ''' <summary>
  ''' SourcePath and DestinPath are shared inputs for EPWING_DataRecovery and EPWING_DataProtect;
  ''' callers must set both before each call, because those methods read these fields rather than
  ''' parameters.
  ''' </summary>
  Dim DestinPath As String                                '対象のディレクトリ
  Dim RootPath As String
  Dim intRootLength As Integer
  Dim SourcePath As String                                'データ復活元
  Dim DestinPathOld As String                             '対象のディレクトリ
  Dim strDicName As String
  ''' <summary>
  ''' The three HONMON subpaths are assigned only in btn1_2TaiyakuMain_Click; Process1_Exited relies
  ''' on them still holding those values when Taiyaku exits.
  ''' </summary>
  Dim strGENIUSHONMON As String
  Dim strHAJIMENIHONMON As String
  Dim strHANDBOOKHONMON As String

  Dim blnCancel As Boolean = False               'Cancelフラグ
  ''' <summary>
  ''' Read only by the exit handler: while False, the bar refuses to close if either target program
  ''' is open and blnDicSerchCancel is not set.
  ''' </summary>
  Dim blnStart As Boolean = False
  Dim blnLoaded As Boolean = False               'Mono: ShowInTaskbarの変更でハンドルが作り直されるとLoadが再び呼ばれる

  'RegistrationCheck用
  Dim IPA2 As System.Net.IPAddress
  Dim sKey2s As String
  Dim sKey3s As String


  'BarChanger用
  Dim TayOn As Boolean
  ''' <summary>
  ''' TayOn and CAOn receive the Boolean returned by Process.Start for each launch.
  ''' </summary>
  Dim CAOn As Boolean
  ''' <summary>
  ''' Set to 0 when the bar is shown and 1 when it is hidden to the tray.
  ''' </summary>
  Dim BarStatus As Integer

  'Timer用
  Dim intSeconds As Integer = 0

  '起動を確実にするための確認処理用Value
  Dim taiyakuOpen As String = ""
  ''' <summary>
  ''' These hold the last result of TaiyakuExeClose or CAExeClose: the matching window title while a
  ''' target is running, otherwise "OK". The Exited handlers reset them to "OK".
  ''' </summary>
  Dim CAOpen As String = ""

  'コンピュータ名管理
  Dim MatchPCName As String

  ''' <summary>
  ''' Working area of the primary screen, captured in Load. The bar docks at (0, Rect.Height -
  ''' Height) there and in the drag snap.
  ''' </summary>
  Dim Rect As Rectangle

  Private objMutex As System.Threading.Mutex

  Dim HttpChR As System.Runtime.Remoting.Channels.Http.HttpChannel

  Private WithEvents obj1 As New netPCSearchClass.ServiceClass

  ''' <summary>
  ''' Listener created by the background worker on this machine's first IPv4 address, port 9000. The
  ''' worker blocks on it for the rest of its life.
  ''' </summary>
  Private server As TcpListener

  ''' <summary>
  ''' These delegate types let the Disable methods and CloseMain re-enter themselves through
  ''' Me.Invoke. Relaxed delegate conversion lets them wrap parameterless subs, so the argument
  ''' passed through Invoke is discarded.
  ''' </summary>
  Public Delegate Sub MeShutdown(ByRef Forms As Object)
  Public Delegate Sub btn1_1CheckAlign_Delegate(ByRef buttons As Object)
  Public Delegate Sub btn1_2TaiyakuMain_Delegate(ByRef buttons As Object)
  Public Delegate Sub btn2_TaiyakuUtility_Delegate(ByRef buttons As Object)

  ''' <summary>
  ''' btnTayLancher_MouseDown has no Handles clause, so it is attached here; without it mousePoint
  ''' would stay at (0,0) and dragging would jump the bar by the grab offset.
  ''' </summary>
  Public Sub New()
    InitializeComponent()
    AddHandler btnTayLancher.MouseDown, AddressOf btnTayLancher_MouseDown
  End Sub

  ''' <summary>
  ''' Exit path shared by the button and several tray menu items. Each target is checked in turn. If
  ''' it is running and blnDicSerchCancel is set, it is closed (Taiyaku by CloseMainWindow,
  ''' CheckAlign by Kill). Otherwise, with blnStart False, the user is told to close it first and
  ''' the exit is abandoned. On Error Resume Next makes a failing close call fall through to the
  ''' next step.
  ''' </summary>
  Private Sub btn5_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5_2.Click, CA対訳君スターターの終了ToolStripMenuItem.Click, ToolStripMenuItem17.Click, ToolStripMenuItem33.Click, CA対訳君スターターの終了ToolStripMenuItem1.Click

    '****************************
    'ExeVersion緊急対応：最新版
    '****************************
    On Error Resume Next
    taiyakuOpen = TaiyakuExeClose(taiyakuOpen)

    ' "Taiyaku" comes back only when a process named Taiyaku has a main window titled exactly
    ' that; "OK" means no such window was found.
    If taiyakuOpen = "Taiyaku" Then
      If blnDicSerchCancel = True Then
        Process1.CloseMainWindow()
      Else

        If blnStart = False Then
          MessageBox.Show("対訳君を先に終了させてください。", "対訳君の終了", MessageBoxButtons.OK)
          Exit Sub
        End If

      End If

    End If

    '****************************
    'ExeVersion緊急対応：最新版
    '****************************
    CAOpen = CAExeClose(CAOpen)

    If CAOpen = "CheckAlign" Then

      If blnDicSerchCancel = True Then
        ' Kill ends CheckAlign immediately, whereas Taiyaku above is only asked to close through
        ' its main window.
        Process2.Kill()
      Else
        If blnStart = False Then
          MessageBox.Show("CheckAlignを先に終了させてください。", "CheckAlignの終了", MessageBoxButtons.OK)
          Exit Sub
        End If

      End If

    End If
    ' The tray icon is hidden before closing so it does not stay in the notification area after
    ' the process ends.
    NotifyIcon1.Visible = False
    Me.Close()

  End Sub
#Region "ProcessID検出：Tayaku.exe"
  '****************************
  'ExeVersion緊急対応：最新版
  '****************************
  Public Shared Function TaiyakuExeClose(ByVal taiyakuOpen As String)
    ' Every process named Taiyaku is scanned, stopping at the first whose main window title is
    ' "Taiyaku". The incoming argument is overwritten, so only the return value matters. If
    ' matching processes exist but none has that title, the last title seen is returned, so
    ' callers comparing against "OK" treat such a process as open. The function has no declared
    ' type and returns Object.
    taiyakuOpen = ""
    For Each ptym As Process In System.Diagnostics.Process.GetProcessesByName("Taiyaku")
      taiyakuOpen = ptym.MainWindowTitle
      If taiyakuOpen = "Taiyaku" Then Exit For
    Next ptym

    ' A run with no Taiyaku processes, or one whose last window title is empty, is reported as
    ' "OK".
    If taiyakuOpen = "" Then taiyakuOpen = "OK"
    Return taiyakuOpen
  End Function
#End Region
#Region "ProcessID検出：CheckAlign.exe"
  '****************************
  'ExeVersion緊急対応：最新版
  '****************************
  Public Shared Function CAExeClose(ByVal CAOpen As String)
    ' Mid is 1-based, so this compares characters 2 to 11 of each CheckAlign window title with
    ' "CheckAlign". For example, "*CheckAlign - file" yields "CheckAlign", while a title starting
    ' with "CheckAlign" yields "heckAlign " and does not match.
    CAOpen = ""
    For Each ptyc As Process In System.Diagnostics.Process.GetProcessesByName("CheckAlign")
      CAOpen = Mid(ptyc.MainWindowTitle, 2, 10)
      If CAOpen = "CheckAlign" Then Exit For
    Next ptyc
    ' As with Taiyaku, no processes or an empty last title gives "OK", and any other non-matching
    ' title is returned as it is.
    If CAOpen = "" Then CAOpen = "OK"
    Return CAOpen
  End Function
#End Region

  ''' <summary>
  ''' Startup checks run in a fixed order: OS, duplicate instance, install folders, Taiyaku data
  ''' files, then already-running targets. Each failure shows a message, calls Application.Exit and
  ''' leaves the handler at once, because Application.Exit does not stop the rest of this method
  ''' from running.
  ''' </summary>
  Private Sub frmA_Start_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    On Error GoTo 0
    If blnLoaded Then Exit Sub
    blnLoaded = True
    ' Only OsVersion codes 0, 1 and 2 are accepted; any other code stops startup.
    intOSVersion = OsVersion()
    Select Case intOSVersion
      Case 0       '8.1以降
      Case 1       'XP
      Case 2       'Vista
      Case Else    'Win2000以前、または韓国語など
        MessageBox.Show("OS不適合です！処理を中断します。")
        Application.Exit()
        Exit Sub
    End Select


    'CA対訳君スタートバーの二重起動防止コード
    Dim strExe As String = Process.GetCurrentProcess().ProcessName
    ' The count includes this process, so a length above 1 means another process with the same
    ' name is running. A different executable with the same process name would also block startup.
    Dim ProcessList() As Process = Process.GetProcessesByName(strExe)
    If ProcessList.Length > 1 Then
      'すでに起動していると判断する
      MessageBox.Show("このプログラムは、すでに起動しています。二重起動はできません!", "STARTBarの起動", MessageBoxButtons.OK)
      Application.Exit()
      Exit Sub
    End If

    '表示する
    Me.ShowInTaskbar = True       'ＯＳがVistaの場合(タスクバーボタンのエラー表示)

    'このプロジェクトのデバッグ時だけ有効
    jitdebugging = True

    'CATSStarterのインストールディレクトリをレジストリ変数へ
    '****************************
    'ExeVersion緊急対応：最新版
    '****************************
    strCATSBarPath = InstallFolderReadCATSBar(strCATSBarPath)
    ' In Visual Basic, comparing a String with Nothing by = is also True for an empty string, so
    ' an empty registry value stops startup too.
    If strCATSBarPath = Nothing Then
      MessageBox.Show("インストールディレクトリが読み取れないため、" & vbCr & "プログラムを起動できません！" _
                                    , "スタート画面の起動:CATSBar", MessageBoxButtons.OK)
      Application.Exit()
      Exit Sub
    End If

    'CAのインストールディレクトリをレジストリ変数へ
    strCAPath = Module1.InstallFolderReadCA(strCAPath)

    '対訳君のインストールディレクトリをレジストリ変数へ
    strTayPath = Module1.InstallFolderReadTay(strTayPath)

    '片方のソフトしか所有していない場合、Lessが入る
    If strTayPath = "TaiyakuLess" And strCAPath = "CALess" Then
      MessageBox.Show(" 対訳君もCheckAlignも共に使用できません。" & vbCrLf & _
                              "このプログラムは起動できません。", "スタート画面の起動:CATStartbar", MessageBoxButtons.OK)
      Application.Exit()
      Exit Sub
    End If

    ' The install-folder readers return "CALess" or "TaiyakuLess" when a product is missing. If
    ' both are missing, startup has already stopped; otherwise the missing product's buttons are
    ' disabled and a tray menu without it is selected.
    If strCAPath = "CALess" Then
      btn1_1CheckAlign.Enabled = False
      NotifyIcon1.ContextMenuStrip = CTMS5_CAOFF 'タスクトレイ右クリックMenu再設定
    End If

    '---------------------------------
    Select Case strTayPath
      Case "TaiyakuLess"
        btn1_2TaiyakuMain.Enabled = False
        btn2_TaiyakuUtility.Enabled = False
        NotifyIcon1.ContextMenuStrip = CTMS5_TaiOFF
      Case Else

        '________________________________
        'Tayaku初期設定確認作業
        If System.IO.Directory.Exists(strTayPath & "\初期設定") = False Then
          MessageBox.Show(" EPWING辞書の初期化作業中にエラーが起りました。" & vbCr & _
                                  "初期設定フォルダが有りません。終了します。", "スタート画面の起動", MessageBoxButtons.OK)
          Application.Exit()
          Exit Sub
        End If
        If System.IO.Directory.Exists(strTayPath & "\IMAGE") = False Then
          MessageBox.Show(" EPWING辞書の初期化作業中にエラーが起りました。" & vbCr & _
                                  "IMAGEフォルダが有りません。終了します。", "スタート画面の起動", MessageBoxButtons.OK)
          Application.Exit()
          Exit Sub
        End If

        ' Taiyaku needs the 初期設定 and IMAGE folders plus dicpathAlter and dicpath. Missing any one
        ' of the four stops startup before the bar is shown.
        Dim dicpathAlterF, dicpathF As String
        dicpathAlterF = strTayPath & "\IMAGE\" & "dicpathAlter"
        If System.IO.File.Exists(dicpathAlterF) = False Then
          MessageBox.Show(" EPWING辞書の初期化作業中にエラーが起りました。" & vbCr & _
                                  "dicpathAlterが有りません。終了します。", "スタート画面の起動", MessageBoxButtons.OK)
          Application.Exit()
          Exit Sub
        End If

        dicpathF = strTayPath & "\初期設定\" & "dicpath"
        If System.IO.File.Exists(dicpathF) = False Then
          MessageBox.Show(" EPWING辞書の初期化作業中にエラーが起りました。" & vbCr & _
                                  "dicpathが有りません。終了します。", "スタート画面の起動", MessageBoxButtons.OK)
          Application.Exit()
          Exit Sub
        End If

    End Select

    '---------------------------------
    'タスクトレイ右クリックMenu再設定
    NotifyIcon1.ContextMenuStrip = CTMS5_1_2

    No0_Main() '対訳君ユーティリティのRegistory参照が一部含まれている
    If strMulti = "1" Then
      READ_RegKEY3CA(RegKEY3_Tay)
      If RegKEY3_Tay <> "0" Then
        'RegistryへActivationKeyを書き込む
        RegWriter()
      End If
    End If
    ' Both targets are checked again, and the name fragments are set only for the running ones.
    ' They make up the text of the message that blocks startup.
    taiyakuOpen = TaiyakuExeClose(taiyakuOpen)
    Dim msgTayvariable As String = Nothing
    If taiyakuOpen = "Taiyaku" Then
      msgTayvariable = "対訳君 "
    End If

    CAOpen = CAExeClose(CAOpen)
    Dim msgCAvariable As String = Nothing
    If CAOpen = "CheckAlign" Then
      msgCAvariable = "CheckAlign "
    End If
    '+++++++++++++++++++++++++++++ Activate版の調整 +++++++++++++++++++++++++++++++

    If strCAPath = "CALess" Then
      ' With CheckAlign not installed, only a running Taiyaku blocks startup; otherwise either
      ' program running blocks it.
      If taiyakuOpen <> "OK" Then
        MessageBox.Show(msgTayvariable & " が既に立ち上がっています。" & vbCrLf & _
                                msgTayvariable & " を終了してから、このスタートメニューを" & vbCrLf & _
                                  "起動してください。", "対訳君の二重起動防止", MessageBoxButtons.OK)
        Application.Exit()
        Exit Sub
      End If
    Else
      If CAOpen <> "OK" Or taiyakuOpen <> "OK" Then
        MessageBox.Show(msgTayvariable & "・" & msgCAvariable & " が既に立ち上がっています。" & vbCrLf & _
                        msgTayvariable & "・" & msgCAvariable & " を終了してから、" & vbCrLf & _
                        "このスタートメニューを起動してください。", "CheckAlign と 対訳君の二重起動防止", MessageBoxButtons.OK)
        Application.Exit()
        Exit Sub
      End If


    End If
    '視覚効果を有効にする
    Application.EnableVisualStyles()

    ' The bar stays invisible while it is resized and moved, and becomes visible again only after
    ' it is docked and set topmost.
    Me.Opacity = 0
    Me.ShowInTaskbar = False

    ' The bar is 290 by 30 and docked at the left edge of the working area's bottom. For example,
    ' a working height of 1040 puts it at Y = 1010.
    Me.Height = 30
    Me.Width = 290
    Rect = Screen.PrimaryScreen.WorkingArea

    ' Screen.GetBounds gives the full screen height, including the taskbar, unlike Rect, which is
    ' the working area.
    intH = Screen.GetBounds(Me).Height

    'フォームのスタート時の表示位置を指定する
    Me.StartPosition = FormStartPosition.Manual
    'フォームの表示位置を決める
    Me.Location = New Point(0, (Rect.Height - Me.Height))
    '最前面に表示
    Me.TopMost = True
    btn5_1.ContextMenuStrip = CtMS5_2
    btnTayLancher.ContextMenuStrip = CtMS5_2
    Me.Opacity = 100

    BarStatus = 0

    ' The network scan and the port-9000 responder run only when one of the LAN-check values
    ' equals "00010001". Otherwise this machine neither queries others nor answers them.
    If LANCheckTay = "00010001" Or LANCheckCA = "00010001" Then
      BackgroundWorker1.RunWorkerAsync()
    End If

  End Sub

  ''' <summary>
  ''' Runs on a worker thread in two phases. First, a one-pass scan of every computer in every
  ''' domain and workgroup. Then an endless responder loop on port 9000. Because the listener starts
  ''' only after the scan, this machine cannot answer its own query during the scan. Button changes
  ''' go through the Disable methods, which marshal onto the UI thread.
  ''' </summary>
  Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
    'ドメイン全体＆ワークグループ全体から、対訳君・CheckAlignを立ち上げているPCを探す工程
    Dim CName As String = System.Net.Dns.GetHostName.ToUpper

    Dim sKey As String
    Dim sKey2s, sKey3s As String
    Dim sKeyF As String
    sKey2s = Nothing
    sKey3s = Nothing
    sKeyF = Nothing

    Try
      ' The children of the "WinNT:" root are the visible domains and workgroups. Each one's name,
      ' schema class and ADSI path goes into one row of wPath, which has rows 0 to 30.
      Dim entPC As System.DirectoryServices.DirectoryEntry = New System.DirectoryServices.DirectoryEntry("WinNT:")
      Dim entPCe As IEnumerator = entPC.Children.GetEnumerator()

      Dim wPath(,) As String
      ReDim wPath(30, 2)
      Dim iW As Integer = 0
      Dim iW2 As Integer = 0
      Dim iW3 As Integer = 0

      While entPCe.MoveNext
        entPC = CType(entPCe.Current, System.DirectoryServices.DirectoryEntry)
        wPath(iW, 0) = entPC.Name 'Name -- System.String
        wPath(iW, 1) = entPC.SchemaClassName 'Domain   TypeName -- System.String
        wPath(iW, 2) = entPC.Path 'Path -- System.String
        iW = iW + 1
      End While
      ' iW3 becomes the index of the last filled wPath row, and iW is reused as the computer
      ' counter.
      iW3 = iW - 1
      iW = 0

      Dim DomainPCName() As String
      ReDim DomainPCName(100)
      Dim DomainPCWorkName As String
      DomainPCWorkName = ""

      ' Each domain or workgroup path is opened and its children enumerated. Only entries whose
      ' schema class is "Computer" are kept, up to indexes 0 to 100 of DomainPCName.
      ' DomainPCWorkName builds a numbered list such as CrLf & "1_PCNAME".
      For iW2 = 0 To iW3
        Dim xPC1 As System.DirectoryServices.DirectoryEntry _
         = New System.DirectoryServices.DirectoryEntry(wPath(iW2, 2))
        Dim xPCE1 As IEnumerator

        Try
          xPCE1 = xPC1.Children.GetEnumerator()
          While xPCE1.MoveNext
            Dim xPC2 As System.DirectoryServices.DirectoryEntry = CType(xPCE1.Current, System.DirectoryServices.DirectoryEntry)
            If xPC2.SchemaClassName = "Computer" Then

              'PCごとに、番号_PC名
              DomainPCName(iW) = xPC2.Name
              DomainPCWorkName = DomainPCWorkName & vbCrLf & CStr(iW + 1) & "_" & DomainPCName(iW)
              iW = iW + 1
            End If
          End While

        Finally
          'myenm を使ったら、必ずDisposeする
          If TypeOf xPCE1 Is IDisposable Then
            ' The enumerator is disposed in Finally so the directory connection behind it is
            ' released even when the enumeration throws.
            CType(xPCE1, IDisposable).Dispose()
          End If
        End Try

      Next

      ' Trims DomainPCName to exactly the computers found, so the query loop below visits each one
      ' once.
      ReDim Preserve DomainPCName(iW - 1)
      Dim sPC As Integer = 0

      For sPC = 0 To DomainPCName.GetUpperBound(0)

        Try

          ' For each computer, a connection is made to port 9000 on all its resolved addresses.
          ' The computer's own name is sent in ASCII, and one reply of up to 1001 bytes is read. A
          ' refused connection, timeout or short reply throws and is caught at the bottom, which
          ' moves on to the next computer.
          Dim objScope As System.Net.Sockets.TcpClient = New System.Net.Sockets.TcpClient
          objScope.Connect(System.Net.Dns.GetHostAddresses(DomainPCName(sPC)), 9000) 'CheckAlignのIP(CLIENT)
          Dim nwsScope2 As NetworkStream = objScope.GetStream 'CheckAlignのIP(CLIENT)
          Dim bytSendScope2 As [Byte]() = Encoding.ASCII.GetBytes(DomainPCName(sPC))
          nwsScope2.Write(bytSendScope2, 0, bytSendScope2.Length)
          '----------------------------------------------------------------------------------------------------------------------------------
          'Timeoutの可能性も有り。その場合は、ExceptionによるDom/WG探しの終了と同じ。
          '==================================================================================================================================
          Dim nwsScope As NetworkStream = objScope.GetStream 'CheckAlignのIP(SERVER)
          Dim bytScope(1000) As [Byte]
          nwsScope.Read(bytScope, 0, bytScope.Length)
          ' The whole buffer is decoded, not just the bytes read. The responder below sends 40
          ' characters: characters 0 to 19 are the peer's Taiyaku key slice and 20 to 39 its
          ' CheckAlign key.
          Dim strScope As String = Encoding.ASCII.GetString(bytScope, 0, bytScope.Length)
          sKey = strScope.Substring(0, 20)
          sKey2s = strScope.Substring(20, 20)
          'PCを指定して相手にデータを見に行く
          If strCAPath <> "CALess" Then
            If sKey2s <> "00000000000000000000" Then

              If blnCAViolate = False Then
                If LANCheckCA = "00010001" Then
                  Select Case PWCheckCA
                    Case "10111011"
                      Try
                        blnCAViolate = True
                        CAOpen = CAExeClose(CAOpen)

                        ' If CheckAlign is running here, a modal progress form is shown before
                        ' Process2 is killed. If Kill throws, for example because Process2 never
                        ' started, the button is disabled instead. If CheckAlign is not running,
                        ' the button is disabled and the violation message is shown.
                        If CAOpen = "CheckAlign" Then
                          ErrorMessage_CA = "このCheckAlignは、同時使用可能なライセンス数をオーバーして使用されています。起動ボタンは使用出来なくなります。" & _
                                        vbCrLf & "Thread１：" & DomainPCName(sPC)
                          Dim frmCA_ProgressS As New frmCA_Progress 'スタート画面 
                          frmCA_ProgressS.ShowDialog()
                          Try
                            Process2.Kill()
                          Catch

                            'プロセスが殺せない場合（既にプロセスを切っていてExceptionとならないレベル）の処理
                            btn1_1CheckAlign_Disable()
                          End Try
                        Else
                          btn1_1CheckAlign_Disable()

                          strErrorMessage = "このCheckAlignは、同時使用可能なライセンス数を" & vbCrLf & "オーバーしています。起動ボタンは使用出来なくなります。" & vbCrLf & "Thread１：" & DomainPCName(sPC)
                          frmB_ViolateMessage.ShowDialog()
                        End If
                      Catch ex3 As Exception
                      End Try

                    Case "00110011"
                      Try
                        ' The local CheckAlign key is read from the registry and compared with
                        ' characters 20 to 39 of the peer's reply.
                        RegKEY3_CA = READ_RegKEY3CA(RegKEY3_CA)

                        If RegKEY3_CA <> "00000000000000000000" Then

                          sKey3s = RegKEY3_CA

                          If sKey3s = sKey2s Then
                            blnCAViolate = True
                            CAOpen = CAExeClose(CAOpen)

                            If CAOpen = "CheckAlign" Then
                              ErrorMessage_CA = "このCheckAlignは、同時使用可能なライセンス数をオーバーして使用されています。起動ボタンは使用出来なくなります。" & _
                                            vbCrLf & "Thread１：" & DomainPCName(sPC)
                              Dim frmCA_ProgressS As New frmCA_Progress 'スタート画面 
                              frmCA_ProgressS.ShowDialog()
                              Try
                                Process2.Kill()
                              Catch

                                'プロセスが殺せない場合（既にプロセスを切っていてExceptionとならないレベル）の処理
                                btn1_1CheckAlign_Disable()
                              End Try
                            Else
                              btn1_1CheckAlign_Disable()
                              strErrorMessage = "このCheckAlignは、同時使用可能なライセンス数を" & vbCrLf & "オーバーしています。起動ボタンは使用出来なくなります。" & vbCrLf & "Thread１：" & DomainPCName(sPC)
                              frmB_ViolateMessage.ShowDialog()
                            End If
                          End If
                        End If
                      Catch ex2 As Exception
                      End Try
                  End Select
                End If

              End If 'blnCAViolate=Trueを集約

            End If
          End If

          'ここまで
          '------------------------------------------------------------------------------------------------------------------

          If strTayPath <> "TaiyakuLess" Then
            ' The Taiyaku check mirrors the CheckAlign one and uses the first 20 characters of the
            ' reply (sKey), which hold the peer's Taiyaku key slice.
            If blnTayViolate = False Then
              If LANCheckTay = "00010001" Then
                Select Case PWCheckTay
                  Case "10111011"
                    blnTayViolate = True

                    taiyakuOpen = TaiyakuExeClose(taiyakuOpen)

                    If taiyakuOpen = "Taiyaku" Then
                      ErrorMessage_Tai = "この対訳君は、同時使用可能なライセンス数をオーバーして使用されています。起動ボタンは使用出来なくなります。" & _
                                    vbCrLf & "Thread１：" & DomainPCName(sPC)
                      Dim frmTayProgress1 As New frmTay_Progress 'スタート画面 
                      frmTayProgress1.ShowDialog()
                      Try
                        ' CloseMainWindow only asks Taiyaku to exit. When it does, Process1_Exited
                        ' keeps the Taiyaku controls disabled because blnTayViolate is already
                        ' set.
                        Process1.CloseMainWindow()
                      Catch
                        'プロセスが殺せない場合（既にプロセスを切っていてExceptionとならないレベル）の処理
                        btn1_2TaiyakuMain_Disable()
                        btn2_TaiyakuUtility_Disable()
                      End Try
                    Else
                      btn1_2TaiyakuMain_Disable()
                      btn2_TaiyakuUtility_Disable()
                      strErrorMessage = "この対訳君は、同時使用可能なライセンス数を" & vbCrLf & "オーバーしています。起動ボタンは使用出来なくなります。" & vbCrLf & "Thread１：" & DomainPCName(sPC)
                      frmB_ViolateMessage.ShowDialog()
                    End If
                  Case "00110011"
                    Try
                      Dim sKey1 As String = Nothing
                      RegKEY3_Tay = READ_RegKEY3Tay(sKey1)
                      ' Characters 2 to 21 of the 22-character local key are compared. This is the
                      ' same slice the responder sends, so matching keys on two machines compare
                      ' equal.
                      sKey3s = RegKEY3_Tay.Substring(2, 20)

                      If sKey3s <> "00000000000000000000" Then
                        If sKey3s = sKey Then
                          blnTayViolate = True

                          taiyakuOpen = TaiyakuExeClose(taiyakuOpen)
                          If taiyakuOpen = "Taiyaku" Then
                            ErrorMessage_Tai = "この対訳君は、同時使用可能なライセンス数をオーバーして使用されています。起動ボタンは使用出来なくなります。" & _
                                           vbCrLf & "Thread１：" & DomainPCName(sPC)
                            Dim frmTayProgress1 As New frmTay_Progress 'スタート画面 
                            frmTayProgress1.ShowDialog()
                            Try
                              Process1.CloseMainWindow()
                            Catch
                              'プロセスが殺せない場合（既にプロセスを切っていてExceptionとならないレベル）の処理
                              btn1_2TaiyakuMain_Disable()
                              btn2_TaiyakuUtility_Disable()
                            End Try
                          Else
                            btn1_2TaiyakuMain_Disable()
                            btn2_TaiyakuUtility_Disable()
                            strErrorMessage = "この対訳君は、同時使用可能なライセンス数を" & vbCrLf & "オーバーしています。起動ボタンは使用出来なくなります。" & vbCrLf & "Thread１：" & DomainPCName(sPC)
                            frmB_ViolateMessage.ShowDialog()
                          End If
                        End If
                      End If

                    Catch ex5 As Exception
                      ' This branch reports its exception; the other check branches swallow theirs
                      ' silently.
                      MessageBox.Show(ex5.Message)
                    End Try
                End Select
              End If 'blnTayViolate=Trueを集約

            End If
          End If

        Catch ex As Exception
        End Try
      Next sPC


    Catch ex1 As Exception
      ' 全部に対してtry catchを仕掛けておく
    End Try

    'SERVERと、呼び出されて値を返す処理
    If blnTayViolate = True And blnCAViolate = True Then
      'タスクトレイ右クリックMenu再設定
      NotifyIcon1.ContextMenuStrip = CtMS5_BothOff
    End If

    ' The listener binds to the first IPv4 address of this host. If there is none, IPA2 stays
    ' Nothing, the constructor throws and its message is shown. AcceptTcpClient then fails on
    ' Nothing, and the outer Catch ends the worker.
    Try
      Dim ipHostName As String = System.Net.Dns.GetHostName
      Dim ipHostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(ipHostName)
      Dim IPA As System.Net.IPAddress
      For Each IPA In ipHostEntry.AddressList
        If IPA.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
          IPA2 = IPA
          Exit For
        End If
      Next

      server = New System.Net.Sockets.TcpListener(IPA2, 9000)
      server.Start()

    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try

    Try
      ' One request is served at a time: read the peer's message, reply with 40 ASCII characters,
      ' close. Any exception, such as a broken stream, ends the loop and the worker, after which
      ' this machine stops answering.
      While True

        Dim client As TcpClient = server.AcceptTcpClient
        Dim stream As NetworkStream = client.GetStream
        Dim byteBuffer(1000) As Byte
        Dim intLen As Integer = stream.Read(byteBuffer, 0, byteBuffer.Length)
        Dim msg As String = System.Text.Encoding.ASCII.GetString(byteBuffer, 0, intLen)

        sKeyF = msg  '依頼してきたコンピュータ名が入る

        stream = client.GetStream
        ' The placeholders keep the reply length fixed. Taiyaku uses 22 characters so Substring(2,
        ' 20) succeeds, and CheckAlign uses 20, giving 20 + 20 = 40.
        If strTayPath = "TaiyakuLess" Then
          RegKEY3_Tay = "0000000000000000000000"    '22文字
        Else
          RegKEY3_Tay = READ_RegKEY3Tay(RegKEY3_Tay)
        End If
        If strCAPath = "CALess" Then
          RegKEY3_CA = "00000000000000000000"     '20文字
        Else
          RegKEY3_CA = READ_RegKEY3CA(RegKEY3_CA)
        End If
        sKey3s = RegKEY3_Tay.Substring(2, 20) & RegKEY3_CA
        Dim byteBuffer2 As Byte() = System.Text.Encoding.ASCII.GetBytes(sKey3s)
        stream.Write(byteBuffer2, 0, byteBuffer2.Length)
        client.Close()
      End While
    Catch ex7 As Exception
    End Try

  End Sub

  ''' <summary>
  ''' Called from a worker thread, it sets blnDicSerchCancel and then re-invokes itself on the UI
  ''' thread, where the form is closed.
  ''' </summary>
  Private Sub CloseMain()
    If Me.InvokeRequired = True Then
      blnDicSerchCancel = True

      Dim MeD As New MeShutdown(AddressOf CloseMain)

      Dim args(0) As Object
      args(0) = Me

      Me.Invoke(MeD, args)

    Else

      Me.Close()

    End If
  End Sub

  ''' <summary>
  ''' Off the UI thread, this re-runs itself through Me.Invoke; the inverted Enabled value passed as
  ''' the argument is discarded by the relaxed delegate. On the UI thread it disables the main
  ''' Taiyaku button.
  ''' </summary>
  Private Sub btn1_2TaiyakuMain_Disable()
    On Error GoTo 0
    If Me.InvokeRequired = True Then
      Dim btn1_2TaiyakuMain_DelegateF As New btn1_2TaiyakuMain_Delegate(AddressOf btn1_2TaiyakuMain_Disable)

      Dim args(0) As Object
      args(0) = Not btn1_2TaiyakuMain.Enabled

      Me.Invoke(btn1_2TaiyakuMain_DelegateF, args)
    Else
      btn1_2TaiyakuMain.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' Like btn1_2TaiyakuMain_Disable, but it also switches the tray to the menu without Taiyaku.
  ''' </summary>
  Private Sub btn2_TaiyakuUtility_Disable()
    On Error GoTo 0
    If Me.InvokeRequired = True Then
      Dim btn2_TaiyakuUtility_DelegateF As New btn2_TaiyakuUtility_Delegate(AddressOf btn2_TaiyakuUtility_Disable)

      Dim args(0) As Object
      args(0) = Not btn2_TaiyakuUtility.Enabled

      Me.Invoke(btn2_TaiyakuUtility_DelegateF, args)
    Else
      btn2_TaiyakuUtility.Enabled = False
      'Menuを再設定する
      NotifyIcon1.ContextMenuStrip = CTMS5_TaiOFF
    End If
  End Sub

  ''' <summary>
  ''' Same marshalling pattern for the CheckAlign button, which also switches the tray to the menu
  ''' without CheckAlign.
  ''' </summary>
  Private Sub btn1_1CheckAlign_Disable()
    If Me.InvokeRequired = True Then

      Dim btn1_1CheckAlign_DelegateF As New btn1_1CheckAlign_Delegate(AddressOf btn1_1CheckAlign_Disable)

      Dim args(0) As Object
      args(0) = Not btn1_1CheckAlign.Enabled

      Me.Invoke(btn1_1CheckAlign_DelegateF, args)

    Else
      btn1_1CheckAlign.Enabled = False
      'Menuを再設定する
      NotifyIcon1.ContextMenuStrip = CTMS5_CAOFF
    End If
  End Sub

  Private Sub MessageSend(ByVal msg As String)
    Dim Ent1 As New netPCSearchClass.ServiceClass

  End Sub

  Private Sub obj1_CalledClient(ByVal msg As String)

    ClientMessage = msg

  End Sub

  ''' <summary>
  ''' Launch sequence: clean the window0 settings, restore the GENIUS data, restore the 実用英語 data,
  ''' then start Taiyaku.exe. SourcePath and DestinPath are set before each restore because
  ''' EPWING_DataRecovery reads them. EnableRaisingEvents is needed so Process1_Exited fires and
  ''' reverses the restore.
  ''' </summary>
  Private Sub btn1_2TaiyakuMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1_2TaiyakuMain.Click, 対訳君を起動ToolStripMenuItem.Click, ToolStripMenuItem19.Click
    On Error Resume Next

    '--------------------------------------------------------
    EPWINGERROR()
    strDicName = "GENIUS"
    SourcePath = strTayPath & "\lanvato\GN\SYSGN.dat"
    DestinPath = strTayPath & "\jsd\GN"
    ' These subpaths are set only here, so Process1_Exited depends on this handler having run
    ' first.
    strGENIUSHONMON = "\GENIUS\DATA\HONMON"

    strHAJIMENIHONMON = "\HAJIMENI\DATA\HONMON"
    strHANDBOOKHONMON = "\HANDBOOK\DATA\HONMON"
    ' For GENIUS this copies SYSGN.dat to jsd\GN\CATALOGS and renames GENIUS\DATA\HONMONF back to
    ' HONMON.
    EPWING_DataRecovery(strDicName)

    strDicName = "実用英語"
    SourcePath = strTayPath & "\lanvato\JE\SYSJE.dat"
    DestinPath = strTayPath & "\jsd\JE"

    EPWING_DataRecovery(strDicName)

    Process1.StartInfo.FileName = strTayPath & "\Taiyaku.exe"
    Process1.EnableRaisingEvents = True

    TayOn = Process1.Start()

    btn1_2TaiyakuMain.Enabled = False
    対訳君を起動ToolStripMenuItem.Enabled = False
    ToolStripMenuItem19.Enabled = False
    btn2_TaiyakuUtility.Enabled = False
    対訳君ユーティリティToolStripMenuItem.Enabled = False
    ToolStripMenuItem20.Enabled = False

  End Sub

  ''' <summary>
  ''' Rewrites window0 without any [DIC_NAME] block whose fourth line is "メニュー" or "著作権". Such a
  ''' block's header and the next three lines are dropped and all other lines are kept in order. On
  ''' Error GoTo 0 lets failures propagate, and the caller's Resume Next then skips the rest of this
  ''' method.
  ''' </summary>
  Private Sub EPWINGERROR()

    On Error GoTo 0
    Dim strADDTITLE As String
    strADDTITLE = "window0"

    Dim strPath As String = strTayPath & "\初期設定\jwin\window0"
    File.SetAttributes(strPath, FileAttributes.Normal)
    Dim sReader As New StreamReader(strPath, System.Text.Encoding.Default)
    Dim strData(200) As String

    Dim i As Integer = 0

    Dim RecordCount As Integer
    Dim strLine As String = sReader.ReadLine

    While strLine IsNot Nothing
      ' The buffer starts with 201 slots and doubles when the index reaches the upper bound (200
      ' becomes 400). At least one slot after the last line is Nothing, which ends the scan below.
      If i = UBound(strData) Then ReDim Preserve strData(i * 2)
      strData(i) = strLine
      strLine = sReader.ReadLine

      i = i + 1

    End While

    sReader.Close()

    Dim str() As String

    ReDim str(i)

    RecordCount = 0

    Dim ins As Integer = 0

    Dim Turn As Integer = 0
    Dim bln As Boolean = False

    ' Worked example: the lines "[DIC_NAME]", a, b, "著作権", c produce only c. The index jumps by 4
    ' past the removed block, while Turn counts the kept lines in str.
    Do While strData(ins) IsNot Nothing

      bln = False
      strData(ins) = strData(ins).Replace(vbCr, "")
      strData(ins) = strData(ins).Replace(vbLf, "")

      If strData(ins) = "[DIC_NAME]" Then
        If strData(ins + 3) = "メニュー" Or strData(ins + 3) = "著作権" Then
          ins = ins + 4
          bln = True
        Else
          str(Turn) = strData(ins)
          ins = ins + 1
          Turn = Turn + 1
        End If
      ElseIf bln = False Then
        str(Turn) = strData(ins)
        ins = ins + 1
        Turn = Turn + 1
      End If
    Loop

    ' The file is overwritten in the system default encoding, the same encoding used to read it,
    ' and a Nothing entry after the kept lines ends the write loop.
    Dim sw As New StreamWriter(strPath, False, System.Text.Encoding.Default)

    ins = 0

    Do While str(ins) IsNot Nothing

      str(ins) = str(ins).Replace(vbCr, "")
      str(ins) = str(ins).Replace(vbLf, "")
      sw.WriteLine(str(ins))

      ins = ins + 1

    Loop
    sw.Close()
    File.SetAttributes(strPath, FileAttributes.Normal)

  End Sub

  ''' <summary>
  ''' Copies SourcePath over DestinPath\CATALOGS and renames each HONMON + "F" file back to HONMON.
  ''' On Error Resume Next ignores failures, such as a file already restored or missing, so a second
  ''' call is harmless.
  ''' </summary>
  Private Sub EPWING_DataRecovery(ByVal strDicName As String)

    On Error Resume Next
    File.Copy(SourcePath, DestinPath & "\CATALOGS", True)

    Select Case strDicName
      Case "GENIUS"
        Rename(DestinPath & strGENIUSHONMON & "F", DestinPath & strGENIUSHONMON)
      Case "実用英語"
        Rename(DestinPath & strHAJIMENIHONMON & "F", DestinPath & strHAJIMENIHONMON)
        Rename(DestinPath & strHANDBOOKHONMON & "F", DestinPath & strHANDBOOKHONMON)
      Case Else

    End Select
  End Sub

  ''' <summary>
  ''' The reverse of EPWING_DataRecovery. CATALOGS is deleted after its attributes are cleared, so a
  ''' read-only flag cannot block the delete. Any stale HONMON + "F" is deleted before HONMON is
  ''' renamed to that name, since the rename would fail if the target existed.
  ''' </summary>
  Private Sub EPWING_DataProtect(ByVal strDicName As String)

    On Error Resume Next
    Dim strDelF As String = ""
    Dim strDataProtect As String

    strDataProtect = DestinPath & "\CATALOGS"

    File.SetAttributes(strDataProtect, FileAttributes.Normal)
    File.Delete(DestinPath & "\CATALOGS")

    Select Case strDicName
      Case "GENIUS"
        File.Delete(DestinPath & strGENIUSHONMON & "F")
        Rename(DestinPath & strGENIUSHONMON, DestinPath & strGENIUSHONMON & "F")

      Case "実用英語"
        File.Delete(DestinPath & strHAJIMENIHONMON & "F")
        Rename(DestinPath & strHAJIMENIHONMON, DestinPath & strHAJIMENIHONMON & "F")
        File.Delete(DestinPath & strHANDBOOKHONMON & "F")
        Rename(DestinPath & strHANDBOOKHONMON, DestinPath & strHANDBOOKHONMON & "F")
      Case Else
    End Select
  End Sub

  ''' <summary>
  ''' Fires when a Taiyaku started from this bar exits. It hides the dictionary data again, then
  ''' enables the Taiyaku controls only if no license violation was flagged, and marks Taiyaku as
  ''' not running.
  ''' </summary>
  Private Sub Process1_Exited(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Process1.Exited
    '******************************************************
    '--------------------------------------------------------
    '対訳君をスタートバーから起動した場合、
    '対訳君の起動ミス防止コード
    '--------------------------------------------------------
    '******************************************************
    strDicName = "GENIUS"
    SourcePath = strTayPath & "\lanvato\GN\SYSGN.dat"
    DestinPath = strTayPath & "\jsd\GN"
    EPWING_DataProtect("GENIUS")

    strDicName = "実用英語"

    SourcePath = strTayPath & "\lanvato\JE\SYSJE.dat"
    DestinPath = strTayPath & "\jsd\JE"
    EPWING_DataProtect("実用英語")

    If blnTayViolate = True Then
      btn1_2TaiyakuMain.Enabled = False
      btn2_TaiyakuUtility.Enabled = False

      対訳君を起動ToolStripMenuItem.Enabled = False
      対訳君ユーティリティToolStripMenuItem.Enabled = False
      ToolStripMenuItem19.Enabled = False
      ToolStripMenuItem20.Enabled = False
    Else
      btn1_2TaiyakuMain.Enabled = True
      btn2_TaiyakuUtility.Enabled = True
      対訳君を起動ToolStripMenuItem.Enabled = True
      対訳君ユーティリティToolStripMenuItem.Enabled = True
      ToolStripMenuItem19.Enabled = True
      ToolStripMenuItem20.Enabled = True

    End If
    '---------------------------------
    '二重起動防止コード
    '起動忘れ防止コード
    taiyakuOpen = "OK"  '---起動済みのフラグ ="OK"
    '---------------------------------

  End Sub

  ''' <summary>
  ''' CheckAlign starts with its install folder as the working directory. Its controls stay disabled
  ''' until Process2_Exited runs, which needs EnableRaisingEvents set.
  ''' </summary>
  Private Sub btn1_1CheckAlign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1_1CheckAlign.Click, ToolStripMenuItem1.Click, ToolStripMenuItem2.Click
    On Error Resume Next
    Process2.StartInfo.WorkingDirectory = strCAPath
    Process2.StartInfo.FileName = strCAPath & "\CheckAlign.exe"
    Process2.EnableRaisingEvents = True

    CAOn = Process2.Start()

    btn1_1CheckAlign.Enabled = False
    ToolStripMenuItem1.Enabled = False
    ToolStripMenuItem2.Enabled = False
  End Sub

  ''' <summary>
  ''' Controls are re-enabled on exit only when no CheckAlign violation has been flagged, so the
  ''' disabled state survives a restart attempt.
  ''' </summary>
  Private Sub Process2_Exited(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Process2.Exited

    'CAがライセンス判定実行の結果＝ライセンス数オーバー中ならば、btnのDiable状態を維持
    If blnCAViolate = True Then
      btn1_1CheckAlign.Enabled = False
      ToolStripMenuItem1.Enabled = False
      ToolStripMenuItem2.Enabled = False
    Else
      btn1_1CheckAlign.Enabled = True
      ToolStripMenuItem1.Enabled = True
      ToolStripMenuItem2.Enabled = True
    End If

    'フラグリセット=CAが実行されていない状態に戻している
    CAOpen = "OK"  '---CAを起動中ではない状態に変更:-----

  End Sub

#Region "TaiyakuUtilityの呼び出し"
  ''' <summary>
  ''' ShowDialog blocks, so every Taiyaku control stays disabled while the utility dialog is open.
  ''' They are enabled again afterwards only if the scan has not flagged Taiyaku.
  ''' </summary>
  Private Sub btn2_TaiyakuUtility_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2_TaiyakuUtility.Click, 対訳君ユーティリティToolStripMenuItem.Click, ToolStripMenuItem20.Click
    '対訳君の起動
    btn1_2TaiyakuMain.Enabled = False
    対訳君を起動ToolStripMenuItem.Enabled = False

    '************************
    'btn2解除（確実にする）
    '************************
    '対訳君ユーティリティを使う
    btn2_TaiyakuUtility.Enabled = False
    対訳君ユーティリティToolStripMenuItem.Enabled = False
    ToolStripMenuItem19.Enabled = False
    ToolStripMenuItem20.Enabled = False

    frmA1_TaiyakuUtility.ShowDialog()
    If blnTayViolate = False Then

      btn1_2TaiyakuMain.Enabled = True
      対訳君を起動ToolStripMenuItem.Enabled = True
      btn2_TaiyakuUtility.Enabled = True
      対訳君ユーティリティToolStripMenuItem.Enabled = True
      ToolStripMenuItem19.Enabled = True
      ToolStripMenuItem20.Enabled = True

    End If
  End Sub
#End Region
#Region "btnTayLancher"
  ''' <summary>
  ''' Only a left-button press records the grab point; other buttons leave the previous point in
  ''' place.
  ''' </summary>
  Private Sub btnTayLancher_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    'ドラッグ開始位置を覚える
    If (e.Button = System.Windows.Forms.MouseButtons.Left) Then
      mousePoint = New Point(e.X, e.Y)
    End If
  End Sub
  Private Sub btnTayLancher_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTayLancher.MouseUp
    Me.Cursor = Cursors.Default
  End Sub
  Private Sub btnTayLancher_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTayLancher.MouseHover
    Me.Cursor = Cursors.NoMove2D
  End Sub

  Private Sub btnTayLancher_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTayLancher.MouseLeave
    Me.Cursor = Cursors.Default
  End Sub

  ''' <summary>
  ''' New location = current location + cursor position − grab point. For example, at (100, 500)
  ''' with a grab at (10, 5) and the cursor at (30, 8), the bar moves to (120, 503). If the result
  ''' has X below 15 and Y above intH − 90 (above 990 on a 1080-high screen), the bar snaps back to
  ''' the docked bottom-left position.
  ''' </summary>
  Private Sub btnTayLancher_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
  Handles btnTayLancher.MouseMove
    Dim sx As Long
    Dim sy As Long
    sx = Me.Location.X + e.X - mousePoint.X
    sy = Me.Location.Y + e.Y - mousePoint.Y
    If (e.Button = System.Windows.Forms.MouseButtons.Left) Then
      If sx < 15 And sy > (intH - 90) Then
        Me.Location = New Point(0, (Rect.Height - Me.Height))
      Else
        Me.Location = New Point(sx, sy)
      End If

    End If
    Me.Cursor = System.Windows.Forms.Cursors.NoMove2D

  End Sub

#End Region

  ''' <summary>
  ''' Process.Start with a web address passes it to the shell, which opens it in the default
  ''' browser. The other help menu handlers below work the same way.
  ''' </summary>
  Private Sub CheckAlignの使い方ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAlignの使い方ToolStripMenuItem.Click, CheckAlignの使い方ToolStripMenuItem1.Click, CheckAlignの使い方ToolStripMenuItem2.Click, ToolStripMenuItem6.Click, ToolStripMenuItem22.Click
    Diagnostics.Process.Start("http://www.vendor.example/software/CA_tutorial.html")
  End Sub

  Private Sub 対訳君の使い方ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 対訳君の使い方ToolStripMenuItem.Click, 対訳君の使い方ToolStripMenuItem1.Click, 対訳君の使い方ToolStripMenuItem2.Click, ToolStripMenuItem7.Click, ToolStripMenuItem23.Click
    Diagnostics.Process.Start("http://www.vendor.example/software/tutorial.html")
  End Sub

  ''' <summary>
  ''' Shows the bar as a normal window that is not topmost, gives both buttons the CtMS5_1 menu and
  ''' removes the tray icon. LicenseAndActivateCheck first brings the controls up to date.
  ''' </summary>
  Private Sub CTSMI_表示1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTSMI_表示1.Click, 表示ToolStripMenuItem.Click, ToolStripMenuItem30.Click, ToolStripMenuItem14.Click, 表示ToolStripMenuItem1.Click
    LicenseAndActivateCheck()

    Me.TopMost = False  '常に手前に表示解除
    btn5_1.ContextMenuStrip = CtMS5_1
    btnTayLancher.ContextMenuStrip = CtMS5_1
    NotifyIcon1.Visible = False  'タスクトレイの解除

    Me.Show()
    BarStatus = 0
  End Sub
  ''' <summary>
  ''' Same as the handler above, but the bar stays topmost and the buttons get the CtMS5_2 menu.
  ''' </summary>
  Private Sub CTMSI_常に表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTMSI_常に表示.Click, 常に手前に表示ToolStripMenuItem.Click, ToolStripMenuItem15.Click, ToolStripMenuItem31.Click, 常に手前に表示ToolStripMenuItem1.Click
    LicenseAndActivateCheck()
    Me.TopMost = True   '常に手前（浮動）
    '
    btn5_1.ContextMenuStrip = CtMS5_2
    btnTayLancher.ContextMenuStrip = CtMS5_2

    NotifyIcon1.Visible = False

    Me.Show()
    BarStatus = 0
  End Sub

  ''' <summary>
  ''' Hides the bar and puts the tray icon back, after the tray menu has been updated for the
  ''' current state.
  ''' </summary>
  Private Sub CTMSI_非表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTMSI_非表示.Click, CTMSI_非表示2.Click
    LicenseAndActivateCheck()
    NotifyIcon1.Visible = True
    Me.Hide()
    BarStatus = 1
  End Sub
  ''' <summary>
  ''' Derives all control states from three inputs per product: installed, violation flag, and
  ''' whether it is running now. The tray menu is chosen first, for example Taiyaku absent and
  ''' CheckAlign violated gives CtMS5_BothOff. Then each product's controls are disabled if it is
  ''' absent, flagged or running, and enabled only when the process check returns "OK".
  ''' </summary>
  Private Sub LicenseAndActivateCheck()
    Dim MenuCheck As Boolean = True  '確認用
    On Error Resume Next

    If strTayPath = "TaiyakuLess" Or blnTayViolate Then
      If strCAPath = "CALess" Or blnCAViolate Then
        NotifyIcon1.ContextMenuStrip = CtMS5_BothOff
      Else
        NotifyIcon1.ContextMenuStrip = CTMS5_TaiOFF
      End If
    ElseIf strCAPath = "CALess" Or blnCAViolate Then
      NotifyIcon1.ContextMenuStrip = CTMS5_CAOFF
    Else
      NotifyIcon1.ContextMenuStrip = CTMS5_1_2
    End If

    Select Case strTayPath
      Case "TaiyakuLess"
        btn1_2TaiyakuMain.Enabled = False
        btn2_TaiyakuUtility.Enabled = False
        対訳君を起動ToolStripMenuItem.Enabled = False
        対訳君ユーティリティToolStripMenuItem.Enabled = False
        ToolStripMenuItem19.Enabled = False
        ToolStripMenuItem20.Enabled = False
      Case Else
        ' MenuCheck is a local that stays True, so the second Case is the violation branch. If the
        ' process check returns a title other than "Taiyaku" or "OK", the controls keep their
        ' current state.
        Select Case blnTayViolate

          Case False
            taiyakuOpen = TaiyakuExeClose(taiyakuOpen)
            Select Case taiyakuOpen
              Case "Taiyaku"
                btn1_2TaiyakuMain.Enabled = False
                btn2_TaiyakuUtility.Enabled = False
                対訳君を起動ToolStripMenuItem.Enabled = False
                対訳君ユーティリティToolStripMenuItem.Enabled = False
                ToolStripMenuItem19.Enabled = False
                ToolStripMenuItem20.Enabled = False
              Case "OK"
                btn1_2TaiyakuMain.Enabled = True
                btn2_TaiyakuUtility.Enabled = True
                対訳君を起動ToolStripMenuItem.Enabled = True
                対訳君ユーティリティToolStripMenuItem.Enabled = True
                ToolStripMenuItem19.Enabled = True
                ToolStripMenuItem20.Enabled = True
            End Select

          Case MenuCheck
            btn1_2TaiyakuMain.Enabled = False
            btn2_TaiyakuUtility.Enabled = False
            対訳君を起動ToolStripMenuItem.Enabled = False
            対訳君ユーティリティToolStripMenuItem.Enabled = False
            ToolStripMenuItem19.Enabled = False
            ToolStripMenuItem20.Enabled = False
        End Select
    End Select
    Select Case strCAPath
      Case "CALess"
        btn1_1CheckAlign.Enabled = False
        ToolStripMenuItem1.Enabled = False
        ToolStripMenuItem2.Enabled = False
      Case Else
        ' CheckAlign follows the same rules, using CAExeClose and blnCAViolate.
        Select Case blnCAViolate
          Case False
            CAOpen = CAExeClose(CAOpen)
            Select Case CAOpen
              Case "CheckAlign"
                btn1_1CheckAlign.Enabled = False
                ToolStripMenuItem1.Enabled = False
                ToolStripMenuItem2.Enabled = False
              Case "OK"
                btn1_1CheckAlign.Enabled = True
                ToolStripMenuItem1.Enabled = True
                ToolStripMenuItem2.Enabled = True
            End Select
          Case MenuCheck
            btn1_1CheckAlign.Enabled = False
            ToolStripMenuItem1.Enabled = False
            ToolStripMenuItem2.Enabled = False
        End Select
    End Select

  End Sub

  Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click, ToolStripMenuItem10.Click, ToolStripMenuItem26.Click, ToolStripMenuItem18.Click, CA対訳君スタートバーユーザーズガイドマニュアルToolStripMenuItem.Click
    Diagnostics.Process.Start("http://www.vendor.example/CATSbar/main.html")
  End Sub

  Private Sub CheckAlignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAlignToolStripMenuItem.Click, ToolStripMenuItem9.Click, ToolStripMenuItem25.Click, CheckAlignユーザーズガイドマニュアルToolStripMenuItem.Click, CheckAlignユーザーズガイドマニュアルToolStripMenuItem1.Click
    Diagnostics.Process.Start("http://www.vendor.example/checkalign/main.html")
  End Sub

  Private Sub 対訳君ユーザーズガイドマニュアルToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 対訳君ユーザーズガイドマニュアルToolStripMenuItem1.Click, ToolStripMenuItem27.Click, ToolStripMenuItem11.Click, 対訳君ユーザーズガイドマニュアルToolStripMenuItem.Click, 対訳君ユーザーズガイドマニュアルToolStripMenuItem2.Click
    Diagnostics.Process.Start("http://www.vendor.example/manual-frame/manual-index.htm")
  End Sub

  Private Sub 対訳君ユーザーズサイトToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 対訳君ユーザーズサイトToolStripMenuItem1.Click, ToolStripMenuItem28.Click, ToolStripMenuItem12.Click, 対訳君ユーザーズサイトToolStripMenuItem.Click, 対訳君CheckAlignToolStripMenuItem.Click
    Diagnostics.Process.Start("http://www.vendor.example/usersite/us_index.htm")
  End Sub

  ''' <summary>
  ''' Double-clicking the tray icon does nothing while CTMS5_1_2 is disabled. Otherwise the bar is
  ''' shown topmost with the CtMS5_2 menus, without updating the controls first.
  ''' </summary>
  Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
    On Error Resume Next
    If CTMS5_1_2.Enabled = False Then Exit Sub  '一時対処:Exceptionの保留

    'タスクトレイアイコンをダブルクリックしてフォームを表示する
    NotifyIcon1.Visible = False
    btn5_1.ContextMenuStrip = CtMS5_2
    btnTayLancher.ContextMenuStrip = CtMS5_2

    Me.Show()
    'フォームを表示するとともに、必ずトップに持ってくる
    Me.TopMost = True

  End Sub

End Class
