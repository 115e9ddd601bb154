<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmA123_Dictionary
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmA123_Dictionary))
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnCancel2 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rbn1AllAuto = New System.Windows.Forms.RadioButton()
        Me.rbn2FolderSelect = New System.Windows.Forms.RadioButton()
        Me.rbn3DeleteDic = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnBack
        '
        Me.btnBack.Enabled = False
        Me.btnBack.Location = New System.Drawing.Point(196, 257)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(93, 24)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "< 戻る（&B）"
        Me.btnBack.UseVisualStyleBackColor = True
        Me.btnBack.Visible = False
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(290, 257)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(89, 24)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "次へ（&N） >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'btnCancel2
        '
        Me.btnCancel2.Location = New System.Drawing.Point(393, 258)
        Me.btnCancel2.Name = "btnCancel2"
        Me.btnCancel2.Size = New System.Drawing.Size(91, 23)
        Me.btnCancel2.TabIndex = 2
        Me.btnCancel2.Text = "キャンセル"
        Me.btnCancel2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(194, 192)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(274, 24)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "すでに対訳君に登録されている辞書を削除します。"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(194, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(290, 30)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "コンピューターにインストールされている辞書をすべて自動で" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "対訳君に追加登録します。（時間がかかる場合があります）"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 8.5!)
        Me.Label10.Location = New System.Drawing.Point(189, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(318, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "＊すでに登録されている辞書が2重で登録されることはありません。"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(194, 116)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(308, 23)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "コンピューターにインストールされている辞書が入っているフォルダを"
        '
        'rbn1AllAuto
        '
        Me.rbn1AllAuto.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn1AllAuto.Location = New System.Drawing.Point(25, 33)
        Me.rbn1AllAuto.Name = "rbn1AllAuto"
        Me.rbn1AllAuto.Size = New System.Drawing.Size(148, 31)
        Me.rbn1AllAuto.TabIndex = 14
        Me.rbn1AllAuto.TabStop = True
        Me.rbn1AllAuto.Text = "辞書の全自動登録(&A)"
        Me.rbn1AllAuto.UseVisualStyleBackColor = True
        '
        'rbn2FolderSelect
        '
        Me.rbn2FolderSelect.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn2FolderSelect.Location = New System.Drawing.Point(25, 108)
        Me.rbn2FolderSelect.Name = "rbn2FolderSelect"
        Me.rbn2FolderSelect.Size = New System.Drawing.Size(148, 31)
        Me.rbn2FolderSelect.TabIndex = 15
        Me.rbn2FolderSelect.TabStop = True
        Me.rbn2FolderSelect.Text = "辞書のフォルダ登録(&F)"
        Me.rbn2FolderSelect.UseVisualStyleBackColor = True
        '
        'rbn3DeleteDic
        '
        Me.rbn3DeleteDic.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn3DeleteDic.Location = New System.Drawing.Point(25, 184)
        Me.rbn3DeleteDic.Name = "rbn3DeleteDic"
        Me.rbn3DeleteDic.Size = New System.Drawing.Size(148, 31)
        Me.rbn3DeleteDic.TabIndex = 16
        Me.rbn3DeleteDic.TabStop = True
        Me.rbn3DeleteDic.Text = "辞書の削除(&D)"
        Me.rbn3DeleteDic.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(194, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(308, 21)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "指定して、そのフォルダ内の辞書をまとめて追加登録します。"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 8.5!)
        Me.Label3.Location = New System.Drawing.Point(190, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(318, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "＊すでに登録されている辞書が2重で登録されることはありません。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'frmA123_Dictionary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 293)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.rbn1AllAuto)
        Me.Controls.Add(Me.rbn2FolderSelect)
        Me.Controls.Add(Me.rbn3DeleteDic)
        Me.Controls.Add(Me.btnCancel2)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnBack)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 300)
        Me.Name = "frmA123_Dictionary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "辞書の追加と削除"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnCancel2 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents rbn1AllAuto As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2FolderSelect As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3DeleteDic As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
