''' <summary>
''' Lets the user choose the folder holding the database file sDBName, then records that choice in
''' the shared sRegPath and in the settings file sMyDir\sIniName. Load fills the path box from
''' sRegPath and keeps it in sRegPath_old. A later edit of the box enables the copy option. OK_Click
''' reads that option to decide whether to copy the whole old folder, place a fresh copy of the
''' database from sMyDir, or reuse a database already in the target. Each successful branch enables
''' three items on the owning F_メイン and closes, so the form must be shown with an F_メイン owner.
''' </summary>
Public Class F_データ保存先設定

    Private Sub 参照_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 参照.Click
        Dim oFolderBrowserDialog As New FolderBrowserDialog()
        oFolderBrowserDialog.Description = "空き容量の大きいドライブを推奨します。"
        oFolderBrowserDialog.RootFolder = Environment.SpecialFolder.MyComputer
        ' The dialog starts at C:\ each time, not at the current 保存先 value.
        oFolderBrowserDialog.SelectedPath = "C:\"
        If oFolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            保存先.Text = oFolderBrowserDialog.SelectedPath
        End If
        oFolderBrowserDialog.Dispose()
        oFolderBrowserDialog = Nothing
    End Sub

    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click

        Dim iFile As Integer
        Dim iRet As Integer
        Dim sRegPath_new As String

        ' One file number serves whichever branch below writes the settings file.
        iFile = FreeFile()

        If System.IO.Directory.Exists(保存先.Text) = True Then
            sRegPath_new = 保存先.Text
            If コピーする.Checked = True Then
                ' When the new path equals the old one, nothing is copied or written and the form
                ' stays open.
                If sRegPath_new <> sRegPath_old Then
                    If System.IO.Directory.Exists(sRegPath_old) = True Then
                        ' Refuses to copy into a folder that already has a database, so its data
                        ' is not overwritten.
                        If System.IO.File.Exists(sRegPath_new & "\" & sDBName) = True Then
                            iRet = MsgBox("既にデータがあります。", MsgBoxStyle.Critical)
                        Else
                            Me.Cursor = Cursors.WaitCursor
                            If CopyDirectory(sRegPath_old, sRegPath_new) = True Then
                                Call Set_DB_RegPath(sRegPath_new)
                                Me.Cursor = Cursors.Default
                                iRet = MsgBox("ファイルのコピーが完了しました。", MsgBoxStyle.Information)
                                sRegPath = sRegPath_new
                                ' The settings file is overwritten with the single path line
                                ' before the trailing backslash is removed. Choosing D:\ stores
                                ' D:\ in the file while sRegPath becomes D:.
                                FileOpen(iFile, sMyDir & "\" & sIniName, OpenMode.Output)
                                PrintLine(iFile, sRegPath)
                                FileClose(iFile)
                                If Mid(sRegPath, Len(sRegPath), 1) = "\" Then
                                    sRegPath = Mid(sRegPath, 1, Len(sRegPath) - 1)
                                End If
                                CType(Owner, F_メイン).様式チェック登録.Enabled = True
                                CType(Owner, F_メイン).データ管理.Enabled = True
                                CType(Owner, F_メイン).検索集計.Enabled = True
                                Me.Close()
                            Else
                                Me.Cursor = Cursors.Default
                                iRet = MsgBox("すべてのファイルをコピーすることができませんでした。" & vbNewLine & "Windowsを再起動するか、開いているファイルがあれば閉じてください。", MsgBoxStyle.Critical)
                            End If
                        End If
                    Else
                        iRet = MsgBox(sRegPath_old & "がありません。", MsgBoxStyle.Critical)
                    End If
                End If
            Else
                ' The copy option is enabled only after the user edits the box while an earlier
                ' path exists, so this confirms before leaving the old files behind.
                If コピーする.Enabled = True Then
                    iRet = MsgBox("今まで保存先にしていたフォルダ内のファイルをコピーしなくてよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel)
                    If iRet = vbOK Then
                        ' A database already in the target is reused; otherwise the one in sMyDir
                        ' is copied there.
                        If System.IO.File.Exists(sRegPath_new & "\" & sDBName) = True Then
                            Call Set_DB_RegPath(sRegPath_new)
                        Else
                            System.IO.File.Copy(sMyDir & "\" & sDBName, sRegPath_new & "\" & sDBName, True)
                        End If
                        sRegPath = sRegPath_new
                        FileOpen(iFile, sMyDir & "\" & sIniName, OpenMode.Output)
                        PrintLine(iFile, sRegPath)
                        FileClose(iFile)
                        If Mid(sRegPath, Len(sRegPath), 1) = "\" Then
                            sRegPath = Mid(sRegPath, 1, Len(sRegPath) - 1)
                        End If
                        CType(Owner, F_メイン).様式チェック登録.Enabled = True
                        CType(Owner, F_メイン).データ管理.Enabled = True
                        CType(Owner, F_メイン).検索集計.Enabled = True
                        Me.Close()
                    End If
                Else
                    ' On first setup, or when the path was not edited, the database from sMyDir is
                    ' copied in only if the target lacks one, with no confirmation.
                    If System.IO.File.Exists(sRegPath_new & "\" & sDBName) = True Then
                    Else
                        System.IO.File.Copy(sMyDir & "\" & sDBName, sRegPath_new & "\" & sDBName, True)
                    End If
                    sRegPath = sRegPath_new
                    FileOpen(iFile, sMyDir & "\" & sIniName, OpenMode.Output)
                    PrintLine(iFile, sRegPath)
                    FileClose(iFile)
                    If Mid(sRegPath, Len(sRegPath), 1) = "\" Then
                        sRegPath = Mid(sRegPath, 1, Len(sRegPath) - 1)
                    End If
                    CType(Owner, F_メイン).様式チェック登録.Enabled = True
                    CType(Owner, F_メイン).データ管理.Enabled = True
                    CType(Owner, F_メイン).検索集計.Enabled = True
                    Me.Close()
                End If
            End If
        Else
            iRet = MsgBox("フォルダが存在しません。", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub キャンセル_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles キャンセル.Click
        Me.Close()
    End Sub

    Private Sub F_データ保存先設定_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting 保存先.Text fires TextChanged while sRegPath_old still holds its prior value.
        ' Disabling コピーする afterwards makes the checkbox start disabled, so only a later user edit
        ' enables it.
        If sRegPath = "" Then
        Else
            保存先.Text = sRegPath
            sRegPath_old = sRegPath
            コピーする.Enabled = False
        End If
    End Sub

    Private Sub 保存先_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 保存先.TextChanged
        ' With no earlier path there is nothing to copy, so the option stays disabled.
        If sRegPath_old = "" Then
        Else
            コピーする.Enabled = True
        End If
    End Sub

End Class
