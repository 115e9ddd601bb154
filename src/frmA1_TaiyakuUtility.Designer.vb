<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmA1_TaiyakuUtility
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmA1_TaiyakuUtility))
        Me.btn1_Dictionary = New System.Windows.Forms.Button
        Me.btn2_Taiyakushu = New System.Windows.Forms.Button
        Me.btn3_Succeed = New System.Windows.Forms.Button
        Me.btn4_Close = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn1_Dictionary
        '
        Me.btn1_Dictionary.Location = New System.Drawing.Point(24, 16)
        Me.btn1_Dictionary.Name = "btn1_Dictionary"
        Me.btn1_Dictionary.Size = New System.Drawing.Size(220, 30)
        Me.btn1_Dictionary.TabIndex = 0
        Me.btn1_Dictionary.Text = "辞書の追加と削除"
        Me.btn1_Dictionary.UseVisualStyleBackColor = True
        '
        'btn2_Taiyakushu
        '
        Me.btn2_Taiyakushu.Location = New System.Drawing.Point(24, 56)
        Me.btn2_Taiyakushu.Name = "btn2_Taiyakushu"
        Me.btn2_Taiyakushu.Size = New System.Drawing.Size(220, 30)
        Me.btn2_Taiyakushu.TabIndex = 1
        Me.btn2_Taiyakushu.Text = "ユーザー対訳集の追加と削除"
        Me.btn2_Taiyakushu.UseVisualStyleBackColor = True
        '
        'btn3_Succeed
        '
        Me.btn3_Succeed.Location = New System.Drawing.Point(24, 96)
        Me.btn3_Succeed.Name = "btn3_Succeed"
        Me.btn3_Succeed.Size = New System.Drawing.Size(220, 30)
        Me.btn3_Succeed.TabIndex = 2
        Me.btn3_Succeed.Text = "対訳君の設定の保存と復元"
        Me.btn3_Succeed.UseVisualStyleBackColor = True
        '
        'btn4_Close
        '
        Me.btn4_Close.Location = New System.Drawing.Point(24, 136)
        Me.btn4_Close.Name = "btn4_Close"
        Me.btn4_Close.Size = New System.Drawing.Size(220, 30)
        Me.btn4_Close.TabIndex = 3
        Me.btn4_Close.Text = "閉じる"
        Me.btn4_Close.UseVisualStyleBackColor = True
        '
        'frmA1_TaiyakuUtility
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(268, 176)
        Me.Controls.Add(Me.btn1_Dictionary)
        Me.Controls.Add(Me.btn2_Taiyakushu)
        Me.Controls.Add(Me.btn3_Succeed)
        Me.Controls.Add(Me.btn4_Close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmA1_TaiyakuUtility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "対訳君ユーティリティ"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn1_Dictionary As System.Windows.Forms.Button
    Friend WithEvents btn2_Taiyakushu As System.Windows.Forms.Button
    Friend WithEvents btn3_Succeed As System.Windows.Forms.Button
    Friend WithEvents btn4_Close As System.Windows.Forms.Button
End Class
