<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_チェックファイルパス
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.メッセージ = New System.Windows.Forms.Label
        Me.参照 = New System.Windows.Forms.Button
        Me.リストから削除 = New System.Windows.Forms.Button
        Me.開始 = New System.Windows.Forms.Button
        Me.閉じる = New System.Windows.Forms.Button
        Me.様式フォルダラベル = New System.Windows.Forms.Label
        Me.様式リスト = New System.Windows.Forms.ListView
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'メッセージ
        '
        Me.メッセージ.AutoSize = True
        Me.メッセージ.Location = New System.Drawing.Point(20, 20)
        Me.メッセージ.Name = "メッセージ"
        Me.メッセージ.Size = New System.Drawing.Size(264, 12)
        Me.メッセージ.TabIndex = 1
        Me.メッセージ.Text = "チェックする様式が入っているフォルダを選択してください。"
        '
        '参照
        '
        Me.参照.Location = New System.Drawing.Point(720, 46)
        Me.参照.Name = "参照"
        Me.参照.Size = New System.Drawing.Size(50, 25)
        Me.参照.TabIndex = 1
        Me.参照.Text = "参照"
        Me.参照.UseVisualStyleBackColor = True
        '
        'リストから削除
        '
        Me.リストから削除.Enabled = False
        Me.リストから削除.Location = New System.Drawing.Point(580, 520)
        Me.リストから削除.Name = "リストから削除"
        Me.リストから削除.Size = New System.Drawing.Size(90, 25)
        Me.リストから削除.TabIndex = 3
        Me.リストから削除.Text = "リストから削除"
        Me.リストから削除.UseVisualStyleBackColor = True
        '
        '開始
        '
        Me.開始.Enabled = False
        Me.開始.Location = New System.Drawing.Point(480, 520)
        Me.開始.Name = "開始"
        Me.開始.Size = New System.Drawing.Size(90, 25)
        Me.開始.TabIndex = 4
        Me.開始.Text = "チェック開始"
        Me.開始.UseVisualStyleBackColor = True
        '
        '閉じる
        '
        Me.閉じる.Location = New System.Drawing.Point(680, 520)
        Me.閉じる.Name = "閉じる"
        Me.閉じる.Size = New System.Drawing.Size(90, 25)
        Me.閉じる.TabIndex = 5
        Me.閉じる.Text = "閉じる"
        Me.閉じる.UseVisualStyleBackColor = True
        '
        '様式フォルダラベル
        '
        Me.様式フォルダラベル.AutoEllipsis = True
        Me.様式フォルダラベル.BackColor = System.Drawing.SystemColors.Control
        Me.様式フォルダラベル.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.様式フォルダラベル.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.様式フォルダラベル.Location = New System.Drawing.Point(20, 46)
        Me.様式フォルダラベル.Name = "様式フォルダラベル"
        Me.様式フォルダラベル.Size = New System.Drawing.Size(680, 27)
        Me.様式フォルダラベル.TabIndex = 9
        '
        '様式リスト
        '
        Me.様式リスト.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.様式リスト.FullRowSelect = True
        Me.様式リスト.GridLines = True
        Me.様式リスト.Location = New System.Drawing.Point(20, 90)
        Me.様式リスト.Name = "様式リスト"
        Me.様式リスト.Size = New System.Drawing.Size(750, 400)
        Me.様式リスト.TabIndex = 2
        Me.様式リスト.UseCompatibleStateImageBehavior = False
        Me.様式リスト.View = System.Windows.Forms.View.Details
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 550)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "（財）サンプル協会"
        '
        'F_チェックファイルパス
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.様式リスト)
        Me.Controls.Add(Me.様式フォルダラベル)
        Me.Controls.Add(Me.閉じる)
        Me.Controls.Add(Me.開始)
        Me.Controls.Add(Me.リストから削除)
        Me.Controls.Add(Me.参照)
        Me.Controls.Add(Me.メッセージ)
        Me.Name = "F_チェックファイルパス"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "道路防災点検結果管理プログラム"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents メッセージ As System.Windows.Forms.Label
    Friend WithEvents 参照 As System.Windows.Forms.Button
    Friend WithEvents リストから削除 As System.Windows.Forms.Button
    Friend WithEvents 開始 As System.Windows.Forms.Button
    Friend WithEvents 閉じる As System.Windows.Forms.Button
    Friend WithEvents 様式フォルダラベル As System.Windows.Forms.Label
    Friend WithEvents 様式リスト As System.Windows.Forms.ListView
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
