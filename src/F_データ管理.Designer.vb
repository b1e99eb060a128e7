<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_データ管理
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
        Me.データ統合 = New System.Windows.Forms.Button
        Me.データ切り出し = New System.Windows.Forms.Button
        Me.データ削除 = New System.Windows.Forms.Button
        Me.閉じる = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'データ統合
        '
        Me.データ統合.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.データ統合.Location = New System.Drawing.Point(75, 80)
        Me.データ統合.Name = "データ統合"
        Me.データ統合.Size = New System.Drawing.Size(150, 25)
        Me.データ統合.TabIndex = 1
        Me.データ統合.Text = "データ統合"
        Me.データ統合.UseVisualStyleBackColor = True
        '
        'データ切り出し
        '
        Me.データ切り出し.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.データ切り出し.Location = New System.Drawing.Point(75, 30)
        Me.データ切り出し.Name = "データ切り出し"
        Me.データ切り出し.Size = New System.Drawing.Size(150, 25)
        Me.データ切り出し.TabIndex = 0
        Me.データ切り出し.Text = "データ切り出し"
        Me.データ切り出し.UseVisualStyleBackColor = True
        '
        'データ削除
        '
        Me.データ削除.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.データ削除.Location = New System.Drawing.Point(75, 130)
        Me.データ削除.Name = "データ削除"
        Me.データ削除.Size = New System.Drawing.Size(150, 25)
        Me.データ削除.TabIndex = 2
        Me.データ削除.Text = "データ削除"
        Me.データ削除.UseVisualStyleBackColor = True
        '
        '閉じる
        '
        Me.閉じる.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.閉じる.Location = New System.Drawing.Point(105, 190)
        Me.閉じる.Name = "閉じる"
        Me.閉じる.Size = New System.Drawing.Size(90, 25)
        Me.閉じる.TabIndex = 3
        Me.閉じる.Text = "閉じる"
        Me.閉じる.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 240)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "（財）lannonix"
        '
        'F_データ管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 258)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.閉じる)
        Me.Controls.Add(Me.データ削除)
        Me.Controls.Add(Me.データ切り出し)
        Me.Controls.Add(Me.データ統合)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_データ管理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "道路防災点検結果管理プログラム"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents データ統合 As System.Windows.Forms.Button
    Friend WithEvents データ切り出し As System.Windows.Forms.Button
    Friend WithEvents データ削除 As System.Windows.Forms.Button
    Friend WithEvents 閉じる As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
