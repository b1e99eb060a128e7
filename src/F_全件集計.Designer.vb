<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_全件集計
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
        Me.集計 = New System.Windows.Forms.Button
        Me.閉じる = New System.Windows.Forms.Button
        Me.メッセージ = New System.Windows.Forms.Label
        Me.全道路種別 = New System.Windows.Forms.RadioButton
        Me.都道府県_政令指定都市 = New System.Windows.Forms.RadioButton
        Me.直轄国道 = New System.Windows.Forms.RadioButton
        Me.各日本高速道路株式会社_旧JH = New System.Windows.Forms.RadioButton
        Me.本州四国連絡高速株式会社 = New System.Windows.Forms.RadioButton
        Me.都市高速道路 = New System.Windows.Forms.RadioButton
        Me.集計種別について = New System.Windows.Forms.LinkLabel
        Me.TxtPName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '集計
        '
        Me.集計.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.集計.Location = New System.Drawing.Point(55, 210)
        Me.集計.Name = "集計"
        Me.集計.Size = New System.Drawing.Size(90, 25)
        Me.集計.TabIndex = 3
        Me.集計.Text = "集計"
        Me.集計.UseVisualStyleBackColor = True
        '
        '閉じる
        '
        Me.閉じる.Location = New System.Drawing.Point(155, 210)
        Me.閉じる.Name = "閉じる"
        Me.閉じる.Size = New System.Drawing.Size(90, 25)
        Me.閉じる.TabIndex = 55
        Me.閉じる.Text = "閉じる"
        Me.閉じる.UseVisualStyleBackColor = True
        '
        'メッセージ
        '
        Me.メッセージ.AutoSize = True
        Me.メッセージ.Location = New System.Drawing.Point(20, 20)
        Me.メッセージ.Name = "メッセージ"
        Me.メッセージ.Size = New System.Drawing.Size(145, 12)
        Me.メッセージ.TabIndex = 57
        Me.メッセージ.Text = "集計種別を選択してください。"
        '
        '全道路種別
        '
        Me.全道路種別.AutoSize = True
        Me.全道路種別.Checked = True
        Me.全道路種別.Location = New System.Drawing.Point(50, 50)
        Me.全道路種別.Name = "全道路種別"
        Me.全道路種別.Size = New System.Drawing.Size(83, 16)
        Me.全道路種別.TabIndex = 67
        Me.全道路種別.TabStop = True
        Me.全道路種別.Text = "全道路種別"
        Me.全道路種別.UseVisualStyleBackColor = True
        '
        '都道府県_政令指定都市
        '
        Me.都道府県_政令指定都市.AutoSize = True
        Me.都道府県_政令指定都市.Location = New System.Drawing.Point(50, 72)
        Me.都道府県_政令指定都市.Name = "都道府県_政令指定都市"
        Me.都道府県_政令指定都市.Size = New System.Drawing.Size(175, 16)
        Me.都道府県_政令指定都市.TabIndex = 68
        Me.都道府県_政令指定都市.Text = "都道府県（政令指定都市）　用"
        Me.都道府県_政令指定都市.UseVisualStyleBackColor = True
        '
        '直轄国道
        '
        Me.直轄国道.AutoSize = True
        Me.直轄国道.Location = New System.Drawing.Point(50, 94)
        Me.直轄国道.Name = "直轄国道"
        Me.直轄国道.Size = New System.Drawing.Size(91, 16)
        Me.直轄国道.TabIndex = 69
        Me.直轄国道.Text = "直轄国道　用"
        Me.直轄国道.UseVisualStyleBackColor = True
        '
        '各日本高速道路株式会社_旧JH
        '
        Me.各日本高速道路株式会社_旧JH.AutoSize = True
        Me.各日本高速道路株式会社_旧JH.Location = New System.Drawing.Point(50, 116)
        Me.各日本高速道路株式会社_旧JH.Name = "各日本高速道路株式会社_旧JH"
        Me.各日本高速道路株式会社_旧JH.Size = New System.Drawing.Size(214, 16)
        Me.各日本高速道路株式会社_旧JH.TabIndex = 70
        Me.各日本高速道路株式会社_旧JH.Text = "各日本高速道路株式会社（旧JH）　用"
        Me.各日本高速道路株式会社_旧JH.UseVisualStyleBackColor = True
        '
        '本州四国連絡高速株式会社
        '
        Me.本州四国連絡高速株式会社.AutoSize = True
        Me.本州四国連絡高速株式会社.Location = New System.Drawing.Point(50, 138)
        Me.本州四国連絡高速株式会社.Name = "本州四国連絡高速株式会社"
        Me.本州四国連絡高速株式会社.Size = New System.Drawing.Size(187, 16)
        Me.本州四国連絡高速株式会社.TabIndex = 71
        Me.本州四国連絡高速株式会社.Text = "本州四国連絡高速株式会社　用"
        Me.本州四国連絡高速株式会社.UseVisualStyleBackColor = True
        '
        '都市高速道路
        '
        Me.都市高速道路.AutoSize = True
        Me.都市高速道路.Location = New System.Drawing.Point(50, 160)
        Me.都市高速道路.Name = "都市高速道路"
        Me.都市高速道路.Size = New System.Drawing.Size(115, 16)
        Me.都市高速道路.TabIndex = 72
        Me.都市高速道路.Text = "都市高速道路　用"
        Me.都市高速道路.UseVisualStyleBackColor = True
        '
        '集計種別について
        '
        Me.集計種別について.AutoSize = True
        Me.集計種別について.Location = New System.Drawing.Point(192, 20)
        Me.集計種別について.Name = "集計種別について"
        Me.集計種別について.Size = New System.Drawing.Size(90, 12)
        Me.集計種別について.TabIndex = 75
        Me.集計種別について.TabStop = True
        Me.集計種別について.Text = "集計種別について"
        '
        'TxtPName
        '
        Me.TxtPName.Location = New System.Drawing.Point(55, 182)
        Me.TxtPName.Name = "TxtPName"
        Me.TxtPName.Size = New System.Drawing.Size(190, 19)
        Me.TxtPName.TabIndex = 76
        Me.TxtPName.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 260)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 12)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "（財）架空研究協会"
        '
        'F_全件集計
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 278)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtPName)
        Me.Controls.Add(Me.集計種別について)
        Me.Controls.Add(Me.都市高速道路)
        Me.Controls.Add(Me.本州四国連絡高速株式会社)
        Me.Controls.Add(Me.各日本高速道路株式会社_旧JH)
        Me.Controls.Add(Me.直轄国道)
        Me.Controls.Add(Me.都道府県_政令指定都市)
        Me.Controls.Add(Me.全道路種別)
        Me.Controls.Add(Me.メッセージ)
        Me.Controls.Add(Me.閉じる)
        Me.Controls.Add(Me.集計)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_全件集計"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "道路防災点検結果管理プログラム"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 集計 As System.Windows.Forms.Button
    Friend WithEvents 閉じる As System.Windows.Forms.Button
    Friend WithEvents メッセージ As System.Windows.Forms.Label
    Friend WithEvents 全道路種別 As System.Windows.Forms.RadioButton
    Friend WithEvents 都道府県_政令指定都市 As System.Windows.Forms.RadioButton
    Friend WithEvents 直轄国道 As System.Windows.Forms.RadioButton
    Friend WithEvents 各日本高速道路株式会社_旧JH As System.Windows.Forms.RadioButton
    Friend WithEvents 本州四国連絡高速株式会社 As System.Windows.Forms.RadioButton
    Friend WithEvents 都市高速道路 As System.Windows.Forms.RadioButton
    Friend WithEvents 集計種別について As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtPName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
