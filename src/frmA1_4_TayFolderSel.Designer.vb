<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial class frmA1_4_TayFolderSel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmA1_4_TayFolderSel))
        Me.btnFolderSelect = New System.Windows.Forms.Button
        Me.txtFolderSelected = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.btnCancel2 = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnFolderSelect
        '
        Me.btnFolderSelect.Location = New System.Drawing.Point(364, 87)
        Me.btnFolderSelect.Name = "btnFolderSelect"
        Me.btnFolderSelect.Size = New System.Drawing.Size(98, 22)
        Me.btnFolderSelect.TabIndex = 26
        Me.btnFolderSelect.Text = "フォルダを選択(&B)"
        Me.btnFolderSelect.UseVisualStyleBackColor = True
        '
        'txtFolderSelected
        '
        Me.txtFolderSelected.Location = New System.Drawing.Point(47, 53)
        Me.txtFolderSelected.Name = "txtFolderSelected"
        Me.txtFolderSelected.Size = New System.Drawing.Size(415, 19)
        Me.txtFolderSelected.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(45, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(389, 17)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "対訳君に追加したいユーザー対訳集が入っているフォルダを選択してください。"
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(268, 142)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(89, 24)
        Me.btnNext.TabIndex = 22
        Me.btnNext.Text = "次へ（&N） >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnCancel2
        '
        Me.btnCancel2.Location = New System.Drawing.Point(371, 142)
        Me.btnCancel2.Name = "btnCancel2"
        Me.btnCancel2.Size = New System.Drawing.Size(91, 23)
        Me.btnCancel2.TabIndex = 23
        Me.btnCancel2.Text = "キャンセル"
        Me.btnCancel2.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Enabled = False
        Me.btnBack.Location = New System.Drawing.Point(174, 142)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(93, 24)
        Me.btnBack.TabIndex = 21
        Me.btnBack.Text = "< 戻る（&B）"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'frmA1_4_TayFolderSel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 191)
        Me.Controls.Add(Me.btnFolderSelect)
        Me.Controls.Add(Me.txtFolderSelected)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel2)
        Me.Controls.Add(Me.btnBack)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmA1_4_TayFolderSel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "対訳集を探したいフォルダを選択"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnFolderSelect As System.Windows.Forms.Button
    Friend WithEvents txtFolderSelected As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnCancel2 As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
End Class
