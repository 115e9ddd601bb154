<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmA1_3DicAddComplete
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmA1_3DicAddComplete))
        Me.lblA1_3 = New System.Windows.Forms.Label
        Me.btn1_FormClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblA1_3
        '
        Me.lblA1_3.Location = New System.Drawing.Point(12, 24)
        Me.lblA1_3.Name = "lblA1_3"
        Me.lblA1_3.Size = New System.Drawing.Size(202, 18)
        Me.lblA1_3.TabIndex = 0
        Me.lblA1_3.Text = " 辞書を追加しました。"
        Me.lblA1_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn1_FormClose
        '
        Me.btn1_FormClose.Location = New System.Drawing.Point(77, 55)
        Me.btn1_FormClose.Name = "btn1_FormClose"
        Me.btn1_FormClose.Size = New System.Drawing.Size(73, 26)
        Me.btn1_FormClose.TabIndex = 2
        Me.btn1_FormClose.Text = "完　了"
        Me.btn1_FormClose.UseVisualStyleBackColor = True
        '
        'frmA1_3DicAddComplete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(226, 93)
        Me.Controls.Add(Me.btn1_FormClose)
        Me.Controls.Add(Me.lblA1_3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmA1_3DicAddComplete"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "辞書の追加"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblA1_3 As System.Windows.Forms.Label
    Friend WithEvents btn1_FormClose As System.Windows.Forms.Button
End Class
