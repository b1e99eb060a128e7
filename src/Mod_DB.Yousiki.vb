Option Strict Off
Option Explicit On
Imports ADODB
Partial Module Mod_DB

    '==============================================
    '   関数名  : Set_DB_Yousiki
    '   機能    : Insert 及び Upload を行う。
    '
    '   返り値　: かなり色々
    '   備考    :
    '
    '==============================================
    Public Function Set_DB_Yousiki(ByVal sTableName As Object, ByVal val As Object) As Object

        ' Writes one row of sTableName for the current K_KANRINO. If no row exists, one is
        ' inserted. Otherwise the row is overwritten according to the overwrite dialog, or
        ' according to the choice already made for this number. Every error after the connection
        ' opens is caught and reported as 0.
        Dim sQuery As String
        ' A fresh connection is made on every call and closed before the function returns, so no
        ' connection is held between calls. A caller that writes several tables in a row pays for
        ' one open and one close per table.
        Dim DB_DATA As New ADODB.Connection
        ' The recordset is also new for each call. It is opened on the lookup query and then
        ' edited in place, through AddNew or through field assignments on the matched row.
        ' RS.Update saves it and FIN closes it, so one object serves both the search and the
        ' write.
        Dim RS As New ADODB.Recordset
        ' ret stays 0 unless the Try runs to its end.
        Dim ret As Object
        ' w_sw records which path was taken and is the only input to the return mapping after FIN.
        ' It becomes 1 on insert, 2 when overwrite is chosen, or the raw iUwagaki value otherwise.
        ' Every branch below gives it a value before FIN is reached.
        Dim w_sw As Integer

        'エラー時の戻り値（undefined）
        ret = 0

        '追加か更新か
        w_sw = 0

        '上書き確認用フォーム
        Dim F_上書き As New F_上書き確認

        'OLEDBオープン
        sQuery = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sRegPath & "\" & sDBName & ";Jet OLEDB:Engine Type=5;"
        ' The connection is opened before the Try. A missing file or provider failure therefore
        ' raises to the caller instead of returning 0. Engine Type=5 selects the Jet 4.x database
        ' format.
        DB_DATA.Open(sQuery)

        ' Inside the Try, Option Strict Off makes every Fields(...) access and assignment
        ' late-bound. A column name absent from the opened table, or a value the provider cannot
        ' store in a column, raises at run time. That lands in the empty Catch, so the call
        ' returns 0 with no hint of which field failed.
        Try
            ' The lookup matches on KANRINO; for the per-item tables (val is the item's index) the
            ' row of that item's RENBAN is sought below. Doubling single quotes keeps a number that
            ' contains an apostrophe inside the string literal. The table name is inserted as given.
            sQuery = "select * from " & sTableName & " where KANRINO = '" & Replace(K_KANRINO, "'", "''") & "';"
            ' AddNew and Update need an updatable cursor, which this keyset cursor with optimistic
            ' locking provides. With optimistic locking, the row is locked only while RS.Update
            ' runs.
            RS.Open(sQuery, DB_DATA, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            ' The RENBAN scan runs only when val is a boxed Integer. For T_登録ファイル val carries a
            ' path string, so the test is false and the first row with the number is used. A Long
            ' or Short argument, such as 3L, also fails this test, and the first row for the
            ' number is then overwritten whatever its RENBAN.
            If TypeOf val Is Integer Then
                ' OrElse matters here: at EOF the field is never read, because reading a field
                ' with no current row raises. The If operator evaluates only the chosen array:
                ' H_RENBAN for names whose first four characters are G_被災, and A_RENBAN otherwise.
                ' Example: stored RENBAN 1, 2, 3 with A_RENBAN(val) = 2 stops on the second row,
                ' while A_RENBAN(val) = 5 runs to EOF and leads to an insert. With no ORDER BY,
                ' duplicate RENBAN values resolve to whichever matching row the provider returns
                ' first.
                Do Until RS.EOF OrElse RS.Fields("RENBAN").Value = If(Mid(sTableName, 1, 4) = "G_被災", H_RENBAN(val), A_RENBAN(val))
                    RS.MoveNext()
                Loop
            End If

            ' EOF here means no row has this KANRINO (and RENBAN). A new row is then added and 1 is
            ' returned, whatever iUwagaki holds.
            If RS.EOF = True Then
                'レコードが無ければ新規入力
                w_sw = 1

                ' The new row is saved only by RS.Update below. Fields not assigned for the chosen
                ' table keep their column defaults.
                RS.AddNew()
            Else
                'レコードがあれば

                '***** 追加・上書き選択メニュー *****
                '          管理Noが最後に表示したものと一致しなかった場合のみ、確認メニューを表示
                '　2003/9/26　変更追加
                If iUwagaki = 3 Then
                    ' ３ ・・・　上書き　
                    w_sw = 2
                ElseIf KANRINO_wk = K_KANRINO Then
                    ' This number was already answered in an earlier call. The choice left in
                    ' iUwagaki is reused and no dialog is shown, so a run of calls for the same
                    ' number asks the user only once. As in the dialog branch, 4 and 5 jump to
                    ' FIN without writing.
                    w_sw = iUwagaki
                    ' The first branch already took iUwagaki = 3, so this branch only sees other
                    ' values. Besides 4 and 5, which leave here, any value falls through to the
                    ' field writes and RS.Update with w_sw holding it, so the row is still
                    ' rewritten.
                    If (iUwagaki = 4) Or (iUwagaki = 5) Then GoTo FIN
                Else
                    ' This is recorded before the dialog opens. Whatever the user picks, the next
                    ' call with this number takes the reuse branch above.
                    KANRINO_wk = K_KANRINO
                    ' The user's choice is read from iUwagaki after the dialog returns. 3 means
                    ' overwrite, and 4 or 5 stop without writing.
                    F_上書き.ShowDialog()
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' released here.
                    F_上書き.Dispose()
                    '　　2003/9/17　上書き追加（修正）
                    If iUwagaki = 3 Then
                        ' ３ ・・・　上書き　
                        w_sw = 2
                    Else
                        ' Any value other than 3 passes through unchanged. Only 4 and 5 stop
                        ' below; any other value goes on to the field assignments and RS.Update.
                        w_sw = iUwagaki
                    End If
                    ' ５ ・・・　中止　
                    If (iUwagaki = 4) Or (iUwagaki = 5) Then
                        ' The jump skips the field assignments and RS.Update, so the existing row
                        ' stays exactly as stored. The function then returns 4 or 5.
                        GoTo FIN
                    End If
                End If
            End If

            ' Each table gets its own field set, chosen by sTableName. If the name matches no Case
            ' label, no field is assigned, but RS.Update below still runs on the current row.
            With RS
                ' Set Fields
                Select Case sTableName

                    '***** 履歴テーブル *****
                    Case "T_登録ファイル"
                        ' For this table, val is the stored FILE_PATH. The A_ and H_ tables pass
                        ' val as the argument to every member, and the two 箇所別 tables ignore it.
                        .Fields("KANRINO").Value = K_KANRINO
                        ' This stores the same folder the database file was opened from.
                        .Fields("REG_PATH").Value = sRegPath
                        ' val is stored as given, with no conversion in this code. Because val is
                        ' not an Integer here, the scan above is skipped and the first row with
                        ' this KANRINO is reused. ADD_DATE below is set to Now on an overwrite as
                        ' well as on an insert, so after an overwrite it holds the time of that
                        ' overwrite, not of the first insert.
                        .Fields("FILE_PATH").Value = val
                        '2003/9/30　変更→up_dateはいつ？？？
                        .Fields("ADD_DATE").Value = Now

                        '***** 1連目 *****
                    Case "G_箇所別１"
                        ' One summary row per KANRINO, filled from the K_ globals. val is not
                        ' used.
                        .Fields("KIKAN_N").Value = K_KIKAN_N
                        ' Every column in this Case comes from a K_ global, so those globals must
                        ' be loaded before the call. This function reads them as they stand and
                        ' checks none of them.
                        .Fields("KIKAN_N2").Value = K_KIKAN_N2
                        ' KANRINO is written from the same K_KANRINO the lookup used, so an
                        ' overwritten row in this table keeps the number it was found by. The A_
                        ' and H_ tables differ here, because they write KANRINO from their own
                        ' arrays.
                        .Fields("KANRINO").Value = K_KANRINO
                        '国直の管理Noは
                        If Mid(K_KANRINO, 1, 2) <> "10" Then
                            ' For a number starting with "10", these two lines are skipped. On
                            ' insert the columns keep their defaults, and on overwrite the stored
                            ' values stay. Example: "1012" leaves TENKENSY untouched, while "0112"
                            ' writes it.
                            .Fields("TENKENSY").Value = K_TENKENSY
                            .Fields("SYOZOKU").Value = K_SYOZOKU
                        End If
                        ' ROSENMEI through UPDWNKBN appear in the same order in G_箇所別２, and both
                        ' tables take them from the same K_ globals. One set of globals therefore
                        ' feeds whichever of the two tables is written.
                        .Fields("ROSENMEI").Value = K_ROSENMEI
                        .Fields("KITEN1").Value = K_KITEN1
                        .Fields("KITEN2").Value = K_KITEN2
                        .Fields("SYUTEN1").Value = K_SYUTEN1
                        .Fields("SYUTEN2").Value = K_SYUTEN2
                        .Fields("UPDWNKBN").Value = K_UPDWNKBN
                        ' ENCYOU is written only by this Case; at this position G_箇所別２ writes
                        ' KYORYO and KYOCYO instead. A change to one table's column list does not
                        ' carry over to the other.
                        .Fields("ENCYOU").Value = K_ENCYOU
                        .Fields("JIGYOKBN").Value = K_JIGYOKBN
                        .Fields("ADDRESS").Value = K_ADDRESS
                        .Fields("ADDRESS1").Value = K_ADDRESS1
                        .Fields("ADDRESS2").Value = K_ADDRESS2
                        .Fields("ADDRESS3").Value = K_ADDRESS3
                        .Fields("ADDRESS4").Value = K_ADDRESS4
                        .Fields("ADDRESS5").Value = K_ADDRESS5
                        .Fields("ADDRESS6").Value = K_ADDRESS6
                        ' ITIMEJRS is another column that only G_箇所別１ writes. G_箇所別２ puts KASEN
                        ' and KANRI between the address fields and the IDO fields instead.
                        .Fields("ITIMEJRS").Value = K_ITIMEJRS
                        .Fields("IDO1").Value = K_IDO1
                        .Fields("IDO2").Value = K_IDO2
                        .Fields("IDO3").Value = K_IDO3
                        .Fields("KEIDO1").Value = K_KEIDO1
                        .Fields("KEIDO2").Value = K_KEIDO2
                        .Fields("KEIDO3").Value = K_KEIDO3
                        .Fields("SOKUTI").Value = K_SOKUTI
                        .Fields("KUKANSTI").Value = K_KUKANSTI
                        .Fields("KISEI1").Value = K_KISEI1
                        .Fields("KISEI2").Value = K_KISEI2
                        .Fields("KOTURYO1").Value = K_KOTURYO1
                        .Fields("KOTURYO2").Value = K_KOTURYO2
                        .Fields("DIDKUKAN").Value = K_DIDKUKAN
                        .Fields("BUSROSEN").Value = K_BUSROSEN
                        .Fields("UKAIRO").Value = K_UKAIRO
                        .Fields("HSIRIREK").Value = K_HSIRIREK
                        .Fields("SYOUSAI").Value = K_SYOUSAI
                        ' TAISYOUM, KUMOKU1 to KUMOKU10 and SEIRI1 to SEIRI10 are written only for
                        ' this table. Each numbered column is fed by its own K_ global rather than
                        ' by an indexed array.
                        .Fields("TAISYOUM").Value = K_TAISYOUM
                        .Fields("KUMOKU1").Value = K_KUMOKU1
                        .Fields("KUMOKU2").Value = K_KUMOKU2
                        .Fields("KUMOKU3").Value = K_KUMOKU3
                        .Fields("KUMOKU4").Value = K_KUMOKU4
                        .Fields("KUMOKU5").Value = K_KUMOKU5
                        .Fields("KUMOKU6").Value = K_KUMOKU6
                        .Fields("KUMOKU7").Value = K_KUMOKU7
                        .Fields("KUMOKU8").Value = K_KUMOKU8
                        .Fields("KUMOKU9").Value = K_KUMOKU9
                        .Fields("KUMOKU10").Value = K_KUMOKU10
                        .Fields("SEIRI1").Value = K_SEIRI1
                        .Fields("SEIRI2").Value = K_SEIRI2
                        .Fields("SEIRI3").Value = K_SEIRI3
                        .Fields("SEIRI4").Value = K_SEIRI4
                        .Fields("SEIRI5").Value = K_SEIRI5
                        .Fields("SEIRI6").Value = K_SEIRI6
                        .Fields("SEIRI7").Value = K_SEIRI7
                        .Fields("SEIRI8").Value = K_SEIRI8
                        .Fields("SEIRI9").Value = K_SEIRI9
                        .Fields("SEIRI10").Value = K_SEIRI10
                        ' RANK through H18HYOUTEN are written for every number, and in both 箇所別
                        ' tables. Here only H18HYOUTEN2, JISIN and KAKURITU below depend on the
                        ' prefix.
                        .Fields("RANK").Value = K_RANK
                        .Fields("H2TAIOU").Value = K_H2TAIOU
                        .Fields("H8HYOUTEN").Value = K_H8HYOUTEN
                        .Fields("H8HYOUKA").Value = K_H8HYOUKA
                        .Fields("H8TAIOU").Value = K_H8TAIOU
                        .Fields("H18HYOUTEN").Value = K_H18HYOUTEN
                        ' H18HYOUTEN2 is written only for numbers starting with "01". For other
                        ' prefixes, an overwrite leaves the stored value in place.
                        If Mid(K_KANRINO, 1, 2) = "01" Then
                            .Fields("H18HYOUTEN2").Value = K_H18HYOUTEN2
                        End If
                        .Fields("H18HYOUKA").Value = K_H18HYOUKA
                        ' The three SAIGAI groups and the three KOUSYU groups follow one pattern:
                        ' a base column plus columns suffixed 2 and 3, each from its own K_
                        ' global. Both 箇所別 tables write all of them.
                        .Fields("SAIGAIGS").Value = K_SAIGAIGS
                        .Fields("SAIGAINR").Value = K_SAIGAINR
                        .Fields("SAIGAIKB").Value = K_SAIGAIKB
                        .Fields("SAIGAIGS2").Value = K_SAIGAIGS2
                        .Fields("SAIGAINR2").Value = K_SAIGAINR2
                        .Fields("SAIGAIKB2").Value = K_SAIGAIKB2
                        .Fields("SAIGAIGS3").Value = K_SAIGAIGS3
                        .Fields("SAIGAINR3").Value = K_SAIGAINR3
                        .Fields("SAIGAIKB3").Value = K_SAIGAIKB3
                        .Fields("KOUSYU").Value = K_KOUSYU
                        .Fields("KIKAKU").Value = K_KIKAKU
                        .Fields("SYURYOU").Value = K_SYURYOU
                        .Fields("GAISAN").Value = K_GAISAN
                        .Fields("KOUSYUNR").Value = K_KOUSYUNR
                        .Fields("KOUSYUST").Value = K_KOUSYUST
                        .Fields("KOUSYU2").Value = K_KOUSYU2
                        .Fields("KOUSYUNR2").Value = K_KOUSYUNR2
                        .Fields("KOUSYUST2").Value = K_KOUSYUST2
                        .Fields("KOUSYU3").Value = K_KOUSYU3
                        .Fields("KOUSYUNR3").Value = K_KOUSYUNR3
                        .Fields("KOUSYUST3").Value = K_KOUSYUST3
                        ' YEAR, MONTH and DAY are three separate columns filled from three
                        ' separate globals. No date value is built or checked here, so whatever
                        ' the globals hold is passed to the provider as is.
                        .Fields("YEAR").Value = K_YEAR
                        .Fields("MONTH").Value = K_MONTH
                        .Fields("DAY").Value = K_DAY
                        '2003/9/30
                        .Fields("TENKI").Value = K_TENKI
                        ' HOUHOU to HOUHOU3 come from the K_ globals in this table. G_岩石崩壊 has its
                        ' own HOUHOU column, fed from A_HOUHOU(val), and the two are unrelated in
                        ' this code.
                        .Fields("HOUHOU").Value = K_HOUHOU
                        .Fields("HOUHOU1").Value = K_HOUHOU1
                        .Fields("HOUHOU2").Value = K_HOUHOU2
                        .Fields("HOUHOU3").Value = K_HOUHOU3
                        .Fields("SYOKEN1").Value = K_SYOKEN1
                        .Fields("SYOKEN2").Value = K_SYOKEN2
                        ' JISIN is written only for the "01" prefix, the same rule as H18HYOUTEN2.
                        If Mid(K_KANRINO, 1, 2) = "01" Then
                            .Fields("JISIN").Value = K_JISIN
                        End If
                        ' KAKURITU is written only for prefixes "04" and "09". Mid takes the first
                        ' two characters, so a number shorter than two characters matches none of
                        ' these prefixes.
                        If Mid(K_KANRINO, 1, 2) = "04" Or Mid(K_KANRINO, 1, 2) = "09" Then
                            .Fields("KAKURITU").Value = K_KAKURITU
                        End If
                        ' SOUGO and SAIGAISY are taken from K_ globals only here. Every A_ table
                        ' also has a SOUGO column, but those are fed from A_SOUGO(val), not from
                        ' K_SOUGO.
                        .Fields("SOUGO").Value = K_SOUGO
                        .Fields("SAIGAISY").Value = K_SAIGAISY
                        .Fields("KINKYU").Value = K_KINKYU
                        ' From KINKYU to SISAKU3 the column list is the same as the end of G_箇所別２,
                        ' so the two Cases share this tail of globals.
                        .Fields("DBKBN").Value = K_DBKBN
                        .Fields("DBCODENO").Value = K_DBCODENO
                        .Fields("DBKOUKU").Value = K_DBKOUKU
                        .Fields("DBJIGYO").Value = K_DBJIGYO
                        .Fields("SISAKU1").Value = K_SISAKU1
                        .Fields("SISAKU2").Value = K_SISAKU2
                        .Fields("SISAKU3").Value = K_SISAKU3

                        '***** 2連目 *****
                    Case "G_箇所別２"
                        ' Unlike G_箇所別１, TENKENSY and SYOZOKU are written for every number, and no
                        ' field here depends on the number's prefix.
                        .Fields("KIKAN_N").Value = K_KIKAN_N
                        ' These first lines match G_箇所別１, except that no prefix test guards any
                        ' column. On overwrite, every column listed in this Case is replaced.
                        .Fields("KIKAN_N2").Value = K_KIKAN_N2
                        .Fields("KANRINO").Value = K_KANRINO
                        .Fields("TENKENSY").Value = K_TENKENSY
                        .Fields("SYOZOKU").Value = K_SYOZOKU
                        .Fields("ROSENMEI").Value = K_ROSENMEI
                        .Fields("KITEN1").Value = K_KITEN1
                        .Fields("KITEN2").Value = K_KITEN2
                        .Fields("SYUTEN1").Value = K_SYUTEN1
                        .Fields("SYUTEN2").Value = K_SYUTEN2
                        .Fields("UPDWNKBN").Value = K_UPDWNKBN
                        ' KYORYO and KYOCYO take the place of ENCYOU from G_箇所別１. G_被災２ has a
                        ' KYORYO column too, but fills it from H_KYORYO(val).
                        .Fields("KYORYO").Value = K_KYORYO
                        .Fields("KYOCYO").Value = K_KYOCYO
                        .Fields("JIGYOKBN").Value = K_JIGYOKBN
                        .Fields("ADDRESS").Value = K_ADDRESS
                        .Fields("ADDRESS1").Value = K_ADDRESS1
                        .Fields("ADDRESS2").Value = K_ADDRESS2
                        .Fields("ADDRESS3").Value = K_ADDRESS3
                        .Fields("ADDRESS4").Value = K_ADDRESS4
                        .Fields("ADDRESS5").Value = K_ADDRESS5
                        .Fields("ADDRESS6").Value = K_ADDRESS6
                        .Fields("KASEN").Value = K_KASEN
                        .Fields("KANRI").Value = K_KANRI
                        .Fields("IDO1").Value = K_IDO1
                        .Fields("IDO2").Value = K_IDO2
                        .Fields("IDO3").Value = K_IDO3
                        .Fields("KEIDO1").Value = K_KEIDO1
                        .Fields("KEIDO2").Value = K_KEIDO2
                        .Fields("KEIDO3").Value = K_KEIDO3
                        .Fields("SOKUTI").Value = K_SOKUTI
                        .Fields("KUKANSTI").Value = K_KUKANSTI
                        .Fields("KISEI1").Value = K_KISEI1
                        .Fields("KISEI2").Value = K_KISEI2
                        .Fields("KOTURYO1").Value = K_KOTURYO1
                        .Fields("KOTURYO2").Value = K_KOTURYO2
                        .Fields("DIDKUKAN").Value = K_DIDKUKAN
                        .Fields("BUSROSEN").Value = K_BUSROSEN
                        .Fields("UKAIRO").Value = K_UKAIRO
                        ' KOUBAI here and KETASITA below are also column names in G_土石流, where
                        ' they come from A_KOUBAI(val) and A_KETASITA(val). Here they come from
                        ' the K_ globals.
                        .Fields("KOUBAI").Value = K_KOUBAI
                        .Fields("KEIKAKU").Value = K_KEIKAKU
                        .Fields("SAISIN").Value = K_SAISIN
                        .Fields("SOGAIRIT").Value = K_SOGAIRIT
                        .Fields("SAISYO").Value = K_SAISYO
                        .Fields("KETASITA").Value = K_KETASITA
                        .Fields("DAIKOZO").Value = K_DAIKOZO
                        .Fields("DAIKISO").Value = K_DAIKISO
                        .Fields("KYAKOZO").Value = K_KYAKOZO
                        .Fields("KYAKISO").Value = K_KYAKISO
                        .Fields("HASIZIKU").Value = K_HASIZIKU
                        .Fields("TENKEN1").Value = K_TENKEN1
                        .Fields("TENKEN2").Value = K_TENKEN2
                        .Fields("KYODAI").Value = K_KYODAI
                        .Fields("KYOKYAKU").Value = K_KYOKYAKU
                        ' HU1, HL, HS and DS are written only for this table. As with the other
                        ' columns, no value is validated before assignment.
                        .Fields("HU1").Value = K_HU1
                        .Fields("HL").Value = K_HL
                        .Fields("HS").Value = K_HS
                        .Fields("DS").Value = K_DS
                        .Fields("KIJUNITI").Value = K_KIJUNITI
                        .Fields("HSIRIREK").Value = K_HSIRIREK
                        .Fields("SYOUSAI").Value = K_SYOUSAI
                        .Fields("RANK").Value = K_RANK
                        ' TAIOKBN is written between RANK and H2TAIOU and appears only in this
                        ' Case.
                        .Fields("TAIOKBN").Value = K_TAIOKBN
                        .Fields("H2TAIOU").Value = K_H2TAIOU
                        .Fields("H8HYOUTEN").Value = K_H8HYOUTEN
                        .Fields("H8HYOUKA").Value = K_H8HYOUKA
                        .Fields("H8TAIOU").Value = K_H8TAIOU
                        .Fields("H18HYOUTEN").Value = K_H18HYOUTEN
                        ' This table never writes an H18HYOUTEN2 column; RIYUU follows H18HYOUKA
                        ' instead. In G_箇所別１ that column is written only for the "01" prefix.
                        .Fields("H18HYOUKA").Value = K_H18HYOUKA
                        .Fields("RIYUU").Value = K_RIYUU
                        .Fields("SAIGAIGS").Value = K_SAIGAIGS
                        .Fields("SAIGAINR").Value = K_SAIGAINR
                        .Fields("SAIGAIKB").Value = K_SAIGAIKB
                        .Fields("SAIGAIGS2").Value = K_SAIGAIGS2
                        .Fields("SAIGAINR2").Value = K_SAIGAINR2
                        .Fields("SAIGAIKB2").Value = K_SAIGAIKB2
                        .Fields("SAIGAIGS3").Value = K_SAIGAIGS3
                        .Fields("SAIGAINR3").Value = K_SAIGAINR3
                        .Fields("SAIGAIKB3").Value = K_SAIGAIKB3
                        .Fields("KOUSYU").Value = K_KOUSYU
                        .Fields("KIKAKU").Value = K_KIKAKU
                        .Fields("SYURYOU").Value = K_SYURYOU
                        .Fields("GAISAN").Value = K_GAISAN
                        .Fields("KOUSYUNR").Value = K_KOUSYUNR
                        .Fields("KOUSYUST").Value = K_KOUSYUST
                        .Fields("KOUSYU2").Value = K_KOUSYU2
                        .Fields("KOUSYUNR2").Value = K_KOUSYUNR2
                        .Fields("KOUSYUST2").Value = K_KOUSYUST2
                        .Fields("KOUSYU3").Value = K_KOUSYU3
                        .Fields("KOUSYUNR3").Value = K_KOUSYUNR3
                        .Fields("KOUSYUST3").Value = K_KOUSYUST3
                        ' OTHER here is fed from K_OTHER, while G_被災２ has its own OTHER column fed
                        ' from H_OTHER(val).
                        .Fields("OTHER").Value = K_OTHER
                        .Fields("YEAR").Value = K_YEAR
                        .Fields("MONTH").Value = K_MONTH
                        .Fields("DAY").Value = K_DAY
                        '2003/9/30
                        .Fields("TENKI").Value = K_TENKI
                        .Fields("DAICYOSA").Value = K_DAICYOSA
                        .Fields("KYACYOSA").Value = K_KYACYOSA
                        .Fields("TOTUKIZ").Value = K_TOTUKIZ
                        .Fields("SYOKEN1").Value = K_SYOKEN1
                        .Fields("SYOKEN2").Value = K_SYOKEN2
                        ' TOTUKI1 to TOTUKI5 come from K_ globals here. The TOTUKI6 to TOTUKI25
                        ' columns of G_橋梁基礎 are a separate set, read from the A_ members with val
                        ' as the argument.
                        .Fields("TOTUKI1").Value = K_TOTUKI1
                        .Fields("TOTUKI2").Value = K_TOTUKI2
                        .Fields("TOTUKI3").Value = K_TOTUKI3
                        .Fields("TOTUKI4").Value = K_TOTUKI4
                        .Fields("TOTUKI5").Value = K_TOTUKI5
                        .Fields("KINKYU").Value = K_KINKYU
                        .Fields("DBKBN").Value = K_DBKBN
                        .Fields("DBCODENO").Value = K_DBCODENO
                        .Fields("DBKOUKU").Value = K_DBKOUKU
                        .Fields("DBJIGYO").Value = K_DBJIGYO
                        .Fields("SISAKU1").Value = K_SISAKU1
                        .Fields("SISAKU2").Value = K_SISAKU2
                        .Fields("SISAKU3").Value = K_SISAKU3

                        '***** 法面 *****
                        '----落石崩壊
                    Case "G_落石崩壊"
                        ' Hazard rows come from the A_ members with val as the argument. The row
                        ' was matched on K_KANRINO, but its KANRINO is written from
                        ' A_KANRINO(val). The two must hold the same number, or the matched row
                        ' ends up under a different number.
                        .Fields("KIKAN_N").Value = A_KIKAN_N(val)
                        .Fields("KANRINO").Value = A_KANRINO(val)
                        ' RENBAN is written with the same value the scan searched for. A later
                        ' call with the same val therefore finds an inserted row again, and an
                        ' overwritten row keeps the RENBAN it was matched on.
                        .Fields("RENBAN").Value = A_RENBAN(val)
                        ' BUBUNKG1 and BUBUNKG2 follow KIKAN_N, KANRINO and RENBAN in all nine A_
                        ' tables. These five columns are written for every A_ row, whichever table
                        ' it belongs to.
                        .Fields("BUBUNKG1").Value = A_BUBUNKG1(val)
                        .Fields("BUBUNKG2").Value = A_BUBUNKG2(val)
                        ' The G columns and the TINORI, DONORI and HYNORI groups are each filled
                        ' from the A_ member of the same name, with the same index val. This Case
                        ' reads nothing from the K_ globals.
                        .Fields("G1").Value = A_G1(val)
                        .Fields("G21").Value = A_G21(val)
                        .Fields("G22").Value = A_G22(val)
                        .Fields("G31").Value = A_G31(val)
                        .Fields("G32").Value = A_G32(val)
                        .Fields("G33").Value = A_G33(val)
                        .Fields("G34").Value = A_G34(val)
                        .Fields("G35").Value = A_G35(val)
                        .Fields("G41").Value = A_G41(val)
                        .Fields("G42").Value = A_G42(val)
                        .Fields("TINORI1").Value = A_TINORI1(val)
                        .Fields("TINORI2").Value = A_TINORI2(val)
                        .Fields("TINORI3").Value = A_TINORI3(val)
                        .Fields("TINORI4").Value = A_TINORI4(val)
                        .Fields("TINORI5").Value = A_TINORI5(val)
                        .Fields("TINORI6").Value = A_TINORI6(val)
                        .Fields("DONORI1").Value = A_DONORI1(val)
                        .Fields("DONORI2").Value = A_DONORI2(val)
                        .Fields("DONORI3").Value = A_DONORI3(val)
                        .Fields("DONORI4").Value = A_DONORI4(val)
                        .Fields("HYNORI1").Value = A_HYNORI1(val)
                        .Fields("HYNORI2").Value = A_HYNORI2(val)
                        .Fields("HYNORI3").Value = A_HYNORI3(val)
                        .Fields("HYNORI4").Value = A_HYNORI4(val)
                        .Fields("KENORI1").Value = A_KENORI1(val)
                        ' HENJOU11 to HENJOU1C continue the numbering with letters after 19. Each
                        ' is still a separate column with its own A_ member.
                        .Fields("HENJOU11").Value = A_HENJOU11(val)
                        .Fields("HENJOU12").Value = A_HENJOU12(val)
                        .Fields("HENJOU13").Value = A_HENJOU13(val)
                        .Fields("HENJOU14").Value = A_HENJOU14(val)
                        .Fields("HENJOU15").Value = A_HENJOU15(val)
                        .Fields("HENJOU16").Value = A_HENJOU16(val)
                        .Fields("HENJOU17").Value = A_HENJOU17(val)
                        .Fields("HENJOU18").Value = A_HENJOU18(val)
                        .Fields("HENJOU19").Value = A_HENJOU19(val)
                        .Fields("HENJOU1A").Value = A_HENJOU1A(val)
                        .Fields("HENJOU1B").Value = A_HENJOU1B(val)
                        .Fields("HENJOU1C").Value = A_HENJOU1C(val)
                        .Fields("HENJOU21").Value = A_HENJOU21(val)
                        .Fields("HENJOU22").Value = A_HENJOU22(val)
                        .Fields("HENJOU23").Value = A_HENJOU23(val)
                        .Fields("HENJOU24").Value = A_HENJOU24(val)
                        .Fields("HENJOU25").Value = A_HENJOU25(val)
                        .Fields("HENORI1").Value = A_HENORI1(val)
                        .Fields("HENORI2").Value = A_HENORI2(val)
                        ' TISIZEN, DOSIZEN, HYSIZEN, KESIZEN and HESIZEN share prefixes with the
                        ' groups above, but some counts differ. TINORI has six columns where
                        ' TISIZEN has seven, and KENORI has one where KESIZEN has two, so each
                        ' group's length follows the table rather than its partner.
                        .Fields("TISIZEN1").Value = A_TISIZEN1(val)
                        .Fields("TISIZEN2").Value = A_TISIZEN2(val)
                        .Fields("TISIZEN3").Value = A_TISIZEN3(val)
                        .Fields("TISIZEN4").Value = A_TISIZEN4(val)
                        .Fields("TISIZEN5").Value = A_TISIZEN5(val)
                        .Fields("TISIZEN6").Value = A_TISIZEN6(val)
                        .Fields("TISIZEN7").Value = A_TISIZEN7(val)
                        .Fields("DOSIZEN1").Value = A_DOSIZEN1(val)
                        .Fields("DOSIZEN2").Value = A_DOSIZEN2(val)
                        .Fields("DOSIZEN3").Value = A_DOSIZEN3(val)
                        .Fields("DOSIZEN4").Value = A_DOSIZEN4(val)
                        .Fields("HYSIZEN1").Value = A_HYSIZEN1(val)
                        .Fields("HYSIZEN2").Value = A_HYSIZEN2(val)
                        .Fields("HYSIZEN3").Value = A_HYSIZEN3(val)
                        .Fields("HYSIZEN4").Value = A_HYSIZEN4(val)
                        .Fields("KESIZEN1").Value = A_KESIZEN1(val)
                        .Fields("KESIZEN2").Value = A_KESIZEN2(val)
                        .Fields("HESIZEN1").Value = A_HESIZEN1(val)
                        .Fields("HESIZEN2").Value = A_HESIZEN2(val)
                        .Fields("KONORI").Value = A_KONORI(val)
                        .Fields("KOSIZEN").Value = A_KOSIZEN(val)
                        ' RIREKI is also written by G_擁壁, from the same A_RIREKI(val). For one
                        ' val, both tables therefore receive the same value.
                        .Fields("RIREKI").Value = A_RIREKI(val)
                        .Fields("TENKENTS").Value = A_TENKENTS(val)
                        .Fields("SAIGAIKT").Value = A_SAIGAIKT(val)
                        ' A_SOUGO(val) feeds the SOUGO column of all nine A_ tables. For a given
                        ' val, the stored SOUGO is the same whichever of these tables is written.
                        .Fields("SOUGO").Value = A_SOUGO(val)

                        '----岩石崩壊
                    Case "G_岩石崩壊"

                        ' Only the five shared leading columns overlap with G_落石崩壊; the rest
                        ' belong to this table alone. As in every Case, a column name absent from
                        ' the table raises, and the call returns 0 before RS.Update is reached.
                        .Fields("KIKAN_N").Value = A_KIKAN_N(val)
                        .Fields("KANRINO").Value = A_KANRINO(val)
                        .Fields("RENBAN").Value = A_RENBAN(val)
                        .Fields("BUBUNKG1").Value = A_BUBUNKG1(val)
                        .Fields("BUBUNKG2").Value = A_BUBUNKG2(val)
                        ' KIBO is also written by G_盛土, from the same A_KIBO(val).
                        .Fields("KIBO").Value = A_KIBO(val)
                        .Fields("HOUHOU").Value = A_HOUHOU(val)
                        ' HOUKAI and SYAMEN are shared with G_土石流, and TAISAKU with G_土石流, G_盛土
                        ' and G_地吹雪. Each shared column reads the one A_ member of its name, so
                        ' all these tables store the same value for a given val.
                        .Fields("HOUKAI").Value = A_HOUKAI(val)
                        .Fields("KATAI").Value = A_KATAI(val)
                        .Fields("YAWARAKI").Value = A_YAWARAKI(val)
                        .Fields("KUMIAWAS").Value = A_KUMIAWAS(val)
                        .Fields("NGREBAN").Value = A_NGREBAN(val)
                        .Fields("NORIMEN").Value = A_NORIMEN(val)
                        .Fields("GANTAKAS").Value = A_GANTAKAS(val)
                        .Fields("SYAMEN").Value = A_SYAMEN(val)
                        .Fields("SENKYU").Value = A_SENKYU(val)
                        .Fields("TOUKETU").Value = A_TOUKETU(val)
                        .Fields("WAKIMIZU").Value = A_WAKIMIZU(val)
                        .Fields("TAISAKU").Value = A_TAISAKU(val)
                        .Fields("SOUGO").Value = A_SOUGO(val)

                        '----地すべり
                    Case "G_地すべり"
                        ' G_地すべり writes TAISAK from A_TAISAK(val), a different member from the
                        ' A_TAISAKU that several other tables read. G_雪崩 uses A_TAISAK too.
                        .Fields("KIKAN_N").Value = A_KIKAN_N(val)
                        .Fields("KANRINO").Value = A_KANRINO(val)
                        .Fields("RENBAN").Value = A_RENBAN(val)
                        .Fields("BUBUNKG1").Value = A_BUBUNKG1(val)
                        .Fields("BUBUNKG2").Value = A_BUBUNKG2(val)
                        .Fields("ZITIKEI1").Value = A_ZITIKEI1(val)
                        .Fields("ZITIKEI2").Value = A_ZITIKEI2(val)
                        .Fields("ZITIKEI3").Value = A_ZITIKEI3(val)
                        .Fields("ZITIKEI4").Value = A_ZITIKEI4(val)
                        .Fields("ZITIKEI5").Value = A_ZITIKEI5(val)
                        .Fields("ZISUBE").Value = A_ZISUBE(val)
                        .Fields("TISITU").Value = A_TISITU(val)
                        .Fields("NENDAI").Value = A_NENDAI(val)
                        .Fields("YUSUI").Value = A_YUSUI(val)
                        .Fields("REZISUB").Value = A_REZISUB(val)
                        .Fields("ZICYOU1").Value = A_ZICYOU1(val)
                        .Fields("ZICYOU2").Value = A_ZICYOU2(val)
                        .Fields("ZICYOU3").Value = A_ZICYOU3(val)
                        .Fields("ZICYOU4").Value = A_ZICYOU4(val)
                        .Fields("REZISUBT").Value = A_REZISUBT(val)
                        .Fields("TAISAK").Value = A_TAISAK(val)
                        .Fields("SOUGO").Value = A_SOUGO(val)

                        '----雪崩
                    Case "G_雪崩"
                        ' The ZE and HI groups each have five columns with the same endings (SEKI,
                        ' SYAMK, SYOKU, SYAH, SYAS), written in the same order.
                        .Fields("KIKAN_N").Value = A_KIKAN_N(val)
                        .Fields("KANRINO").Value = A_KANRINO(val)
                        .Fields("RENBAN").Value = A_RENBAN(val)
                        .Fields("BUBUNKG1").Value = A_BUBUNKG1(val)
                        .Fields("BUBUNKG2").Value = A_BUBUNKG2(val)
                        .Fields("ZESEKI").Value = A_ZESEKI(val)
                        .Fields("ZESYAMK").Value = A_ZESYAMK(val)
                        .Fields("ZESYOKU").Value = A_ZESYOKU(val)
                        .Fields("ZESYAH").Value = A_ZESYAH(val)
                        .Fields("ZESYAS").Value = A_ZESYAS(val)
                        .Fields("HISEKI").Value = A_HISEKI(val)
                        .Fields("HISYAMK").Value = A_HISYAMK(val)
                        .Fields("HISYOKU").Value = A_HISYOKU(val)
                        .Fields("HISYAH").Value = A_HISYAH(val)
                        .Fields("HISYAS").Value = A_HISYAS(val)
                        .Fields("TAISAK").Value = A_TAISAK(val)
                        ' REREKI here, REIREKI in G_土石流 and RIREKI in G_落石崩壊 and G_擁壁 are separate
                        ' columns. Each is fed by the A_ member with exactly that name.
                        .Fields("REREKI").Value = A_REREKI(val)
                        .Fields("SEKISETUCHK").Value = A_SEKISETUCHK(val)
                        .Fields("SOUGO").Value = A_SOUGO(val)

                        '----土石流
                    Case "G_土石流"
                        ' G_土石流 ends with KEITAI after SOUGO. The order of assignments does not
                        ' affect the stored row, because RS.Update saves all pending values
                        ' together.
                        .Fields("KIKAN_N").Value = A_KIKAN_N(val)
                        .Fields("KANRINO").Value = A_KANRINO(val)
                        .Fields("RENBAN").Value = A_RENBAN(val)
                        .Fields("BUBUNKG1").Value = A_BUBUNKG1(val)
                        .Fields("BUBUNKG2").Value = A_BUBUNKG2(val)
                        .Fields("RYUIKI").Value = A_RYUIKI(val)
                        .Fields("KOUBAI").Value = A_KOUBAI(val)
                        .Fields("SYAMEN").Value = A_SYAMEN(val)
                        .Fields("KUSA").Value = A_KUSA(val)
                        .Fields("RINDOUMU").Value = A_RINDOUMU(val)
                        .Fields("KIRETU").Value = A_KIRETU(val)
                        .Fields("HOUKAI").Value = A_HOUKAI(val)
                        .Fields("TAISAKU").Value = A_TAISAKU(val)
                        .Fields("MITIHABA").Value = A_MITIHABA(val)
                        ' KETASITA is read from A_KETASITA(val) here, not from the K_KETASITA
                        ' global that G_箇所別２ uses for its column of the same name.
                        .Fields("KETASITA").Value = A_KETASITA(val)
                        .Fields("REIREKI").Value = A_REIREKI(val)
                        .Fields("SOUGO").Value = A_SOUGO(val)
                        .Fields("KEITAI").Value = A_KEITAI(val)

                        '----盛土
                    Case "G_盛土"
                        .Fields("KIKAN_N").Value = A_KIKAN_N(val)
                        .Fields("KANRINO").Value = A_KANRINO(val)
                        .Fields("RENBAN").Value = A_RENBAN(val)

                        ' The YO groups and the TA groups differ in length. For example, YOTIKA
                        ' runs to 7 while TATIKA runs to 5, and YOKISO has four columns where
                        ' TAKISO is a single one.
                        .Fields("BUBUNKG1").Value = A_BUBUNKG1(val)
                        .Fields("BUBUNKG2").Value = A_BUBUNKG2(val)
                        .Fields("KUBUN").Value = A_KUBUN(val)
                        .Fields("YOHEN1").Value = A_YOHEN1(val)
                        .Fields("YOHEN2").Value = A_YOHEN2(val)
                        .Fields("YOHEN3").Value = A_YOHEN3(val)
                        .Fields("YOHEN4").Value = A_YOHEN4(val)
                        .Fields("YOHEN5").Value = A_YOHEN5(val)
                        .Fields("YOKISO1").Value = A_YOKISO1(val)
                        .Fields("YOKISO2").Value = A_YOKISO2(val)
                        .Fields("YOKISO3").Value = A_YOKISO3(val)
                        .Fields("YOKISO4").Value = A_YOKISO4(val)
                        .Fields("YOMORI1").Value = A_YOMORI1(val)
                        .Fields("YOMORI2").Value = A_YOMORI2(val)
                        .Fields("YOMORI3").Value = A_YOMORI3(val)
                        .Fields("YOMORI4").Value = A_YOMORI4(val)
                        .Fields("YOTIKA1").Value = A_YOTIKA1(val)
                        .Fields("YOTIKA2").Value = A_YOTIKA2(val)
                        .Fields("YOTIKA3").Value = A_YOTIKA3(val)
                        .Fields("YOTIKA4").Value = A_YOTIKA4(val)
                        .Fields("YOTIKA5").Value = A_YOTIKA5(val)
                        .Fields("YOTIKA6").Value = A_YOTIKA6(val)
                        .Fields("YOTIKA7").Value = A_YOTIKA7(val)
                        .Fields("YOKEI1").Value = A_YOKEI1(val)
                        .Fields("YOKEI2").Value = A_YOKEI2(val)
                        .Fields("YOKEI3").Value = A_YOKEI3(val)
                        .Fields("YOKEI4").Value = A_YOKEI4(val)
                        .Fields("YOKEI5").Value = A_YOKEI5(val)
                        .Fields("YOOUDA1").Value = A_YOOUDA1(val)
                        .Fields("YOOUDA2").Value = A_YOOUDA2(val)
                        .Fields("YOOUDA3").Value = A_YOOUDA3(val)
                        .Fields("YOOUDA4").Value = A_YOOUDA4(val)
                        .Fields("YOOUDA5").Value = A_YOOUDA5(val)
                        .Fields("YOKASEN1").Value = A_YOKASEN1(val)
                        .Fields("YOKASEN2").Value = A_YOKASEN2(val)
                        .Fields("YOKASEN3").Value = A_YOKASEN3(val)
                        .Fields("YOKASEN4").Value = A_YOKASEN4(val)
                        .Fields("YOKASEN5").Value = A_YOKASEN5(val)
                        .Fields("TAHEN").Value = A_TAHEN(val)
                        .Fields("TAKISO").Value = A_TAKISO(val)
                        .Fields("TATIKA1").Value = A_TATIKA1(val)
                        .Fields("TATIKA2").Value = A_TATIKA2(val)
                        .Fields("TATIKA3").Value = A_TATIKA3(val)
                        .Fields("TATIKA4").Value = A_TATIKA4(val)
                        .Fields("TATIKA5").Value = A_TATIKA5(val)
                        .Fields("TAKEI1").Value = A_TAKEI1(val)
                        .Fields("TAKEI2").Value = A_TAKEI2(val)
                        .Fields("TAKEI3").Value = A_TAKEI3(val)
                        .Fields("TAKEI4").Value = A_TAKEI4(val)
                        .Fields("TAKEI5").Value = A_TAKEI5(val)
                        ' TAKEI is a separate column from TAKEI1 to TAKEI5, with its own A_TAKEI
                        ' member.
                        .Fields("TAKEI").Value = A_TAKEI(val)
                        .Fields("HISAI").Value = A_HISAI(val)
                        .Fields("KIBO").Value = A_KIBO(val)
                        .Fields("TAISAKU").Value = A_TAISAKU(val)
                        .Fields("SOUGO").Value = A_SOUGO(val)
                        ' MORIDOSH1 to MORIDOSH3 and SAWAMIZUJK come after SOUGO. They are written
                        ' on insert and on overwrite like every other column in this Case.
                        .Fields("MORIDOSH1").Value = A_MORIDOSH1(val)
                        .Fields("MORIDOSH2").Value = A_MORIDOSH2(val)
                        .Fields("MORIDOSH3").Value = A_MORIDOSH3(val)
                        .Fields("SAWAMIZUJK").Value = A_SAWAMIZUJK(val)

                        '----擁壁
                    Case "G_擁壁"
                        ' After the five shared columns, G_擁壁 writes eight columns of its own,
                        ' then RIREKI and SOUGO.
                        .Fields("KIKAN_N").Value = A_KIKAN_N(val)
                        .Fields("KANRINO").Value = A_KANRINO(val)
                        .Fields("RENBAN").Value = A_RENBAN(val)
                        .Fields("BUBUNKG1").Value = A_BUBUNKG1(val)
                        .Fields("BUBUNKG2").Value = A_BUBUNKG2(val)
                        .Fields("JISUBERI").Value = A_JISUBERI(val)
                        .Fields("NANJYAKU").Value = A_NANJYAKU(val)
                        .Fields("KISO").Value = A_KISO(val)
                        .Fields("SIJIRYOK").Value = A_SIJIRYOK(val)
                        .Fields("TIKASUI").Value = A_TIKASUI(val)
                        .Fields("HAISUI").Value = A_HAISUI(val)
                        .Fields("SENKUTU").Value = A_SENKUTU(val)
                        .Fields("ISIZUMI").Value = A_ISIZUMI(val)
                        .Fields("RIREKI").Value = A_RIREKI(val)
                        .Fields("SOUGO").Value = A_SOUGO(val)

                        '----橋梁基礎
                    Case "G_橋梁基礎"
                        .Fields("KIKAN_N").Value = A_KIKAN_N(val)
                        .Fields("KANRINO").Value = A_KANRINO(val)
                        .Fields("RENBAN").Value = A_RENBAN(val)
                        .Fields("BUBUNKG1").Value = A_BUBUNKG1(val)
                        .Fields("BUBUNKG2").Value = A_BUBUNKG2(val)
                        .Fields("A1").Value = A_A1(val)
                        .Fields("A2").Value = A_A2(val)
                        .Fields("A3").Value = A_A3(val)
                        .Fields("A4").Value = A_A4(val)
                        .Fields("A5").Value = A_A5(val)
                        .Fields("A6").Value = A_A6(val)
                        .Fields("A7").Value = A_A7(val)
                        .Fields("B1").Value = A_B1(val)
                        .Fields("B2").Value = A_B2(val)
                        .Fields("B3").Value = A_B3(val)
                        .Fields("B4").Value = A_B4(val)
                        .Fields("C1").Value = A_C1(val)
                        .Fields("C2").Value = A_C2(val)
                        .Fields("C3").Value = A_C3(val)
                        .Fields("C4").Value = A_C4(val)
                        .Fields("D1").Value = A_D1(val)
                        .Fields("D2").Value = A_D2(val)
                        .Fields("D3").Value = A_D3(val)
                        .Fields("D4").Value = A_D4(val)
                        .Fields("E1").Value = A_E1(val)
                        .Fields("SOUGO").Value = A_SOUGO(val)
                        ' Twenty columns, TOTUKI6 through TOTUKI25, are listed one by one. Each
                        ' needs a matching A_ member of the same name for the assignment to
                        ' compile.
                        .Fields("TOTUKI6").Value = A_TOTUKI6(val)
                        .Fields("TOTUKI7").Value = A_TOTUKI7(val)
                        .Fields("TOTUKI8").Value = A_TOTUKI8(val)
                        .Fields("TOTUKI9").Value = A_TOTUKI9(val)
                        .Fields("TOTUKI10").Value = A_TOTUKI10(val)
                        .Fields("TOTUKI11").Value = A_TOTUKI11(val)
                        .Fields("TOTUKI12").Value = A_TOTUKI12(val)
                        .Fields("TOTUKI13").Value = A_TOTUKI13(val)
                        .Fields("TOTUKI14").Value = A_TOTUKI14(val)
                        .Fields("TOTUKI15").Value = A_TOTUKI15(val)
                        .Fields("TOTUKI16").Value = A_TOTUKI16(val)
                        .Fields("TOTUKI17").Value = A_TOTUKI17(val)
                        .Fields("TOTUKI18").Value = A_TOTUKI18(val)
                        .Fields("TOTUKI19").Value = A_TOTUKI19(val)
                        .Fields("TOTUKI20").Value = A_TOTUKI20(val)
                        .Fields("TOTUKI21").Value = A_TOTUKI21(val)
                        .Fields("TOTUKI22").Value = A_TOTUKI22(val)
                        .Fields("TOTUKI23").Value = A_TOTUKI23(val)
                        .Fields("TOTUKI24").Value = A_TOTUKI24(val)
                        .Fields("TOTUKI25").Value = A_TOTUKI25(val)

                        '----地吹雪
                    Case "G_地吹雪"
                        ' G_地吹雪 writes TAISAKU from A_TAISAKU(val), the member that G_岩石崩壊, G_土石流
                        ' and G_盛土 also read.
                        .Fields("KIKAN_N").Value = A_KIKAN_N(val)
                        .Fields("KANRINO").Value = A_KANRINO(val)
                        .Fields("RENBAN").Value = A_RENBAN(val)
                        .Fields("BUBUNKG1").Value = A_BUBUNKG1(val)
                        .Fields("BUBUNKG2").Value = A_BUBUNKG2(val)
                        .Fields("KISYO").Value = A_KISYO(val)
                        .Fields("SEKISETU").Value = A_SEKISETU(val)
                        .Fields("TIKEI").Value = A_TIKEI(val)
                        .Fields("TOTIRIYO").Value = A_TOTIRIYO(val)
                        .Fields("MOKIRIDO").Value = A_MOKIRIDO(val)
                        .Fields("MOKOUBAI").Value = A_MOKOUBAI(val)
                        .Fields("MOTAKASA").Value = A_MOTAKASA(val)
                        .Fields("KINORI").Value = A_KINORI(val)
                        .Fields("KIKYORI").Value = A_KIKYORI(val)
                        .Fields("TUNNEL").Value = A_TUNNEL(val)
                        .Fields("TAISAKU").Value = A_TAISAKU(val)
                        ' This column is filled from A_C1, the same member that G_橋梁基礎 writes to
                        ' its own C1 column.
                        .Fields("C1").Value = A_C1(val)
                        .Fields("SOUGO").Value = A_SOUGO(val)

                        '***** 被災箇所 *****
                        '----１連目
                    Case "G_被災１"
                        ' Damage rows use the H_ members with val as the argument. The lookup
                        ' above still used K_KANRINO, so H_KANRINO(val) must hold the same number
                        ' for the intended row to be the one rewritten.
                        .Fields("KIKAN_N").Value = H_KIKAN_N(val)
                        .Fields("KANRINO").Value = H_KANRINO(val)
                        ' RENBAN comes from H_RENBAN(val), the same array the scan used for G_被災
                        ' names, so the row found and the RENBAN written agree.
                        .Fields("RENBAN").Value = H_RENBAN(val)
                        .Fields("SAIGAISYU").Value = H_SAIGAISYU(val)
                        .Fields("KITEN1").Value = H_KITEN1(val)
                        .Fields("KITEN2").Value = H_KITEN2(val)
                        .Fields("SYUTEN1").Value = H_SYUTEN1(val)
                        .Fields("SYUTEN2").Value = H_SYUTEN2(val)
                        .Fields("KUBUN").Value = H_KUBUN(val)
                        ' TENKEN comes before TOUDO here but after SOKUTI in G_被災２. Its position
                        ' in the list has no effect on the stored row.
                        .Fields("TENKEN").Value = H_TENKEN(val)
                        .Fields("TOUDO").Value = H_TOUDO(val)
                        .Fields("TOUHUN").Value = H_TOUHUN(val)
                        .Fields("TOUBYO").Value = H_TOUBYO(val)
                        .Fields("HOKUDO").Value = H_HOKUDO(val)
                        .Fields("HOKUHUN").Value = H_HOKUHUN(val)
                        .Fields("HOKUBYO").Value = H_HOKUBYO(val)
                        .Fields("SOKUTI").Value = H_SOKUTI(val)
                        .Fields("NEN").Value = H_NEN(val)
                        .Fields("TUKI").Value = H_TUKI(val)
                        .Fields("HI").Value = H_HI(val)
                        .Fields("HABA").Value = H_HABA(val)
                        .Fields("NAGA").Value = H_NAGA(val)
                        .Fields("HUKA").Value = H_HUKA(val)
                        ' SAIGAIKOME is written only by G_被災１. G_被災２ writes a SAIKOME column from
                        ' H_SAIKOME(val) instead, and the two names are distinct columns fed by
                        ' distinct members.
                        .Fields("SAIGAIKOME").Value = H_SAIGAIKOME(val)
                        .Fields("REN").Value = H_REN(val)
                        .Fields("SAID").Value = H_SAID(val)
                        .Fields("SIND").Value = H_SIND(val)
                        .Fields("KASOK").Value = H_KASOK(val)
                        .Fields("ZINS").Value = H_ZINS(val)
                        ' ZINS, HUSYO, BUSON, HIGAI, HGAIKOME, ROKATA1, ROKATA2, ZENMEN, KATAGAWA,
                        ' SEKONEN, KOUSYU and GAI are written by both G_被災 tables from the same H_
                        ' members. For one val, both tables therefore store the same values.
                        .Fields("HUSYO").Value = H_HUSYO(val)
                        .Fields("BUSON").Value = H_BUSON(val)
                        .Fields("HIGAI").Value = H_HIGAI(val)
                        .Fields("HGAIKOME").Value = H_HGAIKOME(val)
                        .Fields("ROKATA1").Value = H_ROKATA1(val)
                        .Fields("ROKATA2").Value = H_ROKATA2(val)
                        .Fields("ZENMEN").Value = H_ZENMEN(val)
                        .Fields("KATAGAWA").Value = H_KATAGAWA(val)
                        .Fields("SEKONEN").Value = H_SEKONEN(val)
                        .Fields("KOUSYU").Value = H_KOUSYU(val)
                        .Fields("GAI").Value = H_GAI(val)


                        '---- ２連目
                    Case "G_被災２"
                        ' G_被災２ repeats the location and coordinate columns of G_被災１ and adds the
                        ' KYORYO to SONOTA2 block. Like G_被災１, it reads only H_ members with val.
                        .Fields("KIKAN_N").Value = H_KIKAN_N(val)
                        .Fields("KANRINO").Value = H_KANRINO(val)
                        .Fields("RENBAN").Value = H_RENBAN(val)
                        .Fields("SAIGAISYU").Value = H_SAIGAISYU(val)
                        .Fields("KITEN1").Value = H_KITEN1(val)
                        .Fields("KITEN2").Value = H_KITEN2(val)
                        .Fields("SYUTEN1").Value = H_SYUTEN1(val)
                        .Fields("SYUTEN2").Value = H_SYUTEN2(val)
                        .Fields("KUBUN").Value = H_KUBUN(val)
                        .Fields("TOUDO").Value = H_TOUDO(val)
                        .Fields("TOUHUN").Value = H_TOUHUN(val)
                        .Fields("TOUBYO").Value = H_TOUBYO(val)
                        .Fields("HOKUDO").Value = H_HOKUDO(val)
                        .Fields("HOKUHUN").Value = H_HOKUHUN(val)
                        .Fields("HOKUBYO").Value = H_HOKUBYO(val)
                        .Fields("SOKUTI").Value = H_SOKUTI(val)
                        .Fields("TENKEN").Value = H_TENKEN(val)
                        .Fields("KYORYO").Value = H_KYORYO(val)
                        .Fields("KASETU").Value = H_KASETU(val)
                        .Fields("KYOTYO").Value = H_KYOTYO(val)
                        .Fields("SAISYO").Value = H_SAISYO(val)
                        .Fields("KASEN").Value = H_KASEN(val)
                        .Fields("KANRI").Value = H_KANRI(val)
                        .Fields("KYOUKYAKUSH").Value = H_KYOUKYAKUSH(val)
                        .Fields("GOGAN1").Value = H_GOGAN1(val)
                        .Fields("GOGAN2").Value = H_GOGAN2(val)
                        .Fields("KYOUDAIMD1").Value = H_KYOUDAIMD1(val)
                        .Fields("KYOUDAIMD2").Value = H_KYOUDAIMD2(val)
                        .Fields("SONOTA1").Value = H_SONOTA1(val)
                        .Fields("SONOTA2").Value = H_SONOTA2(val)
                        .Fields("NEN").Value = H_NEN(val)
                        .Fields("TUKI").Value = H_TUKI(val)
                        .Fields("HI").Value = H_HI(val)
                        .Fields("RYUSYUT1").Value = H_RYUSYUT1(val)
                        .Fields("RYUSYUT2").Value = H_RYUSYUT2(val)
                        .Fields("KYOKYAK").Value = H_KYOKYAK(val)
                        .Fields("KYODAI").Value = H_KYODAI(val)
                        .Fields("TINKA1").Value = H_TINKA1(val)
                        .Fields("TINKA2").Value = H_TINKA2(val)
                        ' HAIMEN and OTHER are written only here. OTHER is fed from H_OTHER(val),
                        ' not from the K_OTHER global that G_箇所別２ uses.
                        .Fields("HAIMEN").Value = H_HAIMEN(val)
                        .Fields("OTHER").Value = H_OTHER(val)
                        .Fields("SAIKOME").Value = H_SAIKOME(val)
                        .Fields("REN").Value = H_REN(val)
                        .Fields("SAID").Value = H_SAID(val)
                        ' YUKUBUN appears only in this Case; at this point G_被災１ writes SIND and
                        ' KASOK instead.
                        .Fields("YUKUBUN").Value = H_YUKUBUN(val)
                        .Fields("ZINS").Value = H_ZINS(val)
                        .Fields("HUSYO").Value = H_HUSYO(val)
                        .Fields("BUSON").Value = H_BUSON(val)
                        .Fields("HIGAI").Value = H_HIGAI(val)
                        .Fields("HGAIKOME").Value = H_HGAIKOME(val)
                        .Fields("ROKATA1").Value = H_ROKATA1(val)
                        .Fields("ROKATA2").Value = H_ROKATA2(val)
                        .Fields("ZENMEN").Value = H_ZENMEN(val)
                        .Fields("KATAGAWA").Value = H_KATAGAWA(val)
                        .Fields("SEKONEN").Value = H_SEKONEN(val)
                        .Fields("KOUSYU").Value = H_KOUSYU(val)
                        ' GAI is the last column of the G_被災 Cases. After the With block ends,
                        ' RS.Update saves every assignment above in one step.
                        .Fields("GAI").Value = H_GAI(val)

                End Select
            End With

            ' Upload
            RS.Update()
' This point is reached after RS.Update or straight from the stop jump. On the stop path no field
' was edited, so nothing is pending when the recordset closes. An exception before this point
' skips both the Close and the mapping below, leaving ret at 0.
FIN:
            ' Close runs inside the Try. If RS.Update succeeded but Close raises, the row is
            ' already saved, yet the function returns 0.
            RS.Close()

            ' Only 1, 2, 4 and 5 are passed on. Any other value reused from iUwagaki returns 0,
            ' the same as a failure.
            Select Case w_sw
                ' The EOF branch sets 1 after an insert. An iUwagaki of 1, whether reused or
                ' chosen in the dialog, also lands here, and in that case an existing row was
                ' rewritten.
                Case 1
                    ret = 1
                ' 2 is set whenever iUwagaki is 3, so 3 itself never reaches the caller. An
                ' iUwagaki of 2 that passes through unchanged also lands here.
                Case 2
                    ret = 2
                ' 4 and 5 arise only from the jumps to FIN, which happen exactly when iUwagaki is
                ' 4 or 5. A return of 4 or 5 therefore means RS.Update did not run.
                Case 4
                    ret = 4
                Case 5
                    ret = 5
                Case Else
                    ' w_sw starts at 0, but every branch above replaces it. A 0 here therefore
                    ' comes from an iUwagaki of 0 or a value outside 1 to 5, and in that case
                    ' RS.Update had already written the row before the function returns 0.
                    ret = 0
            End Select
        Catch ex As Exception
        End Try

        ' This runs after the Catch, so it also runs when an exception was swallowed. In that case
        ' the recordset was never closed above.
        RS = Nothing

        ' Because the Catch swallows every exception, the connection is closed on every path that
        ' got past Open.
        DB_DATA.Close()
        ' Setting the references to Nothing after Close releases this call's objects. The next
        ' call starts from a new connection and a new recordset.
        DB_DATA = Nothing

        ' The return values are: 0 = error or unrecognised choice, 1 = new row added, 2 =
        ' overwritten, 4 or 5 = stopped without writing.
        Return ret
    End Function

End Module
