' Deletes and registers records keyed by a management number (KANRINO) in a Jet 4.0 database
' through ADODB. Del_DB_Yousiki removes every row with a given number from T_登録ファイル and thirteen
' G_ tables. Set_DB_TFile inserts or updates the T_登録ファイル row for a number and reports which one
' it did. Each routine opens its own connection and doubles apostrophes in the key before building
' SQL. Exceptions raised after the connection opens are caught and discarded, so a failure shows
' only as partial work or a 0 return.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Module Mod_DB
	
	'***********************************************************
	'*　機能　：　道路防災点検用様式１４種データベース削除処理
	'*　関数名：　Del_DB_Yousiki
	'*　機能　：　削除管理ＮＯをキーとしてデータベースのレコード
	'*　　　　　　が存在すれば削除します。
	'***********************************************************
	Public Sub Del_DB_Yousiki(ByVal K_KANRINO As Object, ByVal db As Object) 

        Dim CN As New ADODB.Connection
        Dim RS As New ADODB.Recordset
        Dim ConStr As String
        ' The upper bound 13 gives fourteen slots, indices 0 to 13, one per table; the loop bound
        ' below must match it.
        Dim SQL(13) As String
        Dim I As Integer

        '接続文字列を作成
        If db = "" Then
            ' An empty db falls back to the module-level sRegPath and sDBName joined with a
            ' backslash.
            ConStr = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & sRegPath & "\" & sDBName & ";Jet OLEDB:Engine Type=5;"
        Else
            ConStr = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & db & ";" & "Jet OLEDB:Engine Type=5;"
        End If

        ''データベースをオープン
		CN.Open(ConStr)

        ' The connection opens before the Try, so a bad path throws to the caller; a failure
        ' inside the loop skips the remaining tables but keeps deletions already made.
        Try

            ' Appending an empty string turns a null key into an empty string, and doubling each
            ' quote keeps the key inside the SQL literal, e.g. A'1 becomes A''1.
            Dim sKanriNo As String = Replace(K_KANRINO & "", "'", "''")

            'レコードセット取得用の SQL を作成
            SQL(0) = "select * from T_登録ファイル where KANRINO = '" & sKanriNo & "';"
            SQL(1) = "select * from G_箇所別１ where KANRINO = '" & sKanriNo & "';"
            SQL(2) = "select * from G_箇所別２ where KANRINO = '" & sKanriNo & "';"
            SQL(3) = "select * from G_落石崩壊 where KANRINO = '" & sKanriNo & "';"
            SQL(4) = "select * from G_岩石崩壊 where KANRINO = '" & sKanriNo & "';"
            SQL(5) = "select * from G_地すべり where KANRINO = '" & sKanriNo & "';"
            SQL(6) = "select * from G_雪崩 where KANRINO = '" & sKanriNo & "';"
            SQL(7) = "select * from G_土石流 where KANRINO = '" & sKanriNo & "';"
            SQL(8) = "select * from G_盛土 where KANRINO = '" & sKanriNo & "';"
            SQL(9) = "select * from G_擁壁 where KANRINO = '" & sKanriNo & "';"
            SQL(10) = "select * from G_橋梁基礎 where KANRINO = '" & sKanriNo & "';"
            SQL(11) = "select * from G_地吹雪 where KANRINO = '" & sKanriNo & "';"
            SQL(12) = "select * from G_被災１ where KANRINO = '" & sKanriNo & "';"
            SQL(13) = "select * from G_被災２ where KANRINO = '" & sKanriNo & "';"

            '主処理
            For I = 0 To 13
                'レコードセットを開き編集可能に設定
                RS.Open(SQL(I), CN, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                ' Option 1 affects only the current row, so each row of the key is deleted in turn.
                Do Until RS.EOF
                    RS.Delete(1)
                    RS.Update()
                    RS.MoveNext()
                Loop

                ' The same Recordset object is reused for every table, so it must be closed before
                ' the next Open.
                RS.Close()

            Next I

        Catch exp As Exception

        End Try

        '開放処理
        RS = Nothing
		CN.Close()
		CN = Nothing

	End Sub
	
	'***********************************************************
	'*　機能　：　道路防災点検用様式フォルダパス等の更新・追登録
	'*　関数名：　Set_DB_TFile
	'*　戻り値：　0:ｴﾗｰ　1:新規登録　2:更新
	'***********************************************************
	Public Function Set_DB_TFile(ByVal db As Object, ByVal kanriNo As Object, ByVal regPath As Object, ByVal filePath As Object) As Object

        Dim CN As New ADODB.Connection
        Dim RS As New ADODB.Recordset
        Dim ConStr As String
        Dim Insert_Update As Integer

        '接続文字列を作成
        ConStr = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & db & ";" & "Jet OLEDB:Engine Type=5;"

        ''データベースをオープン
        CN.Open(ConStr)

        ' The result stays 0 if an exception occurs before the Select Case runs.
        Set_DB_TFile = 0        'ｴﾗｰ初期化
        Insert_Update = 0       'レコード状態初期化

        Try

            'レコードセット取得用の SQL を作成
            Dim strSql As String
            strSql = "select * from T_登録ファイル where KANRINO = '" & Replace(kanriNo & "", "'", "''") & "';"

            'レコードセットを開き編集可能に設定
            RS.Open(strSql, CN, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

            ' EOF right after Open means no row has this number; when several rows match, only the
            ' first one is overwritten.
            If RS.EOF Then

                Insert_Update = 1
                '新規登録
                RS.AddNew()

            Else
                Insert_Update = 2
            End If

            '追登録
            With RS
                .Fields("KANRINO").Value = kanriNo
                .Fields("REG_PATH").Value = regPath
                .Fields("FILE_PATH").Value = filePath
                ' ADD_DATE is written on both insert and update, so it holds the time of the last
                ' write.
                .Fields("ADD_DATE").Value = Now()
            End With
            ''更新
            RS.Update()

            RS.Close()
            'LAST処理
            Select Case Insert_Update
                Case 1
                    'insert
                    Set_DB_TFile = 1
                Case 2
                    'Update
                    Set_DB_TFile = 2
                ' Only 1 or 2 can reach this point, so this branch keeps the error value 0.
                Case Else
                    Set_DB_TFile = 0
            End Select
        Catch exp As Exception

        End Try

        RS = Nothing
        CN.Close()
        CN = Nothing
    End Function

End Module
