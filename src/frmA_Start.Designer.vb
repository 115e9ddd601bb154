<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmA_Start
  Inherits System.Windows.Forms.Form

  'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Windows フォーム デザイナで必要です。
  Private components As System.ComponentModel.IContainer

  'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
  'Windows フォーム デザイナを使用して変更できます。  
  'コード エディタを使って変更しないでください。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmA_Start))
    Me.CTMS3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.CheckAlignの使い方ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.対訳君の使い方ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
    Me.CTMS4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
    Me.CheckAlignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.対訳君ユーザーズサイトToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.CtMS5_1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.表示 = New System.Windows.Forms.ToolStripMenuItem
    Me.CTMSI_常に表示 = New System.Windows.Forms.ToolStripMenuItem
    Me.CTMSI_非表示 = New System.Windows.Forms.ToolStripMenuItem
    Me.CTMS5_1_2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.対訳君を起動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.対訳君ユーティリティToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.チュートリアルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.CheckAlignの使い方ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.対訳君の使い方ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ユーザーズサイトToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
    Me.CheckAlignユーザーズガイドマニュアルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.対訳君ユーザーズサイトToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.CA対訳君スターターの表示方法ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.常に手前に表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.CA対訳君スターターの終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.Process1 = New System.Diagnostics.Process
    Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
    Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
    Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker
    Me.Process2 = New System.Diagnostics.Process
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.btn5_2 = New System.Windows.Forms.Button
    Me.btn5_1 = New System.Windows.Forms.Button
    Me.btn4 = New System.Windows.Forms.Button
    Me.btn3 = New System.Windows.Forms.Button
    Me.btn2_TaiyakuUtility = New System.Windows.Forms.Button
    Me.btn1_2TaiyakuMain = New System.Windows.Forms.Button
    Me.btn1_1CheckAlign = New System.Windows.Forms.Button
    Me.btnTayLancher = New System.Windows.Forms.Button
    Me.CTMS5_TaiOFF = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem
    Me.CTMS5_CAOFF = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem
    Me.CtMS5_2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.CTSMI_表示1 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
    Me.CTMSI_非表示2 = New System.Windows.Forms.ToolStripMenuItem
    Me.CtMS5_BothOff = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.チュートリアルToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.CheckAlignの使い方ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
    Me.対訳君の使い方ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.ユーザーサイトToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.CA対訳君スタートバーユーザーズガイドマニュアルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.CheckAlignユーザーズガイドマニュアルToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
    Me.対訳君CheckAlignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.CA対訳君スターターの表示方法ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.表示ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.常に手前に表示ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.CA対訳君スターターの終了ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.CTMS3.SuspendLayout()
    Me.CTMS4.SuspendLayout()
    Me.CtMS5_1.SuspendLayout()
    Me.CTMS5_1_2.SuspendLayout()
    Me.CTMS5_TaiOFF.SuspendLayout()
    Me.CTMS5_CAOFF.SuspendLayout()
    Me.CtMS5_2.SuspendLayout()
    Me.CtMS5_BothOff.SuspendLayout()
    Me.SuspendLayout()
    '
    'CTMS3
    '
    Me.CTMS3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckAlignの使い方ToolStripMenuItem1, Me.対訳君の使い方ToolStripMenuItem2})
    Me.CTMS3.Name = "CTMS3"
    Me.CTMS3.Size = New System.Drawing.Size(188, 48)
    '
    'CheckAlignの使い方ToolStripMenuItem1
    '
    Me.CheckAlignの使い方ToolStripMenuItem1.Name = "CheckAlignの使い方ToolStripMenuItem1"
    Me.CheckAlignの使い方ToolStripMenuItem1.Size = New System.Drawing.Size(187, 22)
    Me.CheckAlignの使い方ToolStripMenuItem1.Text = "CheckAlignの使い方"
    '
    '対訳君の使い方ToolStripMenuItem2
    '
    Me.対訳君の使い方ToolStripMenuItem2.Name = "対訳君の使い方ToolStripMenuItem2"
    Me.対訳君の使い方ToolStripMenuItem2.Size = New System.Drawing.Size(187, 22)
    Me.対訳君の使い方ToolStripMenuItem2.Text = "対訳君の使い方"
    '
    'CTMS4
    '
    Me.CTMS4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.CheckAlignToolStripMenuItem, Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem1, Me.対訳君ユーザーズサイトToolStripMenuItem1})
    Me.CTMS4.Name = "CTMS3"
    Me.CTMS4.Size = New System.Drawing.Size(393, 92)
    '
    'ToolStripMenuItem3
    '
    Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
    Me.ToolStripMenuItem3.Size = New System.Drawing.Size(392, 22)
    Me.ToolStripMenuItem3.Text = "CA＆対訳君スタートバーユーザーズガイド（マニュアル）"
    '
    'CheckAlignToolStripMenuItem
    '
    Me.CheckAlignToolStripMenuItem.Name = "CheckAlignToolStripMenuItem"
    Me.CheckAlignToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
    Me.CheckAlignToolStripMenuItem.Text = "CheckAlignユーザーズガイド（マニュアル）"
    '
    '対訳君ユーザーズガイドマニュアルToolStripMenuItem1
    '
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem1.Name = "対訳君ユーザーズガイドマニュアルToolStripMenuItem1"
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem1.Text = "対訳君ユーザーズガイド（マニュアル）"
    '
    '対訳君ユーザーズサイトToolStripMenuItem1
    '
    Me.対訳君ユーザーズサイトToolStripMenuItem1.Name = "対訳君ユーザーズサイトToolStripMenuItem1"
    Me.対訳君ユーザーズサイトToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
    Me.対訳君ユーザーズサイトToolStripMenuItem1.Text = "対訳君＆CheckAlignユーザーズサイト"
    '
    'CtMS5_1
    '
    Me.CtMS5_1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.表示, Me.CTMSI_常に表示, Me.CTMSI_非表示})
    Me.CtMS5_1.Name = "CtMS5_1"
    Me.CtMS5_1.Size = New System.Drawing.Size(279, 70)
    '
    '表示
    '
    Me.表示.Name = "表示"
    Me.表示.Size = New System.Drawing.Size(278, 22)
    Me.表示.Text = "✔表示"
    '
    'CTMSI_常に表示
    '
    Me.CTMSI_常に表示.Name = "CTMSI_常に表示"
    Me.CTMSI_常に表示.Size = New System.Drawing.Size(278, 22)
    Me.CTMSI_常に表示.Text = "常に手前に表示"
    '
    'CTMSI_非表示
    '
    Me.CTMSI_非表示.Name = "CTMSI_非表示"
    Me.CTMSI_非表示.Size = New System.Drawing.Size(278, 22)
    Me.CTMSI_非表示.Text = "非表示(システムトレイアイコンのみ)"
    '
    'CTMS5_1_2
    '
    Me.CTMS5_1_2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.対訳君を起動ToolStripMenuItem, Me.対訳君ユーティリティToolStripMenuItem, Me.チュートリアルToolStripMenuItem, Me.ユーザーズサイトToolStripMenuItem, Me.CA対訳君スターターの表示方法ToolStripMenuItem, Me.CA対訳君スターターの終了ToolStripMenuItem})
    Me.CTMS5_1_2.Name = "CTMS5_1_2"
    Me.CTMS5_1_2.Size = New System.Drawing.Size(261, 158)
    '
    'ToolStripMenuItem1
    '
    Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
    Me.ToolStripMenuItem1.Size = New System.Drawing.Size(260, 22)
    Me.ToolStripMenuItem1.Text = "CheckAlignを起動"
    '
    '対訳君を起動ToolStripMenuItem
    '
    Me.対訳君を起動ToolStripMenuItem.Name = "対訳君を起動ToolStripMenuItem"
    Me.対訳君を起動ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
    Me.対訳君を起動ToolStripMenuItem.Text = "対訳君を起動"
    '
    '対訳君ユーティリティToolStripMenuItem
    '
    Me.対訳君ユーティリティToolStripMenuItem.Name = "対訳君ユーティリティToolStripMenuItem"
    Me.対訳君ユーティリティToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
    Me.対訳君ユーティリティToolStripMenuItem.Text = "対訳君ユーティリティ"
    '
    'チュートリアルToolStripMenuItem
    '
    Me.チュートリアルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckAlignの使い方ToolStripMenuItem, Me.対訳君の使い方ToolStripMenuItem})
    Me.チュートリアルToolStripMenuItem.Name = "チュートリアルToolStripMenuItem"
    Me.チュートリアルToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
    Me.チュートリアルToolStripMenuItem.Text = "チュートリアル"
    '
    'CheckAlignの使い方ToolStripMenuItem
    '
    Me.CheckAlignの使い方ToolStripMenuItem.Name = "CheckAlignの使い方ToolStripMenuItem"
    Me.CheckAlignの使い方ToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
    Me.CheckAlignの使い方ToolStripMenuItem.Text = "CheckAlignの使い方"
    '
    '対訳君の使い方ToolStripMenuItem
    '
    Me.対訳君の使い方ToolStripMenuItem.Name = "対訳君の使い方ToolStripMenuItem"
    Me.対訳君の使い方ToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
    Me.対訳君の使い方ToolStripMenuItem.Text = "対訳君の使い方"
    '
    'ユーザーズサイトToolStripMenuItem
    '
    Me.ユーザーズサイトToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem18, Me.CheckAlignユーザーズガイドマニュアルToolStripMenuItem, Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem, Me.対訳君ユーザーズサイトToolStripMenuItem})
    Me.ユーザーズサイトToolStripMenuItem.Name = "ユーザーズサイトToolStripMenuItem"
    Me.ユーザーズサイトToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
    Me.ユーザーズサイトToolStripMenuItem.Text = "ユーザーズサイト"
    '
    'ToolStripMenuItem18
    '
    Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
    Me.ToolStripMenuItem18.Size = New System.Drawing.Size(380, 22)
    Me.ToolStripMenuItem18.Text = "CA対訳君スタートバーユーザーズガイド（マニュアル）"
    '
    'CheckAlignユーザーズガイドマニュアルToolStripMenuItem
    '
    Me.CheckAlignユーザーズガイドマニュアルToolStripMenuItem.Name = "CheckAlignユーザーズガイドマニュアルToolStripMenuItem"
    Me.CheckAlignユーザーズガイドマニュアルToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
    Me.CheckAlignユーザーズガイドマニュアルToolStripMenuItem.Text = "CheckAlignユーザーズガイド（マニュアル）"
    '
    '対訳君ユーザーズガイドマニュアルToolStripMenuItem
    '
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem.Name = "対訳君ユーザーズガイドマニュアルToolStripMenuItem"
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem.Text = "対訳君ユーザーズガイド（マニュアル）"
    '
    '対訳君ユーザーズサイトToolStripMenuItem
    '
    Me.対訳君ユーザーズサイトToolStripMenuItem.Name = "対訳君ユーザーズサイトToolStripMenuItem"
    Me.対訳君ユーザーズサイトToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
    Me.対訳君ユーザーズサイトToolStripMenuItem.Text = "対訳君＆CheckAlignユーザーズサイト"
    '
    'CA対訳君スターターの表示方法ToolStripMenuItem
    '
    Me.CA対訳君スターターの表示方法ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.表示ToolStripMenuItem, Me.常に手前に表示ToolStripMenuItem})
    Me.CA対訳君スターターの表示方法ToolStripMenuItem.Name = "CA対訳君スターターの表示方法ToolStripMenuItem"
    Me.CA対訳君スターターの表示方法ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
    Me.CA対訳君スターターの表示方法ToolStripMenuItem.Text = "CA&対訳君スタートバーの表示方法"
    '
    '表示ToolStripMenuItem
    '
    Me.表示ToolStripMenuItem.Name = "表示ToolStripMenuItem"
    Me.表示ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
    Me.表示ToolStripMenuItem.Text = "表示"
    '
    '常に手前に表示ToolStripMenuItem
    '
    Me.常に手前に表示ToolStripMenuItem.Name = "常に手前に表示ToolStripMenuItem"
    Me.常に手前に表示ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
    Me.常に手前に表示ToolStripMenuItem.Text = "常に手前に表示"
    '
    'CA対訳君スターターの終了ToolStripMenuItem
    '
    Me.CA対訳君スターターの終了ToolStripMenuItem.Name = "CA対訳君スターターの終了ToolStripMenuItem"
    Me.CA対訳君スターターの終了ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
    Me.CA対訳君スターターの終了ToolStripMenuItem.Text = "CA&対訳君スタートバーの終了"
    '
    'Process1
    '
    Me.Process1.EnableRaisingEvents = True
    Me.Process1.StartInfo.Domain = ""
    Me.Process1.StartInfo.LoadUserProfile = False
    Me.Process1.StartInfo.Password = Nothing
    Me.Process1.StartInfo.StandardErrorEncoding = Nothing
    Me.Process1.StartInfo.StandardOutputEncoding = Nothing
    Me.Process1.StartInfo.UserName = ""
    Me.Process1.SynchronizingObject = Me
    '
    'NotifyIcon1
    '
    Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
    Me.NotifyIcon1.Text = "右クリックでMenuを表示"
    '
    'BackgroundWorker1
    '
    Me.BackgroundWorker1.WorkerSupportsCancellation = True
    '
    'BackgroundWorker2
    '
    Me.BackgroundWorker2.WorkerSupportsCancellation = True
    '
    'Process2
    '
    Me.Process2.EnableRaisingEvents = True
    Me.Process2.StartInfo.Domain = ""
    Me.Process2.StartInfo.LoadUserProfile = False
    Me.Process2.StartInfo.Password = Nothing
    Me.Process2.StartInfo.StandardErrorEncoding = Nothing
    Me.Process2.StartInfo.StandardOutputEncoding = Nothing
    Me.Process2.StartInfo.UserName = ""
    Me.Process2.SynchronizingObject = Me
    '
    'btn5_2
    '
    Me.btn5_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btn5_2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btn5_2.ForeColor = System.Drawing.Color.Transparent
    Me.btn5_2.Image = My.Resources.Resources.Bottun5_2R
    Me.btn5_2.Location = New System.Drawing.Point(260, 0)
    Me.btn5_2.Name = "btn5_2"
    Me.btn5_2.Size = New System.Drawing.Size(30, 30)
    Me.btn5_2.TabIndex = 8
    Me.ToolTip1.SetToolTip(Me.btn5_2, "スタートバーの終了（先に対訳君とCheckAlignを終了させてください）")
    Me.btn5_2.UseVisualStyleBackColor = True
    '
    'btn5_1
    '
    Me.btn5_1.DialogResult = System.Windows.Forms.DialogResult.Retry
    Me.btn5_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btn5_1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btn5_1.ForeColor = System.Drawing.Color.Transparent
    Me.btn5_1.Image = My.Resources.Resources.Bottun5_1
    Me.btn5_1.Location = New System.Drawing.Point(230, 0)
    Me.btn5_1.Name = "btn5_1"
    Me.btn5_1.Size = New System.Drawing.Size(30, 30)
    Me.btn5_1.TabIndex = 7
    Me.ToolTip1.SetToolTip(Me.btn5_1, "スタートバーの表示方法を右クリックで表示・選択")
    Me.btn5_1.UseVisualStyleBackColor = True
    '
    'btn4
    '
    Me.btn4.ContextMenuStrip = Me.CTMS4
    Me.btn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btn4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btn4.ForeColor = System.Drawing.Color.Transparent
    Me.btn4.Image = My.Resources.Resources.Bottun4R
    Me.btn4.Location = New System.Drawing.Point(200, 0)
    Me.btn4.Name = "btn4"
    Me.btn4.Size = New System.Drawing.Size(30, 30)
    Me.btn4.TabIndex = 6
    Me.ToolTip1.SetToolTip(Me.btn4, "ユーザーズガイドを右クリックで表示・選択")
    Me.btn4.UseVisualStyleBackColor = True
    '
    'btn3
    '
    Me.btn3.ContextMenuStrip = Me.CTMS3
    Me.btn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btn3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btn3.ForeColor = System.Drawing.Color.Transparent
    Me.btn3.Image = My.Resources.Resources.Bottun3_1R
    Me.btn3.Location = New System.Drawing.Point(170, 0)
    Me.btn3.Name = "btn3"
    Me.btn3.Size = New System.Drawing.Size(30, 30)
    Me.btn3.TabIndex = 5
    Me.ToolTip1.SetToolTip(Me.btn3, "チュートリアルを右クリックで表示・選択")
    Me.btn3.UseVisualStyleBackColor = True
    '
    'btn2_TaiyakuUtility
    '
    Me.btn2_TaiyakuUtility.FlatAppearance.BorderColor = System.Drawing.Color.White
    Me.btn2_TaiyakuUtility.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btn2_TaiyakuUtility.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btn2_TaiyakuUtility.ForeColor = System.Drawing.Color.Transparent
    Me.btn2_TaiyakuUtility.Image = My.Resources.Resources.Bottun2_1
    Me.btn2_TaiyakuUtility.Location = New System.Drawing.Point(140, 0)
    Me.btn2_TaiyakuUtility.Name = "btn2_TaiyakuUtility"
    Me.btn2_TaiyakuUtility.Size = New System.Drawing.Size(30, 30)
    Me.btn2_TaiyakuUtility.TabIndex = 4
    Me.ToolTip1.SetToolTip(Me.btn2_TaiyakuUtility, "対訳君ユーティリティを使う")
    Me.btn2_TaiyakuUtility.UseVisualStyleBackColor = True
    '
    'btn1_2TaiyakuMain
    '
    Me.btn1_2TaiyakuMain.FlatAppearance.BorderColor = System.Drawing.Color.White
    Me.btn1_2TaiyakuMain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btn1_2TaiyakuMain.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btn1_2TaiyakuMain.ForeColor = System.Drawing.Color.Transparent
    Me.btn1_2TaiyakuMain.Image = My.Resources.Resources.Bottun1_2R
    Me.btn1_2TaiyakuMain.Location = New System.Drawing.Point(110, 0)
    Me.btn1_2TaiyakuMain.Name = "btn1_2TaiyakuMain"
    Me.btn1_2TaiyakuMain.Size = New System.Drawing.Size(30, 30)
    Me.btn1_2TaiyakuMain.TabIndex = 2
    Me.ToolTip1.SetToolTip(Me.btn1_2TaiyakuMain, "対訳君を起動")
    Me.btn1_2TaiyakuMain.UseVisualStyleBackColor = True
    '
    'btn1_1CheckAlign
    '
    Me.btn1_1CheckAlign.FlatAppearance.BorderColor = System.Drawing.Color.White
    Me.btn1_1CheckAlign.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btn1_1CheckAlign.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btn1_1CheckAlign.ForeColor = System.Drawing.Color.Transparent
    Me.btn1_1CheckAlign.Image = My.Resources.Resources.Bottun1_1R
    Me.btn1_1CheckAlign.Location = New System.Drawing.Point(80, 0)
    Me.btn1_1CheckAlign.Name = "btn1_1CheckAlign"
    Me.btn1_1CheckAlign.Size = New System.Drawing.Size(30, 30)
    Me.btn1_1CheckAlign.TabIndex = 1
    Me.ToolTip1.SetToolTip(Me.btn1_1CheckAlign, "CheckAlignを起動")
    Me.btn1_1CheckAlign.UseVisualStyleBackColor = True
    '
    'btnTayLancher
    '
    Me.btnTayLancher.FlatAppearance.BorderColor = System.Drawing.Color.White
    Me.btnTayLancher.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
    Me.btnTayLancher.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
    Me.btnTayLancher.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnTayLancher.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btnTayLancher.ForeColor = System.Drawing.Color.Transparent
    Me.btnTayLancher.Image = My.Resources.Resources.Bottun01
    Me.btnTayLancher.Location = New System.Drawing.Point(0, 0)
    Me.btnTayLancher.Name = "btnTayLancher"
    Me.btnTayLancher.Size = New System.Drawing.Size(80, 30)
    Me.btnTayLancher.TabIndex = 0
    Me.ToolTip1.SetToolTip(Me.btnTayLancher, "ドラッグして移動できます")
    Me.btnTayLancher.UseVisualStyleBackColor = True
    '
    'CTMS5_TaiOFF
    '
    Me.CTMS5_TaiOFF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem5, Me.ToolStripMenuItem8, Me.ToolStripMenuItem13, Me.ToolStripMenuItem17})
    Me.CTMS5_TaiOFF.Name = "CTMS5_1_2"
    Me.CTMS5_TaiOFF.Size = New System.Drawing.Size(249, 114)
    '
    'ToolStripMenuItem2
    '
    Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
    Me.ToolStripMenuItem2.Size = New System.Drawing.Size(248, 22)
    Me.ToolStripMenuItem2.Text = "CheckAlignを起動"
    '
    'ToolStripMenuItem5
    '
    Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem7})
    Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
    Me.ToolStripMenuItem5.Size = New System.Drawing.Size(248, 22)
    Me.ToolStripMenuItem5.Text = "チュートリアル"
    '
    'ToolStripMenuItem6
    '
    Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
    Me.ToolStripMenuItem6.Size = New System.Drawing.Size(187, 22)
    Me.ToolStripMenuItem6.Text = "CheckAlignの使い方"
    '
    'ToolStripMenuItem7
    '
    Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
    Me.ToolStripMenuItem7.Size = New System.Drawing.Size(187, 22)
    Me.ToolStripMenuItem7.Text = "対訳君の使い方"
    '
    'ToolStripMenuItem8
    '
    Me.ToolStripMenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.ToolStripMenuItem9, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12})
    Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
    Me.ToolStripMenuItem8.Size = New System.Drawing.Size(248, 22)
    Me.ToolStripMenuItem8.Text = "ユーザーズサイト"
    '
    'ToolStripMenuItem10
    '
    Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
    Me.ToolStripMenuItem10.Size = New System.Drawing.Size(380, 22)
    Me.ToolStripMenuItem10.Text = "CA対訳君スタートバーユーザーズガイド（マニュアル）"
    '
    'ToolStripMenuItem9
    '
    Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
    Me.ToolStripMenuItem9.Size = New System.Drawing.Size(380, 22)
    Me.ToolStripMenuItem9.Text = "CheckAlignユーザーズガイド（マニュアル）"
    '
    'ToolStripMenuItem11
    '
    Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
    Me.ToolStripMenuItem11.Size = New System.Drawing.Size(380, 22)
    Me.ToolStripMenuItem11.Text = "対訳君ユーザーズガイド（マニュアル）"
    '
    'ToolStripMenuItem12
    '
    Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
    Me.ToolStripMenuItem12.Size = New System.Drawing.Size(380, 22)
    Me.ToolStripMenuItem12.Text = "対訳君＆CheckAlignユーザーズサイト"
    '
    'ToolStripMenuItem13
    '
    Me.ToolStripMenuItem13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem14, Me.ToolStripMenuItem15})
    Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
    Me.ToolStripMenuItem13.Size = New System.Drawing.Size(248, 22)
    Me.ToolStripMenuItem13.Text = "CA&対訳君スターターの表示方法"
    '
    'ToolStripMenuItem14
    '
    Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
    Me.ToolStripMenuItem14.Size = New System.Drawing.Size(160, 22)
    Me.ToolStripMenuItem14.Text = "表示"
    '
    'ToolStripMenuItem15
    '
    Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
    Me.ToolStripMenuItem15.Size = New System.Drawing.Size(160, 22)
    Me.ToolStripMenuItem15.Text = "常に手前に表示"
    '
    'ToolStripMenuItem17
    '
    Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
    Me.ToolStripMenuItem17.Size = New System.Drawing.Size(248, 22)
    Me.ToolStripMenuItem17.Text = "CA&対訳君スターターの終了"
    '
    'CTMS5_CAOFF
    '
    Me.CTMS5_CAOFF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21, Me.ToolStripMenuItem24, Me.ToolStripMenuItem29, Me.ToolStripMenuItem33})
    Me.CTMS5_CAOFF.Name = "CTMS5_1_2"
    Me.CTMS5_CAOFF.Size = New System.Drawing.Size(249, 136)
    '
    'ToolStripMenuItem19
    '
    Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
    Me.ToolStripMenuItem19.Size = New System.Drawing.Size(248, 22)
    Me.ToolStripMenuItem19.Text = "対訳君を起動"
    '
    'ToolStripMenuItem20
    '
    Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
    Me.ToolStripMenuItem20.Size = New System.Drawing.Size(248, 22)
    Me.ToolStripMenuItem20.Text = "対訳君ユーティリティ"
    '
    'ToolStripMenuItem21
    '
    Me.ToolStripMenuItem21.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem22, Me.ToolStripMenuItem23})
    Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
    Me.ToolStripMenuItem21.Size = New System.Drawing.Size(248, 22)
    Me.ToolStripMenuItem21.Text = "チュートリアル"
    '
    'ToolStripMenuItem22
    '
    Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
    Me.ToolStripMenuItem22.Size = New System.Drawing.Size(187, 22)
    Me.ToolStripMenuItem22.Text = "CheckAlignの使い方"
    '
    'ToolStripMenuItem23
    '
    Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
    Me.ToolStripMenuItem23.Size = New System.Drawing.Size(187, 22)
    Me.ToolStripMenuItem23.Text = "対訳君の使い方"
    '
    'ToolStripMenuItem24
    '
    Me.ToolStripMenuItem24.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem26, Me.ToolStripMenuItem25, Me.ToolStripMenuItem27, Me.ToolStripMenuItem28})
    Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
    Me.ToolStripMenuItem24.Size = New System.Drawing.Size(248, 22)
    Me.ToolStripMenuItem24.Text = "ユーザーズサイト"
    '
    'ToolStripMenuItem26
    '
    Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
    Me.ToolStripMenuItem26.Size = New System.Drawing.Size(380, 22)
    Me.ToolStripMenuItem26.Text = "CA対訳君スタートバーユーザーズガイド（マニュアル）"
    '
    'ToolStripMenuItem25
    '
    Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
    Me.ToolStripMenuItem25.Size = New System.Drawing.Size(380, 22)
    Me.ToolStripMenuItem25.Text = "CheckAlignユーザーズガイド（マニュアル）"
    '
    'ToolStripMenuItem27
    '
    Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
    Me.ToolStripMenuItem27.Size = New System.Drawing.Size(380, 22)
    Me.ToolStripMenuItem27.Text = "対訳君ユーザーズガイド（マニュアル）"
    '
    'ToolStripMenuItem28
    '
    Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
    Me.ToolStripMenuItem28.Size = New System.Drawing.Size(380, 22)
    Me.ToolStripMenuItem28.Text = "対訳君＆CheckAlignユーザーズサイト"
    '
    'ToolStripMenuItem29
    '
    Me.ToolStripMenuItem29.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem30, Me.ToolStripMenuItem31})
    Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
    Me.ToolStripMenuItem29.Size = New System.Drawing.Size(248, 22)
    Me.ToolStripMenuItem29.Text = "CA&対訳君スターターの表示方法"
    '
    'ToolStripMenuItem30
    '
    Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
    Me.ToolStripMenuItem30.Size = New System.Drawing.Size(160, 22)
    Me.ToolStripMenuItem30.Text = "表示"
    '
    'ToolStripMenuItem31
    '
    Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
    Me.ToolStripMenuItem31.Size = New System.Drawing.Size(160, 22)
    Me.ToolStripMenuItem31.Text = "常に手前に表示"
    '
    'ToolStripMenuItem33
    '
    Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
    Me.ToolStripMenuItem33.Size = New System.Drawing.Size(248, 22)
    Me.ToolStripMenuItem33.Text = "CA&対訳君スターターの終了"
    '
    'CtMS5_2
    '
    Me.CtMS5_2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CTSMI_表示1, Me.ToolStripMenuItem16, Me.CTMSI_非表示2})
    Me.CtMS5_2.Name = "CtMS5_1"
    Me.CtMS5_2.Size = New System.Drawing.Size(279, 70)
    '
    'CTSMI_表示1
    '
    Me.CTSMI_表示1.Name = "CTSMI_表示1"
    Me.CTSMI_表示1.Size = New System.Drawing.Size(278, 22)
    Me.CTSMI_表示1.Text = "表示"
    '
    'ToolStripMenuItem16
    '
    Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
    Me.ToolStripMenuItem16.Size = New System.Drawing.Size(278, 22)
    Me.ToolStripMenuItem16.Text = "✔常に手前に表示"
    '
    'CTMSI_非表示2
    '
    Me.CTMSI_非表示2.Name = "CTMSI_非表示2"
    Me.CTMSI_非表示2.Size = New System.Drawing.Size(278, 22)
    Me.CTMSI_非表示2.Text = "非表示(システムトレイアイコンのみ)"
    '
    'CtMS5_BothOff
    '
    Me.CtMS5_BothOff.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.チュートリアルToolStripMenuItem1, Me.ユーザーサイトToolStripMenuItem, Me.CA対訳君スターターの表示方法ToolStripMenuItem1, Me.CA対訳君スターターの終了ToolStripMenuItem1})
    Me.CtMS5_BothOff.Name = "ContextMenuStrip1"
    Me.CtMS5_BothOff.Size = New System.Drawing.Size(249, 92)
    '
    'チュートリアルToolStripMenuItem1
    '
    Me.チュートリアルToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckAlignの使い方ToolStripMenuItem2, Me.対訳君の使い方ToolStripMenuItem1})
    Me.チュートリアルToolStripMenuItem1.Name = "チュートリアルToolStripMenuItem1"
    Me.チュートリアルToolStripMenuItem1.Size = New System.Drawing.Size(248, 22)
    Me.チュートリアルToolStripMenuItem1.Text = "チュートリアル"
    '
    'CheckAlignの使い方ToolStripMenuItem2
    '
    Me.CheckAlignの使い方ToolStripMenuItem2.Name = "CheckAlignの使い方ToolStripMenuItem2"
    Me.CheckAlignの使い方ToolStripMenuItem2.Size = New System.Drawing.Size(187, 22)
    Me.CheckAlignの使い方ToolStripMenuItem2.Text = "CheckAlignの使い方"
    '
    '対訳君の使い方ToolStripMenuItem1
    '
    Me.対訳君の使い方ToolStripMenuItem1.Name = "対訳君の使い方ToolStripMenuItem1"
    Me.対訳君の使い方ToolStripMenuItem1.Size = New System.Drawing.Size(187, 22)
    Me.対訳君の使い方ToolStripMenuItem1.Text = "対訳君の使い方"
    '
    'ユーザーサイトToolStripMenuItem
    '
    Me.ユーザーサイトToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CA対訳君スタートバーユーザーズガイドマニュアルToolStripMenuItem, Me.CheckAlignユーザーズガイドマニュアルToolStripMenuItem1, Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem2, Me.対訳君CheckAlignToolStripMenuItem})
    Me.ユーザーサイトToolStripMenuItem.Name = "ユーザーサイトToolStripMenuItem"
    Me.ユーザーサイトToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
    Me.ユーザーサイトToolStripMenuItem.Text = "ユーザーサイト"
    '
    'CA対訳君スタートバーユーザーズガイドマニュアルToolStripMenuItem
    '
    Me.CA対訳君スタートバーユーザーズガイドマニュアルToolStripMenuItem.Name = "CA対訳君スタートバーユーザーズガイドマニュアルToolStripMenuItem"
    Me.CA対訳君スタートバーユーザーズガイドマニュアルToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
    Me.CA対訳君スタートバーユーザーズガイドマニュアルToolStripMenuItem.Text = "CA対訳君スタートバーユーザーズガイド（マニュアル）"
    '
    'CheckAlignユーザーズガイドマニュアルToolStripMenuItem1
    '
    Me.CheckAlignユーザーズガイドマニュアルToolStripMenuItem1.Name = "CheckAlignユーザーズガイドマニュアルToolStripMenuItem1"
    Me.CheckAlignユーザーズガイドマニュアルToolStripMenuItem1.Size = New System.Drawing.Size(380, 22)
    Me.CheckAlignユーザーズガイドマニュアルToolStripMenuItem1.Text = "CheckAlignユーザーズガイド（マニュアル）"
    '
    '対訳君ユーザーズガイドマニュアルToolStripMenuItem2
    '
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem2.Name = "対訳君ユーザーズガイドマニュアルToolStripMenuItem2"
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem2.Size = New System.Drawing.Size(380, 22)
    Me.対訳君ユーザーズガイドマニュアルToolStripMenuItem2.Text = "対訳君ユーザーズガイド（マニュアル）"
    '
    '対訳君CheckAlignToolStripMenuItem
    '
    Me.対訳君CheckAlignToolStripMenuItem.Name = "対訳君CheckAlignToolStripMenuItem"
    Me.対訳君CheckAlignToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
    Me.対訳君CheckAlignToolStripMenuItem.Text = "対訳君＆CheckAlignユーザーズサイト"
    '
    'CA対訳君スターターの表示方法ToolStripMenuItem1
    '
    Me.CA対訳君スターターの表示方法ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.表示ToolStripMenuItem1, Me.常に手前に表示ToolStripMenuItem1})
    Me.CA対訳君スターターの表示方法ToolStripMenuItem1.Name = "CA対訳君スターターの表示方法ToolStripMenuItem1"
    Me.CA対訳君スターターの表示方法ToolStripMenuItem1.Size = New System.Drawing.Size(248, 22)
    Me.CA対訳君スターターの表示方法ToolStripMenuItem1.Text = "CA対訳君スターターの表示方法"
    '
    '表示ToolStripMenuItem1
    '
    Me.表示ToolStripMenuItem1.Name = "表示ToolStripMenuItem1"
    Me.表示ToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
    Me.表示ToolStripMenuItem1.Text = "表示"
    '
    '常に手前に表示ToolStripMenuItem1
    '
    Me.常に手前に表示ToolStripMenuItem1.Name = "常に手前に表示ToolStripMenuItem1"
    Me.常に手前に表示ToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
    Me.常に手前に表示ToolStripMenuItem1.Text = "常に手前に表示"
    '
    'CA対訳君スターターの終了ToolStripMenuItem1
    '
    Me.CA対訳君スターターの終了ToolStripMenuItem1.Name = "CA対訳君スターターの終了ToolStripMenuItem1"
    Me.CA対訳君スターターの終了ToolStripMenuItem1.Size = New System.Drawing.Size(248, 22)
    Me.CA対訳君スターターの終了ToolStripMenuItem1.Text = "CA対訳君スターターの終了"
    '
    'frmA_Start
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.AutoSize = True
    Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
    Me.BackColor = System.Drawing.Color.LightGray
    Me.CausesValidation = False
    Me.ClientSize = New System.Drawing.Size(292, 32)
    Me.Controls.Add(Me.btn5_2)
    Me.Controls.Add(Me.btn5_1)
    Me.Controls.Add(Me.btn4)
    Me.Controls.Add(Me.btn3)
    Me.Controls.Add(Me.btn2_TaiyakuUtility)
    Me.Controls.Add(Me.btn1_2TaiyakuMain)
    Me.Controls.Add(Me.btn1_1CheckAlign)
    Me.Controls.Add(Me.btnTayLancher)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmA_Start"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "CATStarter"
    Me.TopMost = True
    Me.CTMS3.ResumeLayout(False)
    Me.CTMS4.ResumeLayout(False)
    Me.CtMS5_1.ResumeLayout(False)
    Me.CTMS5_1_2.ResumeLayout(False)
    Me.CTMS5_TaiOFF.ResumeLayout(False)
    Me.CTMS5_CAOFF.ResumeLayout(False)
    Me.CtMS5_2.ResumeLayout(False)
    Me.CtMS5_BothOff.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents btnTayLancher As System.Windows.Forms.Button
  Friend WithEvents btn1_1CheckAlign As System.Windows.Forms.Button
  Friend WithEvents btn1_2TaiyakuMain As System.Windows.Forms.Button
  Friend WithEvents btn2_TaiyakuUtility As System.Windows.Forms.Button
  Friend WithEvents btn3 As System.Windows.Forms.Button
  Friend WithEvents btn4 As System.Windows.Forms.Button
  Friend WithEvents btn5_1 As System.Windows.Forms.Button
  Friend WithEvents btn5_2 As System.Windows.Forms.Button
  Friend WithEvents Process1 As System.Diagnostics.Process
  Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
  Friend WithEvents CtMS5_1 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents 表示 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CTMSI_常に表示 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CTMSI_非表示 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CTMS5_1_2 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
  Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
  Friend WithEvents Process2 As System.Diagnostics.Process
  Friend WithEvents 対訳君を起動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 対訳君ユーティリティToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents チュートリアルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CheckAlignの使い方ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ユーザーズサイトToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CA対訳君スターターの表示方法ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CA対訳君スターターの終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 対訳君の使い方ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CheckAlignユーザーズガイドマニュアルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 対訳君ユーザーズガイドマニュアルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 対訳君ユーザーズサイトToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 常に手前に表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents CTMS3 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents CTMS4 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents CheckAlignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CheckAlignの使い方ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 対訳君の使い方ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 対訳君ユーザーズガイドマニュアルToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 対訳君ユーザーズサイトToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CTMS5_TaiOFF As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CTMS5_CAOFF As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem31 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CtMS5_2 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents CTSMI_表示1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CTMSI_非表示2 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CtMS5_BothOff As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents チュートリアルToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CheckAlignの使い方ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 対訳君の使い方ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ユーザーサイトToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CA対訳君スタートバーユーザーズガイドマニュアルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CheckAlignユーザーズガイドマニュアルToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 対訳君ユーザーズガイドマニュアルToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 対訳君CheckAlignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CA対訳君スターターの表示方法ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 表示ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents 常に手前に表示ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CA対訳君スターターの終了ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
