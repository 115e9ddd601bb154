<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmA123_DicFolderSel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmA123_DicFolderSel))
        Me.btnCancel2 = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnFolderSelect = New System.Windows.Forms.Button
        Me.txtFolderSelected = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'btnCancel2
        '
        Me.btnCancel2.Location = New System.Drawing.Point(372, 143)
        Me.btnCancel2.Name = "btnCancel2"
        Me.btnCancel2.Size = New System.Drawing.Size(91, 23)
        Me.btnCancel2.TabIndex = 5
        Me.btnCancel2.Text = "キャンセル"
        Me.btnCancel2.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(269, 143)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(89, 24)
        Me.btnNext.TabIndex = 4
        Me.btnNext.Text = "次へ（&N） >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Enabled = False
        Me.btnBack.Location = New System.Drawing.Point(175, 143)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(93, 24)
        Me.btnBack.TabIndex = 3
        Me.btnBack.Text = "< 戻る（&B）"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnFolderSelect
        '
        Me.btnFolderSelect.Location = New System.Drawing.Point(365, 87)
        Me.btnFolderSelect.Name = "btnFolderSelect"
        Me.btnFolderSelect.Size = New System.Drawing.Size(98, 22)
        Me.btnFolderSelect.TabIndex = 20
        Me.btnFolderSelect.Text = "フォルダを選択(&B)"
        Me.btnFolderSelect.UseVisualStyleBackColor = True
        '
        'txtFolderSelected
        '
        Me.txtFolderSelected.Location = New System.Drawing.Point(48, 53)
        Me.txtFolderSelected.Name = "txtFolderSelected"
        Me.txtFolderSelected.Size = New System.Drawing.Size(415, 19)
        Me.txtFolderSelected.TabIndex = 18
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(46, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(331, 17)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "対訳君に追加したい辞書が入っているフォルダを選択してください。"
        '
        'frmA123_DicFolderSel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 191)
        Me.Controls.Add(Me.btnFolderSelect)
        Me.Controls.Add(Me.txtFolderSelected)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnCancel2)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnBack)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmA123_DicFolderSel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "辞書を探したいフォルダを選択"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel2 As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnFolderSelect As System.Windows.Forms.Button
    Friend WithEvents txtFolderSelected As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
