<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_上書き確認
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.はい = New System.Windows.Forms.Button()
        Me.すべて上書き = New System.Windows.Forms.Button()
        Me.いいえ = New System.Windows.Forms.Button()
        Me.登録を中止 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.管理コードラベル = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.管理コード = New System.Windows.Forms.Label()
        Me.管理機関名_上段 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.管理機関名_上段ラベル = New System.Windows.Forms.Label()
        Me.管理機関名_下段 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.管理機関名_下段ラベル = New System.Windows.Forms.Label()
        Me.管理機関コード = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.管理機関コードラベル = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "を上書きしてもよろしいですか？"
        '
        'はい
        '
        Me.はい.Location = New System.Drawing.Point(100, 150)
        Me.はい.Name = "はい"
        Me.はい.Size = New System.Drawing.Size(90, 25)
        Me.はい.TabIndex = 2
        Me.はい.Text = "はい"
        Me.はい.UseVisualStyleBackColor = True
        '
        'すべて上書き
        '
        Me.すべて上書き.Location = New System.Drawing.Point(200, 150)
        Me.すべて上書き.Name = "すべて上書き"
        Me.すべて上書き.Size = New System.Drawing.Size(90, 25)
        Me.すべて上書き.TabIndex = 3
        Me.すべて上書き.Text = "すべて上書き"
        Me.すべて上書き.UseVisualStyleBackColor = True
        '
        'いいえ
        '
        Me.いいえ.Location = New System.Drawing.Point(300, 150)
        Me.いいえ.Name = "いいえ"
        Me.いいえ.Size = New System.Drawing.Size(90, 25)
        Me.いいえ.TabIndex = 4
        Me.いいえ.Text = "いいえ"
        Me.いいえ.UseVisualStyleBackColor = True
        '
        '登録を中止
        '
        Me.登録を中止.Location = New System.Drawing.Point(400, 150)
        Me.登録を中止.Name = "登録を中止"
        Me.登録を中止.Size = New System.Drawing.Size(90, 25)
        Me.登録を中止.TabIndex = 5
        Me.登録を中止.Text = "登録を中止"
        Me.登録を中止.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "（財）サンプル協会"
        '
        '管理コードラベル
        '
        Me.管理コードラベル.AutoSize = True
        Me.管理コードラベル.Location = New System.Drawing.Point(50, 20)
        Me.管理コードラベル.Name = "管理コードラベル"
        Me.管理コードラベル.Size = New System.Drawing.Size(56, 12)
        Me.管理コードラベル.TabIndex = 11
        Me.管理コードラベル.Text = "管理コード"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(160, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "："
        '
        '管理コード
        '
        Me.管理コード.AutoSize = True
        Me.管理コード.Location = New System.Drawing.Point(180, 20)
        Me.管理コード.Name = "管理コード"
        Me.管理コード.Size = New System.Drawing.Size(56, 12)
        Me.管理コード.TabIndex = 13
        Me.管理コード.Text = "管理コード"
        '
        '管理機関名_上段
        '
        Me.管理機関名_上段.AutoSize = True
        Me.管理機関名_上段.Location = New System.Drawing.Point(180, 40)
        Me.管理機関名_上段.Name = "管理機関名_上段"
        Me.管理機関名_上段.Size = New System.Drawing.Size(101, 12)
        Me.管理機関名_上段.TabIndex = 16
        Me.管理機関名_上段.Text = "管理機関名（上段）"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(160, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "："
        '
        '管理機関名_上段ラベル
        '
        Me.管理機関名_上段ラベル.AutoSize = True
        Me.管理機関名_上段ラベル.Location = New System.Drawing.Point(50, 40)
        Me.管理機関名_上段ラベル.Name = "管理機関名_上段ラベル"
        Me.管理機関名_上段ラベル.Size = New System.Drawing.Size(101, 12)
        Me.管理機関名_上段ラベル.TabIndex = 14
        Me.管理機関名_上段ラベル.Text = "管理機関名（上段）"
        '
        '管理機関名_下段
        '
        Me.管理機関名_下段.AutoSize = True
        Me.管理機関名_下段.Location = New System.Drawing.Point(180, 60)
        Me.管理機関名_下段.Name = "管理機関名_下段"
        Me.管理機関名_下段.Size = New System.Drawing.Size(101, 12)
        Me.管理機関名_下段.TabIndex = 19
        Me.管理機関名_下段.Text = "管理機関名（下段）"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(160, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "："
        '
        '管理機関名_下段ラベル
        '
        Me.管理機関名_下段ラベル.AutoSize = True
        Me.管理機関名_下段ラベル.Location = New System.Drawing.Point(50, 60)
        Me.管理機関名_下段ラベル.Name = "管理機関名_下段ラベル"
        Me.管理機関名_下段ラベル.Size = New System.Drawing.Size(101, 12)
        Me.管理機関名_下段ラベル.TabIndex = 17
        Me.管理機関名_下段ラベル.Text = "管理機関名（下段）"
        '
        '管理機関コード
        '
        Me.管理機関コード.AutoSize = True
        Me.管理機関コード.Location = New System.Drawing.Point(180, 80)
        Me.管理機関コード.Name = "管理機関コード"
        Me.管理機関コード.Size = New System.Drawing.Size(80, 12)
        Me.管理機関コード.TabIndex = 22
        Me.管理機関コード.Text = "管理機関コード"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(160, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 12)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "："
        '
        '管理機関コードラベル
        '
        Me.管理機関コードラベル.AutoSize = True
        Me.管理機関コードラベル.Location = New System.Drawing.Point(50, 80)
        Me.管理機関コードラベル.Name = "管理機関コードラベル"
        Me.管理機関コードラベル.Size = New System.Drawing.Size(80, 12)
        Me.管理機関コードラベル.TabIndex = 20
        Me.管理機関コードラベル.Text = "管理機関コード"
        '
        'F_上書き確認
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 218)
        Me.ControlBox = False
        Me.Controls.Add(Me.管理機関コード)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.管理機関コードラベル)
        Me.Controls.Add(Me.管理機関名_下段)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.管理機関名_下段ラベル)
        Me.Controls.Add(Me.管理機関名_上段)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.管理機関名_上段ラベル)
        Me.Controls.Add(Me.管理コード)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.管理コードラベル)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.登録を中止)
        Me.Controls.Add(Me.いいえ)
        Me.Controls.Add(Me.すべて上書き)
        Me.Controls.Add(Me.はい)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_上書き確認"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "道路防災点検結果管理プログラム"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents はい As System.Windows.Forms.Button
    Friend WithEvents すべて上書き As System.Windows.Forms.Button
    Friend WithEvents いいえ As System.Windows.Forms.Button
    Friend WithEvents 登録を中止 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 管理コードラベル As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 管理コード As System.Windows.Forms.Label
    Friend WithEvents 管理機関名_上段 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 管理機関名_上段ラベル As System.Windows.Forms.Label
    Friend WithEvents 管理機関名_下段 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 管理機関名_下段ラベル As System.Windows.Forms.Label
    Friend WithEvents 管理機関コード As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents 管理機関コードラベル As System.Windows.Forms.Label
End Class
