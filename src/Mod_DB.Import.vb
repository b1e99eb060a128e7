Partial Module Mod_DB

    '----------------------------------------------------------------------------------------------------
    '機能：他通年度のデータを登録されたテーブルデータをコピーする
    '引数：sourceDB        I   コピー元
    '    ：destDB          I   コピー先
    '    ：sTableName      I   テーブル名
    '    ：sourceKanriNo   I   コピー元 管理No.
    '    ：nFlg            I   登録区分 True:上書き False:上書きなし
    '    ：orgPath         I   コピー元画像ファイルパス
    '戻値：1:新規登録、2:上書き、4,5:中断、6:データなし、0:その他
    '----------------------------------------------------------------------------------------------------
    Public Function Import_Table(ByVal sourceDB, ByVal destDB, ByVal sTableName, ByVal sourceKanriNo, ByVal nFlg, ByVal orgPath) As Object

        ' Besides the return code, the call may show the modal overwrite dialog. It also sets
        ' Mod_Public.KANRINO_wk and reads Mod_Public.iUwagaki, and for the G_箇所別 tables it sets
        ' the Mod_DB_Public K_ values.
        Dim strSQL As String
        ' Connection to the source database. Only rsADO1 reads through it, and nothing is ever
        ' written through it.
        Dim cnADO1 As New ADODB.Connection
        ' Connection to the destination database. Every insert and overwrite goes through rsADO2
        ' on this connection, and it is closed before the source connection at the end.
        Dim cnADO2 As New ADODB.Connection
        ' Holds the source rows for sourceKanriNo. Its position drives the Do loop: each pass
        ' handles the current row, and MoveNext advances it until EOF.
        Dim rsADO1 As New ADODB.Recordset
        ' One Recordset object serves every source row. It is opened on the destination with a
        ' per-row query, filled, updated and closed at conti before the next row opens it again.
        Dim rsADO2 As New ADODB.Recordset
        ' The two connection strings differ only in Data Source, so both files must be in a format
        ' the same Jet 4.0 provider can open.
        Dim strCnADO1 As String
        ' Built the same way from destDB. For T_登録ファイル, the folder part of destDB is reused later
        ' as REG_PATH.
        Dim strCnADO2 As String
        ' Holds the current source row's RENBAN as text for the nFlg query. It is reassigned on
        ' every row when nFlg is set and is never read when it is not.
        Dim sRenban As String
        ' The destination lookup query, rebuilt for each source row. Without nFlg its text is the
        ' same on every row.
        Dim strSQL2 As String

        ' A new dialog is created per call; the KANRINO_wk assignment below keeps it from being
        ' shown more than once.
        Dim F_上書き As New F_上書き確認

        ' Outcome of the row being handled: 1 for an insert, 2 for overwrite-all, or the overwrite
        ' answer copied from iUwagaki. It is set to 6 directly only for an empty source. Each row
        ' replaces it, and the Select at the end turns the last value into the return code.
        Dim intGr As Integer = 0

        ' Starts empty. When nFlg is set, every row assigns it before strSQL2 uses it, so the
        ' empty value never reaches a query.
        sRenban = ""

        ' Stays 0 whenever the Catch is reached.
        Import_Table = 0

        '旧バージョンＤＢへの接続
        strCnADO1 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sourceDB & ";" & "Jet OLEDB:Engine Type=5;"
        ' Opening happens before the Try, so a missing or unreadable database file raises to the
        ' caller instead of returning 0. Engine Type 5 selects the Jet 4.x file format.
        cnADO1.Open(strCnADO1)

        '新DBへの接続
        strCnADO2 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & destDB & ";" & "Jet OLEDB:Engine Type=5;"
        ' Both connections stay open together for the whole loop, so a source row can be read and
        ' its destination row written in the same pass.
        cnADO2.Open(strCnADO2)

        ' Any error inside is swallowed and the function returns the 0 set at the start. Rows
        ' already updated remain, and a Recordset open at the time is not closed here.
        Try
            ' Single quotes in the management number are doubled so the value stays inside the SQL
            ' string literal. A Nothing value becomes an empty string and matches KANRINO = ''.
            ' sTableName is inserted as given and must name an existing table.
            strSQL = "select * from " & sTableName & " where KANRINO = '" & Replace(sourceKanriNo & "", "'", "''") & "';"
            ' The query has no ORDER BY, so source rows arrive in whatever order Jet returns them.
            ' That order decides which row is handled last, and therefore which outcome the
            ' function returns.
            rsADO1.Open(strSQL, cnADO1, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

            '取り込むべきデータがあるかチェック
            If (rsADO1.EOF = False) Then

                ' Each source row is matched, written and closed in turn, and rsADO2 is reused for
                ' every row.
                Do Until rsADO1.EOF = True

                    '該当データがあるかチェック
                    If nFlg Then
                        ' The loop condition already guarantees EOF is False here, so with nFlg
                        ' set every row passes this test. The source table then needs a RENBAN
                        ' column even for the G_箇所別 tables, whose Cases copy none.
                        If rsADO1.EOF = False Then
                            ' A Null RENBAN cannot be held in the String and raises, which ends
                            ' the import through the Catch with 0.
                            sRenban = rsADO1.Fields("RENBAN").Value
                        End If

                        ' RENBAN is inserted without quotes, so it must be numeric text. The match
                        ' is on the KANRINO and RENBAN pair, giving one destination row per source
                        ' row.
                        strSQL2 = "select * from " & sTableName & " where KANRINO = '" & Replace(sourceKanriNo & "", "'", "''") & "' and RENBAN = " & sRenban & ";"
                    Else
                        ' Without nFlg the match is on KANRINO alone. When several destination
                        ' rows share it, the edit lands on the first one returned.
                        strSQL2 = "select * from " & sTableName & " where KANRINO = '" & Replace(sourceKanriNo & "", "'", "''") & "';"
                    End If
                    ' The keyset cursor with optimistic locking lets AddNew and field edits be
                    ' written back by Update.
                    rsADO2.Open(strSQL2, cnADO2, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                    ' With no matching row a new one is added, and no overwrite question is asked.
                    If rsADO2.EOF = True Then '該当データなし
                        ' Marks the row as inserted. This path neither reads nor changes
                        ' KANRINO_wk or iUwagaki, so a stored cancel answer for this management
                        ' number does not block inserts. Without nFlg, the next source row's query
                        ' finds the row inserted here. With two source rows and no destination
                        ' row, the first is inserted and the second takes the overwrite path.
                        intGr = 1
                        ' AddNew places rsADO2 on a blank record. The Case below fills it, and the
                        ' Update after the Select writes it; nothing is stored before that Update.
                        rsADO2.AddNew()
                    Else
                        ' From here a destination row exists. The checks run in this order:
                        ' iUwagaki 3 is tested first, then a stored answer for the same site, and
                        ' only then is the dialog shown.
                        If sTableName = "G_箇所別１" Or sTableName = "G_箇所別２" Then
                            ' These globals receive the destination row's values as they stand
                            ' before the field copy below replaces them. They are set only when a
                            ' destination row already exists; a newly added row leaves them
                            ' unchanged.
                            Mod_DB_Public.K_KANRINO = rsADO2.Fields("KANRINO").Value
                            ' With several source rows, each row that matches an existing
                            ' destination row refreshes these globals. After the loop they hold
                            ' the values of the last matched row.
                            Mod_DB_Public.K_KIKAN_N = rsADO2.Fields("KIKAN_N").Value
                            Mod_DB_Public.K_KIKAN_N2 = rsADO2.Fields("KIKAN_N2").Value

                            ' Takes characters 4 to 10 of the management number, 7 in all. For
                            ' "0123456789AB" this gives "3456789". A shorter value yields whatever
                            ' part of that range exists, or an empty string.
                            Mod_DB_Public.K_KANRINO_4_10 = Mid(Mod_DB_Public.K_KANRINO, 4, 7)
                        End If

                        '該当データあり
                        If Mod_Public.iUwagaki = 3 Then
                            '全てに「上書き」が選択されている時
                            intGr = 2

                        ElseIf Mod_Public.KANRINO_wk = sourceKanriNo Then

                            ' Reuses the answer already given for this sourceKanriNo, whether it
                            ' came from an earlier row or from an earlier call for another table.
                            ' As with the dialog's answer, 4 and 5 write nothing.
                            intGr = Mod_Public.iUwagaki     '管理No. が同一の時
                            ' A stored answer of 4 or 5 skips only rows that already exist.
                            ' Suppose an earlier call for another table was answered 5. A row here
                            ' with no destination match is still inserted as 1, and the loop stops
                            ' at the first row that does match, returning 5.
                            If Mod_Public.iUwagaki = 4 Or Mod_Public.iUwagaki = 5 Then GoTo conti
                        Else

                            ' Setting KANRINO_wk before ShowDialog sends every later row in this
                            ' call, and any later call with the same sourceKanriNo, to the
                            ' KANRINO_wk branch above, where iUwagaki is reused. The dialog is
                            ' therefore shown at most once per call. That matters because it is
                            ' disposed right after. To ask again for the same site, the caller has
                            ' to change KANRINO_wk first.
                            Mod_Public.KANRINO_wk = sourceKanriNo '新しい管理No. の時
                            ' The DialogResult returned by ShowDialog is discarded. The choice is
                            ' read only from Mod_Public.iUwagaki once the modal call returns.
                            F_上書き.ShowDialog()
                            ' The answer is read from iUwagaki after this Dispose, so the choice
                            ' has to survive in the module variable rather than on the form.
                            F_上書き.Dispose()

                            '全てに「上書き」が選択されている時
                            If Mod_Public.iUwagaki = 3 Then
                                ' Once iUwagaki is 3, every later existing row takes the first
                                ' branch above, in this call and in later calls, whatever
                                ' KANRINO_wk holds. No further dialog appears while iUwagaki stays
                                ' 3.
                                intGr = 2
                            Else
                                ' intGr takes the dialog answer directly, so when this is the last
                                ' row it becomes the return code through the Select at the end.
                                intGr = Mod_Public.iUwagaki
                            End If

                            '未入力 or キャンセルの場合は中断する
                            If Mod_Public.iUwagaki = 4 Or Mod_Public.iUwagaki = 5 Then
                                ' Choices 4 and 5 jump past the field copy and Update, so the
                                ' existing destination row is left untouched. rsADO2 is still
                                ' closed at conti, and both end the loop below.
                                GoTo conti
                            End If
                        End If
                    End If

                    ' Each Case copies columns by name, so every listed name must exist in both
                    ' databases. A missing one raises and the Catch returns 0. On a new row, any
                    ' column not listed keeps its default.
                    Select Case sTableName
                        ' A table name that matches no Case sets no fields. The Update below then
                        ' runs on the blank added record, or on the matched row unchanged.
                        Case "T_登録ファイル"
                            ' Writes go into the current destination record, either the one just
                            ' added or the matched existing one. The same holds for every Case
                            ' below.
                            With rsADO2
                                ' KANRINO is copied from the source row rather than from
                                ' sourceKanriNo, so it is stored exactly as the source holds it.
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                ' REG_PATH becomes the folder of the destination database, so
                                ' "C:\data\new.mdb" gives "C:\data". The attachment is copied into
                                ' that folder.
                                .Fields("REG_PATH").Value = System.IO.Path.GetDirectoryName(destDB)
                                ' FILE_PATH is appended to both orgPath and REG_PATH, so it is
                                ' treated as a path relative to each folder. The copy runs before
                                ' the Update, so a failing Update leaves the file copied without
                                ' its record.
                                .Fields("FILE_PATH").Value = rsADO1.Fields("FILE_PATH").Value
                                ' The timestamp is the import time, not the source record's
                                ' ADD_DATE.
                                .Fields("ADD_DATE").Value = Now

                                'ファイルをコピーする
                                Mod_Public.CopyFile(orgPath & "\" & .Fields("FILE_PATH").Value, .Fields("REG_PATH").Value & "\" & .Fields("FILE_PATH").Value, True, True)
                            End With
                        ' The two G_箇所別 cases copy no RENBAN, unlike the per-hazard tables below.
                        Case "G_箇所別１"
                            ' KIKAN_N and KIKAN_N2 written here are the same columns read into the
                            ' K_ globals above. After Update the record holds the source's values,
                            ' while the globals keep the older ones.
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KIKAN_N2").Value = rsADO1.Fields("KIKAN_N2").Value
                                ' When the row was matched on KANRINO this writes the same value
                                ' back, so an overwrite leaves it unchanged. On an insert it sets
                                ' the key that later lookups search for.
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("TENKENSY").Value = rsADO1.Fields("TENKENSY").Value
                                .Fields("SYOZOKU").Value = rsADO1.Fields("SYOZOKU").Value
                                .Fields("ROSENMEI").Value = rsADO1.Fields("ROSENMEI").Value
                                .Fields("KITEN1").Value = rsADO1.Fields("KITEN1").Value
                                .Fields("KITEN2").Value = rsADO1.Fields("KITEN2").Value
                                .Fields("SYUTEN1").Value = rsADO1.Fields("SYUTEN1").Value
                                .Fields("SYUTEN2").Value = rsADO1.Fields("SYUTEN2").Value
                                .Fields("UPDWNKBN").Value = rsADO1.Fields("UPDWNKBN").Value
                                ' ENCYOU appears only in this Case. G_箇所別２ copies KYORYO and
                                ' KYOCYO at this point instead.
                                .Fields("ENCYOU").Value = rsADO1.Fields("ENCYOU").Value
                                .Fields("JIGYOKBN").Value = rsADO1.Fields("JIGYOKBN").Value
                                .Fields("ADDRESS").Value = rsADO1.Fields("ADDRESS").Value
                                .Fields("ADDRESS1").Value = rsADO1.Fields("ADDRESS1").Value
                                .Fields("ADDRESS2").Value = rsADO1.Fields("ADDRESS2").Value
                                .Fields("ADDRESS3").Value = rsADO1.Fields("ADDRESS3").Value
                                .Fields("ADDRESS4").Value = rsADO1.Fields("ADDRESS4").Value
                                .Fields("ADDRESS5").Value = rsADO1.Fields("ADDRESS5").Value
                                .Fields("ADDRESS6").Value = rsADO1.Fields("ADDRESS6").Value
                                ' ITIMEJRS is copied only for G_箇所別１.
                                .Fields("ITIMEJRS").Value = rsADO1.Fields("ITIMEJRS").Value
                                .Fields("IDO1").Value = rsADO1.Fields("IDO1").Value
                                .Fields("IDO2").Value = rsADO1.Fields("IDO2").Value
                                .Fields("IDO3").Value = rsADO1.Fields("IDO3").Value
                                .Fields("KEIDO1").Value = rsADO1.Fields("KEIDO1").Value
                                .Fields("KEIDO2").Value = rsADO1.Fields("KEIDO2").Value
                                .Fields("KEIDO3").Value = rsADO1.Fields("KEIDO3").Value
                                .Fields("SOKUTI").Value = rsADO1.Fields("SOKUTI").Value
                                .Fields("KUKANSTI").Value = rsADO1.Fields("KUKANSTI").Value
                                .Fields("KISEI1").Value = rsADO1.Fields("KISEI1").Value
                                .Fields("KISEI2").Value = rsADO1.Fields("KISEI2").Value
                                .Fields("KOTURYO1").Value = rsADO1.Fields("KOTURYO1").Value
                                .Fields("KOTURYO2").Value = rsADO1.Fields("KOTURYO2").Value
                                .Fields("DIDKUKAN").Value = rsADO1.Fields("DIDKUKAN").Value
                                .Fields("BUSROSEN").Value = rsADO1.Fields("BUSROSEN").Value
                                .Fields("UKAIRO").Value = rsADO1.Fields("UKAIRO").Value
                                .Fields("HSIRIREK").Value = rsADO1.Fields("HSIRIREK").Value
                                .Fields("SYOUSAI").Value = rsADO1.Fields("SYOUSAI").Value
                                .Fields("TAISYOUM").Value = rsADO1.Fields("TAISYOUM").Value
                                ' KUMOKU1 to KUMOKU10 and SEIRI1 to SEIRI10 are copied one by one.
                                ' If the destination lacks one of these names, the copy raises at
                                ' that name, and the fields already set on this record are never
                                ' written, because the Update is not reached.
                                .Fields("KUMOKU1").Value = rsADO1.Fields("KUMOKU1").Value
                                .Fields("KUMOKU2").Value = rsADO1.Fields("KUMOKU2").Value
                                .Fields("KUMOKU3").Value = rsADO1.Fields("KUMOKU3").Value
                                .Fields("KUMOKU4").Value = rsADO1.Fields("KUMOKU4").Value
                                .Fields("KUMOKU5").Value = rsADO1.Fields("KUMOKU5").Value
                                .Fields("KUMOKU6").Value = rsADO1.Fields("KUMOKU6").Value
                                .Fields("KUMOKU7").Value = rsADO1.Fields("KUMOKU7").Value
                                .Fields("KUMOKU8").Value = rsADO1.Fields("KUMOKU8").Value
                                .Fields("KUMOKU9").Value = rsADO1.Fields("KUMOKU9").Value
                                .Fields("KUMOKU10").Value = rsADO1.Fields("KUMOKU10").Value
                                .Fields("SEIRI1").Value = rsADO1.Fields("SEIRI1").Value
                                .Fields("SEIRI2").Value = rsADO1.Fields("SEIRI2").Value
                                .Fields("SEIRI3").Value = rsADO1.Fields("SEIRI3").Value
                                .Fields("SEIRI4").Value = rsADO1.Fields("SEIRI4").Value
                                .Fields("SEIRI5").Value = rsADO1.Fields("SEIRI5").Value
                                .Fields("SEIRI6").Value = rsADO1.Fields("SEIRI6").Value
                                .Fields("SEIRI7").Value = rsADO1.Fields("SEIRI7").Value
                                .Fields("SEIRI8").Value = rsADO1.Fields("SEIRI8").Value
                                .Fields("SEIRI9").Value = rsADO1.Fields("SEIRI9").Value
                                .Fields("SEIRI10").Value = rsADO1.Fields("SEIRI10").Value
                                ' RANK and the H2, H8 and H18 columns follow. H18HYOUTEN2 is
                                ' copied here but has no counterpart in the G_箇所別２ list.
                                .Fields("RANK").Value = rsADO1.Fields("RANK").Value
                                .Fields("H2TAIOU").Value = rsADO1.Fields("H2TAIOU").Value
                                .Fields("H8HYOUTEN").Value = rsADO1.Fields("H8HYOUTEN").Value
                                .Fields("H8HYOUKA").Value = rsADO1.Fields("H8HYOUKA").Value
                                .Fields("H8TAIOU").Value = rsADO1.Fields("H8TAIOU").Value
                                .Fields("H18HYOUTEN").Value = rsADO1.Fields("H18HYOUTEN").Value
                                .Fields("H18HYOUTEN2").Value = rsADO1.Fields("H18HYOUTEN2").Value
                                .Fields("H18HYOUKA").Value = rsADO1.Fields("H18HYOUKA").Value

                                ' Three sets of SAIGAIGS, SAIGAINR and SAIGAIKB are copied, the
                                ' second and third with the suffixes 2 and 3. Each set must exist
                                ' in full in both tables.
                                .Fields("SAIGAIGS").Value = rsADO1.Fields("SAIGAIGS").Value
                                .Fields("SAIGAINR").Value = rsADO1.Fields("SAIGAINR").Value
                                .Fields("SAIGAIKB").Value = rsADO1.Fields("SAIGAIKB").Value

                                .Fields("SAIGAIGS2").Value = rsADO1.Fields("SAIGAIGS2").Value
                                .Fields("SAIGAINR2").Value = rsADO1.Fields("SAIGAINR2").Value
                                .Fields("SAIGAIKB2").Value = rsADO1.Fields("SAIGAIKB2").Value

                                .Fields("SAIGAIGS3").Value = rsADO1.Fields("SAIGAIGS3").Value
                                .Fields("SAIGAINR3").Value = rsADO1.Fields("SAIGAINR3").Value
                                .Fields("SAIGAIKB3").Value = rsADO1.Fields("SAIGAIKB3").Value

                                ' KOUSYU, KOUSYUNR and KOUSYUST also come in three numbered sets,
                                ' while KIKAKU, SYURYOU and GAISAN are copied once.
                                .Fields("KOUSYU").Value = rsADO1.Fields("KOUSYU").Value
                                .Fields("KIKAKU").Value = rsADO1.Fields("KIKAKU").Value
                                .Fields("SYURYOU").Value = rsADO1.Fields("SYURYOU").Value
                                .Fields("GAISAN").Value = rsADO1.Fields("GAISAN").Value
                                .Fields("KOUSYUNR").Value = rsADO1.Fields("KOUSYUNR").Value
                                .Fields("KOUSYUST").Value = rsADO1.Fields("KOUSYUST").Value
                                .Fields("KOUSYU2").Value = rsADO1.Fields("KOUSYU2").Value
                                .Fields("KOUSYUNR2").Value = rsADO1.Fields("KOUSYUNR2").Value
                                .Fields("KOUSYUST2").Value = rsADO1.Fields("KOUSYUST2").Value
                                .Fields("KOUSYU3").Value = rsADO1.Fields("KOUSYU3").Value
                                .Fields("KOUSYUNR3").Value = rsADO1.Fields("KOUSYUNR3").Value
                                .Fields("KOUSYUST3").Value = rsADO1.Fields("KOUSYUST3").Value
                                ' YEAR, MONTH and DAY are copied as three separate columns; no
                                ' date value is built from them here.
                                .Fields("YEAR").Value = rsADO1.Fields("YEAR").Value 'YEAR
                                .Fields("MONTH").Value = rsADO1.Fields("MONTH").Value 'MONTH
                                .Fields("DAY").Value = rsADO1.Fields("DAY").Value 'DAY

                                ' HOUHOU, HOUHOU1 to HOUHOU3, JISIN, KAKURITU, SOUGO and SAIGAISY
                                ' appear only in this G_箇所別 list. SYOKEN, KINKYU, the DB columns
                                ' and SISAKU are shared with G_箇所別２.
                                .Fields("TENKI").Value = rsADO1.Fields("TENKI").Value
                                .Fields("HOUHOU").Value = rsADO1.Fields("HOUHOU").Value
                                .Fields("HOUHOU1").Value = rsADO1.Fields("HOUHOU1").Value
                                .Fields("HOUHOU2").Value = rsADO1.Fields("HOUHOU2").Value
                                .Fields("HOUHOU3").Value = rsADO1.Fields("HOUHOU3").Value
                                .Fields("SYOKEN1").Value = rsADO1.Fields("SYOKEN1").Value
                                .Fields("SYOKEN2").Value = rsADO1.Fields("SYOKEN2").Value
                                .Fields("JISIN").Value = rsADO1.Fields("JISIN").Value
                                .Fields("KAKURITU").Value = rsADO1.Fields("KAKURITU").Value
                                .Fields("SOUGO").Value = rsADO1.Fields("SOUGO").Value
                                .Fields("SAIGAISY").Value = rsADO1.Fields("SAIGAISY").Value
                                .Fields("KINKYU").Value = rsADO1.Fields("KINKYU").Value
                                ' The four DB columns and the three SISAKU columns are copied by
                                ' name, and their values pass through as they are.
                                .Fields("DBKBN").Value = rsADO1.Fields("DBKBN").Value
                                .Fields("DBCODENO").Value = rsADO1.Fields("DBCODENO").Value
                                .Fields("DBKOUKU").Value = rsADO1.Fields("DBKOUKU").Value
                                .Fields("DBJIGYO").Value = rsADO1.Fields("DBJIGYO").Value
                                .Fields("SISAKU1").Value = rsADO1.Fields("SISAKU1").Value
                                .Fields("SISAKU2").Value = rsADO1.Fields("SISAKU2").Value
                                .Fields("SISAKU3").Value = rsADO1.Fields("SISAKU3").Value
                            End With
                        ' This list largely matches G_箇所別１. KYORYO, KYOCYO, KASEN and KANRI are
                        ' here, while ENCYOU, ITIMEJRS, TAISYOUM and the KUMOKU and SEIRI columns
                        ' are not.
                        Case "G_箇所別２"
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KIKAN_N2").Value = rsADO1.Fields("KIKAN_N2").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("TENKENSY").Value = rsADO1.Fields("TENKENSY").Value
                                .Fields("SYOZOKU").Value = rsADO1.Fields("SYOZOKU").Value
                                .Fields("ROSENMEI").Value = rsADO1.Fields("ROSENMEI").Value
                                .Fields("KITEN1").Value = rsADO1.Fields("KITEN1").Value
                                .Fields("KITEN2").Value = rsADO1.Fields("KITEN2").Value
                                .Fields("SYUTEN1").Value = rsADO1.Fields("SYUTEN1").Value
                                .Fields("SYUTEN2").Value = rsADO1.Fields("SYUTEN2").Value
                                .Fields("UPDWNKBN").Value = rsADO1.Fields("UPDWNKBN").Value
                                .Fields("KYORYO").Value = rsADO1.Fields("KYORYO").Value
                                .Fields("KYOCYO").Value = rsADO1.Fields("KYOCYO").Value
                                .Fields("JIGYOKBN").Value = rsADO1.Fields("JIGYOKBN").Value
                                .Fields("ADDRESS").Value = rsADO1.Fields("ADDRESS").Value
                                .Fields("ADDRESS1").Value = rsADO1.Fields("ADDRESS1").Value
                                .Fields("ADDRESS2").Value = rsADO1.Fields("ADDRESS2").Value
                                .Fields("ADDRESS3").Value = rsADO1.Fields("ADDRESS3").Value
                                .Fields("ADDRESS4").Value = rsADO1.Fields("ADDRESS4").Value
                                .Fields("ADDRESS5").Value = rsADO1.Fields("ADDRESS5").Value
                                .Fields("ADDRESS6").Value = rsADO1.Fields("ADDRESS6").Value
                                .Fields("KASEN").Value = rsADO1.Fields("KASEN").Value
                                .Fields("KANRI").Value = rsADO1.Fields("KANRI").Value
                                .Fields("IDO1").Value = rsADO1.Fields("IDO1").Value
                                .Fields("IDO2").Value = rsADO1.Fields("IDO2").Value
                                .Fields("IDO3").Value = rsADO1.Fields("IDO3").Value
                                .Fields("KEIDO1").Value = rsADO1.Fields("KEIDO1").Value
                                .Fields("KEIDO2").Value = rsADO1.Fields("KEIDO2").Value
                                .Fields("KEIDO3").Value = rsADO1.Fields("KEIDO3").Value
                                .Fields("SOKUTI").Value = rsADO1.Fields("SOKUTI").Value
                                .Fields("KUKANSTI").Value = rsADO1.Fields("KUKANSTI").Value
                                .Fields("KISEI1").Value = rsADO1.Fields("KISEI1").Value
                                .Fields("KISEI2").Value = rsADO1.Fields("KISEI2").Value
                                .Fields("KOTURYO1").Value = rsADO1.Fields("KOTURYO1").Value
                                .Fields("KOTURYO2").Value = rsADO1.Fields("KOTURYO2").Value
                                .Fields("DIDKUKAN").Value = rsADO1.Fields("DIDKUKAN").Value
                                .Fields("BUSROSEN").Value = rsADO1.Fields("BUSROSEN").Value
                                .Fields("UKAIRO").Value = rsADO1.Fields("UKAIRO").Value
                                ' KOUBAI through KIJUNITI are copied only in this G_箇所別 table.
                                ' G_土石流 also has a KOUBAI column, which its own Case copies.
                                .Fields("KOUBAI").Value = rsADO1.Fields("KOUBAI").Value
                                .Fields("KEIKAKU").Value = rsADO1.Fields("KEIKAKU").Value
                                .Fields("SAISIN").Value = rsADO1.Fields("SAISIN").Value
                                .Fields("SOGAIRIT").Value = rsADO1.Fields("SOGAIRIT").Value
                                .Fields("SAISYO").Value = rsADO1.Fields("SAISYO").Value
                                .Fields("KETASITA").Value = rsADO1.Fields("KETASITA").Value
                                .Fields("DAIKOZO").Value = rsADO1.Fields("DAIKOZO").Value
                                .Fields("DAIKISO").Value = rsADO1.Fields("DAIKISO").Value
                                .Fields("KYAKOZO").Value = rsADO1.Fields("KYAKOZO").Value
                                .Fields("KYAKISO").Value = rsADO1.Fields("KYAKISO").Value
                                .Fields("HASIZIKU").Value = rsADO1.Fields("HASIZIKU").Value
                                .Fields("TENKEN1").Value = rsADO1.Fields("TENKEN1").Value
                                .Fields("TENKEN2").Value = rsADO1.Fields("TENKEN2").Value
                                .Fields("KYODAI").Value = rsADO1.Fields("KYODAI").Value
                                .Fields("KYOKYAKU").Value = rsADO1.Fields("KYOKYAKU").Value
                                .Fields("HU1").Value = rsADO1.Fields("HU1").Value
                                .Fields("HL").Value = rsADO1.Fields("HL").Value
                                .Fields("HS").Value = rsADO1.Fields("HS").Value
                                .Fields("DS").Value = rsADO1.Fields("DS").Value
                                .Fields("KIJUNITI").Value = rsADO1.Fields("KIJUNITI").Value
                                .Fields("HSIRIREK").Value = rsADO1.Fields("HSIRIREK").Value
                                .Fields("SYOUSAI").Value = rsADO1.Fields("SYOUSAI").Value
                                .Fields("RANK").Value = rsADO1.Fields("RANK").Value
                                ' TAIOKBN, and RIYUU below, are copied here but not for G_箇所別１.
                                .Fields("TAIOKBN").Value = rsADO1.Fields("TAIOKBN").Value
                                .Fields("H2TAIOU").Value = rsADO1.Fields("H2TAIOU").Value
                                .Fields("H8HYOUTEN").Value = rsADO1.Fields("H8HYOUTEN").Value
                                .Fields("H8HYOUKA").Value = rsADO1.Fields("H8HYOUKA").Value
                                .Fields("H8TAIOU").Value = rsADO1.Fields("H8TAIOU").Value
                                .Fields("H18HYOUTEN").Value = rsADO1.Fields("H18HYOUTEN").Value
                                .Fields("H18HYOUKA").Value = rsADO1.Fields("H18HYOUKA").Value
                                .Fields("RIYUU").Value = rsADO1.Fields("RIYUU").Value

                                '被災履歴
                                .Fields("SAIGAIGS").Value = rsADO1.Fields("SAIGAIGS").Value
                                .Fields("SAIGAINR").Value = rsADO1.Fields("SAIGAINR").Value
                                .Fields("SAIGAIKB").Value = rsADO1.Fields("SAIGAIKB").Value

                                .Fields("SAIGAIGS2").Value = rsADO1.Fields("SAIGAIGS2").Value
                                .Fields("SAIGAINR2").Value = rsADO1.Fields("SAIGAINR2").Value
                                .Fields("SAIGAIKB2").Value = rsADO1.Fields("SAIGAIKB2").Value

                                .Fields("SAIGAIGS3").Value = rsADO1.Fields("SAIGAIGS3").Value
                                .Fields("SAIGAINR3").Value = rsADO1.Fields("SAIGAINR3").Value
                                .Fields("SAIGAIKB3").Value = rsADO1.Fields("SAIGAIKB3").Value


                                .Fields("KOUSYU").Value = rsADO1.Fields("KOUSYU").Value
                                .Fields("KIKAKU").Value = rsADO1.Fields("KIKAKU").Value
                                .Fields("SYURYOU").Value = rsADO1.Fields("SYURYOU").Value
                                .Fields("GAISAN").Value = rsADO1.Fields("GAISAN").Value
                                .Fields("KOUSYUNR").Value = rsADO1.Fields("KOUSYUNR").Value
                                .Fields("KOUSYUST").Value = rsADO1.Fields("KOUSYUST").Value
                                .Fields("KOUSYU2").Value = rsADO1.Fields("KOUSYU2").Value
                                .Fields("KOUSYUNR2").Value = rsADO1.Fields("KOUSYUNR2").Value
                                .Fields("KOUSYUST2").Value = rsADO1.Fields("KOUSYUST2").Value
                                .Fields("KOUSYU3").Value = rsADO1.Fields("KOUSYU3").Value
                                .Fields("KOUSYUNR3").Value = rsADO1.Fields("KOUSYUNR3").Value
                                .Fields("KOUSYUST3").Value = rsADO1.Fields("KOUSYUST3").Value
                                ' OTHER sits between the KOUSYU sets and the date columns. Every
                                ' field is set by name, so its place in the list has no effect.
                                .Fields("OTHER").Value = rsADO1.Fields("OTHER").Value
                                .Fields("YEAR").Value = rsADO1.Fields("YEAR").Value 'YEAR
                                .Fields("MONTH").Value = rsADO1.Fields("MONTH").Value 'MONTH
                                .Fields("DAY").Value = rsADO1.Fields("DAY").Value 'DAY
                                .Fields("TENKI").Value = rsADO1.Fields("TENKI").Value
                                ' DAICYOSA, KYACYOSA, TOTUKIZ and TOTUKI1 to TOTUKI5 are copied
                                ' only in this G_箇所別 table. The G_橋梁基礎 Case continues the
                                ' numbering with TOTUKI6 to TOTUKI25.
                                .Fields("DAICYOSA").Value = rsADO1.Fields("DAICYOSA").Value
                                .Fields("KYACYOSA").Value = rsADO1.Fields("KYACYOSA").Value
                                .Fields("TOTUKIZ").Value = rsADO1.Fields("TOTUKIZ").Value
                                .Fields("SYOKEN1").Value = rsADO1.Fields("SYOKEN1").Value
                                .Fields("SYOKEN2").Value = rsADO1.Fields("SYOKEN2").Value
                                .Fields("TOTUKI1").Value = rsADO1.Fields("TOTUKI1").Value
                                .Fields("TOTUKI2").Value = rsADO1.Fields("TOTUKI2").Value
                                .Fields("TOTUKI3").Value = rsADO1.Fields("TOTUKI3").Value
                                .Fields("TOTUKI4").Value = rsADO1.Fields("TOTUKI4").Value
                                .Fields("TOTUKI5").Value = rsADO1.Fields("TOTUKI5").Value
                                .Fields("KINKYU").Value = rsADO1.Fields("KINKYU").Value
                                .Fields("DBKBN").Value = rsADO1.Fields("DBKBN").Value
                                .Fields("DBCODENO").Value = rsADO1.Fields("DBCODENO").Value
                                .Fields("DBKOUKU").Value = rsADO1.Fields("DBKOUKU").Value
                                .Fields("DBJIGYO").Value = rsADO1.Fields("DBJIGYO").Value
                                .Fields("SISAKU1").Value = rsADO1.Fields("SISAKU1").Value
                                .Fields("SISAKU2").Value = rsADO1.Fields("SISAKU2").Value
                                .Fields("SISAKU3").Value = rsADO1.Fields("SISAKU3").Value


                            End With
                        ' From here each table copies RENBAN, so the new row keeps the KANRINO and
                        ' RENBAN pair that the nFlg lookup matches on in a later import.
                        Case "G_落石崩壊"
                            ' Each per-table Case from here on starts with KIKAN_N, KANRINO and
                            ' RENBAN. All except the two G_被災 Cases then copy BUBUNKG1 and
                            ' BUBUNKG2.
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                ' With nFlg set, RENBAN equals the value the lookup matched on. An
                                ' overwrite therefore keeps the row's key, and an insert creates
                                ' the same KANRINO and RENBAN pair as the source.
                                .Fields("RENBAN").Value = rsADO1.Fields("RENBAN").Value
                                .Fields("BUBUNKG1").Value = rsADO1.Fields("BUBUNKG1").Value
                                .Fields("BUBUNKG2").Value = rsADO1.Fields("BUBUNKG2").Value
                                ' The G columns are numbered with gaps (G1, G21, G22, G31 to G35,
                                ' G41, G42), and each name is copied individually.
                                .Fields("G1").Value = rsADO1.Fields("G1").Value
                                .Fields("G21").Value = rsADO1.Fields("G21").Value
                                .Fields("G22").Value = rsADO1.Fields("G22").Value
                                .Fields("G31").Value = rsADO1.Fields("G31").Value
                                .Fields("G32").Value = rsADO1.Fields("G32").Value
                                .Fields("G33").Value = rsADO1.Fields("G33").Value
                                .Fields("G34").Value = rsADO1.Fields("G34").Value
                                .Fields("G35").Value = rsADO1.Fields("G35").Value
                                .Fields("G41").Value = rsADO1.Fields("G41").Value
                                .Fields("G42").Value = rsADO1.Fields("G42").Value
                                .Fields("TINORI1").Value = rsADO1.Fields("TINORI1").Value
                                .Fields("TINORI2").Value = rsADO1.Fields("TINORI2").Value
                                .Fields("TINORI3").Value = rsADO1.Fields("TINORI3").Value
                                .Fields("TINORI4").Value = rsADO1.Fields("TINORI4").Value
                                .Fields("TINORI5").Value = rsADO1.Fields("TINORI5").Value
                                .Fields("TINORI6").Value = rsADO1.Fields("TINORI6").Value
                                .Fields("DONORI1").Value = rsADO1.Fields("DONORI1").Value
                                .Fields("DONORI2").Value = rsADO1.Fields("DONORI2").Value
                                .Fields("DONORI3").Value = rsADO1.Fields("DONORI3").Value
                                .Fields("DONORI4").Value = rsADO1.Fields("DONORI4").Value
                                .Fields("HYNORI1").Value = rsADO1.Fields("HYNORI1").Value
                                .Fields("HYNORI2").Value = rsADO1.Fields("HYNORI2").Value
                                .Fields("HYNORI3").Value = rsADO1.Fields("HYNORI3").Value
                                .Fields("HYNORI4").Value = rsADO1.Fields("HYNORI4").Value
                                .Fields("KENORI1").Value = rsADO1.Fields("KENORI1").Value
                                ' HENJOU11 to HENJOU19 continue with HENJOU1A, HENJOU1B and
                                ' HENJOU1C before HENJOU21; the names are used as written.
                                .Fields("HENJOU11").Value = rsADO1.Fields("HENJOU11").Value
                                .Fields("HENJOU12").Value = rsADO1.Fields("HENJOU12").Value
                                .Fields("HENJOU13").Value = rsADO1.Fields("HENJOU13").Value
                                .Fields("HENJOU14").Value = rsADO1.Fields("HENJOU14").Value
                                .Fields("HENJOU15").Value = rsADO1.Fields("HENJOU15").Value
                                .Fields("HENJOU16").Value = rsADO1.Fields("HENJOU16").Value
                                .Fields("HENJOU17").Value = rsADO1.Fields("HENJOU17").Value
                                .Fields("HENJOU18").Value = rsADO1.Fields("HENJOU18").Value
                                .Fields("HENJOU19").Value = rsADO1.Fields("HENJOU19").Value
                                .Fields("HENJOU1A").Value = rsADO1.Fields("HENJOU1A").Value
                                .Fields("HENJOU1B").Value = rsADO1.Fields("HENJOU1B").Value
                                .Fields("HENJOU1C").Value = rsADO1.Fields("HENJOU1C").Value
                                .Fields("HENJOU21").Value = rsADO1.Fields("HENJOU21").Value
                                .Fields("HENJOU22").Value = rsADO1.Fields("HENJOU22").Value
                                .Fields("HENJOU23").Value = rsADO1.Fields("HENJOU23").Value
                                .Fields("HENJOU24").Value = rsADO1.Fields("HENJOU24").Value
                                .Fields("HENJOU25").Value = rsADO1.Fields("HENJOU25").Value
                                .Fields("HENORI1").Value = rsADO1.Fields("HENORI1").Value
                                .Fields("HENORI2").Value = rsADO1.Fields("HENORI2").Value
                                .Fields("TISIZEN1").Value = rsADO1.Fields("TISIZEN1").Value
                                .Fields("TISIZEN2").Value = rsADO1.Fields("TISIZEN2").Value
                                .Fields("TISIZEN3").Value = rsADO1.Fields("TISIZEN3").Value
                                .Fields("TISIZEN4").Value = rsADO1.Fields("TISIZEN4").Value
                                .Fields("TISIZEN5").Value = rsADO1.Fields("TISIZEN5").Value
                                .Fields("TISIZEN6").Value = rsADO1.Fields("TISIZEN6").Value
                                .Fields("TISIZEN7").Value = rsADO1.Fields("TISIZEN7").Value
                                .Fields("DOSIZEN1").Value = rsADO1.Fields("DOSIZEN1").Value
                                .Fields("DOSIZEN2").Value = rsADO1.Fields("DOSIZEN2").Value
                                .Fields("DOSIZEN3").Value = rsADO1.Fields("DOSIZEN3").Value
                                .Fields("DOSIZEN4").Value = rsADO1.Fields("DOSIZEN4").Value
                                .Fields("HYSIZEN1").Value = rsADO1.Fields("HYSIZEN1").Value
                                .Fields("HYSIZEN2").Value = rsADO1.Fields("HYSIZEN2").Value
                                .Fields("HYSIZEN3").Value = rsADO1.Fields("HYSIZEN3").Value
                                .Fields("HYSIZEN4").Value = rsADO1.Fields("HYSIZEN4").Value
                                .Fields("KESIZEN1").Value = rsADO1.Fields("KESIZEN1").Value
                                .Fields("KESIZEN2").Value = rsADO1.Fields("KESIZEN2").Value
                                .Fields("HESIZEN1").Value = rsADO1.Fields("HESIZEN1").Value
                                .Fields("HESIZEN2").Value = rsADO1.Fields("HESIZEN2").Value
                                .Fields("KONORI").Value = rsADO1.Fields("KONORI").Value
                                .Fields("KOSIZEN").Value = rsADO1.Fields("KOSIZEN").Value
                                ' RIREKI is this table's spelling. G_雪崩 uses REREKI and G_土石流 uses
                                ' REIREKI, and since each field is looked up by the name given,
                                ' each Case has to keep the name its own table uses.
                                .Fields("RIREKI").Value = rsADO1.Fields("RIREKI").Value
                                .Fields("TENKENTS").Value = rsADO1.Fields("TENKENTS").Value
                                .Fields("SAIGAIKT").Value = rsADO1.Fields("SAIGAIKT").Value
                                .Fields("SOUGO").Value = rsADO1.Fields("SOUGO").Value
                            End With
                        Case "G_岩石崩壊"
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("RENBAN").Value = rsADO1.Fields("RENBAN").Value
                                .Fields("BUBUNKG1").Value = rsADO1.Fields("BUBUNKG1").Value
                                .Fields("BUBUNKG2").Value = rsADO1.Fields("BUBUNKG2").Value
                                .Fields("KIBO").Value = rsADO1.Fields("KIBO").Value
                                .Fields("HOUHOU").Value = rsADO1.Fields("HOUHOU").Value
                                .Fields("HOUKAI").Value = rsADO1.Fields("HOUKAI").Value
                                .Fields("KATAI").Value = rsADO1.Fields("KATAI").Value
                                .Fields("YAWARAKI").Value = rsADO1.Fields("YAWARAKI").Value
                                .Fields("KUMIAWAS").Value = rsADO1.Fields("KUMIAWAS").Value
                                .Fields("NGREBAN").Value = rsADO1.Fields("NGREBAN").Value
                                .Fields("NORIMEN").Value = rsADO1.Fields("NORIMEN").Value

                                .Fields("GANTAKAS").Value = rsADO1.Fields("GANTAKAS").Value
                                .Fields("SYAMEN").Value = rsADO1.Fields("SYAMEN").Value
                                .Fields("SENKYU").Value = rsADO1.Fields("SENKYU").Value
                                .Fields("TOUKETU").Value = rsADO1.Fields("TOUKETU").Value
                                .Fields("WAKIMIZU").Value = rsADO1.Fields("WAKIMIZU").Value
                                ' TAISAKU is used here, while G_地すべり and G_雪崩 copy a column named
                                ' TAISAK instead.
                                .Fields("TAISAKU").Value = rsADO1.Fields("TAISAKU").Value
                                .Fields("SOUGO").Value = rsADO1.Fields("SOUGO").Value
                            End With
                        Case "G_地すべり"
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("RENBAN").Value = rsADO1.Fields("RENBAN").Value
                                .Fields("BUBUNKG1").Value = rsADO1.Fields("BUBUNKG1").Value
                                .Fields("BUBUNKG2").Value = rsADO1.Fields("BUBUNKG2").Value
                                .Fields("ZITIKEI1").Value = rsADO1.Fields("ZITIKEI1").Value
                                .Fields("ZITIKEI2").Value = rsADO1.Fields("ZITIKEI2").Value
                                .Fields("ZITIKEI3").Value = rsADO1.Fields("ZITIKEI3").Value
                                .Fields("ZITIKEI4").Value = rsADO1.Fields("ZITIKEI4").Value
                                .Fields("ZITIKEI5").Value = rsADO1.Fields("ZITIKEI5").Value
                                .Fields("ZISUBE").Value = rsADO1.Fields("ZISUBE").Value
                                .Fields("TISITU").Value = rsADO1.Fields("TISITU").Value
                                .Fields("NENDAI").Value = rsADO1.Fields("NENDAI").Value
                                .Fields("YUSUI").Value = rsADO1.Fields("YUSUI").Value
                                .Fields("REZISUB").Value = rsADO1.Fields("REZISUB").Value
                                .Fields("ZICYOU1").Value = rsADO1.Fields("ZICYOU1").Value
                                .Fields("ZICYOU2").Value = rsADO1.Fields("ZICYOU2").Value
                                .Fields("ZICYOU3").Value = rsADO1.Fields("ZICYOU3").Value
                                .Fields("ZICYOU4").Value = rsADO1.Fields("ZICYOU4").Value
                                .Fields("REZISUBT").Value = rsADO1.Fields("REZISUBT").Value
                                ' The name is TAISAK, not TAISAKU, as in G_雪崩.
                                .Fields("TAISAK").Value = rsADO1.Fields("TAISAK").Value
                                .Fields("SOUGO").Value = rsADO1.Fields("SOUGO").Value
                            End With
                        Case "G_雪崩"
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("RENBAN").Value = rsADO1.Fields("RENBAN").Value
                                .Fields("BUBUNKG1").Value = rsADO1.Fields("BUBUNKG1").Value
                                .Fields("BUBUNKG2").Value = rsADO1.Fields("BUBUNKG2").Value

                                .Fields("ZESEKI").Value = rsADO1.Fields("ZESEKI").Value
                                .Fields("ZESYAMK").Value = rsADO1.Fields("ZESYAMK").Value
                                .Fields("ZESYOKU").Value = rsADO1.Fields("ZESYOKU").Value
                                .Fields("ZESYAH").Value = rsADO1.Fields("ZESYAH").Value
                                .Fields("ZESYAS").Value = rsADO1.Fields("ZESYAS").Value
                                .Fields("HISEKI").Value = rsADO1.Fields("HISEKI").Value
                                .Fields("HISYAMK").Value = rsADO1.Fields("HISYAMK").Value
                                .Fields("HISYOKU").Value = rsADO1.Fields("HISYOKU").Value
                                .Fields("HISYAH").Value = rsADO1.Fields("HISYAH").Value
                                .Fields("HISYAS").Value = rsADO1.Fields("HISYAS").Value
                                .Fields("TAISAK").Value = rsADO1.Fields("TAISAK").Value
                                .Fields("REREKI").Value = rsADO1.Fields("REREKI").Value
                                ' SEKISETUCHK is copied only for this table.
                                .Fields("SEKISETUCHK").Value = rsADO1.Fields("SEKISETUCHK").Value
                                .Fields("SOUGO").Value = rsADO1.Fields("SOUGO").Value

                            End With
                        Case "G_土石流"
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("RENBAN").Value = rsADO1.Fields("RENBAN").Value
                                .Fields("BUBUNKG1").Value = rsADO1.Fields("BUBUNKG1").Value
                                .Fields("BUBUNKG2").Value = rsADO1.Fields("BUBUNKG2").Value
                                .Fields("RYUIKI").Value = rsADO1.Fields("RYUIKI").Value
                                .Fields("KOUBAI").Value = rsADO1.Fields("KOUBAI").Value
                                .Fields("SYAMEN").Value = rsADO1.Fields("SYAMEN").Value
                                .Fields("KUSA").Value = rsADO1.Fields("KUSA").Value
                                .Fields("RINDOUMU").Value = rsADO1.Fields("RINDOUMU").Value
                                .Fields("KIRETU").Value = rsADO1.Fields("KIRETU").Value
                                .Fields("HOUKAI").Value = rsADO1.Fields("HOUKAI").Value
                                .Fields("TAISAKU").Value = rsADO1.Fields("TAISAKU").Value
                                .Fields("MITIHABA").Value = rsADO1.Fields("MITIHABA").Value
                                .Fields("KETASITA").Value = rsADO1.Fields("KETASITA").Value
                                .Fields("REIREKI").Value = rsADO1.Fields("REIREKI").Value
                                .Fields("SOUGO").Value = rsADO1.Fields("SOUGO").Value
                                ' KEITAI comes after SOUGO in this list. Order has no effect,
                                ' because each field is set by name before the single Update.
                                .Fields("KEITAI").Value = rsADO1.Fields("KEITAI").Value
                            End With
                        Case "G_盛土"
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("RENBAN").Value = rsADO1.Fields("RENBAN").Value
                                .Fields("BUBUNKG1").Value = rsADO1.Fields("BUBUNKG1").Value
                                .Fields("BUBUNKG2").Value = rsADO1.Fields("BUBUNKG2").Value
                                .Fields("KUBUN").Value = rsADO1.Fields("KUBUN").Value
                                ' The YO columns come in numbered groups of different lengths:
                                ' YOHEN 5, YOKISO 4, YOMORI 4, YOTIKA 7, YOKEI 5, YOOUDA 5 and
                                ' YOKASEN 5. Every one of them must exist in both databases.
                                .Fields("YOHEN1").Value = rsADO1.Fields("YOHEN1").Value
                                .Fields("YOHEN2").Value = rsADO1.Fields("YOHEN2").Value
                                .Fields("YOHEN3").Value = rsADO1.Fields("YOHEN3").Value
                                .Fields("YOHEN4").Value = rsADO1.Fields("YOHEN4").Value
                                .Fields("YOHEN5").Value = rsADO1.Fields("YOHEN5").Value
                                .Fields("YOKISO1").Value = rsADO1.Fields("YOKISO1").Value
                                .Fields("YOKISO2").Value = rsADO1.Fields("YOKISO2").Value
                                .Fields("YOKISO3").Value = rsADO1.Fields("YOKISO3").Value
                                .Fields("YOKISO4").Value = rsADO1.Fields("YOKISO4").Value
                                .Fields("YOMORI1").Value = rsADO1.Fields("YOMORI1").Value
                                .Fields("YOMORI2").Value = rsADO1.Fields("YOMORI2").Value
                                .Fields("YOMORI3").Value = rsADO1.Fields("YOMORI3").Value
                                .Fields("YOMORI4").Value = rsADO1.Fields("YOMORI4").Value
                                .Fields("YOTIKA1").Value = rsADO1.Fields("YOTIKA1").Value
                                .Fields("YOTIKA2").Value = rsADO1.Fields("YOTIKA2").Value
                                .Fields("YOTIKA3").Value = rsADO1.Fields("YOTIKA3").Value
                                .Fields("YOTIKA4").Value = rsADO1.Fields("YOTIKA4").Value
                                .Fields("YOTIKA5").Value = rsADO1.Fields("YOTIKA5").Value
                                .Fields("YOTIKA6").Value = rsADO1.Fields("YOTIKA6").Value
                                .Fields("YOTIKA7").Value = rsADO1.Fields("YOTIKA7").Value
                                .Fields("YOKEI1").Value = rsADO1.Fields("YOKEI1").Value
                                .Fields("YOKEI2").Value = rsADO1.Fields("YOKEI2").Value
                                .Fields("YOKEI3").Value = rsADO1.Fields("YOKEI3").Value
                                .Fields("YOKEI4").Value = rsADO1.Fields("YOKEI4").Value
                                .Fields("YOKEI5").Value = rsADO1.Fields("YOKEI5").Value
                                .Fields("YOOUDA1").Value = rsADO1.Fields("YOOUDA1").Value
                                .Fields("YOOUDA2").Value = rsADO1.Fields("YOOUDA2").Value
                                .Fields("YOOUDA3").Value = rsADO1.Fields("YOOUDA3").Value
                                .Fields("YOOUDA4").Value = rsADO1.Fields("YOOUDA4").Value
                                .Fields("YOOUDA5").Value = rsADO1.Fields("YOOUDA5").Value
                                .Fields("YOKASEN1").Value = rsADO1.Fields("YOKASEN1").Value
                                .Fields("YOKASEN2").Value = rsADO1.Fields("YOKASEN2").Value
                                .Fields("YOKASEN3").Value = rsADO1.Fields("YOKASEN3").Value
                                .Fields("YOKASEN4").Value = rsADO1.Fields("YOKASEN4").Value
                                .Fields("YOKASEN5").Value = rsADO1.Fields("YOKASEN5").Value
                                ' The TA groups are shorter. TAHEN and TAKISO are single columns,
                                ' TATIKA runs 1 to 5, and TAKEI runs 1 to 5 plus a separate TAKEI
                                ' column.
                                .Fields("TAHEN").Value = rsADO1.Fields("TAHEN").Value
                                .Fields("TAKISO").Value = rsADO1.Fields("TAKISO").Value
                                .Fields("TATIKA1").Value = rsADO1.Fields("TATIKA1").Value
                                .Fields("TATIKA2").Value = rsADO1.Fields("TATIKA2").Value
                                .Fields("TATIKA3").Value = rsADO1.Fields("TATIKA3").Value
                                .Fields("TATIKA4").Value = rsADO1.Fields("TATIKA4").Value
                                .Fields("TATIKA5").Value = rsADO1.Fields("TATIKA5").Value
                                .Fields("TAKEI1").Value = rsADO1.Fields("TAKEI1").Value
                                .Fields("TAKEI2").Value = rsADO1.Fields("TAKEI2").Value
                                .Fields("TAKEI3").Value = rsADO1.Fields("TAKEI3").Value
                                .Fields("TAKEI4").Value = rsADO1.Fields("TAKEI4").Value
                                .Fields("TAKEI5").Value = rsADO1.Fields("TAKEI5").Value
                                .Fields("TAKEI").Value = rsADO1.Fields("TAKEI").Value
                                .Fields("HISAI").Value = rsADO1.Fields("HISAI").Value
                                .Fields("KIBO").Value = rsADO1.Fields("KIBO").Value
                                .Fields("TAISAKU").Value = rsADO1.Fields("TAISAKU").Value
                                .Fields("SOUGO").Value = rsADO1.Fields("SOUGO").Value

                                ' MORIDOSH1 to MORIDOSH3 and SAWAMIZUJK close the list after
                                ' SOUGO.
                                .Fields("MORIDOSH1").Value = rsADO1.Fields("MORIDOSH1").Value
                                .Fields("MORIDOSH2").Value = rsADO1.Fields("MORIDOSH2").Value
                                .Fields("MORIDOSH3").Value = rsADO1.Fields("MORIDOSH3").Value
                                .Fields("SAWAMIZUJK").Value = rsADO1.Fields("SAWAMIZUJK").Value

                            End With
                        Case "G_擁壁"
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("RENBAN").Value = rsADO1.Fields("RENBAN").Value
                                .Fields("BUBUNKG1").Value = rsADO1.Fields("BUBUNKG1").Value
                                .Fields("BUBUNKG2").Value = rsADO1.Fields("BUBUNKG2").Value
                                .Fields("JISUBERI").Value = rsADO1.Fields("JISUBERI").Value
                                .Fields("NANJYAKU").Value = rsADO1.Fields("NANJYAKU").Value
                                .Fields("KISO").Value = rsADO1.Fields("KISO").Value
                                .Fields("SIJIRYOK").Value = rsADO1.Fields("SIJIRYOK").Value
                                .Fields("TIKASUI").Value = rsADO1.Fields("TIKASUI").Value
                                .Fields("HAISUI").Value = rsADO1.Fields("HAISUI").Value
                                .Fields("SENKUTU").Value = rsADO1.Fields("SENKUTU").Value
                                .Fields("ISIZUMI").Value = rsADO1.Fields("ISIZUMI").Value
                                .Fields("RIREKI").Value = rsADO1.Fields("RIREKI").Value
                                .Fields("SOUGO").Value = rsADO1.Fields("SOUGO").Value
                            End With
                        Case "G_橋梁基礎"
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("RENBAN").Value = rsADO1.Fields("RENBAN").Value
                                .Fields("BUBUNKG1").Value = rsADO1.Fields("BUBUNKG1").Value
                                .Fields("BUBUNKG2").Value = rsADO1.Fields("BUBUNKG2").Value
                                ' Columns A1 to A7, B1 to B4, C1 to C4, D1 to D4 and E1 are copied
                                ' one by one. C1 also exists in G_地吹雪, but each Case writes only
                                ' to the table named in sTableName.
                                .Fields("A1").Value = rsADO1.Fields("A1").Value
                                .Fields("A2").Value = rsADO1.Fields("A2").Value
                                .Fields("A3").Value = rsADO1.Fields("A3").Value
                                .Fields("A4").Value = rsADO1.Fields("A4").Value
                                .Fields("A5").Value = rsADO1.Fields("A5").Value
                                .Fields("A6").Value = rsADO1.Fields("A6").Value
                                .Fields("A7").Value = rsADO1.Fields("A7").Value
                                .Fields("B1").Value = rsADO1.Fields("B1").Value
                                .Fields("B2").Value = rsADO1.Fields("B2").Value
                                .Fields("B3").Value = rsADO1.Fields("B3").Value
                                .Fields("B4").Value = rsADO1.Fields("B4").Value
                                .Fields("C1").Value = rsADO1.Fields("C1").Value
                                .Fields("C2").Value = rsADO1.Fields("C2").Value
                                .Fields("C3").Value = rsADO1.Fields("C3").Value
                                .Fields("C4").Value = rsADO1.Fields("C4").Value
                                .Fields("D1").Value = rsADO1.Fields("D1").Value
                                .Fields("D2").Value = rsADO1.Fields("D2").Value
                                .Fields("D3").Value = rsADO1.Fields("D3").Value
                                .Fields("D4").Value = rsADO1.Fields("D4").Value
                                .Fields("E1").Value = rsADO1.Fields("E1").Value
                                .Fields("SOUGO").Value = rsADO1.Fields("SOUGO").Value
                                ' TOTUKI6 to TOTUKI25 follow SOUGO, while TOTUKI1 to TOTUKI5
                                ' belong to the G_箇所別２ list.
                                .Fields("TOTUKI6").Value = rsADO1.Fields("TOTUKI6").Value
                                .Fields("TOTUKI7").Value = rsADO1.Fields("TOTUKI7").Value
                                .Fields("TOTUKI8").Value = rsADO1.Fields("TOTUKI8").Value
                                .Fields("TOTUKI9").Value = rsADO1.Fields("TOTUKI9").Value
                                .Fields("TOTUKI10").Value = rsADO1.Fields("TOTUKI10").Value
                                .Fields("TOTUKI11").Value = rsADO1.Fields("TOTUKI11").Value
                                .Fields("TOTUKI12").Value = rsADO1.Fields("TOTUKI12").Value
                                .Fields("TOTUKI13").Value = rsADO1.Fields("TOTUKI13").Value
                                .Fields("TOTUKI14").Value = rsADO1.Fields("TOTUKI14").Value
                                .Fields("TOTUKI15").Value = rsADO1.Fields("TOTUKI15").Value
                                .Fields("TOTUKI16").Value = rsADO1.Fields("TOTUKI16").Value
                                .Fields("TOTUKI17").Value = rsADO1.Fields("TOTUKI17").Value
                                .Fields("TOTUKI18").Value = rsADO1.Fields("TOTUKI18").Value
                                .Fields("TOTUKI19").Value = rsADO1.Fields("TOTUKI19").Value
                                .Fields("TOTUKI20").Value = rsADO1.Fields("TOTUKI20").Value
                                .Fields("TOTUKI21").Value = rsADO1.Fields("TOTUKI21").Value
                                .Fields("TOTUKI22").Value = rsADO1.Fields("TOTUKI22").Value
                                .Fields("TOTUKI23").Value = rsADO1.Fields("TOTUKI23").Value
                                .Fields("TOTUKI24").Value = rsADO1.Fields("TOTUKI24").Value
                                .Fields("TOTUKI25").Value = rsADO1.Fields("TOTUKI25").Value
                            End With
                        Case "G_地吹雪"
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("RENBAN").Value = rsADO1.Fields("RENBAN").Value
                                .Fields("BUBUNKG1").Value = rsADO1.Fields("BUBUNKG1").Value
                                .Fields("BUBUNKG2").Value = rsADO1.Fields("BUBUNKG2").Value
                                .Fields("KISYO").Value = rsADO1.Fields("KISYO").Value
                                .Fields("SEKISETU").Value = rsADO1.Fields("SEKISETU").Value
                                .Fields("TIKEI").Value = rsADO1.Fields("TIKEI").Value
                                .Fields("TOTIRIYO").Value = rsADO1.Fields("TOTIRIYO").Value
                                .Fields("MOKIRIDO").Value = rsADO1.Fields("MOKIRIDO").Value
                                .Fields("MOKOUBAI").Value = rsADO1.Fields("MOKOUBAI").Value
                                .Fields("MOTAKASA").Value = rsADO1.Fields("MOTAKASA").Value
                                .Fields("KINORI").Value = rsADO1.Fields("KINORI").Value
                                .Fields("KIKYORI").Value = rsADO1.Fields("KIKYORI").Value
                                .Fields("TUNNEL").Value = rsADO1.Fields("TUNNEL").Value
                                .Fields("TAISAKU").Value = rsADO1.Fields("TAISAKU").Value
                                ' C1 is the only lettered column in this list.
                                .Fields("C1").Value = rsADO1.Fields("C1").Value
                                .Fields("SOUGO").Value = rsADO1.Fields("SOUGO").Value
                            End With
                        ' Unlike the Cases above, the two G_被災 lists copy no BUBUNKG columns.
                        ' After RENBAN they start with SAIGAISYU and the KITEN and SYUTEN pairs
                        ' also found in the G_箇所別 tables.
                        Case "G_被災１"
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("RENBAN").Value = rsADO1.Fields("RENBAN").Value
                                .Fields("SAIGAISYU").Value = rsADO1.Fields("SAIGAISYU").Value
                                .Fields("KITEN1").Value = rsADO1.Fields("KITEN1").Value
                                .Fields("KITEN2").Value = rsADO1.Fields("KITEN2").Value
                                .Fields("SYUTEN1").Value = rsADO1.Fields("SYUTEN1").Value
                                .Fields("SYUTEN2").Value = rsADO1.Fields("SYUTEN2").Value
                                .Fields("KUBUN").Value = rsADO1.Fields("KUBUN").Value
                                .Fields("TENKEN").Value = rsADO1.Fields("TENKEN").Value
                                .Fields("TOUDO").Value = rsADO1.Fields("TOUDO").Value
                                .Fields("TOUHUN").Value = rsADO1.Fields("TOUHUN").Value
                                .Fields("TOUBYO").Value = rsADO1.Fields("TOUBYO").Value
                                .Fields("HOKUDO").Value = rsADO1.Fields("HOKUDO").Value
                                .Fields("HOKUHUN").Value = rsADO1.Fields("HOKUHUN").Value
                                .Fields("HOKUBYO").Value = rsADO1.Fields("HOKUBYO").Value
                                .Fields("SOKUTI").Value = rsADO1.Fields("SOKUTI").Value
                                ' NEN, TUKI and HI are copied as separate columns, as YEAR, MONTH
                                ' and DAY are in the G_箇所別 tables; no date is assembled.
                                .Fields("NEN").Value = rsADO1.Fields("NEN").Value
                                .Fields("TUKI").Value = rsADO1.Fields("TUKI").Value
                                .Fields("HI").Value = rsADO1.Fields("HI").Value
                                ' HABA, NAGA and HUKA, and SIND and KASOK further down, are copied
                                ' only for G_被災１.
                                .Fields("HABA").Value = rsADO1.Fields("HABA").Value
                                .Fields("NAGA").Value = rsADO1.Fields("NAGA").Value
                                .Fields("HUKA").Value = rsADO1.Fields("HUKA").Value
                                ' SAIGAIKOME is this table's name for the column. G_被災２ copies
                                ' SAIKOME instead.
                                .Fields("SAIGAIKOME").Value = rsADO1.Fields("SAIGAIKOME").Value
                                .Fields("REN").Value = rsADO1.Fields("REN").Value
                                .Fields("SAID").Value = rsADO1.Fields("SAID").Value
                                .Fields("SIND").Value = rsADO1.Fields("SIND").Value
                                .Fields("KASOK").Value = rsADO1.Fields("KASOK").Value
                                .Fields("ZINS").Value = rsADO1.Fields("ZINS").Value
                                .Fields("HUSYO").Value = rsADO1.Fields("HUSYO").Value
                                .Fields("BUSON").Value = rsADO1.Fields("BUSON").Value
                                .Fields("HIGAI").Value = rsADO1.Fields("HIGAI").Value
                                .Fields("HGAIKOME").Value = rsADO1.Fields("HGAIKOME").Value
                                .Fields("ROKATA1").Value = rsADO1.Fields("ROKATA1").Value
                                .Fields("ROKATA2").Value = rsADO1.Fields("ROKATA2").Value
                                .Fields("ZENMEN").Value = rsADO1.Fields("ZENMEN").Value
                                .Fields("KATAGAWA").Value = rsADO1.Fields("KATAGAWA").Value
                                .Fields("SEKONEN").Value = rsADO1.Fields("SEKONEN").Value
                                .Fields("KOUSYU").Value = rsADO1.Fields("KOUSYU").Value
                                .Fields("GAI").Value = rsADO1.Fields("GAI").Value
                            End With
                        ' This list shares its opening columns through SOKUTI, and most of its
                        ' closing ones from REN to GAI, with G_被災１. TENKEN comes later in the list
                        ' here, which makes no difference because each field is set by name.
                        Case "G_被災２"
                            With rsADO2
                                .Fields("KIKAN_N").Value = rsADO1.Fields("KIKAN_N").Value
                                .Fields("KANRINO").Value = rsADO1.Fields("KANRINO").Value
                                .Fields("RENBAN").Value = rsADO1.Fields("RENBAN").Value
                                .Fields("SAIGAISYU").Value = rsADO1.Fields("SAIGAISYU").Value
                                .Fields("KITEN1").Value = rsADO1.Fields("KITEN1").Value
                                .Fields("KITEN2").Value = rsADO1.Fields("KITEN2").Value
                                .Fields("SYUTEN1").Value = rsADO1.Fields("SYUTEN1").Value
                                .Fields("SYUTEN2").Value = rsADO1.Fields("SYUTEN2").Value
                                .Fields("KUBUN").Value = rsADO1.Fields("KUBUN").Value
                                .Fields("TOUDO").Value = rsADO1.Fields("TOUDO").Value
                                .Fields("TOUHUN").Value = rsADO1.Fields("TOUHUN").Value
                                .Fields("TOUBYO").Value = rsADO1.Fields("TOUBYO").Value
                                .Fields("HOKUDO").Value = rsADO1.Fields("HOKUDO").Value
                                .Fields("HOKUHUN").Value = rsADO1.Fields("HOKUHUN").Value
                                .Fields("HOKUBYO").Value = rsADO1.Fields("HOKUBYO").Value
                                .Fields("SOKUTI").Value = rsADO1.Fields("SOKUTI").Value
                                .Fields("TENKEN").Value = rsADO1.Fields("TENKEN").Value
                                .Fields("KYORYO").Value = rsADO1.Fields("KYORYO").Value
                                .Fields("KASETU").Value = rsADO1.Fields("KASETU").Value
                                .Fields("KYOTYO").Value = rsADO1.Fields("KYOTYO").Value
                                .Fields("SAISYO").Value = rsADO1.Fields("SAISYO").Value
                                .Fields("KASEN").Value = rsADO1.Fields("KASEN").Value
                                .Fields("KANRI").Value = rsADO1.Fields("KANRI").Value
                                .Fields("KYOUKYAKUSH").Value = rsADO1.Fields("KYOUKYAKUSH").Value
                                .Fields("GOGAN1").Value = rsADO1.Fields("GOGAN1").Value
                                .Fields("GOGAN2").Value = rsADO1.Fields("GOGAN2").Value
                                .Fields("KYOUDAIMD1").Value = rsADO1.Fields("KYOUDAIMD1").Value
                                .Fields("KYOUDAIMD2").Value = rsADO1.Fields("KYOUDAIMD2").Value
                                .Fields("SONOTA1").Value = rsADO1.Fields("SONOTA1").Value
                                .Fields("SONOTA2").Value = rsADO1.Fields("SONOTA2").Value
                                .Fields("NEN").Value = rsADO1.Fields("NEN").Value
                                .Fields("TUKI").Value = rsADO1.Fields("TUKI").Value
                                .Fields("HI").Value = rsADO1.Fields("HI").Value
                                .Fields("RYUSYUT1").Value = rsADO1.Fields("RYUSYUT1").Value
                                .Fields("RYUSYUT2").Value = rsADO1.Fields("RYUSYUT2").Value
                                .Fields("KYOKYAK").Value = rsADO1.Fields("KYOKYAK").Value
                                .Fields("KYODAI").Value = rsADO1.Fields("KYODAI").Value
                                .Fields("TINKA1").Value = rsADO1.Fields("TINKA1").Value
                                .Fields("TINKA2").Value = rsADO1.Fields("TINKA2").Value
                                .Fields("HAIMEN").Value = rsADO1.Fields("HAIMEN").Value
                                .Fields("OTHER").Value = rsADO1.Fields("OTHER").Value
                                .Fields("SAIKOME").Value = rsADO1.Fields("SAIKOME").Value
                                .Fields("REN").Value = rsADO1.Fields("REN").Value
                                .Fields("SAID").Value = rsADO1.Fields("SAID").Value
                                ' YUKUBUN is copied for G_被災２, where G_被災１ has SIND and KASOK
                                ' instead.
                                .Fields("YUKUBUN").Value = rsADO1.Fields("YUKUBUN").Value
                                .Fields("ZINS").Value = rsADO1.Fields("ZINS").Value
                                .Fields("HUSYO").Value = rsADO1.Fields("HUSYO").Value
                                .Fields("BUSON").Value = rsADO1.Fields("BUSON").Value
                                .Fields("HIGAI").Value = rsADO1.Fields("HIGAI").Value
                                .Fields("HGAIKOME").Value = rsADO1.Fields("HGAIKOME").Value
                                .Fields("ROKATA1").Value = rsADO1.Fields("ROKATA1").Value
                                .Fields("ROKATA2").Value = rsADO1.Fields("ROKATA2").Value
                                .Fields("ZENMEN").Value = rsADO1.Fields("ZENMEN").Value
                                .Fields("KATAGAWA").Value = rsADO1.Fields("KATAGAWA").Value
                                .Fields("SEKONEN").Value = rsADO1.Fields("SEKONEN").Value
                                .Fields("KOUSYU").Value = rsADO1.Fields("KOUSYU").Value
                                .Fields("GAI").Value = rsADO1.Fields("GAI").Value
                            End With
                    End Select

                    ' Writes either the row started by AddNew or the edits to the matched existing
                    ' row. There is no transaction, so each row is committed on its own. Rows
                    ' written before a later failure stay in the destination.
                    rsADO2.Update()
' rsADO2 is reopened for every source row, so it must be closed here on both the normal path and
' the jump path. Opening a Recordset that is still open raises an error.
conti:
                    '終了
                    rsADO2.Close()

                    '未入力 or キャンセルの場合は中断する
                    If intGr = 4 Or intGr = 5 Then
                        ' Ends the walk over source rows after a 4 or 5. Rows after this one are
                        ' neither read nor written, while rows handled before it stay written. For
                        ' example, take three source rows where only the second exists and the
                        ' answer is 5: the first is inserted, the second is skipped, the third is
                        ' never reached, and 5 is returned.
                        Exit Do
                    End If

                    ' Exit Do skips this line, so on an abort rsADO1 stays on the aborted row
                    ' until the Close below.
                    rsADO1.MoveNext() '次のデータへ

                Loop
            Else
                ' An empty source yields 6 without opening rsADO2 or showing the dialog.
                intGr = 6
            End If

            ' Reached after a normal end of the loop, after Exit Do and for an empty source, but
            ' not when an error jumps to the Catch.
            rsADO1.Close()

            '終了
            Select Case intGr
                ' The result reflects only the last source row handled, not the whole run. For
                ' example, three rows where the first two are new and the third already exists
                ' while iUwagaki is 3 return 2, even though two rows were inserted.
                Case 1
                    ' 1 means only that the last row handled was inserted; earlier rows may have
                    ' been overwritten.
                    Import_Table = 1
                Case 2
                    ' 2 comes from iUwagaki 3 on either path, or from an answer of 2 copied
                    ' straight from iUwagaki.
                    Import_Table = 2
                Case 4
                    ' 4 and 5 both mean the loop stopped at an existing row. Rows handled before
                    ' it are already in the destination, so either code can follow rows that were
                    ' written.
                    Import_Table = 4
                Case 5
                    Import_Table = 5
                Case 6
                    ' Besides an empty source, a value of 6 copied from iUwagaki would also return
                    ' here.
                    Import_Table = 6
                ' Any other value left in intGr by the dialog answer returns 0.
                Case Else
                    Import_Table = 0
            End Select

        Catch ex As Exception
        End Try

        ' These lines follow the Try, so the connections are closed on both the normal path and
        ' the caught-error path.
        cnADO2.Close()
        ' The source connection is closed after the destination's. On the normal path both
        ' Recordsets are already closed by then.
        cnADO1.Close() '旧バージョンＤＢの切断
        ' Clearing these variables drops the function's references to the COM objects. The Close
        ' calls above are what end the database sessions.
        rsADO2 = Nothing
        rsADO1 = Nothing
        cnADO2 = Nothing
        cnADO1 = Nothing

    End Function
End Module
