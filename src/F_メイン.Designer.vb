<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_メイン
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
        Me.様式チェック登録 = New System.Windows.Forms.Button
        Me.データ管理 = New System.Windows.Forms.Button
        Me.検索集計 = New System.Windows.Forms.Button
        Me.終了 = New System.Windows.Forms.Button
        Me.データ保存先設定 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '様式チェック登録
        '
        Me.様式チェック登録.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.様式チェック登録.Location = New System.Drawing.Point(75, 30)
        Me.様式チェック登録.Name = "様式チェック登録"
        Me.様式チェック登録.Size = New System.Drawing.Size(150, 25)
        Me.様式チェック登録.TabIndex = 0
        Me.様式チェック登録.Text = "様式チェック／登録"
        Me.様式チェック登録.UseVisualStyleBackColor = True
        '
        'データ管理
        '
        Me.データ管理.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.データ管理.Location = New System.Drawing.Point(75, 130)
        Me.データ管理.Name = "データ管理"
        Me.データ管理.Size = New System.Drawing.Size(150, 25)
        Me.データ管理.TabIndex = 2
        Me.データ管理.Text = "データ管理"
        Me.データ管理.UseVisualStyleBackColor = True
        '
        '検索集計
        '
        Me.検索集計.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.検索集計.Location = New System.Drawing.Point(75, 80)
        Me.検索集計.Name = "検索集計"
        Me.検索集計.Size = New System.Drawing.Size(150, 25)
        Me.検索集計.TabIndex = 1
        Me.検索集計.Text = "検索／集計"
        Me.検索集計.UseVisualStyleBackColor = True
        '
        '終了
        '
        Me.終了.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.終了.Location = New System.Drawing.Point(105, 240)
        Me.終了.Name = "終了"
        Me.終了.Size = New System.Drawing.Size(90, 25)
        Me.終了.TabIndex = 4
        Me.終了.Text = "終了"
        Me.終了.UseVisualStyleBackColor = True
        '
        'データ保存先設定
        '
        Me.データ保存先設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.データ保存先設定.Location = New System.Drawing.Point(75, 180)
        Me.データ保存先設定.Name = "データ保存先設定"
        Me.データ保存先設定.Size = New System.Drawing.Size(150, 25)
        Me.データ保存先設定.TabIndex = 3
        Me.データ保存先設定.Text = "データ保存先設定"
        Me.データ保存先設定.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 290)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "（財）サンプル管理機構"
        '
        'F_メイン
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 308)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.データ保存先設定)
        Me.Controls.Add(Me.終了)
        Me.Controls.Add(Me.検索集計)
        Me.Controls.Add(Me.データ管理)
        Me.Controls.Add(Me.様式チェック登録)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_メイン"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "道路防災点検結果管理プログラム"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 様式チェック登録 As System.Windows.Forms.Button
    Friend WithEvents データ管理 As System.Windows.Forms.Button
    Friend WithEvents 検索集計 As System.Windows.Forms.Button
    Friend WithEvents 終了 As System.Windows.Forms.Button
    Friend WithEvents データ保存先設定 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
