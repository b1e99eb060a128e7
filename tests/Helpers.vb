Imports Mono.Data.Sqlite
Imports NPOI.HSSF.UserModel

<Assembly: Apartment(Threading.ApartmentState.STA)>

Module Helpers
    ' The folder of part.exe, which holds the blank database.
    Public ReadOnly AppDir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)

    ' A new data folder holding the blank database, set as the program's sRegPath (and sMyDir set
    ' as its start sets it).
    Public Function NewDataFolder() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "bousai-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        IO.File.Copy(IO.Path.Combine(AppDir, sDBName), IO.Path.Combine(dir, sDBName))
        sRegPath = dir
        sMyDir = AppDir
        Return dir
    End Function

    ' A 様式 workbook: sheet names, each followed by its item names and values in turn.
    Public Sub MakeWorkbook(ByVal path As String, ParamArray sheets() As Object)
        Dim book As New HSSFWorkbook()
        For i As Integer = 0 To sheets.Length - 1 Step 2
            Dim sheet = book.CreateSheet(CStr(sheets(i)))
            Dim items() As Object = sheets(i + 1)
            For j As Integer = 0 To items.Length - 1 Step 2
                Dim row = sheet.CreateRow(j \ 2)
                row.CreateCell(0).SetCellValue(CStr(items(j)))
                If TypeOf items(j + 1) Is String Then row.CreateCell(1).SetCellValue(CStr(items(j + 1))) Else row.CreateCell(1).SetCellValue(CDbl(items(j + 1)))
            Next
        Next
        Using f As IO.FileStream = IO.File.Create(path)
            book.Write(f)
        End Using
    End Sub

    ' The sheets of a 様式 workbook for a site of 落石崩壊.
    Public Function Site(ByVal kanriNo As String, ByVal rosenmei As String) As Object()
        Return {"箇所別", New Object() {"KANRINO", kanriNo, "KIKAN_N", "北海道", "KIKAN_N2", "札幌土木", "ROSENMEI", rosenmei, "IDO3", 12.5, "H18HYOUKA", "要対策"},
                "安定度調査", New Object() {"RENBAN", 1, "SOUGO", 55},
                "被災履歴", New Object() {"RENBAN", 1, "SAIGAISYU", "落石"}}
    End Function

    ' F_チェック中 run in mode kind on the files as 参照 lists them; its rows from
    ' シート名 (or KIKAN_N) on.
    Public Function CheckFiles(ByVal kind As Integer, ByVal folder As String, ByVal files() As String, ParamArray answers() As Func(Of Form, Action)) As List(Of String)
        Dim owner As New F_チェックファイルパス
        iRegKind = kind
        owner.Show()
        For Each file As String In files
            owner.様式リスト.Items.Add(folder).SubItems.Add(file)
        Next
        Using d As New Dialogs(answers), f As New F_チェック中
            f.ShowDialog(owner)
        End Using
        owner.Close()
        Dim rows As New List(Of String)
        For i As Integer = 0 To files.Length - 1
            For j As Integer = 0 To iErr_idx_Max
                Dim row(,) As String = aErrMsg(i), line As Integer = j
                If row(line, 0) <> "" Then rows.Add(String.Join("|", Enumerable.Range(2, 4 + kind).Select(Function(k) row(line, k))))
            Next
        Next
        Return rows
    End Function

    Public Function Db(ByVal dir As String) As String
        Return IO.Path.Combine(dir, sDBName)
    End Function

    ' The first column of every row that sql selects from the database in dir.
    Public Function Column(ByVal dir As String, ByVal sql As String) As List(Of String)
        Dim result As New List(Of String)
        Using cn As New SqliteConnection("Data Source=" & Db(dir)), cmd As SqliteCommand = cn.CreateCommand()
            cn.Open()
            cmd.CommandText = sql
            Using r As SqliteDataReader = cmd.ExecuteReader()
                While r.Read()
                    result.Add(Convert.ToString(r.GetValue(0)))
                End While
            End Using
        End Using
        Return result
    End Function
End Module
