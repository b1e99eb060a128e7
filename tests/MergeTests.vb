' データ管理 → データ統合: F_チェック中 merging another data folder's database.
Public Class MergeTests

    ' A data folder holding two registered sites, 01 and 08, with their workbooks.
    Private Function SourceFolder() As String
        ' Registers two workbooks through the check, so the source database holds real sites and
        ' its folder holds their copied workbooks.
        Dim source As String = NewDataFolder()
        Dim books As String = source & "-books"
        IO.Directory.CreateDirectory(books)
        MakeWorkbook(IO.Path.Combine(books, "a.xls"), Site("0112345670001", "国道5号"))
        MakeWorkbook(IO.Path.Combine(books, "b.xls"), "箇所別", New Object() {"KANRINO", "0822222220002", "KIKAN_N", "青森県", "KIKAN_N2", "弘前事務所", "SAIGAIGS", "H10", "SAIGAINR", "洪水"},
                     "安定度調査", New Object() {"RENBAN", 1, "C1", 2})
        Assert.That(CheckFiles(0, books, {"a.xls", "b.xls"}), [Is].EqualTo({"－|||登録しました", "－|||登録しました"}))
        Return source
    End Function

    <Test>
    Public Sub MergingCopiesEverySiteAndItsWorkbook()
        Dim source As String = SourceFolder()
        Dim dest As String = NewDataFolder()
        ' Mode 1 takes database files instead of workbooks. Each row is
        ' KIKAN_N|KIKAN_N2|code|KANRINO|message, where the code matches KANRINO's seven digits
        ' after its two-digit kind, as 2222220 from 0822222220002.
        Assert.That(CheckFiles(1, source, {sDBName}), [Is].EqualTo({"北海道|札幌土木|2345670|0112345670001|統合しました", "青森県|弘前事務所|2222220|0822222220002|統合しました"}))
        Assert.That(iOKCnt, [Is].EqualTo(2))
        Assert.That(Column(dest, "select ROSENMEI from G_箇所別１ union all select KIKAN_N2 || SAIGAIGS || SAIGAINR from G_箇所別２"), [Is].EqualTo({"国道5号", "弘前事務所H10洪水"}))
        Assert.That(Column(dest, "select SOUGO || '' from G_落石崩壊 union all select C1 from G_橋梁基礎 union all select SAIGAISYU from G_被災１"), [Is].EqualTo({"55", "2", "落石"}))
        ' REG_PATH is rewritten to the destination folder, while FILE_PATH stays relative.
        Assert.That(Column(dest, "select REG_PATH || '|' || FILE_PATH from T_登録ファイル"), [Is].EqualTo({dest & "|0112345670001\a.xls", dest & "|0822222220002\b.xls"}))
        Assert.That(IO.File.Exists(IO.Path.Combine(dest, "0822222220002", "b.xls")))
    End Sub

    <Test>
    Public Sub ASiteIsSkippedOverwrittenOrStopsTheMerge()
        Dim source As String = SourceFolder()
        Dim dest As String = NewDataFolder()
        CheckFiles(1, source, {sDBName})
        ' Column runs the update too, and its reader simply yields no rows. The changed KIKAN_N2
        ' shows whether a later merge overwrote the 08 site.
        Column(dest, "update G_箇所別２ set KIKAN_N2 = 'changed'")
        IO.File.Copy(Db(source), IO.Path.Combine(source, "copy.mdb"))
        ' copy.mdb ends up holding only the 08 site.
        Del_DB_Yousiki("0112345670001", IO.Path.Combine(source, "copy.mdb"))
        Dim answer = Function(button As String) Dialogs.Answer(Of F_上書き確認)(Sub(f) Dialogs.Click(f, button))
        ' いいえ holds for the same site in the next database too.
        Assert.That(CheckFiles(1, source, {sDBName, "copy.mdb"}, answer("いいえ"), answer("いいえ")),
                    [Is].EqualTo({"北海道|札幌土木|2345670|0112345670001|統合しませんでした", "青森県|弘前事務所|2222220|0822222220002|統合しませんでした",
                                  "青森県|弘前事務所|2222220|0822222220002|統合しませんでした"}))
        ' Both いいえ answers kept the change, and the 08 site in copy.mdb was skipped without a
        ' third question.
        Assert.That(Column(dest, "select KIKAN_N2 from G_箇所別２"), [Is].EqualTo({"changed"}))
        ' 登録を中止 on the first site ends the merge, so the 08 site gets no row.
        Assert.That(CheckFiles(1, source, {sDBName}, answer("登録を中止")), [Is].EqualTo({"北海道|札幌土木|2345670|0112345670001|統合を中止しました"}))
        ' The answers are いいえ for the 01 site, はい for the 08 site, then OK on a message box. Row 1
        ' is the 08 site's.
        Assert.That(CheckFiles(1, source, {sDBName}, answer("いいえ"), answer("はい"), Dialogs.Press("OK"))(1), [Does].EndWith("上書きしました"))
        ' The overwrite brought back the source's KIKAN_N2.
        Assert.That(Column(dest, "select KIKAN_N2 from G_箇所別２"), [Is].EqualTo({"弘前事務所"}))
    End Sub

    <Test>
    Public Sub AFileThatIsNotTheProgramsDatabaseIsRefused()
        Dim dir As String = NewDataFolder()
        IO.File.WriteAllText(IO.Path.Combine(dir, "text.mdb"), "not a database")
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(dir, "other.mdb")), cmd As Mono.Data.Sqlite.SqliteCommand = cn.CreateCommand()
            cn.Open()
            cmd.CommandText = "create table T (A TEXT)"
            cmd.ExecuteNonQuery()
        End Using
        ' Neither a text file nor a SQLite file with other tables is taken. The message is the
        ' fifth column, and the other four are empty.
        Assert.That(CheckFiles(1, dir, {"text.mdb", "other.mdb"}), [Is].EqualTo({"||||統合できるデータベースではありません", "||||統合できるデータベースではありません"}))
        Assert.That(iNGCnt, [Is].EqualTo(2))
    End Sub
End Class
