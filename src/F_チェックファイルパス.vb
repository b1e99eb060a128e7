''' <summary>
''' Lets the user collect files into a two-column list of folder and file name, then start a run
''' that shows F_チェック中 and then F_エラーリスト as modal dialogs. The global iRegKind decides whether .xls
''' or .mdb files are offered and what the prompt and start button say. The folder label also acts
''' as state, because its TextChanged handler enables the delete and start buttons only while it
''' holds text. Resize keeps the load-time size as a minimum and moves or stretches controls by the
''' change since the last resize.
''' </summary>
Public Class F_チェックファイルパス

    ''' <summary>
    ''' The Def values are the size recorded at Load and serve as the minimum size; the Var values
    ''' hold the size seen at the last resize, so each resize applies only the difference.
    ''' </summary>
    Private DefHeight As Double
    Private DefWidth As Double
    Private VarHeight As Double
    Private VarWidth As Double


    Private Sub F_チェックファイルパス_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next
        Dim wks As Double
        Dim hgt As Double
        'サイズが小さくなった時に、最小の高さと幅にする
        If DefWidth = 0 Then
            Exit Sub
        End If
        If DefHeight = 0 Then
            Exit Sub
        End If

        If Me.Width < DefWidth Then
            Me.Width = DefWidth
            VarWidth = DefWidth
        Else
            ' Example: the form was last 800 wide and is now 850, so wks is 50; the label and list
            ' grow by 50 and the right-hand buttons move 50 to the right.
            wks = Me.Width - VarWidth
            Me.様式フォルダラベル.Width = Me.様式フォルダラベル.Width + wks
            Me.参照.Left = Me.参照.Left + wks
            Me.様式リスト.Width = Me.様式リスト.Width + wks
            Me.リストから削除.Left = Me.リストから削除.Left + wks
            Me.開始.Left = Me.開始.Left + wks
            Me.閉じる.Left = Me.閉じる.Left + wks
            VarWidth = Me.Width
        End If

        If Me.Height < DefHeight Then
            Me.Height = DefHeight
            VarHeight = DefHeight
        Else
            hgt = Me.Height - VarHeight
            Me.様式リスト.Height = Me.様式リスト.Height + hgt
            Me.リストから削除.Top = Me.リストから削除.Top + hgt
            Me.開始.Top = Me.開始.Top + hgt
            Me.閉じる.Top = Me.閉じる.Top + hgt
            VarHeight = Me.Height
        End If
    End Sub
    Private Sub F_チェックファイルパス_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '開始時の大きさを記録する
        DefHeight = Me.Size.Height
        VarHeight = Me.Size.Height
        DefWidth = Me.Size.Width
        VarWidth = Me.Size.Width

        If iRegKind = 0 Then 'チェック
            メッセージ.Text = "チェックする様式が入っているフォルダを選択してください"
            開始.Text = "チェック開始"
        ElseIf iRegKind = 1 Then '統合
            メッセージ.Text = "統合するデータが入っているMDBを選択してください"
            開始.Text = "データ統合"
        End If
        With Me.様式リスト
            .Columns.Add("フォルダ名", 445, HorizontalAlignment.Left)
            .Columns.Add("ファイル名", 300, HorizontalAlignment.Left)
        End With
    End Sub

    Private Sub 参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 参照.Click
        'パス取得
        Dim I As Integer
        Dim OpenFD As OpenFileDialog
        Dim filePath As String
        Dim fileName As String

        OpenFD = New OpenFileDialog
        OpenFD.Title = ""
        OpenFD.InitialDirectory = CurDir()
        If iRegKind = 0 Then
            OpenFD.Filter = "XLS ファイル|*.xls"
        ElseIf iRegKind = 1 Then
            ' For an mdb, the dialog starts with sDBName as the file name.
            OpenFD.FileName = sDBName
            OpenFD.Filter = "mdb ファイル|*.mdb"
        End If

        OpenFD.Multiselect = True
        If OpenFD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Changing the current directory makes CurDir return the chosen folder for the label,
            ' for every new row and for the next dialog's InitialDirectory.
            ChDir(System.IO.Path.GetDirectoryName(OpenFD.FileName))
            Me.様式フォルダラベル.Text = CurDir()
            I = Me.様式リスト.Items.Count
            Dim txt As String
            For Each txt In OpenFD.FileNames
                With Me.様式リスト
                    .Items.Add(CurDir(), I)
                    filePath = txt
                    ' Keeps the text after the last path separator, e.g. "C:\a\b.xls" gives "b.xls".
                    fileName = Mid(filePath, InStrRev(filePath, System.IO.Path.DirectorySeparatorChar) + 1, Len(filePath))
                    .Items(I).SubItems.Add(fileName)
                End With
                I = I + 1
            Next
        End If
        OpenFD.Dispose()
    End Sub

    Private Sub 様式フォルダラベル_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 様式フォルダラベル.TextChanged
        If 様式フォルダラベル.Text = "" Then
            リストから削除.Enabled = False
            開始.Enabled = False
        ElseIf 様式フォルダラベル.Text <> "" Then
            リストから削除.Enabled = True
            開始.Enabled = True
        End If
    End Sub

    Private Sub 様式リスト_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 様式リスト.SelectedIndexChanged
        ' When several rows are selected, the label ends up showing the folder of the last one.
        For Each ite As ListViewItem In 様式リスト.SelectedItems
            様式フォルダラベル.Text = ite.SubItems(0).Text
        Next

    End Sub

    Private Sub 開始_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開始.Click
        ' The progress dialog runs modally first, and this form is closed before the error list is
        ' shown.
        Dim F_チェック中 As New F_チェック中
        F_チェック中.ShowDialog(Me)
        F_チェック中.Dispose()
        Me.Close()

        Dim F_エラー As New F_エラーリスト
        F_エラー.ShowDialog(Me)
        F_エラー.Dispose()
    End Sub

    Private Sub リストから削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles リストから削除.Click
        'リストから削除
        Dim iRet As Integer
        iRet = MsgBox("選択したファイルをリストから削除してよろしいですか？", vbQuestion + vbOKCancel)

        If iRet = MsgBoxResult.Ok Then
            For Each ite As ListViewItem In 様式リスト.SelectedItems
                様式リスト.Items.RemoveAt(ite.Index)
            Next

            ' Clearing the label disables delete and start through the TextChanged handler.
            If 様式リスト.Items.Count = 0 Then
                様式フォルダラベル.Text = ""
            End If
        End If
    End Sub

    Private Sub 閉じる_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 閉じる.Click
        Me.Close()
    End Sub
End Class
