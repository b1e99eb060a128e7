' The start (F_メイン), データ保存先設定 and 終了, run as a user runs them.
Public Class StartTests

    ''' <summary>
    ''' The same ini file that the start reads and that setting a folder writes; each test deletes
    ''' or rewrites it first, so every start sees a known stored folder.
    ''' </summary>
    Private ReadOnly IniPath As String = IO.Path.Combine(AppDir, "reg.ini")

    ' F_メイン as the program starts it, with the messages its start shows.
    Private Function Start(Optional ByVal messages As List(Of String) = Nothing) As F_メイン
        Dim main As New F_メイン
        ' The Dialogs scope is opened before Show, so message boxes raised while the form starts
        ' are captured in d.Messages instead of waiting for a user. They are copied out before the
        ' scope is disposed.
        Using d As New Dialogs()
            main.Show()
            ' A caller that passes no list ignores the start's messages.
            If messages IsNot Nothing Then messages.AddRange(d.Messages)
        End Using
        Return main
    End Function

    <Test>
    Public Sub FirstStartAsksForAFolderAndDisablesTheJobs()
        ' With no ini file there is no stored folder, so the start must show exactly one prompt
        ' and leave all three job buttons disabled.
        IO.File.Delete(IniPath)
        Dim messages As New List(Of String)
        Dim main As F_メイン = Start(messages)
        Assert.That(messages, [Is].EqualTo({"データの保存先を設定してください。"}))
        Assert.That({main.様式チェック登録.Enabled, main.検索集計.Enabled, main.データ管理.Enabled}, Has.All.False)
        main.Close()
    End Sub

    <Test>
    Public Sub SettingAFolderCopiesTheBlankDatabaseAndEnablesTheJobs()
        IO.File.Delete(IniPath)
        Dim dir As String = NewDataFolder()
        IO.File.Delete(Db(dir))
        ' Clearing both stored paths makes the setting dialog begin with no folder rather than one
        ' left behind by an earlier test.
        sRegPath = ""
        sRegPath_old = ""
        Dim main As F_メイン = Start()
        ' The answer runs inside the dialog. The first OK names a subfolder that does not exist,
        ' so it must be refused with one message while the dialog stays open. The second OK, with
        ' the real folder, is the one that is accepted.
        Using d As New Dialogs(Dialogs.Answer(Of F_データ保存先設定)(Sub(f)
                                                                   f.保存先.Text = dir & "/missing"
                                                                   f.OK.PerformClick()
                                                                   f.保存先.Text = dir
                                                                   f.OK.PerformClick()
                                                               End Sub))
            main.データ保存先設定.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"フォルダが存在しません。"}))
        End Using
        Assert.That(IO.File.Exists(Db(dir)))
        ' The ini file must then hold the chosen folder as its only line.
        Assert.That(IO.File.ReadAllLines(IniPath), [Is].EqualTo({dir}))
        Assert.That({main.様式チェック登録.Enabled, main.検索集計.Enabled, main.データ管理.Enabled}, Has.All.True)
        main.Close()
    End Sub

    <Test>
    Public Sub MovingToAnotherFolderCopiesTheDataAndRewritesItsPaths()
        Dim oldDir As String = NewDataFolder()
        ' Registers one workbook row with the old folder as its path and the file name relative to
        ' that folder; the call is expected to return 1.
        Assert.That(Set_DB_TFile(Db(oldDir), "0110000001", oldDir, "0110000001\a.xls"), [Is].EqualTo(1))
        IO.Directory.CreateDirectory(IO.Path.Combine(oldDir, "0110000001"))
        IO.File.WriteAllText(IO.Path.Combine(oldDir, "0110000001", "a.xls"), "a")
        IO.File.WriteAllText(IniPath, oldDir)
        Dim main As F_メイン = Start()
        ' A folder holding a file where the workbook's folder must go can't take the data.
        Dim blocked As String = oldDir & "-blocked"
        IO.Directory.CreateDirectory(blocked)
        ' A plain file carrying the workbook folder's name makes the copy into blocked fail. That
        ' failure gives the first message and keeps the dialog open, so the second OK copies into
        ' newDir and reports completion.
        IO.File.WriteAllText(IO.Path.Combine(blocked, "0110000001"), "")
        Dim newDir As String = oldDir & "-new"
        IO.Directory.CreateDirectory(newDir)
        Using d As New Dialogs(Dialogs.Answer(Of F_データ保存先設定)(Sub(f)
                                                                   f.保存先.Text = blocked
                                                                   f.コピーする.Checked = True
                                                                   f.OK.PerformClick()
                                                                   f.保存先.Text = newDir
                                                                   f.OK.PerformClick()
                                                               End Sub))
            main.データ保存先設定.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"すべてのファイルをコピーすることができませんでした。" & vbNewLine & "Windowsを再起動するか、開いているファイルがあれば閉じてください。", "ファイルのコピーが完了しました。"}))
        End Using
        Assert.That(IO.File.ReadAllText(IO.Path.Combine(newDir, "0110000001", "a.xls")), [Is].EqualTo("a"))
        ' After the move, the registered row's path column must name the new folder, and a Temp
        ' folder must exist there.
        Assert.That(Column(newDir, "select REG_PATH from T_登録ファイル"), [Is].EqualTo({newDir}))
        Assert.That(IO.Directory.Exists(IO.Path.Combine(newDir, "Temp")))
        Assert.That(IO.File.ReadAllLines(IniPath), [Is].EqualTo({newDir}))
        main.Close()
    End Sub

    <Test>
    Public Sub StartWithAFolderChecksTheDatabaseAndEmptiesTemp()
        Dim dir As String = NewDataFolder()
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "Temp"))
        IO.File.WriteAllText(IO.Path.Combine(dir, "Temp", "old.xls"), "")
        ' The stored folder ends in a backslash; the start must drop it, so that sRegPath equals
        ' dir exactly.
        IO.File.WriteAllText(IniPath, dir & "\")
        Dim messages As New List(Of String)
        Dim main As F_メイン = Start(messages)
        Assert.That(messages, [Is].Empty)
        Assert.That(sRegPath, [Is].EqualTo(dir))
        Assert.That(Column(dir, "select 接続確認 from T_接続確認"), [Is].EqualTo({"OK"}))
        Assert.That(IO.Directory.GetFiles(IO.Path.Combine(dir, "Temp")), [Is].Empty)
        Assert.That(main.検索集計.Enabled)
        main.Close()
    End Sub

    <Test>
    Public Sub StartWithAMissingFolderAsksForAnother()
        ' A stored path that does not exist gives one combined message, the missing-folder notice
        ' followed by the usual prompt, and the jobs stay disabled.
        IO.File.WriteAllText(IniPath, "/nonexistent/bousai")
        Dim messages As New List(Of String)
        Dim main As F_メイン = Start(messages)
        Assert.That(messages, [Is].EqualTo({"前回設定した保存先フォルダが存在しません。" & vbCrLf & "データの保存先を設定してください。"}))
        Assert.That({main.様式チェック登録.Enabled, main.検索集計.Enabled, main.データ管理.Enabled}, Has.All.False)
        main.Close()
    End Sub

    <Test>
    Public Sub ExitCompactsTheDatabase()
        Dim dir As String = NewDataFolder()
        ' One row of 1800 hex characters (900 random bytes) is doubled seven times, giving 128
        ' rows, and then all of them are deleted. The file has grown, so compaction on exit has
        ' space to give back.
        Column(dir, "insert into T_検索結果 (KANRINO) values (hex(randomblob(900)))")
        For i As Integer = 1 To 7
            Column(dir, "insert into T_検索結果 select * from T_検索結果")
        Next
        Column(dir, "delete from T_検索結果")
        Dim before As Long = New IO.FileInfo(Db(dir)).Length
        IO.File.WriteAllText(IniPath, dir)
        Dim main As F_メイン = Start()
        ' Exit asks for confirmation first, and the OK press answers it.
        Using d As New Dialogs(Dialogs.Press("OK"))
            main.終了.PerformClick()
            ' Application.Exit leaves a quit message that would end the next test's dialogs.
            Application.DoEvents()
            Assert.That(d.Messages, [Is].EqualTo({"道路防災点検管理システムを終了します。"}))
        End Using
        Assert.That(New IO.FileInfo(Db(dir)).Length, [Is].LessThan(before))
        ' After compaction the data folder must hold only the database file, with no leftover copy
        ' beside it.
        Assert.That(IO.Directory.GetFiles(dir).Select(AddressOf IO.Path.GetFileName), [Is].EqualTo({sDBName}))
        ' Exit may either dispose the form or only hide it, and either one passes.
        Assert.That(main.IsDisposed OrElse Not main.Visible)
    End Sub
End Class
