<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_チェック中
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
        Me.メッセージ = New System.Windows.Forms.Label
        Me.ファイル名 = New System.Windows.Forms.Label
        Me.進行状況 = New System.Windows.Forms.ProgressBar
        Me.中止 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'メッセージ
        '
        Me.メッセージ.AutoSize = True
        Me.メッセージ.Location = New System.Drawing.Point(20, 20)
        Me.メッセージ.Name = "メッセージ"
        Me.メッセージ.Size = New System.Drawing.Size(100, 12)
        Me.メッセージ.TabIndex = 0
        Me.メッセージ.Text = "処理中です。しばらくお待ちください。"
        '
        'ファイル名
        '
        Me.ファイル名.Location = New System.Drawing.Point(20, 45)
        Me.ファイル名.Name = "ファイル名"
        Me.ファイル名.Size = New System.Drawing.Size(440, 12)
        Me.ファイル名.TabIndex = 1
        '
        '進行状況
        '
        Me.進行状況.Location = New System.Drawing.Point(20, 70)
        Me.進行状況.Name = "進行状況"
        Me.進行状況.Size = New System.Drawing.Size(440, 20)
        Me.進行状況.TabIndex = 2
        '
        '中止
        '
        Me.中止.Location = New System.Drawing.Point(370, 105)
        Me.中止.Name = "中止"
        Me.中止.Size = New System.Drawing.Size(90, 25)
        Me.中止.TabIndex = 3
        Me.中止.Text = "中止"
        Me.中止.UseVisualStyleBackColor = True
        '
        'F_チェック中
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 145)
        Me.ControlBox = False
        Me.Controls.Add(Me.中止)
        Me.Controls.Add(Me.進行状況)
        Me.Controls.Add(Me.ファイル名)
        Me.Controls.Add(Me.メッセージ)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_チェック中"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "道路防災点検結果管理プログラム"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents メッセージ As System.Windows.Forms.Label
    Friend WithEvents ファイル名 As System.Windows.Forms.Label
    Friend WithEvents 進行状況 As System.Windows.Forms.ProgressBar
    Friend WithEvents 中止 As System.Windows.Forms.Button
End Class
