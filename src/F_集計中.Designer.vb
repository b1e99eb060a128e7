<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_集計中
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
        Me.進行状況 = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'メッセージ
        '
        Me.メッセージ.AutoSize = True
        Me.メッセージ.Location = New System.Drawing.Point(20, 20)
        Me.メッセージ.Name = "メッセージ"
        Me.メッセージ.Size = New System.Drawing.Size(100, 12)
        Me.メッセージ.TabIndex = 0
        Me.メッセージ.Text = "集計中です。しばらくお待ちください。"
        '
        '進行状況
        '
        Me.進行状況.Location = New System.Drawing.Point(20, 50)
        Me.進行状況.Name = "進行状況"
        Me.進行状況.Size = New System.Drawing.Size(360, 20)
        Me.進行状況.TabIndex = 1
        '
        'F_集計中
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 95)
        Me.ControlBox = False
        Me.Controls.Add(Me.進行状況)
        Me.Controls.Add(Me.メッセージ)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_集計中"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "道路防災点検結果管理プログラム"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents メッセージ As System.Windows.Forms.Label
    Friend WithEvents 進行状況 As System.Windows.Forms.ProgressBar
End Class
