<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmA1_4List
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmA1_4List))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rbn1AllAuto = New System.Windows.Forms.RadioButton()
        Me.rbn2FolderSelect = New System.Windows.Forms.RadioButton()
        Me.rbn3DeleteDic = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnCancel2 = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(177, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(290, 29)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "コンピューター上に存在するユーザー対訳集をすべて自動で" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧表示します。"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(177, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(287, 31)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "ユーザー対訳集の入っているフォルダを指定して、一覧表示" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "します。"
        '
        'rbn1AllAuto
        '
        Me.rbn1AllAuto.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn1AllAuto.Location = New System.Drawing.Point(31, 30)
        Me.rbn1AllAuto.Name = "rbn1AllAuto"
        Me.rbn1AllAuto.Size = New System.Drawing.Size(109, 31)
        Me.rbn1AllAuto.TabIndex = 43
        Me.rbn1AllAuto.TabStop = True
        Me.rbn1AllAuto.Text = "全一覧(&A)"
        Me.rbn1AllAuto.UseVisualStyleBackColor = True
        '
        'rbn2FolderSelect
        '
        Me.rbn2FolderSelect.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn2FolderSelect.Location = New System.Drawing.Point(31, 98)
        Me.rbn2FolderSelect.Name = "rbn2FolderSelect"
        Me.rbn2FolderSelect.Size = New System.Drawing.Size(124, 31)
        Me.rbn2FolderSelect.TabIndex = 44
        Me.rbn2FolderSelect.TabStop = True
        Me.rbn2FolderSelect.Text = "フォルダ別一覧(&F)"
        Me.rbn2FolderSelect.UseVisualStyleBackColor = True
        '
        'rbn3DeleteDic
        '
        Me.rbn3DeleteDic.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn3DeleteDic.Location = New System.Drawing.Point(31, 136)
        Me.rbn3DeleteDic.Name = "rbn3DeleteDic"
        Me.rbn3DeleteDic.Size = New System.Drawing.Size(140, 31)
        Me.rbn3DeleteDic.TabIndex = 45
        Me.rbn3DeleteDic.TabStop = True
        Me.rbn3DeleteDic.Text = "対訳集の削除(&D)"
        Me.rbn3DeleteDic.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(177, 145)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(287, 24)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "すでに対訳君に登録されているユーザー対訳集を削除します。"
        '
        'btnCancel2
        '
        Me.btnCancel2.Location = New System.Drawing.Point(368, 175)
        Me.btnCancel2.Name = "btnCancel2"
        Me.btnCancel2.Size = New System.Drawing.Size(87, 23)
        Me.btnCancel2.TabIndex = 42
        Me.btnCancel2.Text = "キャンセル"
        Me.btnCancel2.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(272, 175)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(77, 24)
        Me.btnNext.TabIndex = 41
        Me.btnNext.Text = "次へ（&N） >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Enabled = False
        Me.btnBack.Location = New System.Drawing.Point(179, 175)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(87, 24)
        Me.btnBack.TabIndex = 40
        Me.btnBack.Text = "< 戻る（&B）"
        Me.btnBack.UseVisualStyleBackColor = True
        Me.btnBack.Visible = False
        '
        'frmA1_4List
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 219)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.rbn1AllAuto)
        Me.Controls.Add(Me.rbn2FolderSelect)
        Me.Controls.Add(Me.rbn3DeleteDic)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnCancel2)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnBack)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmA1_4List"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ユーザー対訳集の一覧表示"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents rbn1AllAuto As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2FolderSelect As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3DeleteDic As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnCancel2 As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
End Class
