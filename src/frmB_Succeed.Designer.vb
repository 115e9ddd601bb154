<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmB_Succeed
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmB_Succeed))
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btn1_Reserve = New System.Windows.Forms.Button
        Me.btn2_Recovery = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(29, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(509, 21)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "対訳君の再インストールを行う場合、再インストールする前に、対訳君の設定を保存して" & _
            "おけば、"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(38, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(336, 19)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "対訳君を再インストールする前に行ってください。"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(39, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(402, 19)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "対訳君を再インストールする前に右のボタンをクリックしてください。"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(39, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(363, 21)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "対訳君を再インストールした後に右のボタンをクリックしてください。"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(38, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(336, 19)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "対訳君を再インストールした後に行ってください。"
        '
        'btn1_Reserve
        '
        Me.btn1_Reserve.Location = New System.Drawing.Point(406, 113)
        Me.btn1_Reserve.Name = "btn1_Reserve"
        Me.btn1_Reserve.Size = New System.Drawing.Size(106, 26)
        Me.btn1_Reserve.TabIndex = 6
        Me.btn1_Reserve.Text = "設定の保存"
        Me.btn1_Reserve.UseVisualStyleBackColor = True
        '
        'btn2_Recovery
        '
        Me.btn2_Recovery.Location = New System.Drawing.Point(406, 198)
        Me.btn2_Recovery.Name = "btn2_Recovery"
        Me.btn2_Recovery.Size = New System.Drawing.Size(106, 26)
        Me.btn2_Recovery.TabIndex = 7
        Me.btn2_Recovery.Text = "設定の復元"
        Me.btn2_Recovery.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(39, 134)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(363, 26)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "対訳君の設定が保存されます。"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label8.Location = New System.Drawing.Point(19, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "■"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label9.Location = New System.Drawing.Point(19, 178)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "■"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(29, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(509, 21)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "インストール後にその設定を復元することができ、辞書や対訳集を登録しなおす必要がありま" & _
            "せん。"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(39, 218)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(363, 19)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "対訳君の設定が、上記で保存した内容で復元されます。"
        '
        'frmB_Succeed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 288)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btn2_Recovery)
        Me.Controls.Add(Me.btn1_Reserve)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmB_Succeed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "対訳君の設定バックアップ"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btn1_Reserve As System.Windows.Forms.Button
    Friend WithEvents btn2_Recovery As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
