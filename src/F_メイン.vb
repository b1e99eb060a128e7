' Main menu form. On load it reads the data folder path from the first line of an ini file next to
' the executable. If the ini is absent or the folder is missing, it disables the registration,
' data-management and search buttons. Each of those buttons opens its dialog modally only when
' Chk_DB succeeds, then disposes it; the registration and search handlers also set the shared
' values iRegKind and iSearchKind to 0. Exit asks for confirmation, then runs CompactMDB under a
' wait cursor before ending the application.
Imports System.IO
Public Class F_メイン


    Private Sub 様式チェック登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 様式チェック登録.Click
        Dim FCF As New F_チェックファイルパス
        ' Set to 0 before the connection check, so it is 0 even when the dialog never opens.
        iRegKind = 0
        If Chk_DB() = True Then
            FCF.ShowDialog()
            FCF.Dispose()
        Else : MsgBox("データベースの接続に失敗しました。", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub データ管理_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles データ管理.Click
        Dim FDATAMENT As New F_データ管理
        If Chk_DB() = True Then
            FDATAMENT.ShowDialog()
            FDATAMENT.Dispose()
        Else : MsgBox("データベースの接続に失敗しました。", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub 検索集計_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 検索集計.Click
        Dim F_SEARCH As New F_検索
        If Chk_DB() = True Then
            iSearchKind = 0
            F_SEARCH.ShowDialog()
            F_SEARCH.Dispose()
        Else : MsgBox("データベースの接続に失敗しました。", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub 終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了.Click
        Dim Brc As Integer
        Brc = MsgBox("道路防災点検管理システムを終了します。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel)
        ' Only OK proceeds; Cancel leaves the form open and skips compaction.
        If Brc = MsgBoxResult.Ok Then
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            CompactMDB()
            Me.Cursor = Windows.Forms.Cursors.Default
            Application.Exit()
        End If

    End Sub

    Private Sub F_メイン_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reserves a free file number for the FileOpen, LineInput and FileClose calls below.
        Dim iFile As Integer = FreeFile()
        Dim myStr As String = System.Reflection.Assembly.GetExecutingAssembly.Location
        Dim myFI As New System.IO.FileInfo(myStr)

        sMyDir = myFI.DirectoryName

        If File.Exists(sMyDir & "\" & sIniName) = True Then
            FileOpen(iFile, sMyDir & "\" & sIniName, OpenMode.Input)
            ' Only the first line is read; a trailing backslash is then trimmed, e.g. C:\Data\
            ' becomes C:\Data, so appending "\Temp" gives a single separator.
            sRegPath = LineInput(iFile)
            '▼2009.07.14追加
            If Strings.Right(sRegPath, 1) = "\" Then sRegPath = Mid(sRegPath, 1, Len(sRegPath) - 1)
            '▲2009.07.14追加

            FileClose(iFile)

            If Directory.Exists(sRegPath) = True Then
                ' A failed connection only warns; Temp setup still runs and the buttons stay
                ' enabled.
                If Chk_DB() = True Then
                Else : MsgBox("データベースの接続に失敗しました。", MsgBoxStyle.Critical)
                End If
                DeleteFile(sRegPath & "\Temp")
                ' Checked after DeleteFile, so a Temp folder exists under the data folder for the
                ' session.
                If Directory.Exists(sRegPath & "\Temp") = False Then
                    Directory.CreateDirectory(sRegPath & "\Temp")
                End If
            Else
                MsgBox("前回設定した保存先フォルダが存在しません。" & vbCrLf & _
                "データの保存先を設定してください。", MsgBoxStyle.Critical)

                様式チェック登録.Enabled = False
                データ管理.Enabled = False
                検索集計.Enabled = False
            End If
        Else
            様式チェック登録.Enabled = False
            データ管理.Enabled = False
            検索集計.Enabled = False
            MsgBox("データの保存先を設定してください。", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub データ保存先設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles データ保存先設定.Click
        Dim F_保存先 As New F_データ保存先設定
        ' Shown with this form as owner; nothing here re-enables the buttons disabled at load.
        F_保存先.ShowDialog(Me)
        F_保存先.Dispose()
    End Sub
End Class
