<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_エラーリスト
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
        Me.エラー無しラベル = New System.Windows.Forms.Label
        Me.エラー有りラベル = New System.Windows.Forms.Label
        Me.エラー無し件数 = New System.Windows.Forms.Label
        Me.エラー有り件数 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.エラーリスト = New System.Windows.Forms.ListView
        Me.閉じる = New System.Windows.Forms.Button
        Me.リスト出力 = New System.Windows.Forms.Button
        Me.ErrMsg = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'エラー無しラベル
        '
        Me.エラー無しラベル.AutoSize = True
        Me.エラー無しラベル.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.エラー無しラベル.ForeColor = System.Drawing.Color.Blue
        Me.エラー無しラベル.Location = New System.Drawing.Point(20, 20)
        Me.エラー無しラベル.Name = "エラー無しラベル"
        Me.エラー無しラベル.Size = New System.Drawing.Size(64, 13)
        Me.エラー無しラベル.TabIndex = 0
        Me.エラー無しラベル.Text = "エラー無し"
        '
        'エラー有りラベル
        '
        Me.エラー有りラベル.AutoSize = True
        Me.エラー有りラベル.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.エラー有りラベル.ForeColor = System.Drawing.Color.Red
        Me.エラー有りラベル.Location = New System.Drawing.Point(20, 40)
        Me.エラー有りラベル.Name = "エラー有りラベル"
        Me.エラー有りラベル.Size = New System.Drawing.Size(63, 13)
        Me.エラー有りラベル.TabIndex = 1
        Me.エラー有りラベル.Text = "エラー有り"
        '
        'エラー無し件数
        '
        Me.エラー無し件数.AutoSize = True
        Me.エラー無し件数.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.エラー無し件数.ForeColor = System.Drawing.Color.Blue
        Me.エラー無し件数.Location = New System.Drawing.Point(90, 20)
        Me.エラー無し件数.Name = "エラー無し件数"
        Me.エラー無し件数.Size = New System.Drawing.Size(155, 13)
        Me.エラー無し件数.TabIndex = 2
        Me.エラー無し件数.Text = "：　0 ファイル （登録済み）"
        '
        'エラー有り件数
        '
        Me.エラー有り件数.AutoSize = True
        Me.エラー有り件数.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.エラー有り件数.ForeColor = System.Drawing.Color.Red
        Me.エラー有り件数.Location = New System.Drawing.Point(90, 40)
        Me.エラー有り件数.Name = "エラー有り件数"
        Me.エラー有り件数.Size = New System.Drawing.Size(198, 13)
        Me.エラー有り件数.TabIndex = 3
        Me.エラー有り件数.Text = "：　0 ファイル （エラー数　0 項目）"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "チェックリスト"
        '
        'エラーリスト
        '
        Me.エラーリスト.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.エラーリスト.FullRowSelect = True
        Me.エラーリスト.GridLines = True
        Me.エラーリスト.Location = New System.Drawing.Point(20, 90)
        Me.エラーリスト.Name = "エラーリスト"
        Me.エラーリスト.Size = New System.Drawing.Size(850, 500)
        Me.エラーリスト.TabIndex = 5
        Me.エラーリスト.UseCompatibleStateImageBehavior = False
        Me.エラーリスト.View = System.Windows.Forms.View.Details
        '
        '閉じる
        '
        Me.閉じる.Location = New System.Drawing.Point(780, 620)
        Me.閉じる.Name = "閉じる"
        Me.閉じる.Size = New System.Drawing.Size(90, 25)
        Me.閉じる.TabIndex = 6
        Me.閉じる.Text = "閉じる"
        Me.閉じる.UseVisualStyleBackColor = True
        '
        'リスト出力
        '
        Me.リスト出力.Location = New System.Drawing.Point(680, 620)
        Me.リスト出力.Name = "リスト出力"
        Me.リスト出力.Size = New System.Drawing.Size(90, 25)
        Me.リスト出力.TabIndex = 7
        Me.リスト出力.Text = "リスト出力"
        Me.リスト出力.UseVisualStyleBackColor = True
        '
        'ErrMsg
        '
        Me.ErrMsg.AutoSize = True
        Me.ErrMsg.ForeColor = System.Drawing.Color.Red
        Me.ErrMsg.Location = New System.Drawing.Point(108, 60)
        Me.ErrMsg.Name = "ErrMsg"
        Me.ErrMsg.Size = New System.Drawing.Size(295, 12)
        Me.ErrMsg.TabIndex = 8
        Me.ErrMsg.Text = "※オリジナルの様式ファイルを修正し、再度チェックしてください。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 650)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "（財）サンプル協会"
        '
        'F_エラーリスト
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(892, 666)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ErrMsg)
        Me.Controls.Add(Me.リスト出力)
        Me.Controls.Add(Me.閉じる)
        Me.Controls.Add(Me.エラーリスト)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.エラー有り件数)
        Me.Controls.Add(Me.エラー無し件数)
        Me.Controls.Add(Me.エラー有りラベル)
        Me.Controls.Add(Me.エラー無しラベル)
        Me.Name = "F_エラーリスト"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "道路防災点検結果管理プログラム"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents エラー無しラベル As System.Windows.Forms.Label
    Friend WithEvents エラー有りラベル As System.Windows.Forms.Label
    Friend WithEvents エラー無し件数 As System.Windows.Forms.Label
    Friend WithEvents エラー有り件数 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents エラーリスト As System.Windows.Forms.ListView
    Friend WithEvents 閉じる As System.Windows.Forms.Button
    Friend WithEvents リスト出力 As System.Windows.Forms.Button
    Friend WithEvents ErrMsg As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
