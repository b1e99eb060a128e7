<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_データ保存先設定
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.保存先 = New System.Windows.Forms.TextBox
        Me.参照 = New System.Windows.Forms.Button
        Me.OK = New System.Windows.Forms.Button
        Me.キャンセル = New System.Windows.Forms.Button
        Me.コピーする = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(452, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "システムに登録する様式ファイル、データベースファイルの保存先となるフォルダを選択してください。"
        '
        '保存先
        '
        Me.保存先.Location = New System.Drawing.Point(20, 50)
        Me.保存先.Name = "保存先"
        Me.保存先.Size = New System.Drawing.Size(470, 19)
        Me.保存先.TabIndex = 1
        '
        '参照
        '
        Me.参照.Location = New System.Drawing.Point(520, 48)
        Me.参照.Name = "参照"
        Me.参照.Size = New System.Drawing.Size(50, 25)
        Me.参照.TabIndex = 2
        Me.参照.Text = "参照"
        Me.参照.UseVisualStyleBackColor = True
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(205, 120)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(90, 25)
        Me.OK.TabIndex = 3
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'キャンセル
        '
        Me.キャンセル.Location = New System.Drawing.Point(305, 120)
        Me.キャンセル.Name = "キャンセル"
        Me.キャンセル.Size = New System.Drawing.Size(90, 25)
        Me.キャンセル.TabIndex = 4
        Me.キャンセル.Text = "キャンセル"
        Me.キャンセル.UseVisualStyleBackColor = True
        '
        'コピーする
        '
        Me.コピーする.AutoSize = True
        Me.コピーする.Enabled = False
        Me.コピーする.Location = New System.Drawing.Point(20, 80)
        Me.コピーする.Name = "コピーする"
        Me.コピーする.Size = New System.Drawing.Size(283, 16)
        Me.コピーする.TabIndex = 5
        Me.コピーする.Text = "今まで保存先にしていたフォルダ内のファイルをコピーする"
        Me.コピーする.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "（財）lannonix"
        '
        'F_データ保存先設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 168)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.コピーする)
        Me.Controls.Add(Me.キャンセル)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.参照)
        Me.Controls.Add(Me.保存先)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_データ保存先設定"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "道路防災点検結果管理プログラム"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 保存先 As System.Windows.Forms.TextBox
    Friend WithEvents 参照 As System.Windows.Forms.Button
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents キャンセル As System.Windows.Forms.Button
    Friend WithEvents コピーする As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
