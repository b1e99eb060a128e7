''' <summary>
''' Opens the merge, extract and delete tools, each only after Chk_DB reports a working database
''' connection. Each handler sets a shared mode value so the opened dialog knows its job.
''' </summary>
Public Class F_データ管理

    Private Sub 閉じる_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 閉じる.Click
        Me.Close()
    End Sub

    Private Sub データ統合_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles データ統合.Click
        Dim fc As New F_チェックファイルパス
        ' Set before the connection check; F_チェックファイルパス is shown only if the check succeeds.
        iRegKind = 1
        If Chk_DB() = True Then
            fc.ShowDialog()
            fc.Dispose()
        Else
            MsgBox("データベースの接続に失敗しました。", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub データ切り出し_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles データ切り出し.Click
        Dim fs As New F_検索
        If Chk_DB() = True Then
            ' The same F_検索 dialog serves extraction (iSearchKind 1) and deletion (iSearchKind 2,
            ' below).
            iSearchKind = 1
            fs.ShowDialog()
            fs.Dispose()
        Else
            MsgBox("データベースの接続に失敗しました。", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub データ削除_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles データ削除.Click
        Dim fs As New F_検索
        If Chk_DB() = True Then
            iSearchKind = 2
            fs.ShowDialog()
            fs.Dispose()
        Else
            MsgBox("データベースの接続に失敗しました。", MsgBoxStyle.Critical)
        End If
    End Sub

End Class
