<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_検索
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
        Me.管理番号ラベル = New System.Windows.Forms.Label
        Me.管理番号 = New System.Windows.Forms.TextBox
        Me.管理機関名ラベル = New System.Windows.Forms.Label
        Me.管理機関名 = New System.Windows.Forms.TextBox
        Me.路線名ラベル = New System.Windows.Forms.Label
        Me.路線名 = New System.Windows.Forms.TextBox
        Me.災害種別ラベル = New System.Windows.Forms.Label
        Me.災害種別 = New System.Windows.Forms.ComboBox
        Me.検索 = New System.Windows.Forms.Button
        Me.検索結果 = New System.Windows.Forms.ListView
        Me.件数 = New System.Windows.Forms.Label
        Me.実行 = New System.Windows.Forms.Button
        Me.閉じる = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '管理番号ラベル
        '
        Me.管理番号ラベル.AutoSize = True
        Me.管理番号ラベル.Location = New System.Drawing.Point(20, 20)
        Me.管理番号ラベル.Name = "管理番号ラベル"
        Me.管理番号ラベル.Size = New System.Drawing.Size(90, 12)
        Me.管理番号ラベル.TabIndex = 0
        Me.管理番号ラベル.Text = "管理番号"
        '
        '管理番号
        '
        Me.管理番号.Location = New System.Drawing.Point(120, 17)
        Me.管理番号.Name = "管理番号"
        Me.管理番号.Size = New System.Drawing.Size(200, 19)
        Me.管理番号.TabIndex = 1
        '
        '管理機関名ラベル
        '
        Me.管理機関名ラベル.AutoSize = True
        Me.管理機関名ラベル.Location = New System.Drawing.Point(20, 47)
        Me.管理機関名ラベル.Name = "管理機関名ラベル"
        Me.管理機関名ラベル.Size = New System.Drawing.Size(90, 12)
        Me.管理機関名ラベル.TabIndex = 2
        Me.管理機関名ラベル.Text = "管理機関名"
        '
        '管理機関名
        '
        Me.管理機関名.Location = New System.Drawing.Point(120, 44)
        Me.管理機関名.Name = "管理機関名"
        Me.管理機関名.Size = New System.Drawing.Size(200, 19)
        Me.管理機関名.TabIndex = 3
        '
        '路線名ラベル
        '
        Me.路線名ラベル.AutoSize = True
        Me.路線名ラベル.Location = New System.Drawing.Point(350, 20)
        Me.路線名ラベル.Name = "路線名ラベル"
        Me.路線名ラベル.Size = New System.Drawing.Size(90, 12)
        Me.路線名ラベル.TabIndex = 4
        Me.路線名ラベル.Text = "路線名"
        '
        '路線名
        '
        Me.路線名.Location = New System.Drawing.Point(450, 17)
        Me.路線名.Name = "路線名"
        Me.路線名.Size = New System.Drawing.Size(200, 19)
        Me.路線名.TabIndex = 5
        '
        '災害種別ラベル
        '
        Me.災害種別ラベル.AutoSize = True
        Me.災害種別ラベル.Location = New System.Drawing.Point(350, 47)
        Me.災害種別ラベル.Name = "災害種別ラベル"
        Me.災害種別ラベル.Size = New System.Drawing.Size(90, 12)
        Me.災害種別ラベル.TabIndex = 6
        Me.災害種別ラベル.Text = "災害種別"
        '
        '災害種別
        '
        Me.災害種別.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.災害種別.Items.AddRange(New Object() {"（すべて）", "01 落石崩壊", "02 岩石崩壊", "03 地すべり", "04 雪崩", "05 土石流", "06 盛土", "07 擁壁", "08 橋梁基礎", "09 地吹雪", "10 例規点検"})
        Me.災害種別.Location = New System.Drawing.Point(450, 44)
        Me.災害種別.Name = "災害種別"
        Me.災害種別.Size = New System.Drawing.Size(200, 20)
        Me.災害種別.TabIndex = 7
        '
        '検索
        '
        Me.検索.Location = New System.Drawing.Point(770, 40)
        Me.検索.Name = "検索"
        Me.検索.Size = New System.Drawing.Size(90, 25)
        Me.検索.TabIndex = 8
        Me.検索.Text = "検索"
        Me.検索.UseVisualStyleBackColor = True
        '
        '検索結果
        '
        Me.検索結果.FullRowSelect = True
        Me.検索結果.GridLines = True
        Me.検索結果.HideSelection = False
        Me.検索結果.MultiSelect = True
        Me.検索結果.View = System.Windows.Forms.View.Details
        Me.検索結果.Location = New System.Drawing.Point(20, 80)
        Me.検索結果.Name = "検索結果"
        Me.検索結果.Size = New System.Drawing.Size(840, 400)
        Me.検索結果.TabIndex = 9
        '
        '件数
        '
        Me.件数.AutoSize = True
        Me.件数.Location = New System.Drawing.Point(20, 490)
        Me.件数.Name = "件数"
        Me.件数.Size = New System.Drawing.Size(200, 12)
        Me.件数.TabIndex = 10
        Me.件数.Text = "該当件数：　0 件"
        '
        '実行
        '
        Me.実行.Location = New System.Drawing.Point(670, 500)
        Me.実行.Name = "実行"
        Me.実行.Size = New System.Drawing.Size(90, 25)
        Me.実行.TabIndex = 11
        Me.実行.Text = "全件集計"
        Me.実行.UseVisualStyleBackColor = True
        '
        '閉じる
        '
        Me.閉じる.Location = New System.Drawing.Point(770, 500)
        Me.閉じる.Name = "閉じる"
        Me.閉じる.Size = New System.Drawing.Size(90, 25)
        Me.閉じる.TabIndex = 12
        Me.閉じる.Text = "閉じる"
        Me.閉じる.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 535)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "（財）サンプル協会"
        '
        'F_検索
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(880, 555)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.閉じる)
        Me.Controls.Add(Me.実行)
        Me.Controls.Add(Me.件数)
        Me.Controls.Add(Me.検索結果)
        Me.Controls.Add(Me.検索)
        Me.Controls.Add(Me.災害種別)
        Me.Controls.Add(Me.災害種別ラベル)
        Me.Controls.Add(Me.路線名)
        Me.Controls.Add(Me.路線名ラベル)
        Me.Controls.Add(Me.管理機関名)
        Me.Controls.Add(Me.管理機関名ラベル)
        Me.Controls.Add(Me.管理番号)
        Me.Controls.Add(Me.管理番号ラベル)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_検索"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "道路防災点検結果管理プログラム"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 管理番号ラベル As System.Windows.Forms.Label
    Friend WithEvents 管理番号 As System.Windows.Forms.TextBox
    Friend WithEvents 管理機関名ラベル As System.Windows.Forms.Label
    Friend WithEvents 管理機関名 As System.Windows.Forms.TextBox
    Friend WithEvents 路線名ラベル As System.Windows.Forms.Label
    Friend WithEvents 路線名 As System.Windows.Forms.TextBox
    Friend WithEvents 災害種別ラベル As System.Windows.Forms.Label
    Friend WithEvents 災害種別 As System.Windows.Forms.ComboBox
    Friend WithEvents 検索 As System.Windows.Forms.Button
    Friend WithEvents 検索結果 As System.Windows.Forms.ListView
    Friend WithEvents 件数 As System.Windows.Forms.Label
    Friend WithEvents 実行 As System.Windows.Forms.Button
    Friend WithEvents 閉じる As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
