' The database routines that the jobs rest on, on blank databases.
Public Class DatabaseTests

    ' A site with one 安定度調査 and one 被災履歴 record, as a checked workbook leaves it.
    Private Sub LoadSite(ByVal kanriNo As String, ByVal rosenmei As String)
        ' Init_KASYO clears the site's fields before the K_ fields are set. The A_ and H_ records
        ' are then filled at index 0.
        Init_KASYO()
        K_KANRINO = kanriNo
        K_KIKAN_N = "北機関"
        K_KIKAN_N2 = "第一事務所"
        K_ROSENMEI = rosenmei
        ReDim_ANTEI(0)
        A_KANRINO(0) = kanriNo
        A_RENBAN(0) = 1
        ReDim_HISAI(0)
        H_KANRINO(0) = kanriNo
        H_RENBAN(0) = 1
        ' KANRINO_wk and iUwagaki are reset so that each call starts from the same state, whatever
        ' an earlier Set_DB left behind. On this state Set_DB gives 1 for a new site.
        KANRINO_wk = ""
        iUwagaki = 0
    End Sub

    Private Function Register(ByVal kanriNo As String) As String
        LoadSite(kanriNo, "国道1号")
        ' FILE_PATH is stored relative to the data folder, as KANRINO\file name.
        Dim filePath As String = kanriNo & "\" & kanriNo & ".xls"
        Assert.That(Set_DB(filePath), [Is].EqualTo(1))
        IO.Directory.CreateDirectory(IO.Path.Combine(sRegPath, kanriNo))
        ' The file's text is its KANRINO, so a copy made later can be recognised by its content.
        IO.File.WriteAllText(IO.Path.Combine(sRegPath, kanriNo, kanriNo & ".xls"), kanriNo)
        Return filePath
    End Function

    <Test>
    Public Sub SetDbWritesANewSiteThenOverwritesIt()
        Dim dir As String = NewDataFolder()
        Register("0110000001")
        Register("0810000002")
        LoadSite("0110000001", "国道2号")
        ' With iUwagaki at 3, Set_DB returns 2 and replaces the registered 01 site rather than
        ' adding a second one.
        iUwagaki = 3
        Assert.That(Set_DB("0110000001\b.xls"), [Is].EqualTo(2))
        Assert.That(Column(dir, "select ROSENMEI from G_箇所別１"), [Is].EqualTo({"国道2号"}))
        ' The 08 site stays in its own tables, untouched by the overwrite of the 01 site.
        Assert.That(Column(dir, "select KANRINO from G_箇所別２ union all select KANRINO from G_橋梁基礎 union all select KANRINO from G_被災２"), [Is].EqualTo({"0810000002", "0810000002", "0810000002"}))
        ' Each value is KANRINO followed by RENBAN 1, so one 安定度調査 record and one 被災履歴 record
        ' remain after the overwrite.
        Assert.That(Column(dir, "select KANRINO || RENBAN from G_落石崩壊 union all select KANRINO || RENBAN from G_被災１"), [Is].EqualTo({"01100000011", "01100000011"}))
        ' REG_PATH holds the data folder that NewDataFolder set as sRegPath.
        Assert.That(Column(dir, "select FILE_PATH || '|' || REG_PATH from T_登録ファイル order by KANRINO"), [Is].EqualTo({"0110000001\b.xls|" & dir, "0810000002\0810000002.xls|" & dir}))
    End Sub

    <Test>
    Public Sub DelDbYousikiRemovesOnlyThatSite()
        Dim dir As String = NewDataFolder()
        Register("0110000001")
        Register("0110000002")
        ' The empty path means the data folder's own database; the merge tests pass another
        ' database's path instead.
        Del_DB_Yousiki("0110000001", "")
        For Each table As String In {"T_登録ファイル", "G_箇所別１", "G_落石崩壊", "G_被災１"}
            Assert.That(Column(dir, "select KANRINO from " & table), [Is].EqualTo({"0110000002"}), table)
        Next
    End Sub

    <Test>
    Public Sub ChkMdbFileTellsTheProgramsDatabaseFromOtherFiles()
        Dim dir As String = NewDataFolder()
        Dim text As String = IO.Path.Combine(dir, "text.mdb")
        IO.File.WriteAllText(text, "not a database")
        Dim other As String = IO.Path.Combine(dir, "other.mdb")
        ' This copy of the blank database lacks T_登録ファイル, to show that a SQLite file with the
        ' wrong tables is refused too.
        IO.File.Copy(Db(dir), other)
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & other), cmd As Mono.Data.Sqlite.SqliteCommand = cn.CreateCommand()
            cn.Open()
            cmd.CommandText = "drop table T_登録ファイル"
            cmd.ExecuteNonQuery()
        End Using
        Assert.That(Chk_MDBFile(Db(dir)), [Is].True)
        Assert.That(Chk_MDBFile(text), [Is].False)
        Assert.That(Chk_MDBFile(other), [Is].False)
        ' Counting sites in a file that is no database gives ErrCnt rather than throwing.
        Assert.That(Get_MDBRecCnt(text), [Is].EqualTo(ErrCnt))
    End Sub

    <Test>
    Public Sub ImportTableCopiesASiteAndItsWorkbookIntoAnotherDatabase()
        Dim source As String = NewDataFolder()
        Dim filePath As String = Register("0110000001")
        Register("0810000002")
        ' The two registered sites are counted as 2.
        Assert.That(Get_MDBRecCnt(Db(source)), [Is].EqualTo(2))
        Dim dest As String = NewDataFolder()
        ' Copying a site that is not yet in the destination gives 1.
        Assert.That(Import_Table(Db(source), Db(dest), "G_箇所別１", "0110000001", False, ""), [Is].EqualTo(1))
        Assert.That(Import_Table(Db(source), Db(dest), "G_落石崩壊", "0110000001", True, ""), [Is].EqualTo(1))
        Assert.That(Import_Table(Db(source), Db(dest), "G_被災２", "0110000001", True, ""), [Is].EqualTo(6))
        ' Passing the source folder makes the row's REG_PATH the destination folder and copies the
        ' workbook over, as the next asserts check.
        Assert.That(Import_Table(Db(source), Db(dest), "T_登録ファイル", "0110000001", False, source), [Is].EqualTo(1))
        Assert.That(Column(dest, "select KIKAN_N2 from G_箇所別１ union all select RENBAN from G_落石崩壊"), [Is].EqualTo({"第一事務所", "1"}))
        Assert.That(Column(dest, "select REG_PATH || '|' || FILE_PATH from T_登録ファイル"), [Is].EqualTo({dest & "|" & filePath}))
        Assert.That(IO.File.ReadAllText(IO.Path.Combine(dest, "0110000001", "0110000001.xls")), [Is].EqualTo("0110000001"))
        ' With iUwagaki at 3, a site already in the destination gives 2 and is replaced, so the
        ' count stays at 1.
        iUwagaki = 3
        Assert.That(Import_Table(Db(source), Db(dest), "G_箇所別１", "0110000001", False, ""), [Is].EqualTo(2))
        Assert.That(Get_MDBRecCnt(Db(dest)), [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub SetDbTFileAddsThenUpdatesTheRow()
        Dim dir As String = NewDataFolder()
        ' Gives 1 for a new row of the KANRINO and 2 when that row exists and is updated, leaving
        ' one row with /b and y.xls.
        Assert.That(Set_DB_TFile(Db(dir), "0110000001", "/a", "x.xls"), [Is].EqualTo(1))
        Assert.That(Set_DB_TFile(Db(dir), "0110000001", "/b", "y.xls"), [Is].EqualTo(2))
        Assert.That(Column(dir, "select REG_PATH || FILE_PATH from T_登録ファイル"), [Is].EqualTo({"/by.xls"}))
    End Sub
End Class
