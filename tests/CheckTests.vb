' 様式チェック／登録: F_チェックファイルパス, F_チェック中 and F_エラーリスト.
Public Class CheckTests

    ''' <summary>
    ''' Runs the whole 様式 check through the dialogs a user sees. Three workbooks are picked, and the
    ''' two without errors are registered. The error list is then shown and saved, and it must match
    ''' what lands in the database.
    ''' </summary>
    <Test>
    Public Sub CheckingRegistersGoodWorkbooksAndListsTheErrors()
        Dim dir As String = NewDataFolder()
        Dim books As String = dir & "-books"
        IO.Directory.CreateDirectory(books)
        MakeWorkbook(IO.Path.Combine(books, "a.xls"), Site("0112345670001", "国道5号"))
        ' A KANRINO that begins with 08 goes to the ２ and 橋梁基礎 tables, and one that begins with 01
        ' goes to the １ and 落石崩壊 tables, as the queries at the end show.
        MakeWorkbook(IO.Path.Combine(books, "b.xls"), "箇所別", New Object() {"KANRINO", "0822222220002", "KIKAN_N", "青森県", "KYORYO", "弘前橋"},
                     "安定度調査", New Object() {"RENBAN", 1, "C1", 2}, "被災履歴", New Object() {"RENBAN", 1, "KYORYO", "弘前橋"})
        ' c.xls fails twice: IDO1 holds text where a number is needed, and NOSUCH is no known
        ' item. So it gets two error rows and is not registered.
        MakeWorkbook(IO.Path.Combine(books, "c.xls"), "箇所別", New Object() {"KANRINO", "0133333330003", "IDO1", "北緯", "NOSUCH", 1})
        Dim folder As String = ""
        Dim listed As New List(Of String)
        Dim csv As String = IO.Path.Combine(books, "CheckList.csv")
        ' Mode 0 is the 様式 check, as in CheckFiles(0, ...); the merge tests use 1.
        iRegKind = 0
        ' The answers are taken in this order: 参照 on the form opens the file dialog, 開始 leads on
        ' to F_エラーリスト, and its リスト出力 opens the save dialog. Each nested dialog is answered by the
        ' next entry.
        Using d As New Dialogs(Dialogs.Answer(Of F_チェックファイルパス)(Sub(f)
                                                                         f.参照.PerformClick()
                                                                         folder = f.様式フォルダラベル.Text
                                                                         f.開始.PerformClick()
                                                                     End Sub),
                               Dialogs.Files(books, """a.xls"" ""b.xls"" ""c.xls""", "Open"),
                               Dialogs.Answer(Of F_エラーリスト)(Sub(f)
                                                                   listed.Add(f.エラー無し件数.Text & f.エラー有り件数.Text)
                                                                   listed.AddRange(f.エラーリスト.Items.Cast(Of ListViewItem).Select(Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))))
                                                                   f.リスト出力.PerformClick()
                                                                   f.閉じる.PerformClick()
                                                               End Sub),
                               Dialogs.Files(books, "CheckList.csv", "Save"))
            Using form As New F_チェックファイルパス
                form.ShowDialog()
            End Using
            ' 保存しました。 is the only message box, so the check raises none for these workbooks.
            Assert.That(d.Messages, [Is].EqualTo({"保存しました。"}))
        End Using
        ' 参照 shows the folder of the picked files in 様式フォルダラベル.
        Assert.That(folder, [Is].EqualTo(books))
        ' The first entry joins the two count labels: 2 files registered and 1 file with 2 items
        ' in error. Each later row is folder|file|sheet|item|message|value, with － and empty cells
        ' for a registered file.
        Assert.That(listed, [Is].EqualTo({"：　2ファイル（登録済み）：　1ファイル（エラー数　2項目）",
                                          books & "|a.xls|－|||登録しました",
                                          books & "|b.xls|－|||登録しました",
                                          books & "|c.xls|箇所別|IDO1|数値を入力してください|北緯",
                                          books & "|c.xls|箇所別|NOSUCH|項目名が正しくありません|"}))
        ' The saved list is read as code page 932 (Shift_JIS). Past its first six lines, each line
        ' is one listed row with commas in place of the bars.
        Assert.That(IO.File.ReadAllLines(csv, Text.Encoding.GetEncoding(932)).Skip(6), [Is].EqualTo(listed.Skip(1).Select(Function(l) l.Replace("|", ","))))
        ' IDO3 was written as the number 12.5 and comes back joined as 12.5.
        Assert.That(Column(dir, "select KANRINO || ROSENMEI || IDO3 from G_箇所別１ union all select KYORYO from G_箇所別２"), [Is].EqualTo({"0112345670001国道5号12.5", "弘前橋"}))
        Assert.That(Column(dir, "select SOUGO || '' from G_落石崩壊 union all select C1 from G_橋梁基礎 union all select SAIGAISYU from G_被災１ union all select KYORYO from G_被災２"), [Is].EqualTo({"55", "2", "落石", "弘前橋"}))
        ' FILE_PATH is the KANRINO folder plus the file name; c.xls, having errors, has no row.
        Assert.That(Column(dir, "select FILE_PATH from T_登録ファイル"), [Is].EqualTo({"0112345670001\a.xls", "0822222220002\b.xls"}))
        ' Registering copies the workbook into a folder named by its KANRINO under the data
        ' folder.
        Assert.That(IO.File.Exists(IO.Path.Combine(dir, "0822222220002", "b.xls")))
    End Sub

    ''' <summary>
    ''' Each workbook here breaks at least one rule. CheckFiles gives rows as
    ''' sheet|item|message|value, with several rows for a file that breaks several rules.
    ''' </summary>
    <Test>
    Public Sub EachCheckRuleGivesItsErrorRow()
        Dim dir As String = NewDataFolder()
        ' Not an .xls workbook at all, so it cannot be opened.
        IO.File.WriteAllText(IO.Path.Combine(dir, "text.xls"), "not a workbook")
        MakeWorkbook(IO.Path.Combine(dir, "nosheet.xls"), "安定度調査", New Object() {"RENBAN", 1})
        MakeWorkbook(IO.Path.Combine(dir, "nokanri.xls"), "箇所別", New Object() {"ROSENMEI", "国道5号"})
        ' The leading 11 is no 災害種別, so the error row carries the whole KANRINO as its value.
        MakeWorkbook(IO.Path.Combine(dir, "kind.xls"), "箇所別", New Object() {"KANRINO", "1112345670001"})
        ' Three errors come from one file: G1 holds text 三 where a number is needed, ROSENMEI is
        ' not an item of 安定度調査, and NEN holds x.
        MakeWorkbook(IO.Path.Combine(dir, "items.xls"), "箇所別", New Object() {"KANRINO", "0112345670001"}, "安定度調査", New Object() {"G1", "三", "ROSENMEI", "x"}, "被災履歴", New Object() {"NEN", "x"})
        Dim rows As List(Of String) = CheckFiles(0, dir, {"text.xls", "nosheet.xls", "nokanri.xls", "kind.xls", "items.xls"})
        Assert.That(rows, [Is].EqualTo({"||ファイルを開けません|", "箇所別||シートがありません|", "箇所別|KANRINO|入力されていません|",
                                        "箇所別|KANRINO|災害種別が正しくありません|1112345670001", "安定度調査|G1|数値を入力してください|三",
                                        "安定度調査|ROSENMEI|項目名が正しくありません|", "被災履歴|NEN|数値を入力してください|x"}))
        ' Five files fail and none pass; the three rows of items.xls count as one file.
        Assert.That({iOKCnt, iNGCnt}, [Is].EqualTo({0, 5}))
        Assert.That(Column(dir, "select count(*) from T_登録ファイル"), [Is].EqualTo({"0"}))
    End Sub

    ''' <summary>
    ''' Checks that one workbook's values do not carry over to the next. It also checks that a later
    ''' workbook adds a 安定度調査 record to a site already registered.
    ''' </summary>
    <Test>
    Public Sub EachWorkbookWritesItsOwnValuesAndItems()
        Dim dir As String = NewDataFolder()
        MakeWorkbook(IO.Path.Combine(dir, "a.xls"), "箇所別", New Object() {"KANRINO", "0822222220001", "RIYUU", "洗掘", "SAIGAIGS", "H10", "SAIGAINR", "洪水"}, "安定度調査", New Object() {"RENBAN", 1, "C1", 2})
        MakeWorkbook(IO.Path.Combine(dir, "b.xls"), "箇所別", New Object() {"KANRINO", "0822222220002"})
        MakeWorkbook(IO.Path.Combine(dir, "c.xls"), "箇所別", New Object() {"KANRINO", "0822222220001"}, "安定度調査", New Object() {"RENBAN", 2, "C1", 3})
        CheckFiles(0, dir, {"a.xls", "b.xls"})
        ' The ifnull calls are needed because || with NULL gives NULL in SQLite. b.xls's row must
        ' come out with nothing after the colon, not with a.xls's 洗掘H10洪水.
        Assert.That(Column(dir, "select KANRINO || ':' || ifnull(RIYUU, '') || ifnull(SAIGAIGS, '') || ifnull(SAIGAINR, '') from G_箇所別２"), [Is].EqualTo({"0822222220001:洗掘H10洪水", "0822222220002:"}))
        ' A second 安定度調査 item of the site is added beside the first.
        CheckFiles(0, dir, {"c.xls"}, Dialogs.Answer(Of F_上書き確認)(Sub(f) Dialogs.Click(f, "はい")))
        ' RENBAN 1 from a.xls and RENBAN 2 from c.xls stand side by side after the overwrite.
        Assert.That(Column(dir, "select RENBAN || ':' || C1 from G_橋梁基礎 order by RENBAN"), [Is].EqualTo({"1:2", "2:3"}))
    End Sub

    ''' <summary>
    ''' Covers all three answers of F_上書き確認 for a site already registered: いいえ skips it, 登録を中止 ends
    ''' the run, and はい replaces it.
    ''' </summary>
    <Test>
    Public Sub AnAnsweredSiteIsOverwrittenSkippedOrStopped()
        Dim dir As String = NewDataFolder()
        MakeWorkbook(IO.Path.Combine(dir, "a.xls"), Site("0112345670001", "国道5号"))
        MakeWorkbook(IO.Path.Combine(dir, "b.xls"), Site("0112345670001", "国道6号"))
        MakeWorkbook(IO.Path.Combine(dir, "c.xls"), Site("0112345670003", "国道7号"))
        Assert.That(CheckFiles(0, dir, {"a.xls", "c.xls"}), [Is].EqualTo({"－|||登録しました", "－|||登録しました"}))
        Dim shown As String = ""
        ' Builds an answer that records the form's labels and then presses the given button.
        Dim answer = Function(button As String) Dialogs.Answer(Of F_上書き確認)(Sub(f)
                                                                               shown = f.管理コード.Text & f.管理機関名_上段.Text & f.管理機関名_下段.Text & f.管理機関コード.Text
                                                                               Dialogs.Click(f, button)
                                                                           End Sub)
        ' いいえ holds for the same site's next workbook too.
        Assert.That(CheckFiles(0, dir, {"b.xls", "b.xls"}, answer("いいえ")), [Is].EqualTo({"－|||登録しませんでした", "－|||登録しませんでした"}))
        ' The form shows KANRINO, both 機関 names and a code. Here 2345670 matches the seven digits
        ' after the leading 01 of 0112345670001.
        Assert.That(shown, [Is].EqualTo("0112345670001北海道札幌土木2345670"))
        Assert.That(Column(dir, "select ROSENMEI from G_箇所別１ order by KANRINO"), [Is].EqualTo({"国道5号", "国道7号"}))
        Assert.That(Column(dir, "select FILE_PATH from T_登録ファイル order by KANRINO"), [Is].EqualTo({"0112345670001\a.xls", "0112345670003\c.xls"}))
        ' Stopping at b.xls leaves c.xls without any row.
        Assert.That(CheckFiles(0, dir, {"b.xls", "c.xls"}, answer("登録を中止")), [Is].EqualTo({"－|||登録を中止しました"}))
        Assert.That(CheckFiles(0, dir, {"b.xls"}, answer("はい")), [Is].EqualTo({"－|||上書きしました"}))
        ' はい puts b.xls's 国道6号 and its file path in place of a.xls's.
        Assert.That(Column(dir, "select ROSENMEI from G_箇所別１ order by KANRINO"), [Is].EqualTo({"国道6号", "国道7号"}))
        Assert.That(Column(dir, "select FILE_PATH from T_登録ファイル order by KANRINO"), [Is].EqualTo({"0112345670001\b.xls", "0112345670003\c.xls"}))
    End Sub
End Class
