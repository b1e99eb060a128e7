' F_検索: 検索／集計 (with 全件集計), データ切り出し and データ削除.
Public Class SearchTests

    ' A data folder with three registered sites: two of 落石崩壊 and one of 橋梁基礎, of three 機関.
    Private Function ThreeSites() As String
        ' c.xls is a second 01 site, with a ROSENMEI holding a single quote and no 安定度調査 sheet;
        ' b.xls is the only 08 site.
        Dim dir As String = NewDataFolder()
        Dim books As String = dir & "-books"
        IO.Directory.CreateDirectory(books)
        MakeWorkbook(IO.Path.Combine(books, "a.xls"), Site("0112345670001", "国道5号"))
        MakeWorkbook(IO.Path.Combine(books, "b.xls"), "箇所別", New Object() {"KANRINO", "0822222220002", "KIKAN_N", "青森県", "KIKAN_N2", "弘前事務所", "ROSENMEI", "国道7号", "H18HYOUKA", "要対策"},
                     "安定度調査", New Object() {"RENBAN", 1, "C1", 2}, "被災履歴", New Object() {"RENBAN", 1, "KYORYO", "弘前橋"})
        MakeWorkbook(IO.Path.Combine(books, "c.xls"), "箇所別", New Object() {"KANRINO", "0123333330003", "KIKAN_N", "岩手県", "KIKAN_N2", "盛岡事務所", "ROSENMEI", "県道'1号", "H18HYOUKA", "対策不要"})
        CheckFiles(0, books, {"a.xls", "b.xls", "c.xls"})
        Return dir
    End Function

    Private Function Open(ByVal kind As Integer) As F_検索
        ' As these tests use it, iSearchKind picks what 実行 does: 0 the summary, 1 extraction, 2
        ' deletion.
        iSearchKind = kind
        Dim f As New F_検索
        f.Show()
        Return f
    End Function

    Private Function Listed(ByVal f As F_検索) As List(Of String)
        Return f.検索結果.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).ToList()
    End Function

    <Test>
    Public Sub SearchListsEverySiteAndEachConditionNarrows()
        ThreeSites()
        Dim f As F_検索 = Open(0)
        f.検索.PerformClick()
        ' Rows come ordered by KANRINO, so Items(1) is the c.xls site; its last column is the
        ' registered FILE_PATH.
        Assert.That(f.検索結果.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text),
                    [Is].EqualTo({"0123333330003", "岩手県", "盛岡事務所", "県道'1号", "", "2", "対策不要", "0123333330003\c.xls"}))
        Assert.That(f.件数.Text, [Is].EqualTo("該当件数：　3 件"))
        ' Part of the KANRINO is enough to match.
        f.管理番号.Text = "3333"
        f.検索.PerformClick()
        Assert.That(Listed(f), [Is].EqualTo({"0123333330003"}))
        f.管理番号.Text = ""
        f.管理機関名.Text = "弘前"
        f.検索.PerformClick()
        Assert.That(Listed(f), [Is].EqualTo({"0822222220002"}))
        f.管理機関名.Text = ""
        ' The quote in the condition must not break the search, and it matches 県道'1号.
        f.路線名.Text = "'1"
        f.検索.PerformClick()
        Assert.That(Listed(f), [Is].EqualTo({"0123333330003"}))
        f.路線名.Text = ""
        ' Index 1 of 災害種別 keeps the two 01 sites.
        f.災害種別.SelectedIndex = 1
        f.検索.PerformClick()
        Assert.That(Listed(f), [Is].EqualTo({"0112345670001", "0123333330003"}))
        ' Conditions combine: 青森 together with the 01 kind matches nothing, which brings a message
        ' and an empty list.
        f.管理機関名.Text = "青森"
        Using d As New Dialogs()
            f.検索.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"該当するデータがありません。"}))
        End Using
        Assert.That(Listed(f), [Is].Empty)
        f.Close()
    End Sub

    <Test>
    Public Sub ExtractionCopiesTheSelectedSitesIntoANewFolder()
        Dim dir As String = ThreeSites()
        Dim dest As String = dir & "-extract"
        IO.Directory.CreateDirectory(dest)
        Dim f As F_検索 = Open(1)
        f.検索.PerformClick()
        ' Items 0 and 2 are the 0112345670001 and 0822222220002 sites.
        f.検索結果.Items(0).Selected = True
        f.検索結果.Items(2).Selected = True
        ' The current directory is set to dest, and the dialog that 実行 opens is answered with OK,
        ' so the sites land in dest.
        ChDir(dest)
        Using d As New Dialogs(Dialogs.Answer(Of Form)(Sub(dialog) Dialogs.Click(dialog, "OK")))
            f.実行.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"切り出しが完了しました。"}))
        End Using
        Assert.That(Column(dest, "select KANRINO from G_箇所別１ union all select KANRINO from G_箇所別２ union all select KANRINO from G_落石崩壊 union all select KANRINO from G_被災１ union all select KANRINO from G_橋梁基礎 union all select KANRINO from G_被災２"),
                    [Is].EqualTo({"0112345670001", "0822222220002", "0112345670001", "0112345670001", "0822222220002", "0822222220002"}))
        ' REG_PATH of the copied rows is the new folder.
        Assert.That(Column(dest, "select REG_PATH || '|' || FILE_PATH from T_登録ファイル"), [Is].EqualTo({dest & "|0112345670001\a.xls", dest & "|0822222220002\b.xls"}))
        Assert.That(IO.File.Exists(IO.Path.Combine(dest, "0822222220002", "b.xls")))
        ' The unselected c.xls site is not copied.
        Assert.That(IO.Directory.Exists(IO.Path.Combine(dest, "0123333330003")), [Is].False)
        f.Close()
    End Sub

    <Test>
    Public Sub ExtractionAndDeletionRefuseWhatTheyCannotDo()
        Dim dir As String = ThreeSites()
        Dim f As F_検索 = Open(1)
        f.検索.PerformClick()
        Using d As New Dialogs()
            ' Nothing is selected yet.
            f.実行.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"データを選択してください。"}))
        End Using
        f.検索結果.Items(0).Selected = True
        ' The data folder already holds the database, so extracting into it is refused.
        ChDir(dir)
        Using d As New Dialogs(Dialogs.Answer(Of Form)(Sub(dialog) Dialogs.Click(dialog, "OK")))
            f.実行.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"既にデータがあります。"}))
        End Using
        f.Close()
        ' Deletion asks for a selection just as extraction does.
        f = Open(2)
        f.検索.PerformClick()
        Using d As New Dialogs()
            f.実行.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"データを選択してください。"}))
        End Using
        f.Close()
    End Sub

    <Test>
    Public Sub DeletionRemovesTheSelectedSiteFromEveryTable()
        Dim dir As String = ThreeSites()
        ' Adds a second 安定度調査 record (RENBAN 2) for site 0112345670001, registered with はい, so
        ' deletion must remove more than one record of that site.
        MakeWorkbook(dir & "-books/d.xls", "箇所別", New Object() {"KANRINO", "0112345670001"}, "安定度調査", New Object() {"RENBAN", 2})
        CheckFiles(0, dir & "-books", {"d.xls"}, Dialogs.Answer(Of F_上書き確認)(Sub(o) Dialogs.Click(o, "はい")))
        Dim f As F_検索 = Open(2)
        f.検索.PerformClick()
        f.検索結果.Items(0).Selected = True
        ' Cancel on the confirmation deletes nothing, so all three sites stay listed.
        Using d As New Dialogs(Dialogs.Press("Cancel"))
            f.実行.PerformClick()
        End Using
        Assert.That(Listed(f).Count, [Is].EqualTo(3))
        Using d As New Dialogs(Dialogs.Press("OK"))
            f.実行.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"選択したデータを削除してよろしいですか？", "削除しました。"}))
        End Using
        ' The list is refreshed without the deleted site.
        Assert.That(Listed(f), [Is].EqualTo({"0123333330003", "0822222220002"}))
        For Each table As String In {"T_登録ファイル", "G_箇所別１", "G_落石崩壊", "G_被災１"}
            Assert.That(Column(dir, "select KANRINO from " & table & " where KANRINO = '0112345670001'"), [Is].Empty, table)
        Next
        f.Close()
    End Sub

    ' 全件集計 of the sites that 検索 listed, for the road kind checked; the lines of the file saved.
    Private Function Summary(ByVal dir As String, ByVal check As Func(Of F_全件集計, RadioButton)) As String()
        ' The search has no condition, so the summary covers all three sites.
        Dim f As F_検索 = Open(0)
        f.検索.PerformClick()
        ' The old file is deleted so that the lines read back come from this run.
        IO.File.Delete(IO.Path.Combine(dir, "集計結果.csv"))
        ChDir(dir)
        Using d As New Dialogs(Dialogs.Answer(Of F_全件集計)(Sub(s)
                                                               check(s).Checked = True
                                                               s.集計.PerformClick()
                                                               s.閉じる.PerformClick()
                                                           End Sub),
                               Dialogs.Files(dir, "集計結果.csv", "Save"))
            f.実行.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"保存しました。"}))
        End Using
        f.Close()
        Return IO.File.ReadAllLines(IO.Path.Combine(dir, "集計結果.csv"), Text.Encoding.GetEncoding(932))
    End Function

    <Test>
    Public Sub SummaryCountsEverySiteByKindAndEvaluation()
        Dim dir As String = ThreeSites()
        Dim lines() As String = Summary(dir, Function(s) s.全道路種別)
        ' The 01 row counts c.xls's site as 対策不要 and a.xls's site as 要対策.
        Assert.That(lines.Take(3), [Is].EqualTo({"集計種別,全道路種別", "災害種別,対策不要,要対策,計", "01 落石崩壊,1,1,2"}))
        Assert.That(lines.Skip(9), [Is].EqualTo({"08 橋梁基礎,0,1,1", "09 地吹雪,0,0,0", "10 例規点検,0,0,0", "合計,1,2,3"}))
    End Sub

    <Test>
    Public Sub SummaryOfARoadKindCountsOnlyItsSitesAndCancelSavesNothing()
        Dim dir As String = ThreeSites()
        Dim lines() As String = Summary(dir, Function(s) s.直轄国道)
        ' Under 直轄国道 only the c.xls and b.xls sites count, one 対策不要 and one 要対策, giving 合計 1,1,2.
        Assert.That({lines(0), lines(2), lines(9), lines(12)}, [Is].EqualTo({"集計種別,直轄国道　用", "01 落石崩壊,1,0,1", "08 橋梁基礎,0,1,1", "合計,1,1,2"}))
        lines = Summary(dir, Function(s) s.都市高速道路)
        ' A road kind with no sites leaves only the 計 column, and 合計 is 0.
        Assert.That({lines(1), lines(12)}, [Is].EqualTo({"災害種別,計", "合計,0"}))
        IO.File.Delete(IO.Path.Combine(dir, "集計結果.csv"))
        Dim f As F_検索 = Open(0)
        f.検索.PerformClick()
        Using d As New Dialogs(Dialogs.Answer(Of F_全件集計)(Sub(s)
                                                               s.集計.PerformClick()
                                                               s.閉じる.PerformClick()
                                                           End Sub),
                               Function(dialog) If(dialog.GetType().Name = "DialogForm", Sub() Dialogs.Click(dialog, "Cancel"), Nothing))
            f.実行.PerformClick()
            Assert.That(d.Messages, [Is].Empty)
        End Using
        Assert.That(IO.File.Exists(IO.Path.Combine(dir, "集計結果.csv")), [Is].False)
        f.Close()
    End Sub
End Class
